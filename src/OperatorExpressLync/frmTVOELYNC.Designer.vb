<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTVOELYNC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTVOELYNC))
        Me.PanelHelp = New System.Windows.Forms.Panel()
        Me.pbHelpCollapse = New System.Windows.Forms.PictureBox()
        Me.lblHelpHold = New System.Windows.Forms.Label()
        Me.cmdDummyCancel = New System.Windows.Forms.Button()
        Me.lblHelpConfig = New System.Windows.Forms.Label()
        Me.lblHelpChat = New System.Windows.Forms.Label()
        Me.lblHelpSMS = New System.Windows.Forms.Label()
        Me.lblHelpMail = New System.Windows.Forms.Label()
        Me.lblHelpHangup = New System.Windows.Forms.Label()
        Me.lblHelpTransfer = New System.Windows.Forms.Label()
        Me.lblHelpMakeCall = New System.Windows.Forms.Label()
        Me.lblHelpAnswer = New System.Windows.Forms.Label()
        Me.lblHelpSearch = New System.Windows.Forms.Label()
        Me.lblHelpLyncSignIn = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbConfig = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSignIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbSignOut = New System.Windows.Forms.ToolStripButton()
        Me.tsbLyncReady = New System.Windows.Forms.ToolStripButton()
        Me.tsbLyncStates = New System.Windows.Forms.ToolStripDropDownButton()
        Me.OnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoNotDisturbToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeRightBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutOfOfficeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAsOfflineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSepCallButtons = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMakeCall = New System.Windows.Forms.ToolStripButton()
        Me.tsbMakeCallVoiceMail = New System.Windows.Forms.ToolStripButton()
        Me.tsbAnswer = New System.Windows.Forms.ToolStripButton()
        Me.tsbHold = New System.Windows.Forms.ToolStripButton()
        Me.tsbHangUp = New System.Windows.Forms.ToolStripButton()
        Me.tsbTransfer = New System.Windows.Forms.ToolStripButton()
        Me.tsbTransferToVoicemail = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdChat = New System.Windows.Forms.ToolStripButton()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.PanelSearch = New System.Windows.Forms.Panel()
        Me.CtlDirectory1 = New SelveTo.ctlDirectory()
        Me.PanelSearchBox = New System.Windows.Forms.Panel()
        Me.PanelSearchBoxInner = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PanelCalls = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LyncInterface1 = New LyncIntegration.Lync201X()
        Me.PanelChat = New System.Windows.Forms.Panel()
        Me.SplitterDepartment = New System.Windows.Forms.Splitter()
        Me.PanelDepartment = New System.Windows.Forms.Panel()
        Me.CtlDepartmentView1 = New SelveTo.ctlDepartmentView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelHelp.SuspendLayout()
        CType(Me.pbHelpCollapse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.PanelSearch.SuspendLayout()
        Me.PanelSearchBox.SuspendLayout()
        Me.PanelSearchBoxInner.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCalls.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDepartment.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHelp
        '
        Me.PanelHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.PanelHelp.Controls.Add(Me.pbHelpCollapse)
        Me.PanelHelp.Controls.Add(Me.lblHelpHold)
        Me.PanelHelp.Controls.Add(Me.cmdDummyCancel)
        Me.PanelHelp.Controls.Add(Me.lblHelpConfig)
        Me.PanelHelp.Controls.Add(Me.lblHelpChat)
        Me.PanelHelp.Controls.Add(Me.lblHelpSMS)
        Me.PanelHelp.Controls.Add(Me.lblHelpMail)
        Me.PanelHelp.Controls.Add(Me.lblHelpHangup)
        Me.PanelHelp.Controls.Add(Me.lblHelpTransfer)
        Me.PanelHelp.Controls.Add(Me.lblHelpMakeCall)
        Me.PanelHelp.Controls.Add(Me.lblHelpAnswer)
        Me.PanelHelp.Controls.Add(Me.lblHelpSearch)
        Me.PanelHelp.Controls.Add(Me.lblHelpLyncSignIn)
        Me.PanelHelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelHelp.Location = New System.Drawing.Point(0, 55)
        Me.PanelHelp.Name = "PanelHelp"
        Me.PanelHelp.Padding = New System.Windows.Forms.Padding(7)
        Me.PanelHelp.Size = New System.Drawing.Size(214, 613)
        Me.PanelHelp.TabIndex = 0
        '
        'pbHelpCollapse
        '
        Me.pbHelpCollapse.Image = CType(resources.GetObject("pbHelpCollapse.Image"), System.Drawing.Image)
        Me.pbHelpCollapse.Location = New System.Drawing.Point(198, 0)
        Me.pbHelpCollapse.Name = "pbHelpCollapse"
        Me.pbHelpCollapse.Size = New System.Drawing.Size(16, 16)
        Me.pbHelpCollapse.TabIndex = 12
        Me.pbHelpCollapse.TabStop = False
        '
        'lblHelpHold
        '
        Me.lblHelpHold.AutoSize = True
        Me.lblHelpHold.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpHold.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpHold.Location = New System.Drawing.Point(7, 587)
        Me.lblHelpHold.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpHold.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpHold.Name = "lblHelpHold"
        Me.lblHelpHold.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpHold.Size = New System.Drawing.Size(197, 54)
        Me.lblHelpHold.TabIndex = 11
        Me.lblHelpHold.Text = "Press [/] to put call on hold"
        Me.lblHelpHold.Visible = False
        '
        'cmdDummyCancel
        '
        Me.cmdDummyCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdDummyCancel.Location = New System.Drawing.Point(12, 10000)
        Me.cmdDummyCancel.Name = "cmdDummyCancel"
        Me.cmdDummyCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdDummyCancel.TabIndex = 0
        Me.cmdDummyCancel.Text = "dummyCancel"
        Me.cmdDummyCancel.UseVisualStyleBackColor = True
        Me.cmdDummyCancel.Visible = False
        '
        'lblHelpConfig
        '
        Me.lblHelpConfig.AutoSize = True
        Me.lblHelpConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpConfig.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpConfig.Location = New System.Drawing.Point(7, 493)
        Me.lblHelpConfig.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpConfig.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpConfig.Name = "lblHelpConfig"
        Me.lblHelpConfig.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpConfig.Size = New System.Drawing.Size(188, 94)
        Me.lblHelpConfig.TabIndex = 9
        Me.lblHelpConfig.Text = "Click on Config [Top Left Cornor] to change behavior of the application."
        '
        'lblHelpChat
        '
        Me.lblHelpChat.AutoSize = True
        Me.lblHelpChat.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpChat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpChat.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpChat.Location = New System.Drawing.Point(7, 459)
        Me.lblHelpChat.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpChat.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpChat.Name = "lblHelpChat"
        Me.lblHelpChat.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpChat.Size = New System.Drawing.Size(170, 34)
        Me.lblHelpChat.TabIndex = 8
        Me.lblHelpChat.Text = "Press [F2] to chat."
        Me.lblHelpChat.Visible = False
        '
        'lblHelpSMS
        '
        Me.lblHelpSMS.AutoSize = True
        Me.lblHelpSMS.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpSMS.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpSMS.Location = New System.Drawing.Point(7, 405)
        Me.lblHelpSMS.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpSMS.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpSMS.Name = "lblHelpSMS"
        Me.lblHelpSMS.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpSMS.Size = New System.Drawing.Size(174, 54)
        Me.lblHelpSMS.TabIndex = 7
        Me.lblHelpSMS.Text = "Press [Shift-F5] to send a SMS."
        Me.lblHelpSMS.Visible = False
        '
        'lblHelpMail
        '
        Me.lblHelpMail.AutoSize = True
        Me.lblHelpMail.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpMail.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpMail.Location = New System.Drawing.Point(7, 351)
        Me.lblHelpMail.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpMail.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpMail.Name = "lblHelpMail"
        Me.lblHelpMail.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpMail.Size = New System.Drawing.Size(199, 54)
        Me.lblHelpMail.TabIndex = 5
        Me.lblHelpMail.Text = "Press [F5] to send an E-mail."
        Me.lblHelpMail.Visible = False
        '
        'lblHelpHangup
        '
        Me.lblHelpHangup.AutoSize = True
        Me.lblHelpHangup.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpHangup.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpHangup.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpHangup.Location = New System.Drawing.Point(7, 297)
        Me.lblHelpHangup.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpHangup.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpHangup.Name = "lblHelpHangup"
        Me.lblHelpHangup.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpHangup.Size = New System.Drawing.Size(179, 54)
        Me.lblHelpHangup.TabIndex = 6
        Me.lblHelpHangup.Text = "Press [-] to release call."
        Me.lblHelpHangup.Visible = False
        '
        'lblHelpTransfer
        '
        Me.lblHelpTransfer.AutoSize = True
        Me.lblHelpTransfer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpTransfer.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpTransfer.Location = New System.Drawing.Point(7, 243)
        Me.lblHelpTransfer.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpTransfer.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpTransfer.Name = "lblHelpTransfer"
        Me.lblHelpTransfer.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpTransfer.Size = New System.Drawing.Size(184, 54)
        Me.lblHelpTransfer.TabIndex = 3
        Me.lblHelpTransfer.Text = "Press [*] to transfer call"
        Me.lblHelpTransfer.Visible = False
        '
        'lblHelpMakeCall
        '
        Me.lblHelpMakeCall.AutoSize = True
        Me.lblHelpMakeCall.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpMakeCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpMakeCall.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpMakeCall.Location = New System.Drawing.Point(7, 189)
        Me.lblHelpMakeCall.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpMakeCall.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpMakeCall.Name = "lblHelpMakeCall"
        Me.lblHelpMakeCall.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpMakeCall.Size = New System.Drawing.Size(196, 54)
        Me.lblHelpMakeCall.TabIndex = 4
        Me.lblHelpMakeCall.Text = "Press [Enter] to make a call."
        Me.lblHelpMakeCall.Visible = False
        '
        'lblHelpAnswer
        '
        Me.lblHelpAnswer.AutoSize = True
        Me.lblHelpAnswer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpAnswer.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpAnswer.Location = New System.Drawing.Point(7, 135)
        Me.lblHelpAnswer.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpAnswer.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpAnswer.Name = "lblHelpAnswer"
        Me.lblHelpAnswer.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpAnswer.Size = New System.Drawing.Size(197, 54)
        Me.lblHelpAnswer.TabIndex = 2
        Me.lblHelpAnswer.Text = "Press [+] to answer or unhold call."
        Me.lblHelpAnswer.Visible = False
        '
        'lblHelpSearch
        '
        Me.lblHelpSearch.AutoSize = True
        Me.lblHelpSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpSearch.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpSearch.Location = New System.Drawing.Point(7, 61)
        Me.lblHelpSearch.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpSearch.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpSearch.Name = "lblHelpSearch"
        Me.lblHelpSearch.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpSearch.Size = New System.Drawing.Size(197, 74)
        Me.lblHelpSearch.TabIndex = 1
        Me.lblHelpSearch.Text = "Enter text in searchfield to find an employee."
        Me.lblHelpSearch.Visible = False
        '
        'lblHelpLyncSignIn
        '
        Me.lblHelpLyncSignIn.AutoSize = True
        Me.lblHelpLyncSignIn.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHelpLyncSignIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpLyncSignIn.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblHelpLyncSignIn.Location = New System.Drawing.Point(7, 7)
        Me.lblHelpLyncSignIn.Margin = New System.Windows.Forms.Padding(7)
        Me.lblHelpLyncSignIn.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelpLyncSignIn.Name = "lblHelpLyncSignIn"
        Me.lblHelpLyncSignIn.Padding = New System.Windows.Forms.Padding(7)
        Me.lblHelpLyncSignIn.Size = New System.Drawing.Size(186, 54)
        Me.lblHelpLyncSignIn.TabIndex = 10
        Me.lblHelpLyncSignIn.Text = "Click on Play button to Sign-in."
        Me.lblHelpLyncSignIn.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbConfig, Me.ToolStripSeparator1, Me.tsbSignIn, Me.tsbSignOut, Me.tsbLyncReady, Me.tsbLyncStates, Me.tsSepCallButtons, Me.tsbMakeCall, Me.tsbMakeCallVoiceMail, Me.tsbAnswer, Me.tsbHold, Me.tsbHangUp, Me.tsbTransfer, Me.tsbTransferToVoicemail, Me.ToolStripSeparator3, Me.cmdChat})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1139, 55)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbConfig
        '
        Me.tsbConfig.AutoSize = False
        Me.tsbConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbConfig.Image = CType(resources.GetObject("tsbConfig.Image"), System.Drawing.Image)
        Me.tsbConfig.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConfig.Name = "tsbConfig"
        Me.tsbConfig.Size = New System.Drawing.Size(52, 52)
        Me.tsbConfig.Text = "Config"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 48)
        '
        'tsbSignIn
        '
        Me.tsbSignIn.AutoSize = False
        Me.tsbSignIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSignIn.Image = CType(resources.GetObject("tsbSignIn.Image"), System.Drawing.Image)
        Me.tsbSignIn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSignIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSignIn.Name = "tsbSignIn"
        Me.tsbSignIn.Size = New System.Drawing.Size(52, 52)
        Me.tsbSignIn.Text = "Sign In"
        Me.tsbSignIn.Visible = False
        '
        'tsbSignOut
        '
        Me.tsbSignOut.AutoSize = False
        Me.tsbSignOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSignOut.Image = CType(resources.GetObject("tsbSignOut.Image"), System.Drawing.Image)
        Me.tsbSignOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSignOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSignOut.Name = "tsbSignOut"
        Me.tsbSignOut.Size = New System.Drawing.Size(52, 52)
        Me.tsbSignOut.Text = "Sign Out"
        Me.tsbSignOut.Visible = False
        '
        'tsbLyncReady
        '
        Me.tsbLyncReady.AutoSize = False
        Me.tsbLyncReady.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLyncReady.Image = CType(resources.GetObject("tsbLyncReady.Image"), System.Drawing.Image)
        Me.tsbLyncReady.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLyncReady.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLyncReady.Name = "tsbLyncReady"
        Me.tsbLyncReady.Size = New System.Drawing.Size(52, 52)
        Me.tsbLyncReady.Text = "Ready"
        Me.tsbLyncReady.Visible = False
        '
        'tsbLyncStates
        '
        Me.tsbLyncStates.AutoSize = False
        Me.tsbLyncStates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLyncStates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineToolStripMenuItem, Me.BusyToolStripMenuItem, Me.DoNotDisturbToolStripMenuItem, Me.BeRightBackToolStripMenuItem, Me.OutOfOfficeToolStripMenuItem, Me.ShowAsOfflineToolStripMenuItem})
        Me.tsbLyncStates.Image = CType(resources.GetObject("tsbLyncStates.Image"), System.Drawing.Image)
        Me.tsbLyncStates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLyncStates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLyncStates.Name = "tsbLyncStates"
        Me.tsbLyncStates.Size = New System.Drawing.Size(61, 52)
        Me.tsbLyncStates.Text = "State"
        Me.tsbLyncStates.Visible = False
        '
        'OnlineToolStripMenuItem
        '
        Me.OnlineToolStripMenuItem.Image = My.Resources.Resources.LyncAvialable_15x50
        Me.OnlineToolStripMenuItem.Name = "OnlineToolStripMenuItem"
        Me.OnlineToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OnlineToolStripMenuItem.Text = "Available"
        '
        'BusyToolStripMenuItem
        '
        Me.BusyToolStripMenuItem.Image = CType(resources.GetObject("BusyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BusyToolStripMenuItem.Name = "BusyToolStripMenuItem"
        Me.BusyToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BusyToolStripMenuItem.Text = "Busy"
        '
        'DoNotDisturbToolStripMenuItem
        '
        Me.DoNotDisturbToolStripMenuItem.Image = CType(resources.GetObject("DoNotDisturbToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DoNotDisturbToolStripMenuItem.Name = "DoNotDisturbToolStripMenuItem"
        Me.DoNotDisturbToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.DoNotDisturbToolStripMenuItem.Text = "Do not Disturb"
        '
        'BeRightBackToolStripMenuItem
        '
        Me.BeRightBackToolStripMenuItem.Image = CType(resources.GetObject("BeRightBackToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BeRightBackToolStripMenuItem.Name = "BeRightBackToolStripMenuItem"
        Me.BeRightBackToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BeRightBackToolStripMenuItem.Text = "Be right back"
        '
        'OutOfOfficeToolStripMenuItem
        '
        Me.OutOfOfficeToolStripMenuItem.Image = CType(resources.GetObject("OutOfOfficeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OutOfOfficeToolStripMenuItem.Name = "OutOfOfficeToolStripMenuItem"
        Me.OutOfOfficeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OutOfOfficeToolStripMenuItem.Text = "Off Work"
        '
        'ShowAsOfflineToolStripMenuItem
        '
        Me.ShowAsOfflineToolStripMenuItem.Image = CType(resources.GetObject("ShowAsOfflineToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShowAsOfflineToolStripMenuItem.Name = "ShowAsOfflineToolStripMenuItem"
        Me.ShowAsOfflineToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ShowAsOfflineToolStripMenuItem.Text = "Appear Away"
        '
        'tsSepCallButtons
        '
        Me.tsSepCallButtons.AutoSize = False
        Me.tsSepCallButtons.Name = "tsSepCallButtons"
        Me.tsSepCallButtons.Size = New System.Drawing.Size(6, 48)
        Me.tsSepCallButtons.Visible = False
        '
        'tsbMakeCall
        '
        Me.tsbMakeCall.AutoSize = False
        Me.tsbMakeCall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMakeCall.Enabled = False
        Me.tsbMakeCall.Image = CType(resources.GetObject("tsbMakeCall.Image"), System.Drawing.Image)
        Me.tsbMakeCall.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMakeCall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMakeCall.Name = "tsbMakeCall"
        Me.tsbMakeCall.Size = New System.Drawing.Size(52, 52)
        Me.tsbMakeCall.Text = "Make Call [Enter]"
        Me.tsbMakeCall.ToolTipText = "Make Call [Enter]"
        Me.tsbMakeCall.Visible = False
        '
        'tsbMakeCallVoiceMail
        '
        Me.tsbMakeCallVoiceMail.AutoSize = False
        Me.tsbMakeCallVoiceMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMakeCallVoiceMail.Enabled = False
        Me.tsbMakeCallVoiceMail.Image = CType(resources.GetObject("tsbMakeCallVoiceMail.Image"), System.Drawing.Image)
        Me.tsbMakeCallVoiceMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMakeCallVoiceMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMakeCallVoiceMail.Name = "tsbMakeCallVoiceMail"
        Me.tsbMakeCallVoiceMail.Size = New System.Drawing.Size(52, 52)
        Me.tsbMakeCallVoiceMail.Text = "Make Call to Voicemail [SHIFT-ENTER]"
        Me.tsbMakeCallVoiceMail.Visible = False
        '
        'tsbAnswer
        '
        Me.tsbAnswer.AutoSize = False
        Me.tsbAnswer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAnswer.Enabled = False
        Me.tsbAnswer.Image = CType(resources.GetObject("tsbAnswer.Image"), System.Drawing.Image)
        Me.tsbAnswer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAnswer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAnswer.Name = "tsbAnswer"
        Me.tsbAnswer.Size = New System.Drawing.Size(52, 52)
        Me.tsbAnswer.Text = "Answer [+]"
        Me.tsbAnswer.Visible = False
        '
        'tsbHold
        '
        Me.tsbHold.AutoSize = False
        Me.tsbHold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHold.Enabled = False
        Me.tsbHold.Image = CType(resources.GetObject("tsbHold.Image"), System.Drawing.Image)
        Me.tsbHold.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbHold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHold.Name = "tsbHold"
        Me.tsbHold.Size = New System.Drawing.Size(52, 52)
        Me.tsbHold.Text = "Hold [/]"
        Me.tsbHold.Visible = False
        '
        'tsbHangUp
        '
        Me.tsbHangUp.AutoSize = False
        Me.tsbHangUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHangUp.Enabled = False
        Me.tsbHangUp.Image = CType(resources.GetObject("tsbHangUp.Image"), System.Drawing.Image)
        Me.tsbHangUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbHangUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHangUp.Name = "tsbHangUp"
        Me.tsbHangUp.Size = New System.Drawing.Size(52, 52)
        Me.tsbHangUp.Text = "HangUp [-]"
        Me.tsbHangUp.Visible = False
        '
        'tsbTransfer
        '
        Me.tsbTransfer.AutoSize = False
        Me.tsbTransfer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTransfer.Enabled = False
        Me.tsbTransfer.Image = CType(resources.GetObject("tsbTransfer.Image"), System.Drawing.Image)
        Me.tsbTransfer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbTransfer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTransfer.Name = "tsbTransfer"
        Me.tsbTransfer.Size = New System.Drawing.Size(52, 52)
        Me.tsbTransfer.Text = "Transfer [*]"
        Me.tsbTransfer.Visible = False
        '
        'tsbTransferToVoicemail
        '
        Me.tsbTransferToVoicemail.AutoSize = False
        Me.tsbTransferToVoicemail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTransferToVoicemail.Enabled = False
        Me.tsbTransferToVoicemail.Image = CType(resources.GetObject("tsbTransferToVoicemail.Image"), System.Drawing.Image)
        Me.tsbTransferToVoicemail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbTransferToVoicemail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTransferToVoicemail.Name = "tsbTransferToVoicemail"
        Me.tsbTransferToVoicemail.Size = New System.Drawing.Size(52, 52)
        Me.tsbTransferToVoicemail.Text = "Transfer to Voicemail (SHIFT-ASTERISK)"
        Me.tsbTransferToVoicemail.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 48)
        Me.ToolStripSeparator3.Visible = False
        '
        'cmdChat
        '
        Me.cmdChat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdChat.Image = My.Resources.Resources.Chat_48x48
        Me.cmdChat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChat.Name = "cmdChat"
        Me.cmdChat.Size = New System.Drawing.Size(52, 52)
        Me.cmdChat.Text = "Chat"
        Me.cmdChat.Visible = False
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.White
        Me.PanelMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelMain.Controls.Add(Me.Splitter2)
        Me.PanelMain.Controls.Add(Me.PanelSearch)
        Me.PanelMain.Controls.Add(Me.Splitter1)
        Me.PanelMain.Controls.Add(Me.PanelCalls)
        Me.PanelMain.Controls.Add(Me.PanelChat)
        Me.PanelMain.Controls.Add(Me.SplitterDepartment)
        Me.PanelMain.Controls.Add(Me.PanelDepartment)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(214, 55)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(925, 613)
        Me.PanelMain.TabIndex = 1
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 510)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(722, 3)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'PanelSearch
        '
        Me.PanelSearch.BackColor = System.Drawing.Color.Transparent
        Me.PanelSearch.Controls.Add(Me.CtlDirectory1)
        Me.PanelSearch.Controls.Add(Me.PanelSearchBox)
        Me.PanelSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSearch.Location = New System.Drawing.Point(0, 153)
        Me.PanelSearch.Name = "PanelSearch"
        Me.PanelSearch.Size = New System.Drawing.Size(722, 360)
        Me.PanelSearch.TabIndex = 2
        '
        'CtlDirectory1
        '
        Me.CtlDirectory1.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectory1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectory1.Location = New System.Drawing.Point(0, 0)
        Me.CtlDirectory1.Margin = New System.Windows.Forms.Padding(0)
        Me.CtlDirectory1.MAXResults = 25
        Me.CtlDirectory1.Name = "CtlDirectory1"
        Me.CtlDirectory1.PhoneticsLevel = 3
        Me.CtlDirectory1.ShowNoteAsUnderline = False
        Me.CtlDirectory1.Size = New System.Drawing.Size(722, 319)
        Me.CtlDirectory1.TabIndex = 2
        '
        'PanelSearchBox
        '
        Me.PanelSearchBox.Controls.Add(Me.PanelSearchBoxInner)
        Me.PanelSearchBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelSearchBox.Location = New System.Drawing.Point(0, 319)
        Me.PanelSearchBox.Name = "PanelSearchBox"
        Me.PanelSearchBox.Padding = New System.Windows.Forms.Padding(3)
        Me.PanelSearchBox.Size = New System.Drawing.Size(722, 41)
        Me.PanelSearchBox.TabIndex = 4
        '
        'PanelSearchBoxInner
        '
        Me.PanelSearchBoxInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.PanelSearchBoxInner.Controls.Add(Me.PictureBox2)
        Me.PanelSearchBoxInner.Controls.Add(Me.txtSearch)
        Me.PanelSearchBoxInner.Controls.Add(Me.PictureBox3)
        Me.PanelSearchBoxInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSearchBoxInner.Location = New System.Drawing.Point(3, 3)
        Me.PanelSearchBoxInner.Name = "PanelSearchBoxInner"
        Me.PanelSearchBoxInner.Padding = New System.Windows.Forms.Padding(3)
        Me.PanelSearchBoxInner.Size = New System.Drawing.Size(716, 35)
        Me.PanelSearchBoxInner.TabIndex = 3
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(683, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 29)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.txtSearch.Location = New System.Drawing.Point(8, 3)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(7, 3, 3, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(705, 28)
        Me.txtSearch.TabIndex = 1
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox3.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(5, 29)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 150)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(722, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'PanelCalls
        '
        Me.PanelCalls.BackColor = System.Drawing.Color.Transparent
        Me.PanelCalls.Controls.Add(Me.PictureBox1)
        Me.PanelCalls.Controls.Add(Me.LyncInterface1)
        Me.PanelCalls.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCalls.Location = New System.Drawing.Point(0, 0)
        Me.PanelCalls.Name = "PanelCalls"
        Me.PanelCalls.Size = New System.Drawing.Size(722, 150)
        Me.PanelCalls.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'LyncInterface1
        '
        Me.LyncInterface1.BackColor = System.Drawing.Color.Transparent
        Me.LyncInterface1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LyncInterface1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LyncInterface1.HelpShowCallStatusText = True
        Me.LyncInterface1.Location = New System.Drawing.Point(0, 0)
        Me.LyncInterface1.Name = "LyncInterface1"
        Me.LyncInterface1.Size = New System.Drawing.Size(722, 150)
        Me.LyncInterface1.TabIndex = 0
        '
        'PanelChat
        '
        Me.PanelChat.BackColor = System.Drawing.Color.Transparent
        Me.PanelChat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelChat.Location = New System.Drawing.Point(0, 513)
        Me.PanelChat.Name = "PanelChat"
        Me.PanelChat.Size = New System.Drawing.Size(722, 100)
        Me.PanelChat.TabIndex = 4
        Me.PanelChat.Visible = False
        '
        'SplitterDepartment
        '
        Me.SplitterDepartment.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SplitterDepartment.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitterDepartment.Location = New System.Drawing.Point(722, 0)
        Me.SplitterDepartment.Name = "SplitterDepartment"
        Me.SplitterDepartment.Size = New System.Drawing.Size(3, 613)
        Me.SplitterDepartment.TabIndex = 6
        Me.SplitterDepartment.TabStop = False
        '
        'PanelDepartment
        '
        Me.PanelDepartment.BackColor = System.Drawing.Color.Transparent
        Me.PanelDepartment.Controls.Add(Me.CtlDepartmentView1)
        Me.PanelDepartment.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelDepartment.Location = New System.Drawing.Point(725, 0)
        Me.PanelDepartment.Name = "PanelDepartment"
        Me.PanelDepartment.Size = New System.Drawing.Size(200, 613)
        Me.PanelDepartment.TabIndex = 5
        '
        'CtlDepartmentView1
        '
        Me.CtlDepartmentView1.BackColor = System.Drawing.Color.White
        Me.CtlDepartmentView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDepartmentView1.Location = New System.Drawing.Point(0, 0)
        Me.CtlDepartmentView1.Name = "CtlDepartmentView1"
        Me.CtlDepartmentView1.Size = New System.Drawing.Size(200, 613)
        Me.CtlDepartmentView1.TabIndex = 0
        '
        'frmTVOELYNC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1139, 668)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.PanelHelp)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTVOELYNC"
        Me.Text = "TeamView - Operator Express"
        Me.PanelHelp.ResumeLayout(False)
        Me.PanelHelp.PerformLayout()
        CType(Me.pbHelpCollapse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelMain.ResumeLayout(False)
        Me.PanelSearch.ResumeLayout(False)
        Me.PanelSearchBox.ResumeLayout(False)
        Me.PanelSearchBoxInner.ResumeLayout(False)
        Me.PanelSearchBoxInner.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCalls.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDepartment.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelHelp As System.Windows.Forms.Panel
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents PanelCalls As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHelpTransfer As System.Windows.Forms.Label
    Friend WithEvents lblHelpAnswer As System.Windows.Forms.Label
    Friend WithEvents lblHelpSearch As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents PanelSearch As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelChat As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblHelpMakeCall As System.Windows.Forms.Label
    Friend WithEvents lblHelpMail As System.Windows.Forms.Label
    Friend WithEvents tsbSignIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSignOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLyncReady As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSepCallButtons As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMakeCall As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAnswer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHold As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHangUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdChat As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHelpHangup As System.Windows.Forms.Label
    Friend WithEvents tsbTransfer As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHelpChat As System.Windows.Forms.Label
    Friend WithEvents lblHelpSMS As System.Windows.Forms.Label
    Friend WithEvents lblHelpConfig As System.Windows.Forms.Label
    Friend WithEvents LyncInterface1 As LyncIntegration.Lync201X
    Friend WithEvents tsbLyncStates As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BusyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoNotDisturbToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeRightBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitterDepartment As System.Windows.Forms.Splitter
    Friend WithEvents PanelDepartment As System.Windows.Forms.Panel
    Friend WithEvents OutOfOfficeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAsOfflineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHelpLyncSignIn As System.Windows.Forms.Label
    Friend WithEvents cmdDummyCancel As System.Windows.Forms.Button
    Friend WithEvents CtlDirectory1 As SelveTo.ctlDirectory
    Friend WithEvents lblHelpHold As System.Windows.Forms.Label
    Friend WithEvents pbHelpCollapse As System.Windows.Forms.PictureBox
    Friend WithEvents CtlDepartmentView1 As SelveTo.ctlDepartmentView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelSearchBox As System.Windows.Forms.Panel
    Friend WithEvents PanelSearchBoxInner As System.Windows.Forms.Panel
    Friend WithEvents tsbTransferToVoicemail As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents tsbMakeCallVoiceMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
