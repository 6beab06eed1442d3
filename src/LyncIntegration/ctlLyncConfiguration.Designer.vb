<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLyncConfiguration
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelConfigLync = New System.Windows.Forms.Panel()
        Me.lblUISuppressedHelp = New System.Windows.Forms.Label()
        Me.chkSuppress = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelConfigLync = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLyncSIP = New System.Windows.Forms.TextBox()
        Me.lblSIP = New System.Windows.Forms.Label()
        Me.txtLyncPassword = New System.Windows.Forms.TextBox()
        Me.lblLyncPassword = New System.Windows.Forms.Label()
        Me.txtLyncUser = New System.Windows.Forms.TextBox()
        Me.lblLyncUser = New System.Windows.Forms.Label()
        Me.PanelCalendarIntegration = New System.Windows.Forms.Panel()
        Me.lblUseImpersonation = New System.Windows.Forms.Label()
        Me.chkUseImpersonation = New System.Windows.Forms.CheckBox()
        Me.lblExchangeServerHelp = New System.Windows.Forms.Label()
        Me.txtExchangeServer = New System.Windows.Forms.TextBox()
        Me.lblExchangeServer = New System.Windows.Forms.Label()
        Me.lblExchangeUserHelp = New System.Windows.Forms.Label()
        Me.txtExchangePassword = New System.Windows.Forms.TextBox()
        Me.lblExchanegPassword = New System.Windows.Forms.Label()
        Me.lblExchangeDomainHelp = New System.Windows.Forms.Label()
        Me.txtExchangeUser = New System.Windows.Forms.TextBox()
        Me.lblExchangeUser = New System.Windows.Forms.Label()
        Me.txtExchangeDomain = New System.Windows.Forms.TextBox()
        Me.lblExchangeDomain = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkUseLyncCredentials = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkEnableCanlenderUpdate = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CtlConfigCallWindow1 = New LyncIntegration.ctlConfigCallWindow()
        Me.chkAlternativeTransferMethod = New System.Windows.Forms.CheckBox()
        Me.lblAlternativeTransfer = New System.Windows.Forms.Label()
        Me.lblAlternativeTransferHeld = New System.Windows.Forms.Label()
        Me.PanelConfigLync.SuspendLayout()
        Me.PanelCalendarIntegration.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelConfigLync
        '
        Me.PanelConfigLync.Controls.Add(Me.lblAlternativeTransferHeld)
        Me.PanelConfigLync.Controls.Add(Me.chkAlternativeTransferMethod)
        Me.PanelConfigLync.Controls.Add(Me.lblAlternativeTransfer)
        Me.PanelConfigLync.Controls.Add(Me.lblUISuppressedHelp)
        Me.PanelConfigLync.Controls.Add(Me.chkSuppress)
        Me.PanelConfigLync.Controls.Add(Me.Label1)
        Me.PanelConfigLync.Controls.Add(Me.Label4)
        Me.PanelConfigLync.Controls.Add(Me.LabelConfigLync)
        Me.PanelConfigLync.Controls.Add(Me.Label3)
        Me.PanelConfigLync.Controls.Add(Me.txtLyncSIP)
        Me.PanelConfigLync.Controls.Add(Me.lblSIP)
        Me.PanelConfigLync.Controls.Add(Me.txtLyncPassword)
        Me.PanelConfigLync.Controls.Add(Me.lblLyncPassword)
        Me.PanelConfigLync.Controls.Add(Me.txtLyncUser)
        Me.PanelConfigLync.Controls.Add(Me.lblLyncUser)
        Me.PanelConfigLync.Controls.Add(Me.PictureBox1)
        Me.PanelConfigLync.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelConfigLync.Location = New System.Drawing.Point(0, 0)
        Me.PanelConfigLync.Name = "PanelConfigLync"
        Me.PanelConfigLync.Size = New System.Drawing.Size(540, 189)
        Me.PanelConfigLync.TabIndex = 2
        '
        'lblUISuppressedHelp
        '
        Me.lblUISuppressedHelp.AutoSize = True
        Me.lblUISuppressedHelp.ForeColor = System.Drawing.Color.Silver
        Me.lblUISuppressedHelp.Location = New System.Drawing.Point(259, 139)
        Me.lblUISuppressedHelp.Name = "lblUISuppressedHelp"
        Me.lblUISuppressedHelp.Size = New System.Drawing.Size(209, 13)
        Me.lblUISuppressedHelp.TabIndex = 18
        Me.lblUISuppressedHelp.Text = "Must run in Administrator mode to set value"
        Me.lblUISuppressedHelp.Visible = False
        '
        'chkSuppress
        '
        Me.chkSuppress.AutoSize = True
        Me.chkSuppress.Location = New System.Drawing.Point(238, 139)
        Me.chkSuppress.Name = "chkSuppress"
        Me.chkSuppress.Size = New System.Drawing.Size(15, 14)
        Me.chkSuppress.TabIndex = 17
        Me.chkSuppress.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(83, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Suppress GUI"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(235, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "E.g. domain\someone"
        '
        'LabelConfigLync
        '
        Me.LabelConfigLync.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabelConfigLync.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelConfigLync.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConfigLync.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelConfigLync.Location = New System.Drawing.Point(0, 0)
        Me.LabelConfigLync.Name = "LabelConfigLync"
        Me.LabelConfigLync.Size = New System.Drawing.Size(540, 20)
        Me.LabelConfigLync.TabIndex = 8
        Me.LabelConfigLync.Text = "Lync Configuration"
        Me.LabelConfigLync.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(235, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "E.g. someone@domain.local"
        '
        'txtLyncSIP
        '
        Me.txtLyncSIP.Location = New System.Drawing.Point(238, 31)
        Me.txtLyncSIP.Name = "txtLyncSIP"
        Me.txtLyncSIP.Size = New System.Drawing.Size(284, 20)
        Me.txtLyncSIP.TabIndex = 1
        '
        'lblSIP
        '
        Me.lblSIP.AutoSize = True
        Me.lblSIP.Location = New System.Drawing.Point(83, 34)
        Me.lblSIP.Name = "lblSIP"
        Me.lblSIP.Size = New System.Drawing.Size(24, 13)
        Me.lblSIP.TabIndex = 5
        Me.lblSIP.Text = "SIP"
        '
        'txtLyncPassword
        '
        Me.txtLyncPassword.Location = New System.Drawing.Point(238, 109)
        Me.txtLyncPassword.Name = "txtLyncPassword"
        Me.txtLyncPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLyncPassword.Size = New System.Drawing.Size(284, 20)
        Me.txtLyncPassword.TabIndex = 3
        '
        'lblLyncPassword
        '
        Me.lblLyncPassword.AutoSize = True
        Me.lblLyncPassword.Location = New System.Drawing.Point(83, 112)
        Me.lblLyncPassword.Name = "lblLyncPassword"
        Me.lblLyncPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblLyncPassword.TabIndex = 3
        Me.lblLyncPassword.Text = "Password"
        '
        'txtLyncUser
        '
        Me.txtLyncUser.Location = New System.Drawing.Point(238, 70)
        Me.txtLyncUser.Name = "txtLyncUser"
        Me.txtLyncUser.Size = New System.Drawing.Size(284, 20)
        Me.txtLyncUser.TabIndex = 2
        '
        'lblLyncUser
        '
        Me.lblLyncUser.AutoSize = True
        Me.lblLyncUser.Location = New System.Drawing.Point(83, 73)
        Me.lblLyncUser.Name = "lblLyncUser"
        Me.lblLyncUser.Size = New System.Drawing.Size(29, 13)
        Me.lblLyncUser.TabIndex = 1
        Me.lblLyncUser.Text = "User"
        '
        'PanelCalendarIntegration
        '
        Me.PanelCalendarIntegration.Controls.Add(Me.lblUseImpersonation)
        Me.PanelCalendarIntegration.Controls.Add(Me.chkUseImpersonation)
        Me.PanelCalendarIntegration.Controls.Add(Me.lblExchangeServerHelp)
        Me.PanelCalendarIntegration.Controls.Add(Me.txtExchangeServer)
        Me.PanelCalendarIntegration.Controls.Add(Me.lblExchangeServer)
        Me.PanelCalendarIntegration.Controls.Add(Me.lblExchangeUserHelp)
        Me.PanelCalendarIntegration.Controls.Add(Me.txtExchangePassword)
        Me.PanelCalendarIntegration.Controls.Add(Me.lblExchanegPassword)
        Me.PanelCalendarIntegration.Controls.Add(Me.lblExchangeDomainHelp)
        Me.PanelCalendarIntegration.Controls.Add(Me.txtExchangeUser)
        Me.PanelCalendarIntegration.Controls.Add(Me.lblExchangeUser)
        Me.PanelCalendarIntegration.Controls.Add(Me.txtExchangeDomain)
        Me.PanelCalendarIntegration.Controls.Add(Me.lblExchangeDomain)
        Me.PanelCalendarIntegration.Controls.Add(Me.Label7)
        Me.PanelCalendarIntegration.Controls.Add(Me.chkUseLyncCredentials)
        Me.PanelCalendarIntegration.Controls.Add(Me.Label6)
        Me.PanelCalendarIntegration.Controls.Add(Me.chkEnableCanlenderUpdate)
        Me.PanelCalendarIntegration.Controls.Add(Me.PictureBox2)
        Me.PanelCalendarIntegration.Controls.Add(Me.Label5)
        Me.PanelCalendarIntegration.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCalendarIntegration.Location = New System.Drawing.Point(0, 189)
        Me.PanelCalendarIntegration.Name = "PanelCalendarIntegration"
        Me.PanelCalendarIntegration.Size = New System.Drawing.Size(540, 268)
        Me.PanelCalendarIntegration.TabIndex = 4
        '
        'lblUseImpersonation
        '
        Me.lblUseImpersonation.AutoSize = True
        Me.lblUseImpersonation.Location = New System.Drawing.Point(83, 132)
        Me.lblUseImpersonation.Name = "lblUseImpersonation"
        Me.lblUseImpersonation.Size = New System.Drawing.Size(95, 13)
        Me.lblUseImpersonation.TabIndex = 32
        Me.lblUseImpersonation.Text = "Use Impersonation"
        '
        'chkUseImpersonation
        '
        Me.chkUseImpersonation.AutoSize = True
        Me.chkUseImpersonation.Location = New System.Drawing.Point(217, 132)
        Me.chkUseImpersonation.Name = "chkUseImpersonation"
        Me.chkUseImpersonation.Size = New System.Drawing.Size(15, 14)
        Me.chkUseImpersonation.TabIndex = 31
        Me.chkUseImpersonation.UseVisualStyleBackColor = True
        '
        'lblExchangeServerHelp
        '
        Me.lblExchangeServerHelp.AutoSize = True
        Me.lblExchangeServerHelp.ForeColor = System.Drawing.Color.Silver
        Me.lblExchangeServerHelp.Location = New System.Drawing.Point(214, 80)
        Me.lblExchangeServerHelp.Name = "lblExchangeServerHelp"
        Me.lblExchangeServerHelp.Size = New System.Drawing.Size(108, 13)
        Me.lblExchangeServerHelp.TabIndex = 30
        Me.lblExchangeServerHelp.Text = "E.g. Mail.domain.com"
        Me.lblExchangeServerHelp.Visible = False
        '
        'txtExchangeServer
        '
        Me.txtExchangeServer.Location = New System.Drawing.Point(217, 60)
        Me.txtExchangeServer.Name = "txtExchangeServer"
        Me.txtExchangeServer.Size = New System.Drawing.Size(313, 20)
        Me.txtExchangeServer.TabIndex = 28
        Me.txtExchangeServer.Visible = False
        '
        'lblExchangeServer
        '
        Me.lblExchangeServer.AutoSize = True
        Me.lblExchangeServer.Location = New System.Drawing.Point(83, 63)
        Me.lblExchangeServer.Name = "lblExchangeServer"
        Me.lblExchangeServer.Size = New System.Drawing.Size(89, 13)
        Me.lblExchangeServer.TabIndex = 29
        Me.lblExchangeServer.Text = "Exchange Server"
        Me.lblExchangeServer.Visible = False
        '
        'lblExchangeUserHelp
        '
        Me.lblExchangeUserHelp.AutoSize = True
        Me.lblExchangeUserHelp.ForeColor = System.Drawing.Color.Silver
        Me.lblExchangeUserHelp.Location = New System.Drawing.Point(214, 180)
        Me.lblExchangeUserHelp.Name = "lblExchangeUserHelp"
        Me.lblExchangeUserHelp.Size = New System.Drawing.Size(239, 13)
        Me.lblExchangeUserHelp.TabIndex = 27
        Me.lblExchangeUserHelp.Text = "E.g. domain\someone or someone@domain.local"
        Me.lblExchangeUserHelp.Visible = False
        '
        'txtExchangePassword
        '
        Me.txtExchangePassword.Location = New System.Drawing.Point(217, 196)
        Me.txtExchangePassword.Name = "txtExchangePassword"
        Me.txtExchangePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtExchangePassword.Size = New System.Drawing.Size(313, 20)
        Me.txtExchangePassword.TabIndex = 26
        Me.txtExchangePassword.Visible = False
        '
        'lblExchanegPassword
        '
        Me.lblExchanegPassword.AutoSize = True
        Me.lblExchanegPassword.Location = New System.Drawing.Point(83, 199)
        Me.lblExchanegPassword.Name = "lblExchanegPassword"
        Me.lblExchanegPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblExchanegPassword.TabIndex = 25
        Me.lblExchanegPassword.Text = "Password"
        Me.lblExchanegPassword.Visible = False
        '
        'lblExchangeDomainHelp
        '
        Me.lblExchangeDomainHelp.AutoSize = True
        Me.lblExchangeDomainHelp.ForeColor = System.Drawing.Color.Silver
        Me.lblExchangeDomainHelp.Location = New System.Drawing.Point(214, 247)
        Me.lblExchangeDomainHelp.Name = "lblExchangeDomainHelp"
        Me.lblExchangeDomainHelp.Size = New System.Drawing.Size(88, 13)
        Me.lblExchangeDomainHelp.TabIndex = 24
        Me.lblExchangeDomainHelp.Text = "E.g. domain.local"
        Me.lblExchangeDomainHelp.Visible = False
        '
        'txtExchangeUser
        '
        Me.txtExchangeUser.Location = New System.Drawing.Point(217, 157)
        Me.txtExchangeUser.Name = "txtExchangeUser"
        Me.txtExchangeUser.Size = New System.Drawing.Size(313, 20)
        Me.txtExchangeUser.TabIndex = 22
        Me.txtExchangeUser.Visible = False
        '
        'lblExchangeUser
        '
        Me.lblExchangeUser.AutoSize = True
        Me.lblExchangeUser.Location = New System.Drawing.Point(83, 160)
        Me.lblExchangeUser.Name = "lblExchangeUser"
        Me.lblExchangeUser.Size = New System.Drawing.Size(29, 13)
        Me.lblExchangeUser.TabIndex = 23
        Me.lblExchangeUser.Text = "User"
        Me.lblExchangeUser.Visible = False
        '
        'txtExchangeDomain
        '
        Me.txtExchangeDomain.Location = New System.Drawing.Point(217, 227)
        Me.txtExchangeDomain.Name = "txtExchangeDomain"
        Me.txtExchangeDomain.Size = New System.Drawing.Size(313, 20)
        Me.txtExchangeDomain.TabIndex = 20
        Me.txtExchangeDomain.Visible = False
        '
        'lblExchangeDomain
        '
        Me.lblExchangeDomain.AutoSize = True
        Me.lblExchangeDomain.Location = New System.Drawing.Point(83, 230)
        Me.lblExchangeDomain.Name = "lblExchangeDomain"
        Me.lblExchangeDomain.Size = New System.Drawing.Size(43, 13)
        Me.lblExchangeDomain.TabIndex = 21
        Me.lblExchangeDomain.Text = "Domain"
        Me.lblExchangeDomain.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(83, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Use Lync Credentials"
        '
        'chkUseLyncCredentials
        '
        Me.chkUseLyncCredentials.AutoSize = True
        Me.chkUseLyncCredentials.Checked = True
        Me.chkUseLyncCredentials.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseLyncCredentials.Location = New System.Drawing.Point(217, 108)
        Me.chkUseLyncCredentials.Name = "chkUseLyncCredentials"
        Me.chkUseLyncCredentials.Size = New System.Drawing.Size(15, 14)
        Me.chkUseLyncCredentials.TabIndex = 18
        Me.chkUseLyncCredentials.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(83, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Enable Calendar"
        '
        'chkEnableCanlenderUpdate
        '
        Me.chkEnableCanlenderUpdate.AutoSize = True
        Me.chkEnableCanlenderUpdate.Location = New System.Drawing.Point(217, 40)
        Me.chkEnableCanlenderUpdate.Name = "chkEnableCanlenderUpdate"
        Me.chkEnableCanlenderUpdate.Size = New System.Drawing.Size(15, 14)
        Me.chkEnableCanlenderUpdate.TabIndex = 16
        Me.chkEnableCanlenderUpdate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(540, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Calendar Integration"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Exchange2013_48x48
        Me.PictureBox2.Location = New System.Drawing.Point(13, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Lync2013_48x48
        Me.PictureBox1.Location = New System.Drawing.Point(13, 31)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'CtlConfigCallWindow1
        '
        Me.CtlConfigCallWindow1.BackColor = System.Drawing.Color.White
        Me.CtlConfigCallWindow1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlConfigCallWindow1.Location = New System.Drawing.Point(0, 457)
        Me.CtlConfigCallWindow1.Name = "CtlConfigCallWindow1"
        Me.CtlConfigCallWindow1.Size = New System.Drawing.Size(540, 150)
        Me.CtlConfigCallWindow1.TabIndex = 5
        '
        'chkAlternativeTransferMethod
        '
        Me.chkAlternativeTransferMethod.AutoSize = True
        Me.chkAlternativeTransferMethod.Location = New System.Drawing.Point(238, 162)
        Me.chkAlternativeTransferMethod.Name = "chkAlternativeTransferMethod"
        Me.chkAlternativeTransferMethod.Size = New System.Drawing.Size(15, 14)
        Me.chkAlternativeTransferMethod.TabIndex = 20
        Me.chkAlternativeTransferMethod.UseVisualStyleBackColor = True
        '
        'lblAlternativeTransfer
        '
        Me.lblAlternativeTransfer.AutoSize = True
        Me.lblAlternativeTransfer.Location = New System.Drawing.Point(83, 163)
        Me.lblAlternativeTransfer.Name = "lblAlternativeTransfer"
        Me.lblAlternativeTransfer.Size = New System.Drawing.Size(138, 13)
        Me.lblAlternativeTransfer.TabIndex = 19
        Me.lblAlternativeTransfer.Text = "Alternative Transfer Method"
        '
        'lblAlternativeTransferHeld
        '
        Me.lblAlternativeTransferHeld.AutoSize = True
        Me.lblAlternativeTransferHeld.ForeColor = System.Drawing.Color.Silver
        Me.lblAlternativeTransferHeld.Location = New System.Drawing.Point(259, 163)
        Me.lblAlternativeTransferHeld.Name = "lblAlternativeTransferHeld"
        Me.lblAlternativeTransferHeld.Size = New System.Drawing.Size(192, 13)
        Me.lblAlternativeTransferHeld.TabIndex = 21
        Me.lblAlternativeTransferHeld.Text = "Check if standard assistet transfers fails"
        Me.lblAlternativeTransferHeld.Visible = False
        '
        'ctlLyncConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.CtlConfigCallWindow1)
        Me.Controls.Add(Me.PanelCalendarIntegration)
        Me.Controls.Add(Me.PanelConfigLync)
        Me.Name = "ctlLyncConfiguration"
        Me.Size = New System.Drawing.Size(540, 487)
        Me.PanelConfigLync.ResumeLayout(False)
        Me.PanelConfigLync.PerformLayout()
        Me.PanelCalendarIntegration.ResumeLayout(False)
        Me.PanelCalendarIntegration.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelConfigLync As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelConfigLync As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLyncSIP As System.Windows.Forms.TextBox
    Friend WithEvents lblSIP As System.Windows.Forms.Label
    Friend WithEvents txtLyncPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblLyncPassword As System.Windows.Forms.Label
    Friend WithEvents txtLyncUser As System.Windows.Forms.TextBox
    Friend WithEvents lblLyncUser As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelCalendarIntegration As System.Windows.Forms.Panel
    Friend WithEvents lblExchangeServerHelp As System.Windows.Forms.Label
    Friend WithEvents txtExchangeServer As System.Windows.Forms.TextBox
    Friend WithEvents lblExchangeServer As System.Windows.Forms.Label
    Friend WithEvents lblExchangeUserHelp As System.Windows.Forms.Label
    Friend WithEvents txtExchangePassword As System.Windows.Forms.TextBox
    Friend WithEvents lblExchanegPassword As System.Windows.Forms.Label
    Friend WithEvents lblExchangeDomainHelp As System.Windows.Forms.Label
    Friend WithEvents txtExchangeUser As System.Windows.Forms.TextBox
    Friend WithEvents lblExchangeUser As System.Windows.Forms.Label
    Friend WithEvents txtExchangeDomain As System.Windows.Forms.TextBox
    Friend WithEvents lblExchangeDomain As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkUseLyncCredentials As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkEnableCanlenderUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblUseImpersonation As System.Windows.Forms.Label
    Friend WithEvents chkUseImpersonation As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuppress As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblUISuppressedHelp As System.Windows.Forms.Label
    Friend WithEvents CtlConfigCallWindow1 As LyncIntegration.ctlConfigCallWindow
    Friend WithEvents lblAlternativeTransferHeld As System.Windows.Forms.Label
    Friend WithEvents chkAlternativeTransferMethod As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlternativeTransfer As System.Windows.Forms.Label

End Class
