Partial Class ViewProfile
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSeedID As System.Windows.Forms.TextBox
    Friend WithEvents txtKeyID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSeedName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ListRights As System.Windows.Forms.ListBox
    Friend WithEvents LinkMediaDRM As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSeedName As System.Windows.Forms.TextBox
    Friend WithEvents txtSecurity As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

    '''<summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ViewProfile))
        Me.ListRights = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSeedName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtKeyID = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSecurity = New System.Windows.Forms.TextBox
        Me.txtSeedName = New System.Windows.Forms.TextBox
        Me.txtSeedID = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LinkMediaDRM = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'ListRights
        '
        Me.ListRights.Enabled = False
        Me.ListRights.Location = New System.Drawing.Point(8, 96)
        Me.ListRights.Name = "ListRights"
        Me.ListRights.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListRights.Size = New System.Drawing.Size(368, 160)
        Me.ListRights.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Profile ID"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Profile Name"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 304)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Security Version"
        '
        'lblSeedName
        '
        Me.lblSeedName.Location = New System.Drawing.Point(120, 40)
        Me.lblSeedName.Name = "lblSeedName"
        Me.lblSeedName.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Rights "
        '
        'txtKeyID
        '
        Me.txtKeyID.Location = New System.Drawing.Point(104, 264)
        Me.txtKeyID.Name = "txtKeyID"
        Me.txtKeyID.ReadOnly = True
        Me.txtKeyID.Size = New System.Drawing.Size(264, 20)
        Me.txtKeyID.TabIndex = 11
        Me.txtKeyID.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 264)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "KeyID"
        '
        'txtSecurity
        '
        Me.txtSecurity.Location = New System.Drawing.Point(104, 304)
        Me.txtSecurity.Name = "txtSecurity"
        Me.txtSecurity.ReadOnly = True
        Me.txtSecurity.TabIndex = 12
        Me.txtSecurity.Text = ""
        '
        'txtSeedName
        '
        Me.txtSeedName.Location = New System.Drawing.Point(112, 40)
        Me.txtSeedName.Name = "txtSeedName"
        Me.txtSeedName.ReadOnly = True
        Me.txtSeedName.Size = New System.Drawing.Size(264, 20)
        Me.txtSeedName.TabIndex = 13
        Me.txtSeedName.Text = ""
        '
        'txtSeedID
        '
        Me.txtSeedID.Location = New System.Drawing.Point(112, 8)
        Me.txtSeedID.Name = "txtSeedID"
        Me.txtSeedID.ReadOnly = True
        Me.txtSeedID.Size = New System.Drawing.Size(88, 20)
        Me.txtSeedID.TabIndex = 14
        Me.txtSeedID.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(360, 40)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "To Manage This Profile, Please visit portal.example. "
        '
        'LinkMediaDRM
        '
        Me.LinkMediaDRM.Location = New System.Drawing.Point(16, 360)
        Me.LinkMediaDRM.Name = "LinkMediaDRM"
        Me.LinkMediaDRM.Size = New System.Drawing.Size(288, 23)
        Me.LinkMediaDRM.TabIndex = 16
        Me.LinkMediaDRM.TabStop = True
        Me.LinkMediaDRM.Text = "Click here to login portal.example"
        '
        'ViewProfile
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(386, 400)
        Me.Controls.Add(Me.LinkMediaDRM)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSeedID)
        Me.Controls.Add(Me.txtSeedName)
        Me.Controls.Add(Me.txtSecurity)
        Me.Controls.Add(Me.txtKeyID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblSeedName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListRights)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ViewProfile"
        Me.Text = "View Profile"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
