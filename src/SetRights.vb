''' <summary>
''' Summary description for SetRights.
''' </summary>
Public Class SetRights
    ''' <summary>
    ''' Caldelix stays Nothing until LinkAgain assigns a new service, which is why Load calls
    ''' LinkAgain first.
    ''' </summary>
    Private Caldelix As DRM.MediaDRMService
    ''' <summary>
    ''' Because this list is Shared, it outlives each form instance: Button1 stores this form's list
    ''' here, and the next load reuses its data and check marks instead of querying the service.
    ''' </summary>
    Public Shared PublicChkRights As CheckedListBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub SetRights_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must run before Caldelix is used.
        LinkAgain()

        Dim i As Integer

        If Not PublicChkRights Is Nothing Then
            ChkRights.DataSource = PublicChkRights.DataSource
            ChkRights.DisplayMember = "rightsDescription"
            ChkRights.ValueMember = "rightsID"

            ' Check states are copied by index, so row i here must match row i of the stored list;
            ' both lists are bound to the same data source.
            For i = 0 To PublicChkRights.Items.Count - 1
                ChkRights.SetItemChecked(i, PublicChkRights.GetItemChecked(i))
            Next
        Else
            ' No earlier list is stored, so the rights for the logged-in admin's ID are loaded,
            ' all unchecked.
            ChkRights.DataSource = Caldelix.GetRightsList(frmLogin.adminID).RightsList.DefaultView
            ChkRights.DisplayMember = "rightsDescription"
            ChkRights.ValueMember = "rightsID"
        End If
    End Sub

    ''' <summary>
    ''' Each call drops the previous service object, creates a new one, then logs in through a new
    ''' DRM2.
    ''' </summary>
    Public Sub LinkAgain()
        Caldelix = Nothing
        Caldelix = New DRM.MediaDRMService
        Dim adminLogin As New DRM2
        adminLogin.Login()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A reference to this control is kept, not a copy, so the next SetRights load reads its
        ' bound rows and checks.
        PublicChkRights = ChkRights
        Me.Close()
    End Sub

    Private Sub LinkMediaDRM_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMediaDRM.LinkClicked
        Process.Start("IExplore.exe", "http://www.portal.example/account.aspx")
    End Sub

End Class
