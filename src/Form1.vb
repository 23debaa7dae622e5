' Main packaging window: the user picks media files into a list, chooses where the outputs go, and
' then encrypts each file with the Windows Media Rights Manager objects. Key material comes either
' from an existing license profile fetched from the remote DRM service, or from a new profile that
' is created, given rights and stored for each file. btnBrowse_Click fills ListView1 rows with
' name, size, input path, output path and status, and keeps StrInput in step with them.
' btnPackage_Click reads those columns, builds a key and a signed header per row, writes the
' protected file and records the outcome in the status column. LinkAgain replaces the service
' proxy, so it runs before each group of service calls.
Imports System
Imports System.Drawing
Imports System.Collections
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports WMEncoderLib
Imports WMRMOBJSLib
Imports System.Threading
Imports System.Data.SqlDbType
Imports GalveVan.DRM
Imports GalveVan.Model
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' bAddCourse is set to True before the CourseOption dialog opens and to False before the
    ''' ViewProfile dialog opens. Being Shared, it can be read without a Form1 reference.
    ''' </summary>
    Public Shared bAdd As Boolean = False
    Public Shared bAddCourse As Boolean = False
    ''' <summary>
    ''' Of these, the code below assigns seed (in GenerateParam) and header (the signed header of
    ''' the file being protected). Both are Object because they take COM results.
    ''' </summary>
    Dim seed As Object, siteurl As Object, oldHeaderObj As Object, cid As String, rid As String, kid As String, key As String, input As String, output As String, v1regpage As Object, v2regpage As Object, licurl As Object, v1licurl As Object, ownerX As Object, header As Object, result As Object, value As Object, secversion As Object, reusekid As Object
    Dim inputfile As Object, outputfile As Object, headerfile As Object, outputdir As Object, headerdir As Object, inputfiledefault As Object
    Dim sign As Object, signcertcn As Object, signstorename As Object
    Dim description As String
    Dim contentServerPrivKey As String
    Dim contentServerPubKey As String
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Holds the input paths, one per ListView1 row, in the same order. MenuDelete_Click removes
    ''' from both at the same index and txtInput_Validated edits entries by row index, so the two
    ''' must stay aligned.
    ''' </summary>
    Dim StrInput As New ArrayList
    Dim StrRightsID As New ArrayList
    Dim BoolDelete As Boolean = False
    Dim boolFormLoad As Boolean = False
    Dim FileNow As String
    Dim Arr2 As New ArrayList
    Dim Email As String
    Dim CategoryID As String
    Dim AdURL As String
    Dim bDone As Boolean
    ''' <summary>
    ''' Proxy to the remote DRM service. LinkAgain creates a new instance, and every packaging and
    ''' binding path calls it before using this field.
    ''' </summary>
    Dim caldelix As DRM.MediaDRMService

    ''' <summary>
    ''' The public fields below hold one freshly generated profile. GenerateParam fills them and the
    ''' new-profile branch of btnPackage_Click passes them to AddSeed.
    ''' </summary>
    Dim seedID As String
    Public CourseID As String
    Public SeedName As String
    Public KeyID As String
    Public PrivateKey As String
    Public SignedPubKey As String
    Public PublicKey As String
    Public PublicKey7 As String
    Public Individualization As String
    Public CreateDate As Date
    Public UpdateDate As Date
    Public RightID As String

    ''' <summary>
    ''' Set by any file that fails during a packaging run. It picks the summary message and is reset
    ''' to False afterwards, so each run starts clean.
    ''' </summary>
    Dim ErrorOccur As Boolean = False

    Dim OutputFolder As String
    ''' <summary>
    ''' Shared reference to cbxCourseList, assigned in BindToComboBox, so the profile combo can be
    ''' reached through the class.
    ''' </summary>
    Public Shared cbxCourse As ComboBox

    ''' <summary>
    ''' Connects to the service and loads the profiles, then docks the progress bar in the status
    ''' bar and sets up the output-folder choices.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' If the connection fails here or in BindToComboBox, a message is shown and the
            ' profile list stays empty.
            LinkAgain()
            BindToComboBox()
        Catch eLink As System.Net.WebException
            MsgBox("Unable to connect drmservice.example Server! Please make sure you can connect to Internet! Please try to restart IxriNor Packager!")
        End Try

        ' Puts pBar1 over status bar panel 1, using the panel widths at load time.
        AddControlToStatusBar(StatusBar1, 1, Me.pBar1) '添加自定义控件到状态栏

        Text += " - Welcome " & frmLogin.adminName
        ' Item 0 means "write next to the input" and item 1 opens a folder picker. Folders the
        ' user picks are appended after these two, so any index of 2 or more is a real folder
        ' path.
        ComboOutput.Items.Add("Use Same Directory")
        ComboOutput.Items.Add("Add New Path")
        ComboOutput.SelectedIndex = 0
        ' Turned on only after the initial selection, so ComboOutput_SelectedIndexChanged ignores
        ' the changes made during load.
        ComboOutputEnabled = True
    End Sub
    ''' <summary>
    ''' Request and response kept by GetHttpStream. The returned stream belongs to the response held
    ''' here.
    ''' </summary>
    Dim wreqScrape As System.Net.HttpWebRequest
    Dim wresScrape As System.Net.HttpWebResponse
#Region " Methods "
    ''' <summary>
    ''' Fills the profile combo with the logged-in admin's profiles. SeedName is shown and SeedID is
    ''' the value, so cbxCourseList.SelectedValue in btnPackage_Click is a seed ID.
    ''' </summary>
    Sub BindToComboBox()

        ' LinkAgain runs here as well, so a call from Form1_Load builds the proxy twice.
        LinkAgain()
        cbxCourseList.DataSource = caldelix.GetCourseListFileDRM(frmLogin.adminID).b.DefaultView
        cbxCourseList.DisplayMember = "SeedName"
        cbxCourseList.ValueMember = "SeedID"
        ' Setting SelectedIndex to 0 on an empty list would throw, so the first profile is
        ' selected only when the list has entries.
        If cbxCourseList.Items.Count > 0 Then
            cbxCourseList.SelectedIndex = 0
        End If
        cbxCourse = cbxCourseList
    End Sub
    ''' <summary>
    ''' Sends a GET with a browser user agent and a 10-second timeout, and returns the live response
    ''' stream.
    ''' </summary>
    Public Function GetHttpStream(ByVal url As String) As System.IO.Stream
        wreqScrape = DirectCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)

        With wreqScrape
            .UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0b; Windows NT 5.1)"
            .Method = "GET"
            .Timeout = 10000
        End With

        ' ..and retrieve the Stream 
        Try
            wresScrape = DirectCast(wreqScrape.GetResponse(), System.Net.HttpWebResponse)


            Return wresScrape.GetResponseStream()

        Catch ex As System.Exception
            ' Every failure, WebException included, is rethrown as a plain Exception with a fixed
            ' message, so callers can only catch Exception and the original error is not kept.
            Throw New System.Exception("There was an error retrieving the Web page you requested. Please check the Url and your connection to the Internet, and try again.")
        End Try
    End Function

