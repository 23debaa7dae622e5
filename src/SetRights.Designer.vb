Partial Class SetRights
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChkRights As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtSecurity As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkMediaDRM As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SetRights))
        Me.txtSecurity = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ChkRights = New System.Windows.Forms.CheckedListBox
        Me.LinkMediaDRM = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtSecurity
        '
        Me.txtSecurity.Location = New System.Drawing.Point(96, 240)
        Me.txtSecurity.Name = "txtSecurity"
        Me.txtSecurity.TabIndex = 16
        Me.txtSecurity.Text = "2.2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Security Version"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(280, 23)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Set Rights For Batch Generate New Profile"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(288, 304)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "&Save"
        '
        'ChkRights
        '
        Me.ChkRights.CheckOnClick = True
        Me.ChkRights.Location = New System.Drawing.Point(8, 40)
        Me.ChkRights.Name = "ChkRights"
        Me.ChkRights.Size = New System.Drawing.Size(368, 184)
        Me.ChkRights.TabIndex = 18
        '
        'LinkMediaDRM
        '
        Me.LinkMediaDRM.Location = New System.Drawing.Point(8, 304)
        Me.LinkMediaDRM.Name = "LinkMediaDRM"
        Me.LinkMediaDRM.Size = New System.Drawing.Size(288, 23)
        Me.LinkMediaDRM.TabIndex = 20
        Me.LinkMediaDRM.TabStop = True
        Me.LinkMediaDRM.Text = "Click here to login portal.example"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 280)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(360, 40)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "To modify details of these Rights, Please visit portal.example. "
        '
        'SetRights
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 336)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LinkMediaDRM)
        Me.Controls.Add(Me.ChkRights)
        Me.Controls.Add(Me.txtSecurity)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SetRights"
        Me.Text = "Set Rights"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
