''' <summary>
''' The page URLs and the launch argument's decryption.
''' </summary>
<TestFixture>
Public Class CommonsTests

    ''' <summary>
    ''' With 0, the four page addresses are fixed dev-portal addresses. With 1, each is
    ''' Commons.TOMMOURL followed by its page path.
    ''' </summary>
    <Test>
    Public Sub PageUrlsFollowTestflg()
        Try
            Commons.TESTFLG = 0
            Assert.That({Commons.getsetUserPageURL(), Commons.getFinishPageURL(), Commons.getFinishLinkPageURL(), Commons.getMyPageURL()}, [Is].EqualTo({
                "https://dev.participant-portal.example/app/pc/user_info.php", "https://dev.participant-portal.example/app/pc/finish.php",
                "https://dev.participant-portal.example/app/pc/finish_link.php", "https://dev.participant-portal.example/app/pc/mypage.php"}))
            Commons.TESTFLG = 1
            Assert.That({Commons.getsetUserPageURL(), Commons.getFinishPageURL(), Commons.getFinishLinkPageURL(), Commons.getMyPageURL()}, [Is].EqualTo({
                Commons.TOMMOURL & "app/pc/user_info.php", Commons.TOMMOURL & "app/pc/finish.php",
                Commons.TOMMOURL & "app/pc/finish_link.php", Commons.TOMMOURL & "app/pc/mypage.php"}))
        Finally
            ' TESTFLG goes back to 1 even when an assertion fails, because the other tests reach
            ' the portal through TOMMOURL.
            Commons.TESTFLG = 1
        End Try
    End Sub

    ''' <summary>
    ''' decrypt takes hex cipher text plus key and IV, and returns UTF-8 text. The expected value
    ''' shows that multibyte characters come through intact.
    ''' </summary>
    <Test>
    Public Sub DecryptReadsOpensslCipherText()
        ' printf '登録 ok' | openssl enc -aes-256-cbc with the placeholder key and IV, as hex
        Assert.That(Commons.decrypt("0245076bf0ed6ad7243566db8b7088db", Commons.URLENCKEY, Commons.URLENCIV), [Is].EqualTo("登録 ok"))
    End Sub

End Class
