''' <summary>
''' Input screen: the registrant's values are typed here and handed to the confirmation screen
''' Form3, which writes them back once the server has confirmed them.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' The instance that Form3 reads and writes. The start sets it to the default instance, so
    ''' that Form1.Form1Instance and Form1 are one object.
    ''' </summary>
    Public Shared Form1Instance As Form1
    ''' <summary>
    ''' 1:登録 2:編集 8:追加コホート申請 9:閲覧申請, from the launch argument.
    ''' </summary>
    Public moveflg As Integer = 0
    ''' <summary>
    ''' 認証SW, set by Form3: 5 認証済(登録), 6 認証済(編集).
    ''' </summary>
    Public authflg As Integer = 0

    ''' <summary>
    ''' 確認画面へ進むボタンクリック
    ''' </summary>
    ''' <param name="sender">システムより連携</param>
    ''' <param name="e">システムより連携</param>
    ''' <remarks></remarks>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Dim frm As New Form3

        ' Form3 copies these in its Load, so they are set before it is shown. The gender stays
        ' the code as typed.
        frm.strName = Me.txtName.Text
        frm.strKana = Me.txtKana.Text
        frm.strBirth = Me.txtBirth.Text
        frm.strGender = Me.txtGender.Text
        frm.strAddress = Me.txtAdress.Text
        frm.strEmail = Me.txtEmail.Text
        frm.strTel = Me.txtTel.Text
        frm.strCohort = Me.txtCohort.Text

        frm.Show()
    End Sub

End Class