#End Region

#Region "Packaging"

    ''' <summary>
    ''' Encrypts every listed file. When CheckGenerateDRM is unchecked, all files share the key
    ''' material of the profile chosen in cbxCourseList. When it is checked, each file gets its own
    ''' new profile, carrying the rights ticked in SetRights. In both modes the rows are scanned
    ''' first for "_P". If any row has it, the user is asked to confirm, and a Yes re-enters this
    ''' method with the scan skipped.
    ''' </summary>
    Private Sub btnPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPackage.Click
        ' The three COM objects are created once per click and reused for every file. Their
        ' properties are overwritten on each pass.
        Dim myheader As New WMRMOBJSLib.WMRMHeaderClass
        Dim mykeys As New WMRMOBJSLib.WMRMKeysClass
        Dim myprotect As New WMRMOBJSLib.WMRMProtectClass
        Dim str As String
        Dim intEstimated As Single
        Dim CourseSeed As String
        Dim drmID As String
        If CheckGenerateDRM.Checked = False Then
            Try
                LinkAgain()
                ' This is the SeedID, because of the ValueMember set in BindToComboBox.
                CourseSeed = cbxCourseList.SelectedValue

                ' One service call gives the seed, key ID, private key and individualization
                ' version used for every file in this branch.
                Dim seedDetails As DRM.SeedDetails = caldelix.GetSeedDetails(CourseSeed, frmLogin.adminID)
                drmID = seedDetails.RightID
                ' has_P is an Integer field that starts at 0, so the first click scans. Once it is
                ' -1 (no match found, or the user answered Yes), later clicks skip the scan
                ' because the field keeps its value.
                If has_P <> -1 Then

                    ' The scan stops at the first row whose file name holds "_P", so any such row
                    ' brings up the prompt below.
                    For j As Integer = 0 To ListView1.Items.Count - 1
                        ' IndexOf returns -1 when "_P" is absent. For "clip_P.wmv" it returns 4,
                        ' which stops the scan.
                        has_P = ListView1.Items(j).SubItems(0).Text.IndexOf("_P")
                        If has_P <> -1 Then Exit For
                    Next
                End If
                If has_P = -1 Then
                    btnPackage.Enabled = False

                    pBar1.Visible = True
                    pBar1.Minimum = 0
                    ' One PerformStep runs per file, plus one more after the loop. ProgressBar
                    ' caps Value at Maximum, so the extra step only makes sure the bar reads full.
                    pBar1.Maximum = ListView1.Items.Count
                    pBar1.Value = 0
                    pBar1.Step = 1
                    For i As Integer = 0 To ListView1.Items.Count - 1
                        ' The size column reads like "500.000 M". Trimming the M chars leaves
                        ' "500.000 ", which VB converts to a number, and this is multiplied by
                        ' 0.003 minutes per MB. For example, 500 MB adds 1.5, and Math.Round turns
                        ' 1.5 into 2 minutes.
                        intEstimated += ListView1.Items(i).SubItems(1).Text.Trim(New Char() {"M"c}) * 0.003
                    Next
                    ' Totals under 0.5 round to 0 and are shown as "about 1 minute". Math.Round
                    ' rounds halves to even, so 2.5 shows as 2.
                    If Math.Round(intEstimated) = 0 Then
                        Me.Text = "Encrypt will spend about 1 minute, Please wait..."
                    Else
                        Me.Text = "Encrypt will spend about " & Math.Round(intEstimated) & " minutes. Please wait..."
                    End If

                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    For i As Integer = 0 To ListView1.Items.Count - 1
                        FileNow = ListView1.Items(i).SubItems(0).Text
                        StatusBarPanel1.Text = "Encrypting " + FileNow
                        pBar1.PerformStep()

                        ' The key is derived from the seed and key ID. Since both are the same for
                        ' every row in this branch, every file gets the same content key.
                        mykeys.Seed = seedDetails.Seed
                        mykeys.KeyID = seedDetails.KeyID
                        str = mykeys.GenerateKey()
                        myheader.KeyID = seedDetails.KeyID
                        Dim GUID As String = caldelix.GetAdminGUID(frmLogin.adminID)
                        ' The license acquisition URL carries the seed ID and the admin GUID as
                        ' query parameters, so the license server can tell which profile and
                        ' account a file belongs to.
                        myheader.LicenseAcqURL = "http://www.drmservice.example/licensepreparing.aspx?sid=" & CourseSeed & "&aid=" & GUID
                        ' The checksum is computed from the content key just generated, so it must
                        ' follow GenerateKey.
                        myheader.SetCheckSum(str)
                        myheader.IndividualizedVersion = seedDetails.Individualization

                        ' Signing comes after the key ID, URL, checksum and version are set, and
                        ' Header is read only afterwards, so the signed header covers all of them.
                        myheader.Sign(seedDetails.PrivateKey)
                        header = myheader.Header
                        ' Column 2 is the input path, column 3 the output path and column 4 the
                        ' status text.
                        myprotect.InputFile = ListView1.Items(i).SubItems(2).Text
                        myprotect.Key = str
                        myprotect.Header = header
                        Try
                            myprotect.ProtectFile(ListView1.Items(i).SubItems(3).Text)
                            ListView1.Items(i).SubItems(4).Text = "Successful!"
                        Catch e2 As COMException
                            ErrorOccur = True

                            ' Two COM error codes are reported on the row with their own text, any
                            ' other with its message, and the loop goes on to the next file.
                            If e2.ErrorCode = -1073469170 Then
                                ListView1.Items(i).SubItems(4).Text = "Failed. Error: This file has encrypted already."

                                Continue For
                            ElseIf e2.ErrorCode = -1073469159 Then
                                ListView1.Items(i).SubItems(4).Text = "Failed. Error: This file is damaged. Please repair the file first.You can try to use Video Fixer to repair the file."

                                Continue For
                            Else
                                ListView1.Items(i).SubItems(4).Text = "Failed. Error: " & e2.Message

                            End If

                        End Try

                    Next
                    ' Runs after every row has been tried. A failing row only marks ErrorOccur and
                    ' changes its own status.
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    pBar1.PerformStep()
                    Me.Text = "IxriNor Packager 2.0.3"
                    If ErrorOccur Then
                        StatusBarPanel1.Text = "Encrypt finished! but error occurred."
                        MsgBox("Encrypted finished, but error occurred. Please check Status for details.", , "Notice:")
                        ErrorOccur = False

                    Else
                        StatusBarPanel1.Text = "Encrypt finished!"
                        MsgBox("Encrypted finished! Please check Status for details.", , "Notice:")
                        ErrorOccur = False
                    End If
                    btnPackage.Enabled = True
                Else
                    ' On Yes, has_P is forced to -1 and the method calls itself, so the confirmed
                    ' run skips the scan.
                    Dim result As MsgBoxResult = MsgBox("You may want encrypt files are alreadly protected. This may cause error. Do you want continue?", vbYesNo, "Notice：")
                    If result = MsgBoxResult.Yes Then
                        has_P = -1
                        btnPackage_Click(sender, e)
                    Else
                        Exit Sub
                    End If
                End If
            Catch e2 As COMException
                MsgBox("We apologize this program meet unexpected error. Please visit http://www.drmservice.example to contact us. " & e2.Message, , "Notice:")
            Catch ex As WebException
                MsgBox("Please connect to Internet!", , "Notice:")
            Catch ex As Exception
                MsgBox("We apologize this program meet unexpected error. Please visit http://www.drmservice.example to contact us. " & ex.Message, , "Notice:")
            Finally
                btnPackage.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        Else
            Try
                LinkAgain()
                ' PublicChkRights is Shared on SetRights and stays Nothing until that dialog has
                ' been opened, so both checks must pass before any profile is created.
                If SetRights.PublicChkRights Is Nothing Then
                    MsgBox("Please click Set Rights button, and set rights for generate new License Profile.")
                    Exit Sub
                End If
                If SetRights.PublicChkRights.CheckedItems.Count <= 0 Then
                    MsgBox("Please click Set Rights button, and set at least one rights for generate new License Profile.")
                    Exit Sub
                End If


                If has_P <> -1 Then

                    For j As Integer = 0 To ListView1.Items.Count - 1
                        has_P = ListView1.Items(j).SubItems(0).Text.IndexOf("_P")
                        If has_P <> -1 Then Exit For
                    Next
                End If
                If has_P = -1 Then
                    btnPackage.Enabled = False

                    pBar1.Visible = True
                    pBar1.Minimum = 0
                    pBar1.Maximum = ListView1.Items.Count
                    pBar1.Value = 0
                    pBar1.Step = 1
                    For i As Integer = 0 To ListView1.Items.Count - 1
                        intEstimated += ListView1.Items(i).SubItems(1).Text.Trim(New Char() {"M"c}) * 0.003
                    Next
                    If Math.Round(intEstimated) = 0 Then
                        Me.Text = "Encrypting will be finished within 1 minute, please wait"
                    Else
                        Me.Text = "Encrypting will spend " & Math.Round(intEstimated) & "minutes, please wait..."
                    End If

                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    For i As Integer = 0 To ListView1.Items.Count - 1
                        '视频名作为各参数的名字
                        Dim findFileName As FileInfo = New FileInfo(ListView1.Items(i).SubItems(2).Text)
                        Dim VideoName As String = findFileName.Name
                        Dim profileName As String = VideoName.Split(New Char() {"."c})(0)
                        ' Fills the public profile fields with a new signing key pair, seed and
                        ' key ID, which AddSeed reads next.
                        GenerateParam(profileName, profileName)


                        ' AddSeed returns the new seed's ID, which is then used for the rights,
                        ' the seed lookup and the license URL.
                        CourseSeed = caldelix.AddSeed(seed, profileName, KeyID, 14, PrivateKey, SignedPubKey, PublicKey, PublicKey7, Individualization, CreateDate, UpdateDate, "N/A", "N/A", frmLogin.adminID)
                        ' Each right ticked in SetRights is attached to the new seed. Each checked
                        ' item is a DataRowView whose "rightsID" column holds the right's ID.
                        For keyChk As Integer = 0 To SetRights.PublicChkRights.CheckedItems.Count - 1
                            Dim rowView As System.Data.DataRowView = DirectCast(SetRights.PublicChkRights.CheckedItems(keyChk), System.Data.DataRowView)
                            drmID = CType(rowView("rightsID"), String)

                            caldelix.SeedRightsAdd(CourseSeed, drmID, frmLogin.adminID)

                        Next
                        ' The seed is read back from the service, so the key and header are built
                        ' from the stored values.
                        Dim seedDetails As DRM.SeedDetails = caldelix.GetSeedDetails(CourseSeed, frmLogin.adminID)
                        drmID = seedDetails.RightID
                        FileNow = ListView1.Items(i).SubItems(0).Text
                        StatusBarPanel1.Text = "Current Encrypting: " & FileNow
                        pBar1.PerformStep()


                        mykeys.Seed = seedDetails.Seed
                        mykeys.KeyID = seedDetails.KeyID
                        str = mykeys.GenerateKey()
                        myheader.KeyID = seedDetails.KeyID
                        ' A checked row gets a license URL on localhost. Otherwise the admin's
                        ' custom license URL is used when IsCustomURL is set, and the default
                        ' service URL in all other cases.
                        If ListView1.Items(i).Checked Then
                            myheader.LicenseAcqURL = "http://localhost/Xvast/GetLicense.aspx?s=" & CourseSeed
                        Else
                            If caldelix.GetAdminDetails(frmLogin.adminID).IsCustomURL Then
                                myheader.LicenseAcqURL = caldelix.GetAdminDetails(frmLogin.adminID).LicenseURL + "?drmid=" + CourseSeed
                            Else
                                Dim GUID As String = caldelix.GetAdminGUID(frmLogin.adminID)
                                myheader.LicenseAcqURL = "http://www.drmservice.example/licensepreparing.aspx?sid=" & CourseSeed & "&aid=" & GUID
                            End If
                        End If

                        myheader.SetCheckSum(str)
                        myheader.IndividualizedVersion = seedDetails.Individualization
                        myheader.Sign(seedDetails.PrivateKey)
                        header = myheader.Header
                        myprotect.InputFile = ListView1.Items(i).SubItems(2).Text
                        myprotect.Key = str
                        myprotect.Header = header
                        ' Only this branch sets V1KeyID. The object is new on each click, so the
                        ' other branch never sees a value from here.
                        myprotect.V1KeyID = seedDetails.KeyID
                        Try
                            myprotect.ProtectFile(ListView1.Items(i).SubItems(3).Text)
                            ListView1.Items(i).SubItems(4).Text = "Successful!"
                        Catch e2 As COMException
                            ErrorOccur = True
                            If e2.ErrorCode = -1073469170 Then
                                ListView1.Items(i).SubItems(4).Text = "Failed. Error: This file has encrypted already."
                                Continue For
                            ElseIf e2.ErrorCode = -1073469159 Then
                                ListView1.Items(i).SubItems(4).Text = "Failed. Error: This file is damaged. Please repair the file first.You can try to use Video Fix to repair the file."
                                Continue For
                            Else
                                ListView1.Items(i).SubItems(4).Text = "Failed. Error: " & e2.Message
                            End If

                        End Try

                    Next
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    pBar1.PerformStep()
                    Me.Text = "IxriNor Packager 2.0.3"
                    If ErrorOccur Then
                        StatusBarPanel1.Text = "Encrypt finished! but error occurred."
                        MsgBox("Encrypted finished, but error occurred. Please check Status for details.", , "Notice:")
                        ErrorOccur = False
                    Else
                        StatusBarPanel1.Text = "Encrypt finished!"
                        MsgBox("Encrypted finished! Please check Status for details.", , "Notice:")
                        ErrorOccur = False
                    End If
                    btnPackage.Enabled = True
                Else
                    Dim result As MsgBoxResult = MsgBox("Maybe you are encrypting the files already protected by Calvefen DRM, it will cause error, will you go on? ", vbYesNo, "Alert：")
                    If result = MsgBoxResult.Yes Then
                        has_P = -1
                        btnPackage_Click(sender, e)
                    Else
                        Exit Sub
                    End If
                End If
            Catch e2 As COMException
                If e2.ErrorCode = -1073469170 Then

                    MsgBox("Error: The files you want to encrypt has already encrypted, please choose the files hasn't encrypted. Calvefen DRM Client will restart!", MsgBoxStyle.Information, "Error")

                Else

                    MsgBox("We apologize this program meet unexpected error. Please visit http://www.drmservice.example to contact us. " & e2.Message & e2.StackTrace, MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Error")

                End If
                Process.Start(System.Windows.Forms.Application.StartupPath + "\RibooProtector.exe")
                End

            Catch ex As WebException
                MsgBox("Please connect to Internet!")


            Catch ex As Exception

                MsgBox("Unexpected Error:" & ex.Message & ",Please visit http://www.packagervendor.example to contact us.", , "Notice:")
                Exit Sub
            Finally
                btnPackage.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Generates the material for one new profile. GenerateSigningKeys writes the new private and
    ''' public keys into the PrivateKey and PublicKey fields through its ByRef arguments. The
    ''' parameters have the same names as fields, so Me. is needed to store them. btnPackage_Click
    ''' passes the profile name for both.
    ''' </summary>
    Sub GenerateParam(ByVal CourseID As String, ByVal SeedName As String)
        '生成加密参数

        Dim myheader As New WMRMOBJSLib.WMRMHeaderClass
        Dim mykeys As New WMRMOBJSLib.WMRMKeysClass
        Dim myprotect As New WMRMOBJSLib.WMRMProtectClass
        mykeys.GenerateSigningKeys(PrivateKey, PublicKey)
        seed = mykeys.GenerateSeed()
        KeyID = mykeys.GenerateKeyID()
        ' SignedPubKey gets a fixed marker string and PublicKey7 copies the key ID. Both are
        ' stored as-is by AddSeed.
        SignedPubKey = "FileDRMNull"
        PublicKey7 = KeyID
        Individualization = "2.2"
        Me.CourseID = CourseID
        Me.SeedName = SeedName
        CreateDate = Date.Now
        UpdateDate = Date.Now

    End Sub
#End Region

#Region "Import Files"
    ''' <summary>
    ''' Adds the chosen files as list rows. An empty list takes them as they are. A non-empty list
    ''' first checks each file against the rows already present.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.Title = "Please Choose Windows Media Files. You can choose multiple files. "
        With OpenFileDialog1
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                'Check whether ListView1 is empty.
                If ListView1.Items.Count = 0 Then
                    txtInput.Text = OpenFileDialog1.FileName
                    For i As Integer = 0 To OpenFileDialog1.FileNames.Length - 1
                        Dim Item2 As New ListViewItem
                        Dim Input As FileInfo
                        Input = New FileInfo(OpenFileDialog1.FileNames(i))
                        Item2.Text = Input.Name
                        'Set output file name
                        Dim pos As Integer ' get the LastIndexOf "."
                        ' pos is the last dot in the full path, so "_P" goes in before the
                        ' extension: "C:\v\a.wmv" becomes "C:\v\a_P.wmv". A path without any dot
                        ' gives -1, and Insert then throws.
                        pos = Input.FullName.LastIndexOf(".")
                        'Add this file name into ArrayList
                        StrInput.Add(Input.FullName)
                        'Add file size
                        Item2.SubItems.Add(Microsoft.VisualBasic.Strings.Format(Input.Length / 1000000, "0.000") + " M")
                        'Add full path of input file
                        Item2.SubItems.Add(Input.FullName)
                        ' With the same-directory choice the output always gets "_P".
                        ' Chk_P_CheckedChanged keeps Chk_P on here, so the output never equals the
                        ' input path.
                        If ComboOutput.SelectedIndex = 0 Then
                            Dim OutPut As String
                            OutPut = Input.FullName.Insert(pos, "_P")
                            Item2.SubItems.Add(OutPut)
                        Else
                            If Chk_P.Checked Then
                                Dim pos2 As Integer ' get the LastIndexOf "."
                                Dim OutPut As String
                                pos2 = Input.Name.LastIndexOf(".")
                                ' A selection of three chars or fewer is a drive root like "D:\",
                                ' which already ends in a backslash. Longer folders get one added:
                                ' "D:\out" becomes "D:\out\a.wmv".
                                If CStr(ComboOutput.SelectedItem).Length <= 3 Then
                                    OutPut = ComboOutput.SelectedItem & Input.Name.Insert(pos2, "_P")
                                Else
                                    OutPut = ComboOutput.SelectedItem & "\" & Input.Name.Insert(pos2, "_P")
                                End If
                                Item2.SubItems.Add(OutPut)
                            Else
                                Dim OutPut As String
                                If CStr(ComboOutput.SelectedItem).Length <= 3 Then
                                    OutPut = ComboOutput.SelectedItem & Input.Name
                                Else
                                    OutPut = ComboOutput.SelectedItem & "\" & Input.Name
                                End If
                                Item2.SubItems.Add(OutPut)
                            End If
                        End If
                        ' Every new row starts with this status. btnPackage_Click overwrites it
                        ' per file.
                        Item2.SubItems.Add("not protected")
                        ListView1.Items.Add(Item2)
                    Next
                    ' Gives the list a focused item, which ListView1_SelectedIndexChanged and
                    ' ListView1_DoubleClick read through FocusedItem.
                    ListView1.Items(0).Focused = True
                    btnPackage.Enabled = True
                Else
                    txtInput.Text = OpenFileDialog1.FileName
                    For i As Integer = 0 To OpenFileDialog1.FileNames.Length - 1
                        Dim Item2 As New ListViewItem
                        Dim Input As FileInfo
                        Input = New FileInfo(OpenFileDialog1.FileNames(i))
                        Item2.Text = Input.Name
                        'Set output file name
                        Dim pos As Integer ' get the LastIndexOf "."
                        'Check whether have added these files.
                        For j As Integer = 0 To ListView1.Items.Count - 1
                            ' Duplicates are matched on the full input path. On the first
                            ' duplicate the handler exits, so files picked before it stay added
                            ' and the rest are dropped.
                            If ListView1.Items(j).SubItems(2).Text = Input.FullName Then
                                MsgBox("The selected files already in List", , "Notice")
                                Exit Sub
                            End If
                        Next
                        pos = Input.FullName.LastIndexOf(".")
                        'Add this file name into ArrayList
                        StrInput.Add(Input.FullName)
                        'Add file size
                        Item2.SubItems.Add(Microsoft.VisualBasic.Strings.Format(Input.Length / 1000000, "0.000") + " M")
                        'Add full path of input file
                        Item2.SubItems.Add(Input.FullName)
                        If ComboOutput.SelectedIndex = 0 Then
                            Dim OutPut As String
                            OutPut = Input.FullName.Insert(pos, "_P")
                            Item2.SubItems.Add(OutPut)
                        Else
                            If Chk_P.Checked Then
                                Dim pos2 As Integer ' get the LastIndexOf "."
                                Dim OutPut As String
                                pos2 = Input.Name.LastIndexOf(".")
                                If CStr(ComboOutput.SelectedItem).Length <= 3 Then
                                    OutPut = ComboOutput.SelectedItem & Input.Name.Insert(pos2, "_P")
                                Else
                                    OutPut = ComboOutput.SelectedItem & "\" & Input.Name.Insert(pos2, "_P")
                                End If

                                Item2.SubItems.Add(OutPut)
                            Else
                                Dim OutPut As String
                                If CStr(ComboOutput.SelectedItem).Length <= 3 Then
                                    OutPut = ComboOutput.SelectedItem & Input.Name
                                Else
                                    OutPut = ComboOutput.SelectedItem & "\" & Input.Name
                                End If

                                Item2.SubItems.Add(OutPut)
                            End If
                        End If
                        Item2.SubItems.Add("not protected")
                        ListView1.Items.Add(Item2)
                    Next
                    btnPackage.Enabled = True
                    ListView1.Items(0).Focused = True
                End If
            End If

        End With
        ' Runs whether or not the dialog was confirmed.
        StatusBarPanel1.Text = "Set properties for Media Files "

    End Sub

    ''' <summary>
    ''' Shows the focused row's input path from StrInput, which relies on the rows and StrInput
    ''' sharing indexes. Both menu items are disabled either way, and ContextMenu1_Popup enables
    ''' them again when the menu opens.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim i As Integer
        i = ListView1.FocusedItem.Index
        'Check whether it is selecting or canceling
        If ListView1.FocusedItem.Selected = True Then
            'Get the selected index
            If i >= 0 Then
                txtInput.Enabled = True
                txtInput.Text = StrInput(i)
                MenuDelete.Enabled = False
                MenuOpenOut.Enabled = False

            Else
                MenuDelete.Enabled = False
                MenuOpenOut.Enabled = False
            End If
        Else
            'if this item is canceled
        End If
    End Sub

    ''' <summary>
    ''' SelectedIndices come in ascending order. They are copied out first and removed from the
    ''' highest down, so earlier removals don't shift the indexes still to go: with rows 1 and 3
    ''' selected, 3 is removed before 1.
    ''' </summary>
    Private Sub MenuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDelete.Click
        Dim i As Integer
        Dim drop As New ArrayList
        For i = 0 To ListView1.SelectedIndices.Count - 1
            drop.Add(ListView1.SelectedIndices(i))
        Next i
        For i = drop.Count - 1 To 0 Step -1
            StrInput.RemoveAt(CInt(drop(i)))
            ListView1.Items.RemoveAt(CInt(drop(i)))
        Next i
    End Sub
    Private Sub MenuAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAddFile.Click
        btnBrowse_Click(sender, e)
    End Sub
    Private Sub MenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpen.Click
        btnBrowse_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Places a control over one status bar panel. x is the sum of the widths of the panels before
    ''' it, plus one pixel per panel. For example, with panel 0 at 200 wide and panelIndex 1, x is
    ''' 201 and the width is panel 1's width minus 1. The control is inset 6 pixels from the top and
    ''' is 10 pixels shorter than the bar.
    ''' </summary>
    Public Sub AddControlToStatusBar(ByVal sbar As StatusBar, ByVal panelIndex As Integer, ByVal childCtl As Control)
        sbar.Controls.Add(childCtl)

        Dim Index As Integer = 0
        Dim PanelWidth As Integer = 0
        If panelIndex > 0 Then
            For i As Integer = 0 To panelIndex - 1
                Index += sbar.Panels(i).Width
                PanelWidth += 1
            Next
        End If
        childCtl.Location = New System.Drawing.Point(Index + PanelWidth, 6)
        childCtl.Size = New System.Drawing.Size(sbar.Panels(panelIndex).Width - PanelWidth, sbar.Height - 10)
    End Sub

    ''' <summary>
    ''' End stops the whole process when this form closes, not just the window.
    ''' </summary>
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        End

    End Sub

    ''' <summary>
    ''' Opens the folder of the focused row's output file in Internet Explorer. FocusedItem must
    ''' exist, which btnBrowse_Click provides by focusing the first row.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim i As Integer
        Dim input As FileInfo
        i = ListView1.FocusedItem.Index
        input = New FileInfo(ListView1.Items(i).SubItems(3).Text)
        Process.Start("IExplore.exe", input.DirectoryName)
    End Sub


    ''' <summary>
    ''' Opens the output folder only when the list has rows. The Enabled changes made here show up
    ''' the next time the menu is displayed.
    ''' </summary>
    Private Sub MenuOpenOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenOut.Click

        Dim i As Integer
        i = ListView1.Items.Count
        If i > 0 Then
            MenuOpenOut.Enabled = True

            ListView1_DoubleClick(sender, e)
        Else
            MenuOpenOut.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Opening the context menu enables or disables delete and open-output, in both the context
    ''' menu and the main menu, based on whether the list has rows.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup

        If ListView1.Items.Count > 0 Then
            MenuDelete.Enabled = True
            MenuOpenOut.Enabled = True
            mDelete.Enabled = True
            mOpenOut.Enabled = True
        Else
            MenuDelete.Enabled = False
            MenuOpenOut.Enabled = False
            mDelete.Enabled = False
            mOpenOut.Enabled = False
        End If
    End Sub

    Private Sub Mopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mopen.Click
        MenuAddFile_Click(sender, e)
    End Sub

    Private Sub mDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDelete.Click
        MenuDelete_Click(sender, e)
    End Sub

    Private Sub mOpenOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mOpenOut.Click
        MenuOpenOut_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same rule as ContextMenu1_Popup, applied to the main Edit menu only.
    ''' </summary>
    Private Sub MenuEdit_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEdit.Popup

        If ListView1.Items.Count > 0 Then
            mDelete.Enabled = True
            mOpenOut.Enabled = True
        Else
            mDelete.Enabled = False
            mOpenOut.Enabled = False
        End If
    End Sub

#End Region

#Region "Menu"


    ''' <summary>
    ''' These handlers open the vendor's web pages in Internet Explorer.
    ''' </summary>
    Private Sub mHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mHelp.Click

        Process.Start("IExplore.exe", "http://www.drmservice.example/drm-help/help.aspx")
    End Sub


    Private Sub mMyControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mMyControl.Click
        Process.Start("IExplore.exe", "http://www.drmservice.example/Account.aspx")
    End Sub
    Private Sub mUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Process.Start("IExplore.exe", "http://www.packagervendor.example/riboo/producthelp.aspx")
    End Sub
    Private Sub mSuggestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSuggestion.Click


        Process.Start("IExplore.exe", "http://www.drmservice.example/drm-help/Suggest.aspx")
    End Sub

    Private Sub mAboutus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAboutus.Click
        Dim form As New aboutUs
        form.ShowDialog()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Writes an edited path back to StrInput at the focused row. ListView1.Focus is the Focus
    ''' method, which moves focus to the list and returns whether that worked. And evaluates both
    ''' sides, so focus moves even when nothing is selected.
    ''' </summary>
    Private Sub txtInput_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.Validated
        Dim i As Integer
        If ListView1.Focus = True And ListView1.SelectedItems.Count > 0 Then
            i = ListView1.FocusedItem.Index
            If i >= 0 Then
                StrInput(i) = txtInput.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' End exits the application immediately, without further form events.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        End
    End Sub
#End Region

#Region "Course Option"

    ''' <summary>
    ''' ViewProfile opens with bAddCourse False, while BtnCourseAdd_Click opens CourseOption with it
    ''' True.
    ''' </summary>
    Private Sub BtnCourseOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCourseOption.Click
        bAddCourse = False
        Dim form As New ViewProfile
        form.ShowDialog()
    End Sub
    Private Sub BtnCourseAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCourseAdd.Click
        bAddCourse = True

        Dim form As New CourseOption
        form.ShowDialog()
    End Sub
    ''' <summary>
    ''' The old proxy is dropped and a new one created, and then a DRM2 instance's Login is called.
    ''' </summary>
    Sub LinkAgain()
        ' A new service proxy is created on every call. Callers run this before each group of
        ' service calls so caldelix is never Nothing.
        caldelix = Nothing
        caldelix = New DRM.MediaDRMService
        Dim adminLogin As New DRM2
        adminLogin.Login()

    End Sub
