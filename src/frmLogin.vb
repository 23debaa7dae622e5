''' <summary>
''' The start form: logs the administrator in to the DRM service and opens Form1.
''' </summary>
Public Class frmLogin
    Public Shared adminID As String
    Public Shared adminName As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        DRM2.UserName = txtUserName.Text
        DRM2.Password = txtPassword.Text
        Try
            adminID = New DRM2().Login()
        Catch eLink As System.Net.WebException
            MsgBox("Unable to connect drmservice.example Server! Please make sure you can connect to Internet!", , "Notice:")
            Exit Sub
        End Try
        ' The service answers "" when the user name or password is wrong.
        If adminID = "" Then
            MsgBox("Wrong user name or password. Please try again.", , "Notice:")
            Exit Sub
        End If
        adminName = txtUserName.Text
        Hide()
        Dim form As New Form1
        form.Show()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub
End Class
