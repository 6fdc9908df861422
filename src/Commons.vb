Imports System.Security.Cryptography
Imports System.Text

Public Class Commons
    Friend Const TOMMOURL_DEV As String = "https://dev.participant-portal.example/"
    Const SETUSERPAGEURL = "app/pc/user_info.php"
    Const FINISHPAGEURL = "app/pc/finish.php"
    Const FINISHLINKPAGEURL = "app/pc/finish_link.php"
    Const GETTERMURL = "https://my.participant-portal.example/app/kiyaku_2_0/kiyaku_policy.html"

    Public Shared TESTFLG = 1 '0:開発 1:本番
    ''' <summary>
    ''' Shared and writable, so reassigning it changes every URL getter's result while TESTFLG is 1;
    ''' it must end with "/" because page paths are appended without a separator.
    ''' </summary>
    Public Shared TOMMOURL As String = "https://my.participant-portal.example/"
    Public Shared MYPAGEURL As String = "app/pc/mypage.php"
    Public USERPASS As String = ""
    Public Shared pinpass As String = ""
    Public Shared mycohortno As String = ""
    Public Shared mytopicid As String = ""
    Public Shared myname As String = ""
    Public Shared linkcohortno As String = ""
    Public Shared linktopicid As String = ""
    Public Shared linkname As String = ""
    Public Shared Param As String = ""
    Public Shared bbCert As Byte() = {}

    Public Shared URLENCKEY = "REPLACE_WITH_32_CHAR_URL_ENC_KEY"
    Public Shared URLENCIV = "REPLACE_16CHARIV"

    ''' <summary>
    ''' Picks the base by TESTFLG and appends the page path, e.g. TESTFLG 1 gives TOMMOURL followed
    ''' by "app/pc/user_info.php"; any other TESTFLG than 0 or 1 leaves the base empty, so only the
    ''' relative path comes back.
    ''' </summary>
    Public Shared Function getsetUserPageURL() As String
        Dim URL As String = ""

        If TESTFLG = 0 Then
            URL = TOMMOURL_DEV
        ElseIf TESTFLG = 1 Then
            URL = TOMMOURL
        End If

        URL = URL & SETUSERPAGEURL

        Return URL
    End Function


    Public Shared Function getFinishPageURL() As String
        Dim URL As String = ""

        If TESTFLG = 0 Then
            URL = TOMMOURL_DEV
        ElseIf TESTFLG = 1 Then
            URL = TOMMOURL
        End If

        URL = URL & FINISHPAGEURL

        Return URL

    End Function

    Public Shared Function getFinishLinkPageURL() As String
        Dim URL As String = ""

        If TESTFLG = 0 Then
            URL = TOMMOURL_DEV
        ElseIf TESTFLG = 1 Then
            URL = TOMMOURL
        End If

        URL = URL & FINISHLINKPAGEURL

        Return URL

    End Function

    ''' <summary>
    ''' Unlike the other getters, the path comes from the writable Shared MYPAGEURL, so changing it
    ''' alters the result.
    ''' </summary>
    Public Shared Function getMyPageURL() As String
        Dim URL As String = ""

        If TESTFLG = 0 Then
            URL = TOMMOURL_DEV
        ElseIf TESTFLG = 1 Then
            URL = TOMMOURL
        End If

        URL = URL & MYPAGEURL

        Return URL
    End Function

    ''' <summary>
    ''' Reads and writes the Shared pinpass field, so a value set here is seen through pinpass
    ''' directly and vice versa.
    ''' </summary>
    Shared Property pinPassProp As String
        Get
            Return pinpass
        End Get
        Set(value As String)
            pinpass = value
        End Set
    End Property

    ''' <summary>
    ''' With no As clause the result is an Object holding a String. The key's UTF-8 bytes must form
    ''' a valid AES key length and the IV's must be 16 bytes, or the setters throw.
    ''' </summary>
    Public Shared Function decrypt(encdata As String, key As String, iv As String)
        Dim decAes = New AesCryptoServiceProvider()
        decAes.BlockSize = 128
        decAes.KeySize = 128
        decAes.IV = Encoding.UTF8.GetBytes(iv)
        decAes.Key = Encoding.UTF8.GetBytes(key)
        decAes.Mode = CipherMode.CBC
        decAes.Padding = PaddingMode.PKCS7

        ' Each pair of hex characters becomes one byte, e.g. "0aFF" gives {10, 255}, so the input
        ' is expected to have even length.
        Dim encbytes(encdata.Length / 2 - 1) As Byte
        For ch As Integer = 0 To encdata.Length / 2 - 1
            encbytes(ch) = Convert.ToByte(encdata.Substring(ch * 2, 2), 16)
        Next

        Dim decTrans As ICryptoTransform = decAes.CreateDecryptor()

        ' TransformFinalBlock removes the PKCS7 padding; a wrong key, IV or corrupted input can
        ' make it throw a CryptographicException.
        Dim returnbyte As Byte() = decTrans.TransformFinalBlock(encbytes, 0, encbytes.Length)
        decTrans.Dispose()
        decAes.Dispose()

        Return Encoding.UTF8.GetString(returnbyte)
    End Function

End Class
