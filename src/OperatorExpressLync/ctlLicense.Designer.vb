<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLicense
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtContractPassword = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtContractUser = New System.Windows.Forms.TextBox()
        Me.lblContractUserID = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblContract = New System.Windows.Forms.Label()
        Me.chkUseSubscription = New System.Windows.Forms.CheckBox()
        Me.lblSubsription = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDirSize = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtExpireAt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLicenseID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMAC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLicenseInfo = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtContractPassword)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtContractUser)
        Me.Panel1.Controls.Add(Me.lblContractUserID)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.lblContract)
        Me.Panel1.Controls.Add(Me.chkUseSubscription)
        Me.Panel1.Controls.Add(Me.lblSubsription)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(612, 51)
        Me.Panel1.TabIndex = 14
        Me.Panel1.Visible = False
        '
        'txtContractPassword
        '
        Me.txtContractPassword.Location = New System.Drawing.Point(217, 101)
        Me.txtContractPassword.Name = "txtContractPassword"
        Me.txtContractPassword.Size = New System.Drawing.Size(196, 20)
        Me.txtContractPassword.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(116, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Password"
        '
        'txtContractUser
        '
        Me.txtContractUser.Location = New System.Drawing.Point(217, 75)
        Me.txtContractUser.Name = "txtContractUser"
        Me.txtContractUser.Size = New System.Drawing.Size(196, 20)
        Me.txtContractUser.TabIndex = 18
        '
        'lblContractUserID
        '
        Me.lblContractUserID.AutoSize = True
        Me.lblContractUserID.Location = New System.Drawing.Point(116, 78)
        Me.lblContractUserID.Name = "lblContractUserID"
        Me.lblContractUserID.Size = New System.Drawing.Size(43, 13)
        Me.lblContractUserID.TabIndex = 17
        Me.lblContractUserID.Text = "User ID"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(217, 51)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(196, 20)
        Me.TextBox1.TabIndex = 16
        '
        'lblContract
        '
        Me.lblContract.AutoSize = True
        Me.lblContract.Location = New System.Drawing.Point(116, 54)
        Me.lblContract.Name = "lblContract"
        Me.lblContract.Size = New System.Drawing.Size(61, 13)
        Me.lblContract.TabIndex = 15
        Me.lblContract.Text = "Contract ID"
        '
        'chkUseSubscription
        '
        Me.chkUseSubscription.AutoSize = True
        Me.chkUseSubscription.Location = New System.Drawing.Point(80, 30)
        Me.chkUseSubscription.Name = "chkUseSubscription"
        Me.chkUseSubscription.Size = New System.Drawing.Size(84, 17)
        Me.chkUseSubscription.TabIndex = 14
        Me.chkUseSubscription.Text = "Subscription"
        Me.chkUseSubscription.UseVisualStyleBackColor = True
        '
        'lblSubsription
        '
        Me.lblSubsription.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblSubsription.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubsription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubsription.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSubsription.Location = New System.Drawing.Point(0, 0)
        Me.lblSubsription.Name = "lblSubsription"
        Me.lblSubsription.Size = New System.Drawing.Size(612, 20)
        Me.lblSubsription.TabIndex = 13
        Me.lblSubsription.Text = "Subscription"
        Me.lblSubsription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtCustomer)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtDirSize)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtExpireAt)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtLicenseID)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtMAC)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblLicenseInfo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(612, 175)
        Me.Panel2.TabIndex = 15
        '
        'txtCustomer
        '
        Me.txtCustomer.BackColor = System.Drawing.Color.White
        Me.txtCustomer.Location = New System.Drawing.Point(217, 136)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.ReadOnly = True
        Me.txtCustomer.Size = New System.Drawing.Size(196, 20)
        Me.txtCustomer.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(77, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Customer"
        '
        'txtDirSize
        '
        Me.txtDirSize.BackColor = System.Drawing.Color.White
        Me.txtDirSize.Location = New System.Drawing.Point(217, 110)
        Me.txtDirSize.Name = "txtDirSize"
        Me.txtDirSize.ReadOnly = True
        Me.txtDirSize.Size = New System.Drawing.Size(196, 20)
        Me.txtDirSize.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(77, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "DirSize"
        '
        'txtExpireAt
        '
        Me.txtExpireAt.BackColor = System.Drawing.Color.White
        Me.txtExpireAt.Location = New System.Drawing.Point(217, 84)
        Me.txtExpireAt.Name = "txtExpireAt"
        Me.txtExpireAt.ReadOnly = True
        Me.txtExpireAt.Size = New System.Drawing.Size(196, 20)
        Me.txtExpireAt.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Expires"
        '
        'txtLicenseID
        '
        Me.txtLicenseID.BackColor = System.Drawing.Color.White
        Me.txtLicenseID.Location = New System.Drawing.Point(217, 58)
        Me.txtLicenseID.Name = "txtLicenseID"
        Me.txtLicenseID.ReadOnly = True
        Me.txtLicenseID.Size = New System.Drawing.Size(196, 20)
        Me.txtLicenseID.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(77, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "License ID"
        '
        'txtMAC
        '
        Me.txtMAC.BackColor = System.Drawing.Color.White
        Me.txtMAC.Location = New System.Drawing.Point(217, 32)
        Me.txtMAC.Name = "txtMAC"
        Me.txtMAC.ReadOnly = True
        Me.txtMAC.Size = New System.Drawing.Size(196, 20)
        Me.txtMAC.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(77, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "MAC"
        '
        'lblLicenseInfo
        '
        Me.lblLicenseInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblLicenseInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLicenseInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseInfo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLicenseInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblLicenseInfo.Name = "lblLicenseInfo"
        Me.lblLicenseInfo.Size = New System.Drawing.Size(612, 20)
        Me.lblLicenseInfo.TabIndex = 13
        Me.lblLicenseInfo.Text = "License Information"
        Me.lblLicenseInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctlLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlLicense"
        Me.Size = New System.Drawing.Size(612, 446)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblSubsription As System.Windows.Forms.Label
    Friend WithEvents chkUseSubscription As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblContract As System.Windows.Forms.Label
    Friend WithEvents txtContractPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtContractUser As System.Windows.Forms.TextBox
    Friend WithEvents lblContractUserID As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblLicenseInfo As System.Windows.Forms.Label
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDirSize As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtExpireAt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMAC As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
