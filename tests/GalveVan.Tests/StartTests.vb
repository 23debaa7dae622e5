''' <summary>
''' Checks that each form builds with its resources. Logging in through frmLogin rejects a wrong
''' password and, on success, hides the login and opens Form1 with the administrator's profiles and
''' welcome title.
''' </summary>
<Collection("Program")> _
Public Class StartTests

    <Fact()> _
    Public Sub FormsBuildWithTheirResources()
        Assert.NotNull(New frmLogin().Text)
        Dim main As New Form1
        Assert.NotNull(main.Icon)
        Assert.NotNull(main.ErrorProvider3.Icon)
        Assert.NotNull(New SetRights().Icon)
        Assert.NotNull(New ViewProfile().Icon)
        Assert.NotNull(New aboutUs().Icon)
        Assert.Equal("保存", New CourseOption().btnSave.Text)
    End Sub

    <Fact()> _
    Public Sub LoginOpensForm1WithTheAdministratorsProfiles()
        Dim login As New frmLogin
        login.Show()
        login.txtUserName.Text = "demo"
        login.txtPassword.Text = "wrong"
        ' The shared cbxCourse is cleared so it can show that a failed login does not set it, and
        ' after success it leads to the Form1 that the login opened.
        Form1.cbxCourse = Nothing
        Using answers As New Dialogs(Dialogs.Press(DialogResult.OK))
            login.btnLogin.PerformClick()
            Assert.Equal("Wrong user name or password. Please try again.", answers.Messages.Single())
        End Using
        Assert.True(login.Visible)
        Assert.Null(Form1.cbxCourse)

        login.txtPassword.Text = "demo123"
        login.btnLogin.PerformClick()
        Assert.False(login.Visible)
        Dim main As Form1 = CType(Form1.cbxCourse.FindForm(), Form1)
        Assert.Equal("IxriNor Packager 2.0.3 - Welcome demo", main.Text)
        Assert.Equal({"Training Video"}, main.cbxCourseList.Items.Cast(Of DataRowView)().Select(Function(row) CStr(row("SeedName"))))
        main.Hide()
    End Sub
End Class
