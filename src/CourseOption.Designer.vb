Partial Class CourseOption
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer


    Friend WithEvents txtCourseID As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSeedName As System.Windows.Forms.TextBox
    Friend WithEvents labeluseless As System.Windows.Forms.Label
    Friend WithEvents txtIndiVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLive As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOption As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboGroups As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button

    '备注: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtCourseID = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSeedName = New System.Windows.Forms.TextBox
        Me.labeluseless = New System.Windows.Forms.Label
        Me.txtIndiVersion = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RightsList = New System.Windows.Forms.CheckedListBox
        Me.ComboGroups = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAddRights = New System.Windows.Forms.Button
        Me.BtnOption = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkLive = New System.Windows.Forms.CheckBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCourseID
        '
        Me.txtCourseID.Location = New System.Drawing.Point(232, 264)
        Me.txtCourseID.Name = "txtCourseID"
        Me.txtCourseID.Size = New System.Drawing.Size(120, 21)
        Me.txtCourseID.TabIndex = 5
        Me.txtCourseID.Text = "null0"
        Me.txtCourseID.Visible = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(112, 264)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 24)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "DRM 模版ID"
        Me.Label15.Visible = False
        '
        'txtSeedName
        '
        Me.txtSeedName.Location = New System.Drawing.Point(134, 144)
        Me.txtSeedName.Name = "txtSeedName"
        Me.txtSeedName.Size = New System.Drawing.Size(236, 21)
        Me.txtSeedName.TabIndex = 7
        Me.txtSeedName.Text = ""
        '
        'labeluseless
        '
        Me.labeluseless.Location = New System.Drawing.Point(19, 144)
        Me.labeluseless.Name = "labeluseless"
        Me.labeluseless.Size = New System.Drawing.Size(117, 24)
        Me.labeluseless.TabIndex = 6
        Me.labeluseless.Text = "DRM Profile Name"
        '
        'txtIndiVersion
        '
        Me.txtIndiVersion.Location = New System.Drawing.Point(134, 224)
        Me.txtIndiVersion.Name = "txtIndiVersion"
        Me.txtIndiVersion.Size = New System.Drawing.Size(120, 21)
        Me.txtIndiVersion.TabIndex = 9
        Me.txtIndiVersion.Text = "2.2"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(19, 224)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 24)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Security Version"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(416, 312)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 25)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "保存"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RightsList)
        Me.GroupBox1.Controls.Add(Me.ComboGroups)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnAddRights)
        Me.GroupBox1.Controls.Add(Me.BtnOption)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.chkLive)
        Me.GroupBox1.Controls.Add(Me.txtIndiVersion)
        Me.GroupBox1.Controls.Add(Me.txtCourseID)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtSeedName)
        Me.GroupBox1.Controls.Add(Me.labeluseless)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(624, 295)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Set DRM Profile"
        '
        'RightsList
        '
        Me.RightsList.Location = New System.Drawing.Point(136, 64)
        Me.RightsList.Name = "RightsList"
        Me.RightsList.Size = New System.Drawing.Size(232, 68)
        Me.RightsList.TabIndex = 17
        '
        'ComboGroups
        '
        Me.ComboGroups.ItemHeight = 14
        Me.ComboGroups.Location = New System.Drawing.Point(134, 184)
        Me.ComboGroups.Name = "ComboGroups"
        Me.ComboGroups.Size = New System.Drawing.Size(240, 22)
        Me.ComboGroups.TabIndex = 16
        Me.ComboGroups.Text = "Default Groups"
        Me.ComboGroups.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(19, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 24)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "User Group"
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(269, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(326, 43)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "The current security version is 2.2."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(376, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 24)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "请输入5位数字"
        Me.Label1.Visible = False
        '
        'btnAddRights
        '
        Me.btnAddRights.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAddRights.Location = New System.Drawing.Point(509, 34)
        Me.btnAddRights.Name = "btnAddRights"
        Me.btnAddRights.Size = New System.Drawing.Size(86, 25)
        Me.btnAddRights.TabIndex = 3
        Me.btnAddRights.Text = "New Rights"
        '
        'BtnOption
        '
        Me.BtnOption.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnOption.Location = New System.Drawing.Point(403, 34)
        Me.BtnOption.Name = "BtnOption"
        Me.BtnOption.Size = New System.Drawing.Size(90, 25)
        Me.BtnOption.TabIndex = 2
        Me.BtnOption.Text = "Set Rights"
        '
        'ComboBox1
        '
        Me.ComboBox1.ItemHeight = 14
        Me.ComboBox1.Location = New System.Drawing.Point(134, 34)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(240, 22)
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.Text = "系统权限"
        '
        'Label13
        '
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(19, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 25)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Rights"
        '
        'chkLive
        '
        Me.chkLive.Enabled = False
        Me.chkLive.Location = New System.Drawing.Point(8, 264)
        Me.chkLive.Name = "chkLive"
        Me.chkLive.Size = New System.Drawing.Size(93, 26)
        Me.chkLive.TabIndex = 10
        Me.chkLive.Text = "现场直播    "
        Me.chkLive.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(520, 312)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 25)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "取消"
        '
        'CourseOption
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(643, 344)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "CourseOption"
        Me.Text = "Set DRM Profile"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RightsList As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnAddRights As System.Windows.Forms.Button

End Class
