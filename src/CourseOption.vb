' Creates or edits a seed record through a DRM web service, from a dialog that Form1 opens. Load
' reads Form1.bAddCourse to pick the mode. Edit mode copies the selected seed's details into the
' public fields and locks the course ID and the live checkbox. Add mode leaves both open. The save
' button's caption then picks the path: a new file seed gets fresh keys from the rights manager
' objects, a new live seed also builds an encoder DRM profile, and an edit sends the stored keys
' back with the edited names. Service work follows a call to LinkAgain, which replaces the service
' instance and logs in again.
Imports System.Data.SqlClient


Public Class CourseOption
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器需要该调用。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Public Shared bAdd As Boolean = False
    Dim RMKeys As WMRMOBJSLib.WMRMKeys
    Dim DRM As WMEncoderLib.IWMDRMContentAuthor
    Dim DRMProColl As WMEncoderLib.IWMDRMProfileCollection
    Dim DRMPro As WMEncoderLib.IWMDRMProfile
    Dim ProAttr As WMEncoderLib.IWMDRMAttributes
    Dim vPrivKeyTtlHdr, vPubKeyTtlHdr, vSignedPubKey, sSigLSCert, sSigRootCert As String
    Dim sPublicKeyV9, sLicenseURL9, vProfileID, vKeyID, vSeed, seedID As String
    Dim Caldelix As GalveVan.DRM.MediaDRMService
    ''' <summary>
    ''' These carry the seed's values between Load, the generators and the service calls. In edit
    ''' mode Load fills them from the stored seed, so SeedUpdate writes those keys back as they
    ''' were.
    ''' </summary>
    Public Seed, CourseID, SeedName, KeyID, PrivateKey, SignedPubKey, PublicKey, PublicKey7, Individualization As String
    Public CreateDate, UpdateDate As DateTime
    Public RightID As String
    Private WithEvents Encoder As WMEncoderLib.WMEncoder

    ''' <summary>
    ''' These shared handles to this dialog's combo boxes are set by BindToComboBox and stay Nothing
    ''' until the form has loaded.
    ''' </summary>
    Public Shared combo1 As ComboBox
    Public Shared ComboG As ComboBox

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            ' Load sets the caption, so it picks the branch: "新建" is add mode, where chkLive
            ' chooses a file seed or a live seed, and "保存" is edit mode.
            If btnSave.Text = "新建" And chkLive.Checked = False Then
                LinkAgain()

                GenerateParam()

                ' Both "N/A" arguments go to the service as literal text.
                Caldelix.AddSeed(Seed, SeedName, KeyID, RightID, PrivateKey, SignedPubKey, PublicKey, PublicKey7, Individualization, CreateDate, UpdateDate, "N/A", "N/A", frmLogin.adminID)

                BindToCourseListOnForm1()
                Me.Close()

            ElseIf btnSave.Text = "新建" And chkLive.Checked = True Then
                LinkAgain()

                GenKeyAndCreateProfile()
                Caldelix.AddSeed(Seed, SeedName, KeyID, RightID, PrivateKey, SignedPubKey, PublicKey, PublicKey7, Individualization, CreateDate, UpdateDate, "N/A", "N/A", frmLogin.adminID)

                Me.Close()
            ElseIf btnSave.Text = "保存" Then
                LinkAgain()
                ' The name, course ID, right and individualization come from the controls, but the
                ' key fields are the ones Load read, so an edit never makes new keys.
                Caldelix.SeedUpdate(seedID, Seed, txtCourseID.Text, txtSeedName.Text, CInt(ComboBox1.SelectedValue), KeyID, PrivateKey, SignedPubKey, PublicKey, PublicKey7, txtIndiVersion.Text, CreateDate, UpdateDate, frmLogin.adminID)
                Form1.cbxCourse.DataSource = Caldelix.GetCourseListFileDRM(frmLogin.adminID).b.DefaultView()
                Form1.cbxCourse.DisplayMember = "SeedName"
                Form1.cbxCourse.ValueMember = "SeedID"
                ' Rebinding the data source changes the selection, so the edited seed is selected
                ' again by its ID.
                Form1.cbxCourse.SelectedValue = seedID

                Me.Close()
            End If
        Catch ex As Exception
            ' A failure in any branch ends up here, and the dialog stays open.
            MsgBox(ex.Message + "," + "您的Windows Media Encoder 可能已经破损,请重新安装")
        End Try


    End Sub
    ''' <summary>
    ''' Builds a file seed: the signing keys, seed and key ID come from WMRMKeys, the key ID is also
    ''' stored as PublicKey7, and SignedPubKey gets a fixed marker text.
    ''' </summary>
    Sub GenerateParam()
        Dim RMKeys As New WMRMOBJSLib.WMRMKeys
        Dim RMHeader As New WMRMOBJSLib.WMRMHeader
        Dim RMProtect As New WMRMOBJSLib.WMRMProtect

        RMKeys.GenerateSigningKeys(PrivateKey, PublicKey)
        Seed = RMKeys.GenerateSeed
        KeyID = RMKeys.GenerateKeyID
        SignedPubKey = "FileDRMNull"
        PublicKey7 = KeyID

        Individualization = txtIndiVersion.Text
        CourseID = txtCourseID.Text
        SeedName = txtSeedName.Text
        RightID = CStr(ComboBox1.SelectedValue)
        CreateDate = DateTime.Now
        UpdateDate = DateTime.Now

    End Sub
    ''' <summary>
    ''' Builds a live seed: GenerateSigningKeysEx fills the private, public and signed public keys,
    ''' and CreateDRMProfile registers a profile with the encoder and returns the license server
    ''' certificate, which is kept as PublicKey7.
    ''' </summary>
    Sub GenKeyAndCreateProfile()
        RMKeys = New WMRMOBJSLib.WMRMKeys
        Encoder = New WMEncoderLib.WMEncoder
        DRM = Encoder.EncoderDRMContentAuthor
        DRMProColl = DRM.DRMProfileCollection
        Dim ProfileID As String

        Dim sPrivKeyTtlHdr As String = "PRIVATE_KEY_HEADER_PLACEHOLDER"
        Dim sPubKeyTtlHdr As String = "PUBLIC_KEY_HEADER_PLACEHOLDER"

        RMKeys.GenerateSigningKeysEx(PrivateKey, PublicKey, SignedPubKey)


        Dim DRMSLURL As String = "http://203.0.113.10/license/"
        Dim SigLSCert As String
        SigLSCert = DRM.CreateDRMProfile(DRMSLURL, PrivateKey, SignedPubKey, sPrivKeyTtlHdr, sPubKeyTtlHdr, ProfileID, Seed)
        ' This treats the last item in the collection (index Count - 1) as the profile just
        ' created, and makes it the session profile.
        DRMPro = DRMProColl.Item(DRMProColl.Count - 1)
        DRM.SetSessionDRMProfile(DRMPro.ID, KeyID)
        SeedName = txtSeedName.Text
        CourseID = txtCourseID.Text
        PublicKey7 = SigLSCert
        Individualization = txtIndiVersion.Text
        RightID = CStr(ComboBox1.SelectedValue)
        CreateDate = DateTime.Now
        UpdateDate = DateTime.Now

    End Sub
    Sub BindToComboBox()
        LinkAgain()
        ComboBox1.DataSource = Caldelix.GetRightsList(frmLogin.adminID).RightsList.DefaultView()
        ComboBox1.DisplayMember = "rightsDescription"
        ComboBox1.ValueMember = "rightsID"

        ' In edit mode RightID came from the stored seed in Load. In add mode the first right is
        ' picked, which needs at least one row.
        If Form1.bAddCourse = False Then
            ComboBox1.SelectedValue = RightID
        Else
            ComboBox1.SelectedIndex = 0
        End If

        combo1 = ComboBox1

        Dim service As New GalveVan.DRM.MediaDRMService()
        ComboGroups.DataSource = service.GetGroupsList(frmLogin.adminID).Tables("GroupsList").DefaultView()
        ComboGroups.DisplayMember = "GroupName"
        ComboGroups.ValueMember = "GroupID"
        ' Selecting index 0 needs the group list to have at least one row.
        ComboGroups.SelectedIndex = 0
        ComboG = ComboGroups


    End Sub

    Sub BindToCourseListOnForm1()
        LinkAgain()
        Form1.cbxCourse.DataSource = Caldelix.GetCourseListFileDRM(frmLogin.adminID).b.DefaultView()
        Form1.cbxCourse.DisplayMember = "SeedName"
        Form1.cbxCourse.ValueMember = "SeedID"
        ' After rebinding, the first course is selected, which fails on an empty list.
        Form1.cbxCourse.SelectedIndex = 0
    End Sub
    Private Sub CourseOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LinkAgain()
        If Form1.bAddCourse = False Then
            Try
                txtCourseID.ReadOnly = True

                btnSave.Text = "保存"
                ' The seed being edited is whichever course is selected in Form1 when the dialog
                ' opens.
                seedID = CStr(Form1.cbxCourse.SelectedValue)
                Dim seedDetails As GalveVan.DRM.SeedDetails = Caldelix.GetSeedDetails(CInt(seedID), frmLogin.adminID)

                Dim sTester As String = Caldelix.SearchSeedIsFileDRM(seedID, frmLogin.adminID)
                ' A non-empty result marks a file seed, so the live box is cleared. An empty
                ' result means a live seed.
                If sTester <> "" Then
                    chkLive.Checked = False
                Else
                    chkLive.Checked = True
                End If

                txtSeedName.Text = seedDetails.SeedName
                txtIndiVersion.Text = seedDetails.Individualization

                Seed = seedDetails.Seed
                KeyID = seedDetails.KeyID
                PrivateKey = seedDetails.PrivateKey
                SignedPubKey = seedDetails.SignedPubKey
                PublicKey = seedDetails.PublicKey
                PublicKey7 = seedDetails.PublicKey7
                Individualization = seedDetails.Individualization
                ' Both dates are set to the current time instead of the stored values.
                CreateDate = Now
                UpdateDate = Now
                RightID = seedDetails.RightID
                ' The seed kind can't be changed while editing.
                chkLive.Enabled = False
            Catch ex As Exception
                ' The seed was not read, so the dialog closes rather than save empty fields over it.
                MsgBox(ex.Message + "连接已经超时,请重新连接")
                Me.Close()
                Exit Sub
            End Try
        Else

            txtCourseID.ReadOnly = False
            btnSave.Text = "新建"
            chkLive.Enabled = True

        End If
        ' This runs in both modes after RightID is set, because the right combo's selection
        ' depends on it.
        BindToComboBox()

    End Sub
    ''' <summary>
    ''' Drops the old service instance, creates a new one, and logs in again through a new DRM2
    ''' object.
    ''' </summary>
    Sub LinkAgain()

        Caldelix = Nothing
        Caldelix = New GalveVan.DRM.MediaDRMService()
        Dim adminLogin As New DRM2()
        adminLogin.Login()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
