Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Starts the program as its user does, plays a script on its windows once Form1 is up, answers
''' each message box on the way and gives back their texts.
''' </summary>
Module Harness

    Function Run(launch As String, script As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim starter As New Timer With {.Interval = 100}
        Dim answerer As New Timer With {.Interval = 100}
        AddHandler starter.Tick, Sub()
                                     starter.Stop()
                                     Try
                                         script()
                                     Finally
                                         Form1.Form1Instance.Close()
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
        Return input.OwnedForms.OfType(Of Form3).Single()
    End Function

End Module
