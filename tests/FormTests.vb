''' <summary>
''' The start, the confirm screen and 修正する, run as the program joins them.
''' </summary>
<TestFixture>
Public Class FormTests

    ''' <summary>
    ''' Starts the program twice. The first start has an encrypted argument and checks that each
    ''' query field lands where Program.Main puts it. The second start has no argument.
    ''' </summary>
    <Test>
    Public Sub StartTakesTheLaunchArgumentAndShowsForm1()
        Dim input As Form1 = Nothing
        ' Launch encrypts the query in the form Program.Main decrypts. The script runs once Form1
        ' is up and reads the instance that the start assigned.
        Harness.Run(Harness.Launch("moveflg=8&tid=T1&cohort_no=1001&myname=Oya&cid=A&chdname=Ko&chdcohort_no=1002"), Sub() input = Form1.Form1Instance)
        Assert.That(input.moveflg, [Is].EqualTo(8))
        Assert.That({Commons.mytopicid, Commons.mycohortno, Commons.myname, Commons.linktopicid, Commons.linkname, Commons.linkcohortno}, [Is].EqualTo({"T1", "1001", "Oya", "A", "Ko", "1002"}))

        Dim visible As Boolean
        Harness.Run(Nothing, Sub()
            visible = Form1.Form1Instance.Visible
            input = Form1.Form1Instance
        End Sub)
        Assert.That(visible, [Is].True)
        ' The first run closed its forms at its end, so this start gets a new Form1. Without an
        ' argument nothing sets moveflg, and it keeps its initial 0.
        Assert.That(input.moveflg, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub ConfirmScreenShowsTheTypedValues()
        Dim shown As String() = Nothing
        Harness.Run(Nothing, Sub()
            ' The gender code "2" is shown as 女性. Kana, address, email and phone come from the
            ' fixed values that OpenForm3 types.
            Dim confirm As Form3 = Harness.OpenForm3("Taro", "2010/04/01", "2", "C1")
            shown = {confirm.txtName_.Text, confirm.txtKana_.Text, confirm.txtBirth_.Text, confirm.txtGender_.Text, confirm.txtAddress_.Text, confirm.txtEmail_.Text, confirm.txtTel_.Text, confirm.txtCohortno_.Text}
        End Sub)
        Assert.That(shown, [Is].EqualTo({"Taro", "カナ", "2010/04/01", "女性", "Sendai", "a@example.com", "0220000000", "C1"}))
    End Sub

    <Test>
    Public Sub GenderCodeAndHiddenContactFollowTheRules()
        Dim genders As New List(Of String)
        Harness.Run(Nothing, Sub()
            For Each code In {"1", "3"}
                genders.Add(Harness.OpenForm3("Taro", "2010/04/01", code, "C1").txtGender_.Text)
                ' Each Form3 is closed before the next one opens, so the Single() in OpenForm3
                ' finds exactly one.
                Application.OpenForms.OfType(Of Form3).Single().Close()
            Next
        End Sub)
        Assert.That(genders, [Is].EqualTo({"男性", "その他"}))

        Dim hidden As Boolean() = Nothing
        ' moveflg 9 is a viewing request. Email and phone are hidden together with their labels,
        ' while the name stays visible.
        Harness.Run(Harness.Launch("moveflg=9"), Sub()
            Dim confirm As Form3 = Harness.OpenForm3("Taro", "2010/04/01", "1", "C1")
            hidden = {confirm.txtEmail_.Visible, confirm.txtTel_.Visible, confirm.Label5.Visible, confirm.Label6.Visible, confirm.txtName_.Visible}
        End Sub)
        Assert.That(hidden, [Is].EqualTo({False, False, False, False, True}))
    End Sub

    <Test>
    Public Sub CorrectClosesForm3AndKeepsForm1()
        Dim after As Object() = Nothing
        Harness.Run(Nothing, Sub()
            ' btnPrev (修正する) closes only Form3. Form1 stays visible with its typed text, and the
            ' gender is still the raw code "1".
            Harness.OpenForm3("Taro", "2010/04/01", "1", "C1").btnPrev.PerformClick()
            after = {Application.OpenForms.OfType(Of Form3).Count(), Form1.Form1Instance.Visible, Form1.Form1Instance.txtName.Text, Form1.Form1Instance.txtGender.Text}
        End Sub)
        Assert.That(after, [Is].EqualTo({0, True, "Taro", "1"}))
    End Sub

End Class
