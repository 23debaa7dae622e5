Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MenuOpenOut As System.Windows.Forms.MenuItem
    Friend WithEvents Mopen As System.Windows.Forms.MenuItem
    Friend WithEvents mDelete As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mOpenOut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuControl As System.Windows.Forms.MenuItem
    Friend WithEvents mMyControl As System.Windows.Forms.MenuItem
    Friend WithEvents mHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mAboutus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents mSuggestion As System.Windows.Forms.MenuItem
    Friend WithEvents menuOption As System.Windows.Forms.MenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbxCourseList As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCourseOption As System.Windows.Forms.Button
    Friend WithEvents BtnCourseAdd As System.Windows.Forms.Button
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckGenerateDRM As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetRights As System.Windows.Forms.Button
    Friend WithEvents MenuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboOutput As System.Windows.Forms.ComboBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Chk_P As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MenuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnPackage As System.Windows.Forms.Button
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents MenuAddFile As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider3 As System.Windows.Forms.ErrorProvider
    Friend WithEvents MenuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPackage = New System.Windows.Forms.Button
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuAddFile = New System.Windows.Forms.MenuItem
        Me.MenuDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuOpenOut = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.pBar1 = New System.Windows.Forms.ProgressBar
        Me.Label12 = New System.Windows.Forms.Label
        Me.ErrorProvider2 = New System.Windows.Forms.ErrorProvider
        Me.ErrorProvider3 = New System.Windows.Forms.ErrorProvider
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuEdit = New System.Windows.Forms.MenuItem
        Me.Mopen = New System.Windows.Forms.MenuItem
        Me.mDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mOpenOut = New System.Windows.Forms.MenuItem
        Me.MenuControl = New System.Windows.Forms.MenuItem
        Me.mMyControl = New System.Windows.Forms.MenuItem
        Me.menuOption = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mHelp = New System.Windows.Forms.MenuItem
        Me.mSuggestion = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mAboutus = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbxCourseList = New System.Windows.Forms.ComboBox
        Me.BtnCourseOption = New System.Windows.Forms.Button
        Me.BtnCourseAdd = New System.Windows.Forms.Button
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.CheckGenerateDRM = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnSetRights = New System.Windows.Forms.Button
        Me.ComboOutput = New System.Windows.Forms.ComboBox
        Me.Chk_P = New System.Windows.Forms.CheckBox
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Input Files"
        '
        'Label2
        '
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(10, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Output Files"
        '
        'btnPackage
        '
        Me.btnPackage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPackage.Enabled = False
        Me.btnPackage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPackage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPackage.Location = New System.Drawing.Point(91, 504)
        Me.btnPackage.Name = "btnPackage"
        Me.btnPackage.TabIndex = 14
        Me.btnPackage.Text = "Encrypt"
        '
        'txtInput
        '
        Me.txtInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInput.Location = New System.Drawing.Point(115, 9)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.ReadOnly = True
        Me.txtInput.Size = New System.Drawing.Size(514, 21)
        Me.txtInput.TabIndex = 2
        Me.txtInput.Text = ""
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "All Windows Media Files(*.wmv;*.wms;*.wma;*.asf)|*.wmv;*.wms;*.wma;*.asf|*.wmv|*.w" & _
        "mv|*.wma|*.wma|*.asf|*.asf|*.wms|*.wms"
        Me.OpenFileDialog1.Multiselect = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBrowse.Location = New System.Drawing.Point(648, 9)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(72, 22)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "&Browse"
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Browse media files, you can select multiple files. ")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.DataMember = ""
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.ContextMenu = Me.ContextMenu1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(8, 144)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(790, 336)
        Me.ListView1.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.ListView1, "Double click to open output folders,right click to Add or Remove Media Files in li" & _
                "st.")
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File Name"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "File Size"
        Me.ColumnHeader2.Width = 93
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Input Files"
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Output Files"
        Me.ColumnHeader4.Width = 210
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Status"
        Me.ColumnHeader5.Width = 168
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAddFile, Me.MenuDelete, Me.MenuItem7, Me.MenuOpenOut})
        Me.ContextMenu1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'MenuAddFile
        '
        Me.MenuAddFile.Index = 0
        Me.MenuAddFile.Text = "Add Files"
        '
        'MenuDelete
        '
        Me.MenuDelete.Enabled = False
        Me.MenuDelete.Index = 1
        Me.MenuDelete.Text = "Delete Selected Files"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'MenuOpenOut
        '
        Me.MenuOpenOut.Enabled = False
        Me.MenuOpenOut.Index = 3
        Me.MenuOpenOut.Text = "&Open Output Folder"
        '
        'StatusBar1
        '
        Me.StatusBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StatusBar1.Location = New System.Drawing.Point(0, 530)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(804, 32)
        Me.StatusBar1.TabIndex = 28
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Text = "Please open wmv,wms,wma,asf Media Files"
        Me.StatusBarPanel1.Width = 300
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel2.Text = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 280
        '
        'pBar1
        '
        Me.pBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pBar1.Location = New System.Drawing.Point(379, 538)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(271, 23)
        Me.pBar1.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(12, 505)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Encrypt:"
        '
        'ErrorProvider2
        '
        Me.ErrorProvider2.ContainerControl = Me
        Me.ErrorProvider2.DataMember = ""
        Me.ErrorProvider2.Icon = CType(resources.GetObject("ErrorProvider2.Icon"), System.Drawing.Icon)
        '
        'ErrorProvider3
        '
        Me.ErrorProvider3.ContainerControl = Me
        Me.ErrorProvider3.DataMember = ""
        Me.ErrorProvider3.Icon = CType(resources.GetObject("ErrorProvider3.Icon"), System.Drawing.Icon)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuEdit, Me.MenuControl, Me.MenuItem9})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuOpen, Me.MenuItem4, Me.MenuItem3})
        Me.MenuItem1.Text = "&File"
        '
        'MenuOpen
        '
        Me.MenuOpen.Index = 0
        Me.MenuOpen.Text = "&Open"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "&Exit"
        '
        'MenuEdit
        '
        Me.MenuEdit.Index = 1
        Me.MenuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Mopen, Me.mDelete, Me.MenuItem6, Me.mOpenOut})
        Me.MenuEdit.Text = "&Edit"
        '
        'Mopen
        '
        Me.Mopen.Index = 0
        Me.Mopen.Text = "&Add Files"
        '
        'mDelete
        '
        Me.mDelete.Enabled = False
        Me.mDelete.Index = 1
        Me.mDelete.Text = "&Delete Seleted Files"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'mOpenOut
        '
        Me.mOpenOut.Enabled = False
        Me.mOpenOut.Index = 3
        Me.mOpenOut.Text = "&Open Output Folder"
        '
        'MenuControl
        '
        Me.MenuControl.Index = 2
        Me.MenuControl.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mMyControl, Me.menuOption})
        Me.MenuControl.Text = "&Tools"
        '
        'mMyControl
        '
        Me.mMyControl.Index = 0
        Me.mMyControl.Text = "Generate Live DRM Profile Online"
        '
        'menuOption
        '
        Me.menuOption.Index = 1
        Me.menuOption.Text = "权限设置(&O)"
        Me.menuOption.Visible = False
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 3
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mHelp, Me.mSuggestion, Me.MenuItem13, Me.mAboutus})
        Me.MenuItem9.Text = "&Help"
        '
        'mHelp
        '
        Me.mHelp.Index = 0
        Me.mHelp.Text = "Help &Content"
        '
        'mSuggestion
        '
        Me.mSuggestion.Index = 1
        Me.mSuggestion.Text = "&Suggestions"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "-"
        '
        'mAboutus
        '
        Me.mAboutus.Index = 3
        Me.mAboutus.Text = "About IxriNor"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 10
        Me.ToolTip1.ReshowDelay = 100
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(134, 25)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Use DRM Profile"
        '
        'cbxCourseList
        '
        Me.cbxCourseList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCourseList.Location = New System.Drawing.Point(136, 72)
        Me.cbxCourseList.Name = "cbxCourseList"
        Me.cbxCourseList.Size = New System.Drawing.Size(252, 23)
        Me.cbxCourseList.TabIndex = 8
        '
        'BtnCourseOption
        '
        Me.BtnCourseOption.Location = New System.Drawing.Point(400, 72)
        Me.BtnCourseOption.Name = "BtnCourseOption"
        Me.BtnCourseOption.Size = New System.Drawing.Size(92, 24)
        Me.BtnCourseOption.TabIndex = 9
        Me.BtnCourseOption.Text = "&View Profile"
        '
        'BtnCourseAdd
        '
        Me.BtnCourseAdd.Location = New System.Drawing.Point(500, 72)
        Me.BtnCourseAdd.Name = "BtnCourseAdd"
        Me.BtnCourseAdd.Size = New System.Drawing.Size(92, 24)
        Me.BtnCourseAdd.TabIndex = 10
        Me.BtnCourseAdd.Text = "&New Profile"
        '
        'CheckGenerateDRM
        '
        Me.CheckGenerateDRM.Location = New System.Drawing.Point(140, 108)
        Me.CheckGenerateDRM.Name = "CheckGenerateDRM"
        Me.CheckGenerateDRM.Size = New System.Drawing.Size(248, 24)
        Me.CheckGenerateDRM.TabIndex = 40
        Me.CheckGenerateDRM.Text = "Auto Generate DRM Profile"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(148, 23)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Generate DRM Profile"
        '
        'btnSetRights
        '
        Me.btnSetRights.Enabled = False
        Me.btnSetRights.Location = New System.Drawing.Point(400, 108)
        Me.btnSetRights.Name = "btnSetRights"
        Me.btnSetRights.Size = New System.Drawing.Size(92, 23)
        Me.btnSetRights.TabIndex = 11
        Me.btnSetRights.Text = "&Set Rights"
        '
        'ComboOutput
        '
        Me.ComboOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOutput.Location = New System.Drawing.Point(115, 36)
        Me.ComboOutput.Name = "ComboOutput"
        Me.ComboOutput.Size = New System.Drawing.Size(514, 23)
        Me.ComboOutput.TabIndex = 4
        '
        'Chk_P
        '
        Me.Chk_P.Checked = True
        Me.Chk_P.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_P.Location = New System.Drawing.Point(636, 40)
        Me.Chk_P.Name = "Chk_P"
        Me.Chk_P.Size = New System.Drawing.Size(132, 24)
        Me.Chk_P.TabIndex = 5
        Me.Chk_P.Text = "Add _P to Filename"
        '
        'Form1
        '
        Me.AcceptButton = Me.btnPackage
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(804, 562)
        Me.Controls.Add(Me.Chk_P)
        Me.Controls.Add(Me.ComboOutput)
        Me.Controls.Add(Me.btnSetRights)
        Me.Controls.Add(Me.CheckGenerateDRM)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnPackage)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.pBar1)
        Me.Controls.Add(Me.cbxCourseList)
        Me.Controls.Add(Me.BtnCourseOption)
        Me.Controls.Add(Me.BtnCourseAdd)
        Me.Controls.Add(Me.Label16)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(678, 549)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IxriNor Packager 2.0.3"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
