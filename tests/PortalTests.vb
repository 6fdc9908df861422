''' <summary>
''' Form3 through ClsPostMethod against the portal stand-in, and the answers that
''' the stand-in never gives served by the test itself.
''' </summary>
<TestFixture>
Public Class PortalTests
    ''' <summary>
    ''' This key for Serving replies is the same path that ClsPostMethod posts the cohort check to.
    ''' </summary>
    Const CHECK = "app/api/check_cohort_no.php"

    <Test>
    Public Sub OrdinaryConfirmHandsTheValuesBackToForm1()
        ' moveflg → authflg: 1 登録 → 5, 2 編集 → 6, others leave it as it was
        For Each flags In {({1, 5}), ({2, 6}), ({0, 0})}
            Dim after As Object() = Nothing
            Harness.Run(Harness.Launch("moveflg=" & flags(0)), Sub()
                Form1.Form1Instance.txtName.Text = "old"
                Harness.OpenForm3("Ko", "2010/04/01", "2", "1002").btnNext.PerformClick()
                Dim input As Form1 = Form1.Form1Instance
                after = {Application.OpenForms.OfType(Of Form3).Count(), Application.OpenForms.OfType(Of Form1).Count(), input.Visible, input.authflg,
                    input.txtName.Text, input.txtBirth.Text, input.txtGender.Text, input.txtAdress.Text, input.txtCohort.Text}
            End Sub)
            ' "Sendai" comes from the address that OpenForm3 types, and the gender comes back as
            ' the code "2" rather than its label.
            Assert.That(after, [Is].EqualTo({0, 1, True, flags(1), "Ko", "2010/04/01", "2", "Sendai", "1002"}), "moveflg " & flags(0))
        Next
    End Sub

    <Test>
    Public Sub CohortCheckAnswersFromThePortal()
        Dim stays As Boolean
        Dim shown As List(Of String) = Harness.Run(Nothing, Sub()
            Harness.OpenForm3("Ko", "2010/04/01", "1", "9999").btnNext.PerformClick()
            Application.OpenForms.OfType(Of Form3).Single().Close()
            Harness.OpenForm3("Ko", "2000/01/01", "1", "1002").btnNext.PerformClick()
            stays = Application.OpenForms.OfType(Of Form3).Any()
        End Sub)
        Assert.That(shown, [Is].EqualTo({"存在しない追加コホート番号です", "生年月日と追加コホート番号が一致しません"}))
        Assert.That(stays, [Is].True)
    End Sub

    <Test>
    Public Sub EachCohortCheckAnswerShowsItsMessageAndStays()
        Dim answers As String() = {"{""result"":""ALREADY""}", "{""result"":""ERROR"",""error"":""001""}", "{""result"":""ERROR"",""error"":""004""}",
            "{""result"":""ERROR"",""error"":""005""}", "{""result"":""ERROR"",""error"":""007""}", "{""result"":""ERROR"",""error"":""008""}",
            "{""result"":""ERROR"",""error"":""099""}", "{""result"":""MAINTENANCE""}"}
        Dim asked As New List(Of String)
        Dim stays As Boolean
        Dim shown As List(Of String) = Harness.Run(Nothing, Sub()
            Dim confirm As Form3 = Harness.OpenForm3("Ko", "2010/04/01", "1", "1002")
            ' Eight answers followed by five 003 answers give 13 clicks. Each click shows exactly
            ' one message, which is why the count assertion expects 13.
            For Each answer In answers.Concat(Enumerable.Repeat("{""result"":""ERROR"",""error"":""003""}", 5))
                ' Each click gets its own short-lived server on port 18932. Serving points
                ' TOMMOURL at it and restores it afterwards.
                asked.AddRange(Harness.Serving(New Dictionary(Of String, String) From {{CHECK, answer}}, Sub() confirm.btnNext.PerformClick()))
            Next
            stays = confirm.Visible
        End Sub)
        Assert.That(shown.Take(8), [Is].EqualTo({"そのコホート番号はすでに登録済みです", "システムエラー(コード：001)", "システムエラー(コード：004)",
            "閲覧の対象となる方が１８歳以上の場合は閲覧申請ができません", "すでに閲覧申請済みのため、閲覧申請手続きはできません",
            "閲覧対象のご家族の登録が完了していないため、先に登録の手続きをしてください", "システムエラー(その他)", "MAINTENANCE"}))
        ' the fifth 003 of this Form3 shows the contact message
        Assert.That(shown.Skip(8).Take(4), [Is].All.EqualTo("生年月日と追加コホート番号が一致しません"))
        Assert.That(shown.Last(), Does.StartWith("生年月日と追加コホート番号の組み合わせが確認できませんでした。"))
        Assert.That(shown.Count, [Is].EqualTo(13))
        Assert.That(stays, [Is].True)
        ' Whatever the answer, each request carries the same body. checkflg is 0 because no
        ' moveflg was given, and the slashes of the birth date are encoded as %2f.
        Assert.That(asked, [Has].All.EqualTo(CHECK & "?cohort_no=1002&birth=2010%2f04%2f01&checkflg=0"))
    End Sub

    ''' <summary>
    ''' This runs in a process of its own because the success path ends the program. An exit code of
    ''' 0 means the program ended itself, since Harness.Main returns 1 otherwise. The page is the
    ''' one the BROWSER script recorded.
    ''' </summary>
    <Test>
    Public Sub FamilyRegistrationOpensTheFinishLinkPageAndEnds()
        Dim result As String() = Harness.RunApart(Harness.Launch("moveflg=8&tid=T1&cohort_no=1001&myname=Oya&cid=A&chdname=Ane&chdcohort_no=1005"), "Ko", "2012/08/15", "1", "1003")
        Assert.That(result(0), [Is].EqualTo("0"), result(2))
        Assert.That(result(1), Does.Match("^http://127\.0\.0\.1:18931/app/pc/finish_link\.php\?tid=T1&cohort_no=1001&myname=Oya&cid=A,[0-9a-f-]{36}&chdname=Ane%2CKo&chdcohort_no=1005,1003$"))
        ' the portal now has the cohort number linked
        Commons.TOMMOURL = ConfigurationManager.AppSettings("TOMMOURL")
        Assert.That(ClsPostMethod.PostCheckCohortNo("1003", "2012/08/15", "", "1", ""), [Is].EqualTo("{""result"":""ALREADY""}"))
    End Sub

    <Test>
    Public Sub ViewingRequestOpensTheFinishLinkPageWithNewLists()
        ' With empty cid, chdname and chdcohort_no, each list holds only the new entry, with no
        ' leading comma.
        Dim result As String() = Harness.RunApart(Harness.Launch("moveflg=9&tid=T1&cohort_no=1001&myname=Oya&cid=&chdname=&chdcohort_no="), "Mago", "2015/01/20", "2", "1004")
        Assert.That(result(0), [Is].EqualTo("0"), result(2))
        Assert.That(result(1), Does.Match("^http://127\.0\.0\.1:18931/app/pc/finish_link\.php\?tid=T1&cohort_no=1001&myname=Oya&cid=[0-9a-f-]{36}&chdname=Mago&chdcohort_no=1004$"))
    End Sub

    ''' <summary>
    ''' The chain runs check, registration, topic link, cohort link and parent link in that order. A
    ''' failure at one step shows its message and posts nothing further.
    ''' </summary>
    <Test>
    Public Sub ChainStopsAtTheFailedStepWithItsMessage()
        Dim steps As String() = {CHECK, "", "app/api/topic_user_link.php", "app/api/link_cohort_no.php", "app/api/link_parent.php"}
        Dim passing As String() = {"{""result"":""SUCCESS""}", "{""result"":""21"",""user_id"":""u1"",""Hash"":""h1""}", "{""result"":""00""}", "{""result"":""SUCCESS""}", "{""result"":""SUCCESS""}"}
        ' failing step, its answer, the message
        Dim failures As String()() = {({"1", "{""result"":""20""}", "エラー：電子証明書が失効しています"}), ({"1", "{""result"":""24""}", "エラー：電子証明書が失効しています"}),
            ({"1", "{""result"":""30""}", "エラー：データ登録エラー（30）"}), ({"2", "{""result"":""10""}", "エラー：データ登録エラー（10）"}),
            ({"3", "{""result"":""ERROR""}", "エラー：データ登録エラー（ERROR）"}), ({"4", "{""result"":""ERROR""}", "エラー：データ登録エラー（ERROR）"})}
        ' moveflg 8 registers through user_regist and 9 through sign_regist, so steps(1) is
        ' swapped on each pass.
        For Each registration In {({"8", "app/api/user_regist.php"}), ({"9", "app/api/sign_regist.php"})}
            steps(1) = registration(1)
            Dim asked As New List(Of String)
            Dim shown As List(Of String) = Harness.Run(Harness.Launch("moveflg=" & registration(0) & "&cohort_no=1001"), Sub()
                Dim confirm As Form3 = Harness.OpenForm3("Ko", "2010/04/01", "1", "1002")
                For Each failure In failures
                    Dim replies As New Dictionary(Of String, String)
                    For i As Integer = 0 To steps.Length - 1
                        ' For example, failure {"2", "{result:10}"} makes topic_user_link answer
                        ' 10 while the check and the registration pass. The expected entry is then
                        ' "True" followed by those three paths.
                        replies(steps(i)) = If(i = CInt(failure(0)), failure(1), passing(i))
                    Next
                    Dim paths As List(Of String) = Harness.Serving(replies, Sub() confirm.btnNext.PerformClick())
                    ' The leading True records that the check was posted with checkflg=1 for these
                    ' moveflgs. The rest is the list of paths asked, with their bodies cut off.
                    asked.Add(paths(0).EndsWith("checkflg=1") & " " & String.Join(" ", paths.Select(Function(a) a.Split("?"c)(0))))
                Next
            End Sub)
            Assert.That(shown, [Is].EqualTo(failures.Select(Function(f) f(2))), "moveflg " & registration(0))
            ' Take(step + 1) holds every path up to and including the failing one, which proves
            ' that nothing later was posted.
            Assert.That(asked, [Is].EqualTo(failures.Select(Function(f) "True " & String.Join(" ", steps.Take(CInt(f(0)) + 1)))), "moveflg " & registration(0))
        Next
    End Sub

    <Test>
    Public Sub FailedRequestGivesEmptyReplyAndItsError()
        Dim errStr As String = ""
        Dim portal As String = Commons.TOMMOURL
        Try
            ' The test expects nothing to accept connections on this loopback port, so WebClient
            ' throws and Post returns "".
            Commons.TOMMOURL = "http://127.0.0.1:9/"
            Assert.That(ClsPostMethod.PostTopicUserLink("u1", errStr), [Is].Empty)
            Assert.That(errStr, [Is].Not.Empty)
        Finally
            Commons.TOMMOURL = portal
        End Try
    End Sub

End Class
