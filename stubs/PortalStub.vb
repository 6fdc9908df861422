''' <summary>
''' Stand-in for the participant-portal server, which can't be had here. It answers the API paths
''' that ClsPostMethod posts to, from the cohort numbers and birth dates in cohorts.csv and what it
''' has been told since it started. Usage: PortalStub.exe PORT (listens on 127.0.0.1 only).
''' </summary>
Module PortalStub
    ' cohort number → birth date
    ReadOnly cohorts As New Dictionary(Of String, String)
    ' cohort numbers linked to a user
    ReadOnly linked As New HashSet(Of String)
    ' name and birth date → user_id
    ReadOnly users As New Dictionary(Of String, String)
    ' user_id → Hash
    ReadOnly hashes As New Dictionary(Of String, String)

    Sub Main(ByVal args As String())
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cohorts.csv"))
            Dim cols() As String = line.Split(","c)
            cohorts(cols(0)) = cols(1)
        Next

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("portal stand-in on http://127.0.0.1:" & args(0) & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim form As New Dictionary(Of String, String)
            Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                For Each item As String In reader.ReadToEnd().Split("&"c)
                    Dim pair() As String = item.Split(New Char() {"="c}, 2)
                    If (pair.Length = 2) Then form(WebUtility.UrlDecode(pair(0))) = WebUtility.UrlDecode(pair(1))
                Next
            End Using
            Dim reply As String = Answer(context.Request.Url.AbsolutePath, form)
            If (reply Is Nothing) Then
                context.Response.StatusCode = 404
            Else
                Dim body As Byte() = Encoding.UTF8.GetBytes(reply)
                context.Response.ContentType = "application/json"
                context.Response.OutputStream.Write(body, 0, body.Length)
            End If
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' The reply for one API path, or Nothing for a path that the portal does not have.
    ''' </summary>
    Function Answer(path As String, form As Dictionary(Of String, String)) As String
        Dim field = Function(name As String) If(form.ContainsKey(name), form(name), "")
        Select Case path
            Case "/app/api/check_cohort_no.php"
                If Not cohorts.ContainsKey(field("cohort_no")) Then Return Json("result", "ERROR", "error", "002")
                If (cohorts(field("cohort_no")) <> field("birth")) Then Return Json("result", "ERROR", "error", "003")
                If linked.Contains(field("cohort_no")) Then Return Json("result", "ALREADY")
                Return Json("result", "SUCCESS")

            Case "/app/api/user_regist.php", "/app/api/sign_regist.php"
                ' 21: registered now, 22: already known, with the same user_id and Hash
                Dim person As String = field("name") & vbTab & field("birth")
                Dim result As String = "22"
                If Not users.ContainsKey(person) Then
                    result = "21"
                    users(person) = Guid.NewGuid().ToString()
                    hashes(users(person)) = Guid.NewGuid().ToString("N")
                End If
                Return Json("result", result, "user_id", users(person), "Hash", hashes(users(person)))

            Case "/app/api/topic_user_link.php"
                Return Json("result", If(hashes.ContainsKey(field("user_id")), "00", "10"))

            Case "/app/api/link_cohort_no.php"
                If cohorts.ContainsKey(field("cohort_no")) AndAlso hashes.ContainsKey(field("user_id")) AndAlso hashes(field("user_id")) = field("Hash") Then
                    linked.Add(field("cohort_no"))
                    Return Json("result", "SUCCESS")
                End If
                Return Json("result", "ERROR")

            Case "/app/api/link_parent.php"
                If cohorts.ContainsKey(field("parent_cohort_no")) AndAlso cohorts.ContainsKey(field("cohort_no")) AndAlso hashes.ContainsValue(field("Hash")) Then
                    Return Json("result", "SUCCESS")
                End If
                Return Json("result", "ERROR")
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' A compact flat JSON object from name, value, name, value, …
    ''' </summary>
    Function Json(ParamArray pairs() As String) As String
        Dim items As New List(Of String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            items.Add("""" & pairs(i) & """:""" & pairs(i + 1) & """")
        Next
        Return "{" & String.Join(",", items) & "}"
    End Function

End Module