#End Region

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
    End Sub

    Private Sub mnuBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("IExplore.exe", "http://www.packagervendor.example/buy.aspx")
    End Sub

    ''' <summary>
    ''' Checked means "create new profiles", so the existing-profile picker is disabled and Set
    ''' Rights is enabled. Unchecked reverses both, matching the two branches of btnPackage_Click.
    ''' </summary>
    Private Sub CheckGenerateDRM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGenerateDRM.CheckedChanged
        If CheckGenerateDRM.Checked Then
            cbxCourseList.Enabled = False
            BtnCourseOption.Enabled = False

            btnSetRights.Enabled = True
        Else
            cbxCourseList.Enabled = True
            BtnCourseOption.Enabled = True
            btnSetRights.Enabled = False
        End If
    End Sub

    Private Sub btnSetRights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRights.Click
        Dim frmset As New SetRights
        frmset.ShowDialog()
    End Sub

    ''' <summary>
    ''' Result of the "_P" scan in btnPackage_Click. -1 means the scan found nothing or the user
    ''' confirmed, and while it stays -1, later clicks skip the scan.
    ''' </summary>
    Dim has_P As Integer
    ''' <summary>
    ''' Keeps ComboOutput_SelectedIndexChanged inactive until Form1_Load has set the initial
    ''' selection.
    ''' </summary>
    Private ComboOutputEnabled As Boolean = False

    ''' <summary>
    ''' Picking "Add New Path" opens the folder browser, adds the chosen folder as a new item and
    ''' selects it. That selection re-enters this handler with an index other than 1, so the dialog
    ''' doesn't open again.
    ''' </summary>
    Private Sub ComboOutput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboOutput.SelectedIndexChanged
        If ComboOutputEnabled Then

            If ComboOutput.SelectedIndex = 1 Then
                If FolderBrowser.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    OutputFolder = FolderBrowser.SelectedPath
                    ComboOutput.Items.Add(OutputFolder)
                    ComboOutput.SelectedIndex = ComboOutput.Items.Count - 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With same-directory output, turning off "_P" would make each output path equal its input
    ''' path, so the box is turned back on.
    ''' </summary>
    Private Sub Chk_P_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_P.CheckedChanged
        If Chk_P.Checked = False Then
            If ComboOutput.SelectedIndex = 0 Then
                MsgBox("Add _P to Filename must be enabled if select output use same directory.", , "Notice:")
                Chk_P.Checked = True
            End If

        End If
    End Sub
End Class
