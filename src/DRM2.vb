''' <summary>
''' Logs in to the DRM service on a fresh proxy with the credentials that frmLogin stored.
''' </summary>
Public Class DRM2
    Public Shared UserName As String
    Public Shared Password As String

    ''' <summary>
    ''' Returns the administrator's ID, or "" when the user name or password is wrong.
    ''' </summary>
    Public Function Login() As String
        Dim service As New DRM.MediaDRMService
        service.AuthSoapHdValue = New DRM.AuthSoapHd
        service.AuthSoapHdValue.UserName = UserName
        service.AuthSoapHdValue.Password = Password
        Return service.AdminLogin()
    End Function
End Class
