''' <summary>
''' Starts the program as its user does, plays a script on its windows once Form1 is up, answers
''' each message box on the way and gives back their texts.
''' </summary>
Module Harness

    ''' <summary>
    ''' The program in a process of its own, for the tests whose success path ends the process.
    ''' Arguments: the launch argument, then name, birth date, gender code and cohort number to
    ''' confirm. Returns 1 when the program did not end itself; the messages go to the output.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        For Each text As String In Run(args(0), Sub() OpenForm3(args(1), args(2), args(3), args(4)).btnNext.PerformClick())
            Console.WriteLine(text)
        Next
        Return 1
    End Function

    Function Run(launch As String, script As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim starter As New Timer With {.Interval = 100}
        Dim answerer As New Timer With {.Interval = 100}
        AddHandler starter.Tick, Sub()
            starter.Stop()
            Try
                script()
            Finally
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                    open.Close()
                Next
            End Try
        End Sub
        ' A second timer, because a timer does not tick again while its own handler waits.
        AddHandler answerer.Tick, Sub()
            For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                shown.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.Close()
            Next
        End Sub
        starter.Start()
        answerer.Start()
        Program.Main(If(launch Is Nothing, New String() {}, New String() {launch}))
        starter.Dispose()
        answerer.Dispose()
        Return shown
    End Function

    ''' <summary>
    ''' The launch argument for the given query, made as the README makes it with openssl.
    ''' </summary>
    Function Launch(query As String) As String
        Using aes As New AesCryptoServiceProvider With {.Key = Encoding.UTF8.GetBytes(Commons.URLENCKEY), .IV = Encoding.UTF8.GetBytes(Commons.URLENCIV)}
            Dim plain As Byte() = Encoding.UTF8.GetBytes(query)
            Return String.Concat(aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>
    ''' Types the values into Form1 and opens Form3 with its button, as a user does.
    ''' </summary>
    Function OpenForm3(name As String, birth As String, gender As String, cohort As String) As Form3
        Dim input As Form1 = Form1.Form1Instance
        input.txtName.Text = name
        input.txtKana.Text = "カナ"
        input.txtBirth.Text = birth
        input.txtGender.Text = gender
        input.txtAdress.Text = "Sendai"
        input.txtEmail.Text = "a@example.com"
        input.txtTel.Text = "0220000000"
        input.txtCohort.Text = cohort
        input.btnNext.PerformClick()
        Return Application.OpenForms.OfType(Of Form3).Single()
    End Function

    ''' <summary>
    ''' Answers each API path with the reply given for it (an unknown result for others) while act
    ''' runs, with Commons.TOMMOURL pointed here; gives back each path asked, with its form body.
    ''' For the failures that the portal stand-in never gives.
    ''' </summary>
    Function Serving(replies As Dictionary(Of String, String), act As Action) As List(Of String)
        Dim asked As New List(Of String)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:18932/")
        listener.Start()
        Dim server As New Threading.Thread(Sub()
            Try
                Do
                    Dim context As HttpListenerContext = listener.GetContext()
                    Dim path As String = context.Request.Url.AbsolutePath.Substring(1)
                    SyncLock asked
                        asked.Add(path & "?" & New StreamReader(context.Request.InputStream).ReadToEnd())
                    End SyncLock
                    Dim body As Byte() = Encoding.UTF8.GetBytes(If(replies.ContainsKey(path), replies(path), "{""result"":""UNEXPECTED""}"))
                    context.Response.OutputStream.Write(body, 0, body.Length)
                    context.Response.Close()
                Loop
            Catch ex As HttpListenerException
                ' stopped
            End Try
        End Sub)
        Dim portal As String = Commons.TOMMOURL
        Try
            server.Start()
            Commons.TOMMOURL = "http://127.0.0.1:18932/"
            act()
        Finally
            Commons.TOMMOURL = portal
            listener.Close()
            server.Join()
        End Try
        Return asked
    End Function

    ''' <summary>
    ''' Runs Main above in a process of its own, with the browser set to a script that writes
    ''' down the page that xdg-open hands it; gives back the exit code, the page and the output.
    ''' </summary>
    Function RunApart(launch As String, name As String, birth As String, gender As String, cohort As String) As String()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim page As String = Path.Combine(folder, "page")
        Dim browser As String = Path.Combine(folder, "browser")
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" > " & page & ".new && mv " & page & ".new " & page & vbLf)
        Process.Start("chmod", "+x " & browser).WaitForExit()
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {GetType(Harness).Assembly.Location, launch, name, birth, gender, cohort})) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("BROWSER") = browser
        Using child As Process = Process.Start(info)
            Dim output As String = child.StandardOutput.ReadToEnd()
            child.WaitForExit()
            ' xdg-open may still be running when the program has ended.
            For i As Integer = 1 To 50
                If File.Exists(page) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Return {CStr(child.ExitCode), If(File.Exists(page), File.ReadAllText(page).Trim(), ""), output}
        End Using
    End Function

End Module

''' <summary>
''' Starts the portal stand-in from stubs/ on the port of the tests' TOMMOURL setting.
''' </summary>
<SetUpFixture>
Public Class PortalStandIn
    Private stub As Process

    <OneTimeSetUp>
    Public Sub StartStub()
        Dim port As Integer = New Uri(ConfigurationManager.AppSettings("TOMMOURL")).Port
        stub = Process.Start(New ProcessStartInfo("mono", Path.Combine(TestContext.CurrentContext.TestDirectory, "PortalStub.exe") & " " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' It says so once it listens.
        stub.StandardOutput.ReadLine()
    End Sub

    <OneTimeTearDown>
    Public Sub StopStub()
        stub.Kill()
    End Sub

End Class
