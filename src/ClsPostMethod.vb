''' <summary>
''' Calls to the participant-portal API. Each one posts its values as form fields to a path of
''' its own under the portal address and returns the reply body, a flat JSON object. A request
''' that fails returns "" and puts its message into the ByRef error string.
''' </summary>
Public Class ClsPostMethod
    Const CHECKCOHORTNOURL = "app/api/check_cohort_no.php"
    Const USERREGISTIDURL = "app/api/user_regist.php"
    Const SIGNREGISTIDURL = "app/api/sign_regist.php"
    Const TOPICUSERLINKURL = "app/api/topic_user_link.php"
    Const LINKCOHORTNOURL = "app/api/link_cohort_no.php"
    Const LINKPARENTURL = "app/api/link_parent.php"

    ''' <summary>
    ''' コホート番号チェック (checkflg 0:通常 1:追加コホート申請/閲覧申請)
    ''' </summary>
    Public Shared Function PostCheckCohortNo(cohortno As String, birth As String, ByRef rmsg As String, checkflg As String, ByRef recvJsonStr As String) As String
        ' The reply goes both into the ByRef recvJsonStr and into the return value. On a failed
        ' request both are "" and the exception message is in rmsg. The field names cohort_no,
        ' birth and checkflg are the ones the server reads.
        recvJsonStr = Post(CHECKCOHORTNOURL, New NameValueCollection From {{"cohort_no", cohortno}, {"birth", birth}, {"checkflg", checkflg}}, rmsg)
        Return recvJsonStr
    End Function

    ''' <summary>
    ''' ユーザー登録
    ''' </summary>
    Public Shared Function PostUserRegistID(name As String, birth As String, gender As String, address As String, limitNum As String, rankThreshold As String, bbCert As Byte(), ByRef errStr As String) As String
        ' User registration and signature registration post the same field set from RegistValues;
        ' only the path differs.
        Return Post(USERREGISTIDURL, RegistValues(name, birth, gender, address, limitNum, rankThreshold, bbCert), errStr)
    End Function

    ''' <summary>
    ''' 署名登録 (閲覧申請)
    ''' </summary>
    Public Shared Function PostSignRegistID(name As String, birth As String, gender As String, address As String, limitNum As String, rankThreshold As String, bbCert As Byte(), ByRef errStr As String) As String
        Return Post(SIGNREGISTIDURL, RegistValues(name, birth, gender, address, limitNum, rankThreshold, bbCert), errStr)
    End Function

    ''' <summary>
    ''' Topic連携
    ''' </summary>
    Public Shared Function PostTopicUserLink(uuid As String, ByRef errStr As String) As String
        Return Post(TOPICUSERLINKURL, New NameValueCollection From {{"user_id", uuid}}, errStr)
    End Function

    ''' <summary>
    ''' コホート番号連携
    ''' </summary>
    Public Shared Function PostLinkCohortNo(cohortno As String, uuid As String, email As String, hash As String, name As String, ByRef errStr As String) As String
        ' The field is named "Hash" with a capital H, as the server side reads it; the other names
        ' are lower case.
        Return Post(LINKCOHORTNOURL, New NameValueCollection From {{"cohort_no", cohortno}, {"user_id", uuid}, {"email", email}, {"Hash", hash}, {"name", name}}, errStr)
    End Function

    ''' <summary>
    ''' 親子連携 (parentcohortno: 利用者本人のコホート番号)
    ''' </summary>
    Public Shared Function PostLinkParent(parentcohortno As String, cohortno As String, hash As String, gender As String, ByRef errStr As String) As String
        Return Post(LINKPARENTURL, New NameValueCollection From {{"parent_cohort_no", parentcohortno}, {"cohort_no", cohortno}, {"Hash", hash}, {"gender", gender}}, errStr)
    End Function

    ''' <summary>
    ''' Builds the seven fields shared by both registrations. The certificate bytes are sent as
    ''' Base64 text. bbCert must not be Nothing: Convert.ToBase64String throws on Nothing, and this
    ''' runs before Post's Try, so the exception reaches the caller instead of errStr.
    ''' </summary>
    Private Shared Function RegistValues(name As String, birth As String, gender As String, address As String, limitNum As String, rankThreshold As String, bbCert As Byte()) As NameValueCollection
        Return New NameValueCollection From {{"name", name}, {"birth", birth}, {"gender", gender}, {"address", address}, {"limit_num", limitNum}, {"rank_threshold", rankThreshold}, {"cert", Convert.ToBase64String(bbCert)}}
    End Function

    ''' <summary>
    ''' Chooses the base address, sends the fields as a URL-encoded form POST and decodes the reply
    ''' bytes as UTF-8. The returned string is the only result; callers parse it as JSON themselves.
    ''' </summary>
    Private Shared Function Post(path As String, values As NameValueCollection, ByRef errStr As String) As String
        Dim URL As String = ""

        ' Only 0 and 1 select a base address. With 1, the address comes from Commons.TOMMOURL,
        ' which Program.Main and the tests can repoint before a call.
        If Commons.TESTFLG = 0 Then
            URL = Commons.TOMMOURL_DEV
        ElseIf Commons.TESTFLG = 1 Then
            URL = Commons.TOMMOURL
        End If

        Try
            Using client As New WebClient()
                ' UploadValues posts by default and URL-encodes each value. For example, birth
                ' "2010/04/01" travels as 2010%2f04%2f01. The reply is decoded as UTF-8 whatever
                ' its headers say.
                Return Encoding.UTF8.GetString(client.UploadValues(URL & path, values))
            End Using
        Catch ex As Exception
            ' Every exception ends here, whether a refused connection, an HTTP error status raised
            ' by WebClient, or a bad address. Callers recognise failure by the empty return.
            errStr = ex.Message
            Return ""
        End Try
    End Function

End Class
