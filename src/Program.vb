''' <summary>
''' The start: takes the portal address setting and the launch argument, then runs the input
''' screen Form1.
''' </summary>
Module Program

    <STAThread()>
    Sub Main(ByVal args As String())
        Commons.TOMMOURL = If(ConfigurationManager.AppSettings("TOMMOURL"), Commons.TOMMOURL)

        ' Form3 reaches Form1 both through Form1.Form1Instance and through the default instance.
        Form1.Form1Instance = My.Forms.Form1

        ' The one argument is hex cipher text of
        ' moveflg=…&tid=…&cohort_no=…&myname=…&cid=…&chdname=…&chdcohort_no=…
        If (args.Length > 0) Then
            Commons.Param = args(0)
            For Each item As String In Commons.decrypt(Commons.Param, Commons.URLENCKEY, Commons.URLENCIV).Split("&"c)
                Dim pair() As String = item.Split(New Char() {"="c}, 2)
                Select Case pair(0)
                    Case "moveflg"
                        Form1.Form1Instance.moveflg = CInt(pair(1))
                    Case "tid"
                        Commons.mytopicid = pair(1)
                    Case "cohort_no"
                        Commons.mycohortno = pair(1)
                    Case "myname"
                        Commons.myname = pair(1)
                    Case "cid"
                        Commons.linktopicid = pair(1)
                    Case "chdname"
                        Commons.linkname = pair(1)
                    Case "chdcohort_no"
                        Commons.linkcohortno = pair(1)
                End Select
            Next
        End If

        Application.EnableVisualStyles()
        Application.Run(Form1.Form1Instance)
    End Sub

End Module
