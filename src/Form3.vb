''' <summary>
''' Shows the personal details entered earlier for confirmation, checks the cohort number and birth
''' date against the server, and then either hands the values back to Form1 or runs a chain of
''' registration calls. The caller fills the public str fields before the form loads. Form3_Load
''' copies them into display boxes, and btnNext_Click reads the boxes back.
''' Form1.Form1Instance.moveflg selects the path: 8 and 9 hide the email and phone inputs and call
''' registServiceUser or registServiceSign, while other values copy the data to Form1 and close.
''' Each server reply is turned into a key/value Hashtable by the same inline split loop, and a
''' successful chain ends by opening a completion page and exiting the process.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' Set by the caller before the form is shown. Form3_Load only reads these, and the
    ''' registration methods send these fields as they stand rather than the text box contents.
    ''' </summary>
    Public strName As String = String.Empty
    Public strBirth As String = String.Empty
    ''' <summary>
    ''' Holds the raw gender code, not display text. Form3_Load turns it into a label for the box,
    ''' while the registration calls and the copy back to Form1 use this raw value.
    ''' </summary>
    Public strGender As String = String.Empty
    Public strAddress As String = String.Empty
    Public strKana As String = String.Empty
    Public strEmail As String = String.Empty
    Public strTel As String = String.Empty
    ''' <summary>
    ''' Sent to the linking calls in the registration methods. The check in btnNext_Click uses the
    ''' text box copy instead.
    ''' </summary>
    Public strCohort As String = String.Empty
    ''' <summary>
    ''' Counts error 003 replies (birth date and cohort number do not match) for the life of this
    ''' form instance. Nothing here resets it.
    ''' </summary>
    Dim failcount As Integer = 0

    ''' <summary>
    ''' Form3_Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'コントロールを中央に配置するコード
        Dim x As Integer = CInt((Screen.PrimaryScreen.Bounds.Width / 2) - (Me.Size.Width / 2))
        ' Centres the form horizontally on the primary screen at a fixed top of 150 pixels. For a
        ' 1920-pixel screen and an 800-pixel form, x is 960 - 400 = 560. CInt rounds halves to
        ' even, so 683 - 400.5 = 282.5 gives 282.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(x, 150)
        ' Panel colour as RGB 203, 104, 140.
        Me.Panel1.BackColor = Color.FromArgb(&HCB, &H68, &H8C)

        Me.txtName_.Text = strName
        Me.txtKana_.Text = strKana
        Me.txtBirth_.Text = strBirth

        ' IndexOf finds the digit anywhere in the code, and 1 is tested first. So "1" shows male
        ' and "2" shows female, while an empty or other code such as "3" shows the third label. A
        ' value holding both digits shows male.
        If (strGender.IndexOf("1") > -1) Then
            Me.txtGender_.Text = "男性"
        ElseIf (strGender.IndexOf("2") > -1) Then
            Me.txtGender_.Text = "女性"
        Else
            Me.txtGender_.Text = "その他"
        End If

        Me.txtAddress_.Text = strAddress
        Me.txtEmail_.Text = strEmail
        Me.txtTel_.Text = strTel
        Me.txtCohortno_.Text = strCohort

        '追加登録の場合、メールアドレス＆電話番号の入力は不要
        If (Form1.Form1Instance.moveflg = 8 Or Form1.Form1Instance.moveflg = 9) Then
            ' For moveflg 8 and 9 the email and phone boxes and their labels are hidden. Their
            ' text is still filled above, and the registration methods send strEmail regardless.
            Me.txtEmail_.Visible = False
            Me.txtTel_.Visible = False
            Me.Label5.Visible = False
            Me.Label6.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' 次へボタンクリック
    ''' </summary>
    ''' <param name="sender">システムより連携</param>
    ''' <param name="e">システムより連携</param>
    ''' <remarks></remarks>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click

        'エラーメッセージ(エラー時にクライアントへ返却)
        Dim rmsg As String

        '生年月日を取得する(返却する内容と形式だけ編集する)
        Dim birth As String = Me.txtBirth_.Text
        ' Both values are read from the display boxes, which Form3_Load filled from strBirth and
        ' strCohort.
        Dim cohortno As String = Me.txtCohortno_.Text

        'コホート番号チェック
        Dim recvJsonStr As String = ""
        Dim tmpJsonStr As String
        ' Check mode sent to the server: "1" for paths 8 and 9, "0" otherwise.
        Dim checkflg As String = "0"
        If (Form1.Form1Instance.moveflg = 8 Or Form1.Form1Instance.moveflg = 9) Then
            '追加コホート申請/閲覧申請の場合
            checkflg = "1"
        End If

        'APIアクセス
        tmpJsonStr = ClsPostMethod.PostCheckCohortNo(cohortno, birth, rmsg, checkflg, recvJsonStr)

        ' The reply is parsed by hand. Outer braces are trimmed, the text is split on commas into
        ' pairs and each pair on colons, and double quotes are trimmed from key and value. For
        ' {"result":"ERROR","error":"003"} this gives result=ERROR and error=003. A piece without
        ' a colon is skipped, a value containing a comma or colon keeps only its first piece, and
        ' a repeated key makes Hashtable.Add throw.
        Dim reData As New Hashtable
        tmpJsonStr = tmpJsonStr.Trim(New Char() {"{"c, "}"c})
        Dim recvArray() As String = tmpJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        '各種処理に応じた結果判定
        If CStr(reData("result")) = "SUCCESS" Then

            '正常終了
        ElseIf CStr(reData("result")) = "ALREADY" Then
            ' Only SUCCESS falls through to the registration or hand-back below. ALREADY, ERROR
            ' and any other value stop here, including a missing result key, which CStr turns into
            ' an empty string.
            MsgBox("そのコホート番号はすでに登録済みです")
            Exit Sub

        ElseIf CStr(reData("result")) = "ERROR" Then

            ' The error code selects the message. Every ERROR case reaches the Exit Sub after the
            ' Select, so the user stays on this form and can retry.
            Select Case CStr(reData("error"))
                Case "001"
                    MsgBox("システムエラー(コード：001)")
                Case "002"
                    MsgBox("存在しない追加コホート番号です")
                Case "003"
                    failcount += 1
                    ' The first four mismatches show the short message. The fifth and every later
                    ' one show the contact notice, since failcount only grows.
                    If (failcount >= 5) Then
                        Dim tmpstr As String = "生年月日と追加コホート番号の組み合わせが確認できませんでした。" & vbCrLf
                        tmpstr += "大変お手数ですが管理者（RenlaTo）へお問い合わせください" & vbCrLf & vbCrLf
                        tmpstr += "■ToMMoお問い合わせ窓口" & vbCrLf
                        tmpstr += "（TEL）000-000-0000" & vbCrLf
                        tmpstr += "月～金　9:00～17:00" & vbCrLf
                        tmpstr += "(土日祝日・年末年始を除く)"

                        MsgBox(tmpstr)
                    Else
                        MsgBox("生年月日と追加コホート番号が一致しません")
                    End If

                Case "004"
                    MsgBox("システムエラー(コード：004)")
                Case "005"
                    MsgBox("閲覧の対象となる方が１８歳以上の場合は閲覧申請ができません")
                Case "007"
                    MsgBox("すでに閲覧申請済みのため、閲覧申請手続きはできません")
                Case "008"
                    MsgBox("閲覧対象のご家族の登録が完了していないため、先に登録の手続きをしてください")
                Case Else
                    MsgBox("システムエラー(その他)")
            End Select
            Exit Sub
        Else
            ' Any other result string is shown as it came from the server. It is empty when the
            ' reply had no result key.
            MsgBox(reData("result"))
            Exit Sub
        End If

        ' Label10 and Label11 cover the buttons while the blocking registration runs. Refresh
        ' forces them to paint before the call ties up the UI thread. On full success the called
        ' method ends the process, so the lines that hide them again run only after a failure.
        If (Form1.Form1Instance.moveflg = 8) Then
            'ボタングレーアウト処理
            Me.Label10.Visible = True
            Me.Label11.Visible = True

            Me.Refresh()

            '家族登録処理実行 
            registServiceUser()

            'ボタングレーアウト処理
            Me.Label10.Visible = False
            Me.Label11.Visible = False

            Me.Refresh()

        ElseIf (Form1.Form1Instance.moveflg = 9) Then
            'ボタングレーアウト処理
            Me.Label10.Visible = True
            Me.Label11.Visible = True

            Me.Refresh()

            '家族登録処理実行 
            registServiceSign()

            'ボタングレーアウト処理
            Me.Label10.Visible = False
            Me.Label11.Visible = False

            Me.Refresh()

        Else
            ' Any other moveflg hands the confirmed values back to Form1's fields and returns to
            ' it. No registration call is made on this path.
            Form1.Form1Instance.txtName.Text = Me.txtName_.Text
            Form1.Form1Instance.txtKana.Text = Me.txtKana_.Text
            Form1.Form1Instance.txtBirth.Text = Me.txtBirth_.Text
            Form1.Form1Instance.txtGender.Text = Me.strGender  '表示文言に変換済みのものを再度変換してしまうため acquireGender()は呼ばない
            Form1.Form1Instance.txtEmail.Text = Me.txtEmail_.Text
            Form1.Form1Instance.txtTel.Text = Me.txtTel_.Text
            Form1.Form1Instance.txtCohort.Text = Me.txtCohortno_.Text
            Form1.Form1Instance.txtAdress.Text = Me.txtAddress_.Text

            ' Only moveflg 1 and 2 change authflg, to 5 and 6 respectively. Other values leave it
            ' as it was.
            If (Form1.Form1Instance.moveflg = 1) Then
                '認証SW：認証済(登録)
                Form1.Form1Instance.authflg = 5
            ElseIf (Form1.Form1Instance.moveflg = 2) Then
                '認証SW：認証済(編集)
                Form1.Form1Instance.authflg = 6
            End If

            Form1.Visible = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Form3_Closing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form3_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    End Sub

    ''' <summary>
    ''' btnPrev_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        ' Closes without copying anything back to Form1 or changing its flags.
        Me.Close()
    End Sub

    ''' <summary>
    ''' api連携(家族情報取得)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub registServiceUser()

        Dim uuid As String
        Dim hash As String
        ' Both limits are sent as strings to the registration call, together with Commons.bbCert.
        Dim tmpLimitNum As String = "10"       'ランキング表示上限数
        Dim tmpRankThreshold As String = "100" 'Tier1コンテンツ表示閾値
        Dim reData As Hashtable
        Dim errorcode As String = ""

        Dim recvJsonStr As String
        Dim errStr As String = ""

        'APIアクセス
        recvJsonStr = ClsPostMethod.PostUserRegistID(Me.strName, Me.strBirth, Me.strGender, Me.strAddress, tmpLimitNum, tmpRankThreshold, Commons.bbCert, errStr)

        ' Four calls run in a fixed order, and each needs the previous one to succeed.
        ' Registration yields the user id and hash, and the id is then linked to a topic. Next the
        ' cohort number is linked to the id, email and hash, and finally this cohort is linked
        ' under Commons.mycohortno. Any failure shows a message and returns without attempting the
        ' later calls.
        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        Dim recvArray() As String = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        '各種処理に応じた結果判定
        '処理結果（00:成功, 20:要求された処の対象となるデーターがありません, 21:該当のユーザを登録しました, 22:該当のユーザーはすでに存在しています, 24:特別演算子が証明書の署名を失効しています, 30:処理中にエラーが発生しました）
        If CStr(reData("result")) = "00" Or CStr(reData("result")) = "21" Or CStr(reData("result")) = "22" Then

            '正常終了
            hash = reData("Hash")
            ' Hashtable keys are compared case-sensitively, so the reply must use "Hash" and
            ' "user_id" exactly. A missing key leaves the variable Nothing, and that is what the
            ' later calls receive.
            uuid = reData("user_id")
        ElseIf CStr(reData("result")) = "20" Or CStr(reData("result")) = "24" Then
            ' Codes 20 and 24 share one message, and the actual code is not shown to the user.
            MsgBox("エラー：電子証明書が失効しています")
            Exit Sub

        Else
            ' Any other code, including 30 or an empty value, is shown in the message.
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If

        'API連携
        recvJsonStr = ClsPostMethod.PostTopicUserLink(uuid, errStr)

        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        recvArray = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        ' Only 00 counts as success for the topic link. Every other code ends the chain.
        If CStr(reData("result")) = "00" Then    '処理結果（00:成功, 10:Topic_UUID取得（要求されたTopic_UUIDのデーターがありません, 20:Topic_UUIDの署名（要求されたTopic_UUIDの署名情報がありません, 30:登録処理（すでに同名のTopic_UUIDを有するデーターが存在しています, 40:登録処理（保存処理中にエラーが発生しました, 50:更新処理（要求されたTopic_UUIDのデーターが存在していません, 60:更新処理（保存処理中にエラーが発生しました, 70:処理中にエラーが発生しました, 80:処理中にエラーが発生しました（特別演算子が証明書の署名を失効しています
            '正常終了
        Else
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If

        ' This call reports SUCCESS rather than a numeric code, like the check in btnNext_Click.
        recvJsonStr = ClsPostMethod.PostLinkCohortNo(Me.strCohort, uuid, Me.strEmail, hash, Me.strName, errStr)

        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        recvArray = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        If CStr(reData("result")) = "SUCCESS" Then
            '正常終了
        Else
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If

        ' Links this cohort number under the user's own one in Commons.mycohortno, passing the
        ' hash from the first call and the raw gender code.
        recvJsonStr = ClsPostMethod.PostLinkParent(Commons.mycohortno, Me.strCohort, hash, Me.strGender, errStr)

        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        recvArray = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        ' On the last success, three comma-separated lists in Commons grow in step. The comma is
        ' added to all three whenever linktopicid is non-empty, so the nth entries belong
        ' together. With linktopicid "A" and a new uuid "B", it becomes "A,B".
        If CStr(reData("result")) = "SUCCESS" Then
            Dim url As String = Commons.getFinishLinkPageURL

            If (Commons.linktopicid.Length > 0) Then
                Commons.linktopicid = Commons.linktopicid & ","
                Commons.linkcohortno = Commons.linkcohortno & ","
                Commons.linkname = Commons.linkname & ","
            End If

            Commons.linktopicid = Commons.linktopicid & uuid
            Commons.linkcohortno = Commons.linkcohortno & Me.strCohort
            Commons.linkname = Commons.linkname & Me.strName
            ' Only the two names are escaped with Uri.EscapeDataString. The ids and cohort
            ' numbers, including the commas between list entries, go into the query as they are.
            url = url & "?tid=" & Commons.mytopicid & "&cohort_no=" & Commons.mycohortno & "&myname=" & Uri.EscapeDataString(Commons.myname) & "&cid=" & Commons.linktopicid & "&chdname=" & Uri.EscapeDataString(Commons.linkname) & "&chdcohort_no=" & Commons.linkcohortno
            ' The completion page is opened in the default browser with the accumulated lists,
            ' through xdg-open, because Debian's Mono does not hand a URL to the desktop itself.
            System.Diagnostics.Process.Start("xdg-open", """" & url & """")
            ' Ends the whole process at once, so control never returns to btnNext_Click on
            ' success.
            System.Environment.Exit(0)
            '正常終了
        Else
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' api連携(家族部署情報登録)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub registServiceSign()

        Dim uuid As String
        Dim hash As String
        Dim tmpLimitNum As String = "10"       'ランキング表示上限数
        Dim tmpRankThreshold As String = "100" 'Tier1コンテンツ表示閾値
        Dim reData As Hashtable
        Dim errorcode As String = ""

        Dim recvJsonStr As String
        Dim errStr As String = ""

        'APIアクセス
        recvJsonStr = ClsPostMethod.PostSignRegistID(Me.strName, Me.strBirth, Me.strGender, Me.strAddress, tmpLimitNum, tmpRankThreshold, Commons.bbCert, errStr)

        ' Same four-step chain as registServiceUser, except that the first call is
        ' PostSignRegistID. Parsing, accepted codes, the Commons lists and the completion URL are
        ' handled the same way.
        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        Dim recvArray() As String = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        '各種処理に応じた結果判定
        '処理結果（00:成功, 20:要求された処の対象となるデーターがありません, 21:該当のユーザを登録しました, 22:該当のユーザーはすでに存在しています, 24:特別演算子が証明書の署名を失効しています, 30:処理中にエラーが発生しました）
        If CStr(reData("result")) = "00" Or CStr(reData("result")) = "21" Or CStr(reData("result")) = "22" Then

            ' As in registServiceUser, the hash and user id are read only on codes 00, 21 and 22.
            hash = reData("Hash")
            uuid = reData("user_id")

            '正常終了
        ElseIf CStr(reData("result")) = "20" Or CStr(reData("result")) = "24" Then
            MsgBox("エラー：電子証明書が失効しています")
            Exit Sub
        Else
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If

        'API連携
        recvJsonStr = ClsPostMethod.PostTopicUserLink(uuid, errStr)

        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        recvArray = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        If CStr(reData("result")) = "00" Then    '処理結果（00:成功, 10:Topic_UUID取得（要求されたTopic_UUIDのデーターがありません, 20:Topic_UUIDの署名（要求されたTopic_UUIDの署名情報がありません, 30:登録処理（すでに同名のTopic_UUIDを有するデーターが存在しています, 40:登録処理（保存処理中にエラーが発生しました, 50:更新処理（要求されたTopic_UUIDのデーターが存在していません, 60:更新処理（保存処理中にエラーが発生しました, 70:処理中にエラーが発生しました, 80:処理中にエラーが発生しました（特別演算子が証明書の署名を失効しています
            '正常終了
        Else
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If

        recvJsonStr = ClsPostMethod.PostLinkCohortNo(Me.strCohort, uuid, Me.strEmail, hash, Me.strName, errStr)

        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        recvArray = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next

        If CStr(reData("result")) = "SUCCESS" Then
            '正常終了
        Else
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If

        recvJsonStr = ClsPostMethod.PostLinkParent(Commons.mycohortno, Me.strCohort, hash, Me.strGender, errStr)

        reData = New Hashtable
        recvJsonStr = recvJsonStr.Trim(New Char() {"{"c, "}"c})
        recvArray = recvJsonStr.Split(",")
        For i As Integer = 0 To recvArray.Length - 1
            Dim dataArray() As String = recvArray(i).Split(":")
            If (dataArray.Length > 1) Then
                Debug.Print(dataArray(0).Trim(New Char() {""""c}) & " " & dataArray(1).Trim(New Char() {""""c}))
                reData.Add(dataArray(0).Trim(New Char() {""""c}), dataArray(1).Trim(New Char() {""""c}))
            End If
        Next


        ' Appends to the same Commons lists as registServiceUser, so family members registered by
        ' either path accumulate together in the completion URL.
        If CStr(reData("result")) = "SUCCESS" Then
            Dim url As String = Commons.getFinishLinkPageURL

            If (Commons.linktopicid.Length > 0) Then
                Commons.linktopicid = Commons.linktopicid & ","
                Commons.linkcohortno = Commons.linkcohortno & ","
                Commons.linkname = Commons.linkname & ","
            End If

            Commons.linktopicid = Commons.linktopicid & uuid
            Commons.linkcohortno = Commons.linkcohortno & Me.strCohort
            Commons.linkname = Commons.linkname & Me.strName
            url = url & "?tid=" & Commons.mytopicid & "&cohort_no=" & Commons.mycohortno & "&myname=" & Uri.EscapeDataString(Commons.myname) & "&cid=" & Commons.linktopicid & "&chdname=" & Uri.EscapeDataString(Commons.linkname) & "&chdcohort_no=" & Commons.linkcohortno
            System.Diagnostics.Process.Start("xdg-open", """" & url & """")
            ' As in registServiceUser, nothing after this runs on success.
            System.Environment.Exit(0)
            '正常終了
        Else
            errorcode = reData("result")
            MsgBox("エラー：データ登録エラー（" & errorcode & "）")
            Exit Sub
        End If


    End Sub

End Class
