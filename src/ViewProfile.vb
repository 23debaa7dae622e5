''' <summary>
''' Summary description for ViewProfile.
''' </summary>
Public Class ViewProfile
    ''' <summary>
    ''' Caldelix is Nothing until LinkAgain runs.
    ''' </summary>
    Private Caldelix As DRM.MediaDRMService

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub ViewProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must run before any Caldelix call, because the field is Nothing until then.
        LinkAgain()

        Dim i As Integer

        ' The seed ID comes from the item selected in cbxCourse on Form1 and is converted to
        ' Integer.
        Dim ChoosenSeed As Integer = Form1.cbxCourse.SelectedValue

        txtSeedID.Text = ChoosenSeed
        ' Each of these three lines makes its own GetSeedDetails call with the same seed and admin
        ' ID.
        txtSeedName.Text = Caldelix.GetSeedDetails(ChoosenSeed, frmLogin.adminID).SeedName
        txtSecurity.Text = Caldelix.GetSeedDetails(ChoosenSeed, frmLogin.adminID).Individualization
        txtKeyID.Text = Caldelix.GetSeedDetails(ChoosenSeed, frmLogin.adminID).KeyID

        ' The list shows RightsInfo and keeps RightsID for each right the service returns for this
        ' seed and admin.
        ListRights.DataSource = Caldelix.GetSeedRights(frmLogin.adminID, ChoosenSeed).GetSeedRights.DefaultView
        ListRights.DisplayMember = "RightsInfo"
        ListRights.ValueMember = "RightsID"

        ' Each item is assigned as SelectedItem in order, from 0 to Count - 1; when the seed has
        ' no rights, the loop does not run.
        For i = 0 To ListRights.Items.Count - 1
            ListRights.SelectedItem = ListRights.Items(i)
        Next

    End Sub

    Private Sub LinkMediaDRM_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMediaDRM.LinkClicked
        Process.Start("IExplore.exe", "http://www.portal.example/account.aspx")
    End Sub

    ''' <summary>
    ''' Each call replaces the service object and logs in again through a new DRM2.
    ''' </summary>
    Public Sub LinkAgain()
        Caldelix = Nothing
        Caldelix = New DRM.MediaDRMService
        Dim adminLogin As New DRM2
        adminLogin.Login()
    End Sub
End Class
