<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConfig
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
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.lblLicensing = New System.Windows.Forms.Label()
        Me.LabelLyncConfig = New System.Windows.Forms.Label()
        Me.lblCallWindowConfig = New System.Windows.Forms.Label()
        Me.LabelDirectoryConfig = New System.Windows.Forms.Label()
        Me.PanelConfig = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CtlDirctoryConfiguration1 = New SelveTo.ctlDirctoryConfiguration()
        Me.CtlLyncConfiguration1 = New LyncIntegration.ctlLyncConfiguration()
        Me.CtlLicense1 = New Operator_Express___Lync.ctlLicense()
        Me.CtlOperatorExpressConfiguration1 = New Operator_Express___Lync.ctlOperatorExpressConfiguration()
        Me.PanelMenu.SuspendLayout()
        Me.PanelConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMenu
        '
        Me.PanelMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.PanelMenu.Controls.Add(Me.lblLicensing)
        Me.PanelMenu.Controls.Add(Me.LabelLyncConfig)
        Me.PanelMenu.Controls.Add(Me.lblCallWindowConfig)
        Me.PanelMenu.Controls.Add(Me.LabelDirectoryConfig)
        Me.PanelMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMenu.Location = New System.Drawing.Point(0, 0)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(191, 578)
        Me.PanelMenu.TabIndex = 0
        '
        'lblLicensing
        '
        Me.lblLicensing.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLicensing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensing.ForeColor = System.Drawing.Color.White
        Me.lblLicensing.Location = New System.Drawing.Point(0, 132)
        Me.lblLicensing.Name = "lblLicensing"
        Me.lblLicensing.Padding = New System.Windows.Forms.Padding(20, 10, 5, 10)
        Me.lblLicensing.Size = New System.Drawing.Size(191, 44)
        Me.lblLicensing.TabIndex = 3
        Me.lblLicensing.Text = "Licensing"
        Me.lblLicensing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLyncConfig
        '
        Me.LabelLyncConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelLyncConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLyncConfig.ForeColor = System.Drawing.Color.White
        Me.LabelLyncConfig.Location = New System.Drawing.Point(0, 88)
        Me.LabelLyncConfig.Name = "LabelLyncConfig"
        Me.LabelLyncConfig.Padding = New System.Windows.Forms.Padding(20, 10, 5, 10)
        Me.LabelLyncConfig.Size = New System.Drawing.Size(191, 44)
        Me.LabelLyncConfig.TabIndex = 0
        Me.LabelLyncConfig.Text = "Microsoft"
        Me.LabelLyncConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCallWindowConfig
        '
        Me.lblCallWindowConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCallWindowConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCallWindowConfig.ForeColor = System.Drawing.Color.White
        Me.lblCallWindowConfig.Location = New System.Drawing.Point(0, 44)
        Me.lblCallWindowConfig.Name = "lblCallWindowConfig"
        Me.lblCallWindowConfig.Padding = New System.Windows.Forms.Padding(20, 10, 5, 10)
        Me.lblCallWindowConfig.Size = New System.Drawing.Size(191, 44)
        Me.lblCallWindowConfig.TabIndex = 2
        Me.lblCallWindowConfig.Text = "Behaviour"
        Me.lblCallWindowConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDirectoryConfig
        '
        Me.LabelDirectoryConfig.BackColor = System.Drawing.Color.LightBlue
        Me.LabelDirectoryConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelDirectoryConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDirectoryConfig.ForeColor = System.Drawing.Color.White
        Me.LabelDirectoryConfig.Location = New System.Drawing.Point(0, 0)
        Me.LabelDirectoryConfig.Name = "LabelDirectoryConfig"
        Me.LabelDirectoryConfig.Padding = New System.Windows.Forms.Padding(20, 10, 5, 10)
        Me.LabelDirectoryConfig.Size = New System.Drawing.Size(191, 44)
        Me.LabelDirectoryConfig.TabIndex = 1
        Me.LabelDirectoryConfig.Text = "Directory"
        Me.LabelDirectoryConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelConfig
        '
        Me.PanelConfig.BackColor = System.Drawing.Color.White
        Me.PanelConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelConfig.Controls.Add(Me.CtlLicense1)
        Me.PanelConfig.Controls.Add(Me.CtlOperatorExpressConfiguration1)
        Me.PanelConfig.Controls.Add(Me.CtlDirctoryConfiguration1)
        Me.PanelConfig.Controls.Add(Me.CtlLyncConfiguration1)
        Me.PanelConfig.Location = New System.Drawing.Point(197, 12)
        Me.PanelConfig.Name = "PanelConfig"
        Me.PanelConfig.Size = New System.Drawing.Size(542, 529)
        Me.PanelConfig.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(664, 547)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(583, 547)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(502, 547)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Licens"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'CtlDirctoryConfiguration1
        '
        Me.CtlDirctoryConfiguration1.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirctoryConfiguration1.Location = New System.Drawing.Point(88, 110)
        Me.CtlDirctoryConfiguration1.Name = "CtlDirctoryConfiguration1"
        Me.CtlDirctoryConfiguration1.Size = New System.Drawing.Size(540, 326)
        Me.CtlDirctoryConfiguration1.TabIndex = 0
        '
        'CtlLyncConfiguration1
        '
        Me.CtlLyncConfiguration1.AutoScroll = True
        Me.CtlLyncConfiguration1.BackColor = System.Drawing.Color.Transparent
        Me.CtlLyncConfiguration1.Location = New System.Drawing.Point(25, 154)
        Me.CtlLyncConfiguration1.Name = "CtlLyncConfiguration1"
        Me.CtlLyncConfiguration1.Size = New System.Drawing.Size(540, 457)
        Me.CtlLyncConfiguration1.TabIndex = 1
        '
        'CtlLicense1
        '
        Me.CtlLicense1.BackColor = System.Drawing.Color.White
        Me.CtlLicense1.Location = New System.Drawing.Point(277, 182)
        Me.CtlLicense1.Name = "CtlLicense1"
        Me.CtlLicense1.Size = New System.Drawing.Size(612, 446)
        Me.CtlLicense1.TabIndex = 3
        '
        'CtlOperatorExpressConfiguration1
        '
        Me.CtlOperatorExpressConfiguration1.BackColor = System.Drawing.Color.White
        Me.CtlOperatorExpressConfiguration1.Location = New System.Drawing.Point(0, 0)
        Me.CtlOperatorExpressConfiguration1.Name = "CtlOperatorExpressConfiguration1"
        Me.CtlOperatorExpressConfiguration1.Size = New System.Drawing.Size(509, 383)
        Me.CtlOperatorExpressConfiguration1.TabIndex = 2
        '
        'dlgConfig
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(751, 578)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.PanelConfig)
        Me.Controls.Add(Me.PanelMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration"
        Me.PanelMenu.ResumeLayout(False)
        Me.PanelConfig.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelMenu As System.Windows.Forms.Panel
    Friend WithEvents PanelConfig As System.Windows.Forms.Panel
    Friend WithEvents LabelLyncConfig As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents LabelDirectoryConfig As System.Windows.Forms.Label
    Friend WithEvents CtlLyncConfiguration1 As LyncIntegration.ctlLyncConfiguration
    Friend WithEvents CtlDirctoryConfiguration1 As SelveTo.ctlDirctoryConfiguration
    Friend WithEvents lblCallWindowConfig As System.Windows.Forms.Label
    Friend WithEvents CtlOperatorExpressConfiguration1 As Operator_Express___Lync.ctlOperatorExpressConfiguration
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblLicensing As System.Windows.Forms.Label
    Friend WithEvents CtlLicense1 As Operator_Express___Lync.ctlLicense
End Class
