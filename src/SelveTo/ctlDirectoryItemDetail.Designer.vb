<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDirectoryItemDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlDirectoryItemDetail))
        Me.PanelDetail = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.CtlDirectoyCalendarItemDetail1 = New SelveTo.ctlDirectoryCalendarItemDetail()
        Me.CtlDirectoyCalendarItemDetail2 = New SelveTo.ctlDirectoryCalendarItemDetail()
        Me.CtlDirectoyCalendarItemDetail3 = New SelveTo.ctlDirectoryCalendarItemDetail()
        Me.CtlDirectoyCalendarItemDetail4 = New SelveTo.ctlDirectoryCalendarItemDetail()
        Me.CtlDirectoyCalendarItemDetail5 = New SelveTo.ctlDirectoryCalendarItemDetail()
        Me.CtlDirectoryCalendarItemRuler1 = New SelveTo.ctlDirectoryCalendarItemRuler()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PbPicture = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblF4 = New System.Windows.Forms.Label()
        Me.lblEMailCaption = New System.Windows.Forms.Label()
        Me.lblHome = New System.Windows.Forms.Label()
        Me.lblDirect = New System.Windows.Forms.Label()
        Me.lblMobile = New System.Windows.Forms.Label()
        Me.lblOffice = New System.Windows.Forms.Label()
        Me.lblMomeCaption = New System.Windows.Forms.Label()
        Me.lblDirectCaption = New System.Windows.Forms.Label()
        Me.lblMobileCaption = New System.Windows.Forms.Label()
        Me.lblEMail = New System.Windows.Forms.LinkLabel()
        Me.lblF5 = New System.Windows.Forms.Label()
        Me.lblPersonalNote = New System.Windows.Forms.Label()
        Me.CtlDirectoryItem1 = New SelveTo.ctlDirectoryItem()
        Me.PanelDetail.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PbPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelDetail
        '
        Me.PanelDetail.BackColor = System.Drawing.Color.White
        Me.PanelDetail.Controls.Add(Me.TableLayoutPanel3)
        Me.PanelDetail.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelDetail.Controls.Add(Me.lblPersonalNote)
        Me.PanelDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetail.Location = New System.Drawing.Point(0, 54)
        Me.PanelDetail.Name = "PanelDetail"
        Me.PanelDetail.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelDetail.Size = New System.Drawing.Size(737, 443)
        Me.PanelDetail.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.CtlDirectoyCalendarItemDetail1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CtlDirectoyCalendarItemDetail2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CtlDirectoyCalendarItemDetail3, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CtlDirectoyCalendarItemDetail4, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CtlDirectoyCalendarItemDetail5, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CtlDirectoryCalendarItemRuler1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 233)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(727, 205)
        Me.TableLayoutPanel3.TabIndex = 7
        '
        'CtlDirectoyCalendarItemDetail1
        '
        Me.CtlDirectoyCalendarItemDetail1.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoyCalendarItemDetail1.BackgroundImage = CType(resources.GetObject("CtlDirectoyCalendarItemDetail1.BackgroundImage"), System.Drawing.Image)
        Me.CtlDirectoyCalendarItemDetail1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoyCalendarItemDetail1.Location = New System.Drawing.Point(58, 3)
        Me.CtlDirectoyCalendarItemDetail1.Name = "CtlDirectoyCalendarItemDetail1"
        Me.CtlDirectoyCalendarItemDetail1.Size = New System.Drawing.Size(128, 199)
        Me.CtlDirectoyCalendarItemDetail1.TabIndex = 0
        '
        'CtlDirectoyCalendarItemDetail2
        '
        Me.CtlDirectoyCalendarItemDetail2.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoyCalendarItemDetail2.BackgroundImage = CType(resources.GetObject("CtlDirectoyCalendarItemDetail2.BackgroundImage"), System.Drawing.Image)
        Me.CtlDirectoyCalendarItemDetail2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoyCalendarItemDetail2.Location = New System.Drawing.Point(192, 3)
        Me.CtlDirectoyCalendarItemDetail2.Name = "CtlDirectoyCalendarItemDetail2"
        Me.CtlDirectoyCalendarItemDetail2.Size = New System.Drawing.Size(128, 199)
        Me.CtlDirectoyCalendarItemDetail2.TabIndex = 1
        '
        'CtlDirectoyCalendarItemDetail3
        '
        Me.CtlDirectoyCalendarItemDetail3.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoyCalendarItemDetail3.BackgroundImage = CType(resources.GetObject("CtlDirectoyCalendarItemDetail3.BackgroundImage"), System.Drawing.Image)
        Me.CtlDirectoyCalendarItemDetail3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoyCalendarItemDetail3.Location = New System.Drawing.Point(326, 3)
        Me.CtlDirectoyCalendarItemDetail3.Name = "CtlDirectoyCalendarItemDetail3"
        Me.CtlDirectoyCalendarItemDetail3.Size = New System.Drawing.Size(128, 199)
        Me.CtlDirectoyCalendarItemDetail3.TabIndex = 2
        '
        'CtlDirectoyCalendarItemDetail4
        '
        Me.CtlDirectoyCalendarItemDetail4.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoyCalendarItemDetail4.BackgroundImage = CType(resources.GetObject("CtlDirectoyCalendarItemDetail4.BackgroundImage"), System.Drawing.Image)
        Me.CtlDirectoyCalendarItemDetail4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoyCalendarItemDetail4.Location = New System.Drawing.Point(460, 3)
        Me.CtlDirectoyCalendarItemDetail4.Name = "CtlDirectoyCalendarItemDetail4"
        Me.CtlDirectoyCalendarItemDetail4.Size = New System.Drawing.Size(128, 199)
        Me.CtlDirectoyCalendarItemDetail4.TabIndex = 3
        '
        'CtlDirectoyCalendarItemDetail5
        '
        Me.CtlDirectoyCalendarItemDetail5.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoyCalendarItemDetail5.BackgroundImage = CType(resources.GetObject("CtlDirectoyCalendarItemDetail5.BackgroundImage"), System.Drawing.Image)
        Me.CtlDirectoyCalendarItemDetail5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoyCalendarItemDetail5.Location = New System.Drawing.Point(594, 3)
        Me.CtlDirectoyCalendarItemDetail5.Name = "CtlDirectoyCalendarItemDetail5"
        Me.CtlDirectoyCalendarItemDetail5.Size = New System.Drawing.Size(130, 199)
        Me.CtlDirectoyCalendarItemDetail5.TabIndex = 4
        '
        'CtlDirectoryCalendarItemRuler1
        '
        Me.CtlDirectoryCalendarItemRuler1.BackColor = System.Drawing.Color.White
        Me.CtlDirectoryCalendarItemRuler1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoryCalendarItemRuler1.Location = New System.Drawing.Point(3, 3)
        Me.CtlDirectoryCalendarItemRuler1.Name = "CtlDirectoryCalendarItemRuler1"
        Me.CtlDirectoryCalendarItemRuler1.Size = New System.Drawing.Size(49, 199)
        Me.CtlDirectoryCalendarItemRuler1.TabIndex = 5
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PbPicture, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 25)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(727, 208)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'PbPicture
        '
        Me.PbPicture.BackColor = System.Drawing.Color.Transparent
        Me.PbPicture.BackgroundImage = CType(resources.GetObject("PbPicture.BackgroundImage"), System.Drawing.Image)
        Me.PbPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PbPicture.Location = New System.Drawing.Point(3, 3)
        Me.PbPicture.Name = "PbPicture"
        Me.PbPicture.Size = New System.Drawing.Size(200, 200)
        Me.PbPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PbPicture.TabIndex = 0
        Me.PbPicture.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(209, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(515, 202)
        Me.Panel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblF4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblEMailCaption, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblHome, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDirect, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMobile, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOffice, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMomeCaption, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDirectCaption, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMobileCaption, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblEMail, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblF5, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(515, 202)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'lblF4
        '
        Me.lblF4.AutoSize = True
        Me.lblF4.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblF4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblF4.ForeColor = System.Drawing.Color.White
        Me.lblF4.Location = New System.Drawing.Point(1, 25)
        Me.lblF4.Margin = New System.Windows.Forms.Padding(1)
        Me.lblF4.Name = "lblF4"
        Me.lblF4.Size = New System.Drawing.Size(27, 22)
        Me.lblF4.TabIndex = 10
        Me.lblF4.Text = "F4"
        Me.lblF4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEMailCaption
        '
        Me.lblEMailCaption.AutoSize = True
        Me.lblEMailCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEMailCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMailCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblEMailCaption.Location = New System.Drawing.Point(32, 0)
        Me.lblEMailCaption.Name = "lblEMailCaption"
        Me.lblEMailCaption.Size = New System.Drawing.Size(74, 24)
        Me.lblEMailCaption.TabIndex = 7
        Me.lblEMailCaption.Text = "E-Mail"
        Me.lblEMailCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHome
        '
        Me.lblHome.AutoSize = True
        Me.lblHome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblHome.Location = New System.Drawing.Point(112, 72)
        Me.lblHome.Name = "lblHome"
        Me.lblHome.Size = New System.Drawing.Size(400, 24)
        Me.lblHome.TabIndex = 6
        Me.lblHome.TabStop = True
        Me.lblHome.Text = "-"
        Me.lblHome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDirect
        '
        Me.lblDirect.AutoSize = True
        Me.lblDirect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDirect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblDirect.Location = New System.Drawing.Point(112, 48)
        Me.lblDirect.Name = "lblDirect"
        Me.lblDirect.Size = New System.Drawing.Size(400, 24)
        Me.lblDirect.TabIndex = 6
        Me.lblDirect.TabStop = True
        Me.lblDirect.Text = "-"
        Me.lblDirect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblMobile.Location = New System.Drawing.Point(112, 24)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(400, 24)
        Me.lblMobile.TabIndex = 6
        Me.lblMobile.TabStop = True
        Me.lblMobile.Text = "-"
        Me.lblMobile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOffice
        '
        Me.lblOffice.AutoSize = True
        Me.lblOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblOffice.Location = New System.Drawing.Point(32, 96)
        Me.lblOffice.Name = "lblOffice"
        Me.lblOffice.Size = New System.Drawing.Size(51, 20)
        Me.lblOffice.TabIndex = 5
        Me.lblOffice.Text = "Office"
        Me.lblOffice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMomeCaption
        '
        Me.lblMomeCaption.AutoSize = True
        Me.lblMomeCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMomeCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMomeCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblMomeCaption.Location = New System.Drawing.Point(32, 72)
        Me.lblMomeCaption.Name = "lblMomeCaption"
        Me.lblMomeCaption.Size = New System.Drawing.Size(74, 24)
        Me.lblMomeCaption.TabIndex = 4
        Me.lblMomeCaption.Text = "Home"
        Me.lblMomeCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDirectCaption
        '
        Me.lblDirectCaption.AutoSize = True
        Me.lblDirectCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDirectCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirectCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblDirectCaption.Location = New System.Drawing.Point(32, 48)
        Me.lblDirectCaption.Name = "lblDirectCaption"
        Me.lblDirectCaption.Size = New System.Drawing.Size(74, 24)
        Me.lblDirectCaption.TabIndex = 3
        Me.lblDirectCaption.Text = "Direct"
        Me.lblDirectCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMobileCaption
        '
        Me.lblMobileCaption.AutoSize = True
        Me.lblMobileCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMobileCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobileCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblMobileCaption.Location = New System.Drawing.Point(32, 24)
        Me.lblMobileCaption.Name = "lblMobileCaption"
        Me.lblMobileCaption.Size = New System.Drawing.Size(74, 24)
        Me.lblMobileCaption.TabIndex = 2
        Me.lblMobileCaption.Text = "Mobile"
        Me.lblMobileCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEMail
        '
        Me.lblEMail.AutoSize = True
        Me.lblEMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMail.LinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblEMail.Location = New System.Drawing.Point(112, 0)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Size = New System.Drawing.Size(400, 24)
        Me.lblEMail.TabIndex = 8
        Me.lblEMail.TabStop = True
        Me.lblEMail.Text = "-"
        Me.lblEMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEMail.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'lblF5
        '
        Me.lblF5.AutoSize = True
        Me.lblF5.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblF5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblF5.ForeColor = System.Drawing.Color.White
        Me.lblF5.Location = New System.Drawing.Point(1, 1)
        Me.lblF5.Margin = New System.Windows.Forms.Padding(1)
        Me.lblF5.Name = "lblF5"
        Me.lblF5.Size = New System.Drawing.Size(27, 22)
        Me.lblF5.TabIndex = 9
        Me.lblF5.Text = "F5"
        Me.lblF5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPersonalNote
        '
        Me.lblPersonalNote.AutoSize = True
        Me.lblPersonalNote.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPersonalNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersonalNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblPersonalNote.Location = New System.Drawing.Point(5, 5)
        Me.lblPersonalNote.Name = "lblPersonalNote"
        Me.lblPersonalNote.Size = New System.Drawing.Size(14, 20)
        Me.lblPersonalNote.TabIndex = 6
        Me.lblPersonalNote.Text = "-"
        Me.lblPersonalNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CtlDirectoryItem1
        '
        Me.CtlDirectoryItem1.BackColor = System.Drawing.Color.White
        Me.CtlDirectoryItem1.Department = ""
        Me.CtlDirectoryItem1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlDirectoryItem1.EMail = ""
        Me.CtlDirectoryItem1.FullName = "..."
        Me.CtlDirectoryItem1.HourOffset = 15
        Me.CtlDirectoryItem1.Location = New System.Drawing.Point(0, 0)
        Me.CtlDirectoryItem1.Mobile = ""
        Me.CtlDirectoryItem1.Name = "CtlDirectoryItem1"
        Me.CtlDirectoryItem1.Padding = New System.Windows.Forms.Padding(3)
        Me.CtlDirectoryItem1.PersonalNote = ""
        Me.CtlDirectoryItem1.ShowNoteAsUnderLine = False
        Me.CtlDirectoryItem1.Size = New System.Drawing.Size(737, 54)
        Me.CtlDirectoryItem1.TabIndex = 1
        Me.CtlDirectoryItem1.Title = ""
        Me.CtlDirectoryItem1.URI = ""
        '
        'ctlDirectoryItemDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelDetail)
        Me.Controls.Add(Me.CtlDirectoryItem1)
        Me.Name = "ctlDirectoryItemDetail"
        Me.Size = New System.Drawing.Size(737, 497)
        Me.PanelDetail.ResumeLayout(False)
        Me.PanelDetail.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PbPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelDetail As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PbPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOffice As System.Windows.Forms.Label
    Friend WithEvents lblMomeCaption As System.Windows.Forms.Label
    Friend WithEvents lblDirectCaption As System.Windows.Forms.Label
    Friend WithEvents lblMobileCaption As System.Windows.Forms.Label
    Friend WithEvents lblEMailCaption As System.Windows.Forms.Label
    Friend WithEvents lblHome As System.Windows.Forms.Label
    Friend WithEvents lblDirect As System.Windows.Forms.Label
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents lblEMail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPersonalNote As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CtlDirectoyCalendarItemDetail1 As SelveTo.ctlDirectoryCalendarItemDetail
    Friend WithEvents CtlDirectoyCalendarItemDetail2 As SelveTo.ctlDirectoryCalendarItemDetail
    Friend WithEvents CtlDirectoyCalendarItemDetail3 As SelveTo.ctlDirectoryCalendarItemDetail
    Friend WithEvents CtlDirectoyCalendarItemDetail4 As SelveTo.ctlDirectoryCalendarItemDetail
    Friend WithEvents CtlDirectoyCalendarItemDetail5 As SelveTo.ctlDirectoryCalendarItemDetail
    Friend WithEvents CtlDirectoryCalendarItemRuler1 As SelveTo.ctlDirectoryCalendarItemRuler
    Friend WithEvents CtlDirectoryItem1 As SelveTo.ctlDirectoryItem
    Friend WithEvents lblF4 As System.Windows.Forms.Label
    Friend WithEvents lblF5 As System.Windows.Forms.Label

End Class
