<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDirectoryItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlDirectoryItem))
        Dim DirectoryApointments2 As SelveTo.ctlDirectoryCalendarItem.DirectoryApointments = New SelveTo.ctlDirectoryCalendarItem.DirectoryApointments()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMobile = New System.Windows.Forms.Label()
        Me.lblFullName = New System.Windows.Forms.Label()
        Me.lblTitleDepartment = New System.Windows.Forms.Label()
        Me.pbStatus = New System.Windows.Forms.PictureBox()
        Me.pbLyncStatus = New System.Windows.Forms.PictureBox()
        Me.pbPicture = New System.Windows.Forms.PictureBox()
        Me.CtlDirectoryCalendarItem1 = New SelveTo.ctlDirectoryCalendarItem()
        Me.PanelMain.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLyncStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.BackgroundImage = CType(resources.GetObject("PanelMain.BackgroundImage"), System.Drawing.Image)
        Me.PanelMain.Controls.Add(Me.CtlDirectoryCalendarItem1)
        Me.PanelMain.Controls.Add(Me.PanelInfo)
        Me.PanelMain.Controls.Add(Me.pbStatus)
        Me.PanelMain.Controls.Add(Me.pbLyncStatus)
        Me.PanelMain.Controls.Add(Me.pbPicture)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(3, 3)
        Me.PanelMain.MaximumSize = New System.Drawing.Size(0, 48)
        Me.PanelMain.MinimumSize = New System.Drawing.Size(0, 48)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(1250, 48)
        Me.PanelMain.TabIndex = 5
        '
        'PanelInfo
        '
        Me.PanelInfo.BackgroundImage = My.Resources.Resources.BackGroundBlueLine_48x48
        Me.PanelInfo.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelInfo.Location = New System.Drawing.Point(48, 0)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(400, 48)
        Me.PanelInfo.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblMobile, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFullName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitleDepartment, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(400, 48)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'lblMobile
        '
        Me.lblMobile.AutoEllipsis = True
        Me.lblMobile.AutoSize = True
        Me.lblMobile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblMobile.Location = New System.Drawing.Point(397, 26)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(1, 22)
        Me.lblMobile.TabIndex = 4
        Me.lblMobile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFullName
        '
        Me.lblFullName.AutoEllipsis = True
        Me.lblFullName.AutoSize = True
        Me.lblFullName.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblFullName, 2)
        Me.lblFullName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFullName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblFullName.Location = New System.Drawing.Point(3, 0)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(394, 26)
        Me.lblFullName.TabIndex = 3
        Me.lblFullName.Text = "John Sample Doe"
        '
        'lblTitleDepartment
        '
        Me.lblTitleDepartment.AutoEllipsis = True
        Me.lblTitleDepartment.AutoSize = True
        Me.lblTitleDepartment.BackColor = System.Drawing.Color.Transparent
        Me.lblTitleDepartment.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitleDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleDepartment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblTitleDepartment.Location = New System.Drawing.Point(3, 26)
        Me.lblTitleDepartment.Name = "lblTitleDepartment"
        Me.lblTitleDepartment.Size = New System.Drawing.Size(388, 20)
        Me.lblTitleDepartment.TabIndex = 2
        Me.lblTitleDepartment.Text = "CEO, Management"
        '
        'pbStatus
        '
        Me.pbStatus.Dock = System.Windows.Forms.DockStyle.Right
        Me.pbStatus.Image = My.Resources.Resources.StatusUnknown_48x48
        Me.pbStatus.InitialImage = CType(resources.GetObject("pbStatus.InitialImage"), System.Drawing.Image)
        Me.pbStatus.Location = New System.Drawing.Point(1186, 0)
        Me.pbStatus.Name = "pbStatus"
        Me.pbStatus.Size = New System.Drawing.Size(48, 48)
        Me.pbStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbStatus.TabIndex = 2
        Me.pbStatus.TabStop = False
        '
        'pbLyncStatus
        '
        Me.pbLyncStatus.Dock = System.Windows.Forms.DockStyle.Right
        Me.pbLyncStatus.Image = My.Resources.Resources.LyncOffLine_15x50
        Me.pbLyncStatus.Location = New System.Drawing.Point(1234, 0)
        Me.pbLyncStatus.Name = "pbLyncStatus"
        Me.pbLyncStatus.Size = New System.Drawing.Size(16, 48)
        Me.pbLyncStatus.TabIndex = 0
        Me.pbLyncStatus.TabStop = False
        '
        'pbPicture
        '
        Me.pbPicture.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbPicture.Image = My.Resources.Resources.Annonymous_48x48
        Me.pbPicture.Location = New System.Drawing.Point(0, 0)
        Me.pbPicture.Name = "pbPicture"
        Me.pbPicture.Size = New System.Drawing.Size(48, 48)
        Me.pbPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbPicture.TabIndex = 1
        Me.pbPicture.TabStop = False
        '
        'CtlDirectoryCalendarItem1
        '
        Me.CtlDirectoryCalendarItem1.Appointments = DirectoryApointments2
        Me.CtlDirectoryCalendarItem1.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoryCalendarItem1.BackgroundImage = CType(resources.GetObject("CtlDirectoryCalendarItem1.BackgroundImage"), System.Drawing.Image)
        Me.CtlDirectoryCalendarItem1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoryCalendarItem1.Location = New System.Drawing.Point(448, 0)
        Me.CtlDirectoryCalendarItem1.Name = "CtlDirectoryCalendarItem1"
        Me.CtlDirectoryCalendarItem1.OffsetHour = 15
        Me.CtlDirectoryCalendarItem1.Size = New System.Drawing.Size(738, 48)
        Me.CtlDirectoryCalendarItem1.TabIndex = 0
        '
        'ctlDirectoryItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PanelMain)
        Me.Name = "ctlDirectoryItem"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(1256, 54)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.PanelInfo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.pbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLyncStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbLyncStatus As System.Windows.Forms.PictureBox
    Friend WithEvents pbPicture As System.Windows.Forms.PictureBox
    Friend WithEvents pbStatus As System.Windows.Forms.PictureBox
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents CtlDirectoryCalendarItem1 As SelveTo.ctlDirectoryCalendarItem
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents lblTitleDepartment As System.Windows.Forms.Label

End Class
