<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDirctoryConfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlDirctoryConfiguration))
        Me.PanelConfigOperator = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkShowNoteAsUnderline = New System.Windows.Forms.CheckBox()
        Me.LabelConfigDisplay = New System.Windows.Forms.Label()
        Me.lblSearchFieldPosition = New System.Windows.Forms.Label()
        Me.rbSearchFieldButtom = New System.Windows.Forms.RadioButton()
        Me.rbSearchFieldTop = New System.Windows.Forms.RadioButton()
        Me.PanelSearch = New System.Windows.Forms.Panel()
        Me.cbPhoneticSearch = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbSearchTitle = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbSearchDepartment = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelConfigOperator.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSearch.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelConfigOperator
        '
        Me.PanelConfigOperator.Controls.Add(Me.PictureBox2)
        Me.PanelConfigOperator.Controls.Add(Me.Label2)
        Me.PanelConfigOperator.Controls.Add(Me.chkShowNoteAsUnderline)
        Me.PanelConfigOperator.Controls.Add(Me.LabelConfigDisplay)
        Me.PanelConfigOperator.Controls.Add(Me.lblSearchFieldPosition)
        Me.PanelConfigOperator.Controls.Add(Me.rbSearchFieldButtom)
        Me.PanelConfigOperator.Controls.Add(Me.rbSearchFieldTop)
        Me.PanelConfigOperator.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelConfigOperator.Location = New System.Drawing.Point(0, 0)
        Me.PanelConfigOperator.Name = "PanelConfigOperator"
        Me.PanelConfigOperator.Size = New System.Drawing.Size(540, 98)
        Me.PanelConfigOperator.TabIndex = 3
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(14, 29)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 16
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(83, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Show Note as subtext"
        '
        'chkShowNoteAsUnderline
        '
        Me.chkShowNoteAsUnderline.AutoSize = True
        Me.chkShowNoteAsUnderline.Location = New System.Drawing.Point(217, 61)
        Me.chkShowNoteAsUnderline.Name = "chkShowNoteAsUnderline"
        Me.chkShowNoteAsUnderline.Size = New System.Drawing.Size(15, 14)
        Me.chkShowNoteAsUnderline.TabIndex = 14
        Me.chkShowNoteAsUnderline.UseVisualStyleBackColor = True
        '
        'LabelConfigDisplay
        '
        Me.LabelConfigDisplay.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabelConfigDisplay.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelConfigDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConfigDisplay.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelConfigDisplay.Location = New System.Drawing.Point(0, 0)
        Me.LabelConfigDisplay.Name = "LabelConfigDisplay"
        Me.LabelConfigDisplay.Size = New System.Drawing.Size(540, 20)
        Me.LabelConfigDisplay.TabIndex = 13
        Me.LabelConfigDisplay.Text = "Display Configuration"
        Me.LabelConfigDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchFieldPosition
        '
        Me.lblSearchFieldPosition.AutoSize = True
        Me.lblSearchFieldPosition.Location = New System.Drawing.Point(83, 33)
        Me.lblSearchFieldPosition.Name = "lblSearchFieldPosition"
        Me.lblSearchFieldPosition.Size = New System.Drawing.Size(112, 13)
        Me.lblSearchFieldPosition.TabIndex = 12
        Me.lblSearchFieldPosition.Text = "Position of Searchfield"
        '
        'rbSearchFieldButtom
        '
        Me.rbSearchFieldButtom.AutoSize = True
        Me.rbSearchFieldButtom.Checked = True
        Me.rbSearchFieldButtom.Location = New System.Drawing.Point(361, 31)
        Me.rbSearchFieldButtom.Name = "rbSearchFieldButtom"
        Me.rbSearchFieldButtom.Size = New System.Drawing.Size(99, 17)
        Me.rbSearchFieldButtom.TabIndex = 11
        Me.rbSearchFieldButtom.TabStop = True
        Me.rbSearchFieldButtom.Text = "Below Directory"
        Me.rbSearchFieldButtom.UseVisualStyleBackColor = True
        '
        'rbSearchFieldTop
        '
        Me.rbSearchFieldTop.AutoSize = True
        Me.rbSearchFieldTop.Location = New System.Drawing.Point(217, 29)
        Me.rbSearchFieldTop.Name = "rbSearchFieldTop"
        Me.rbSearchFieldTop.Size = New System.Drawing.Size(101, 17)
        Me.rbSearchFieldTop.TabIndex = 10
        Me.rbSearchFieldTop.Text = "Above Directory"
        Me.rbSearchFieldTop.UseVisualStyleBackColor = True
        '
        'PanelSearch
        '
        Me.PanelSearch.Controls.Add(Me.cbSearchDepartment)
        Me.PanelSearch.Controls.Add(Me.Label6)
        Me.PanelSearch.Controls.Add(Me.cbSearchTitle)
        Me.PanelSearch.Controls.Add(Me.Label5)
        Me.PanelSearch.Controls.Add(Me.ComboBox1)
        Me.PanelSearch.Controls.Add(Me.Label1)
        Me.PanelSearch.Controls.Add(Me.cbPhoneticSearch)
        Me.PanelSearch.Controls.Add(Me.PictureBox1)
        Me.PanelSearch.Controls.Add(Me.Label3)
        Me.PanelSearch.Controls.Add(Me.Label4)
        Me.PanelSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSearch.Location = New System.Drawing.Point(0, 98)
        Me.PanelSearch.Name = "PanelSearch"
        Me.PanelSearch.Size = New System.Drawing.Size(540, 146)
        Me.PanelSearch.TabIndex = 4
        '
        'cbPhoneticSearch
        '
        Me.cbPhoneticSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPhoneticSearch.FormattingEnabled = True
        Me.cbPhoneticSearch.Items.AddRange(New Object() {"Disabled", "Minimum", "Low", "Normal", "High", "Maximum"})
        Me.cbPhoneticSearch.Location = New System.Drawing.Point(217, 30)
        Me.cbPhoneticSearch.Name = "cbPhoneticSearch"
        Me.cbPhoneticSearch.Size = New System.Drawing.Size(121, 21)
        Me.cbPhoneticSearch.TabIndex = 18
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(540, 20)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Search"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(83, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Phonetic Search"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"FreeText", "From left"})
        Me.ComboBox1.Location = New System.Drawing.Point(217, 57)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(83, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Fullname"
        '
        'cbSearchTitle
        '
        Me.cbSearchTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSearchTitle.FormattingEnabled = True
        Me.cbSearchTitle.Items.AddRange(New Object() {"Disabled", "From left", "Free text"})
        Me.cbSearchTitle.Location = New System.Drawing.Point(217, 111)
        Me.cbSearchTitle.Name = "cbSearchTitle"
        Me.cbSearchTitle.Size = New System.Drawing.Size(121, 21)
        Me.cbSearchTitle.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(83, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Title"
        '
        'cbSearchDepartment
        '
        Me.cbSearchDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSearchDepartment.FormattingEnabled = True
        Me.cbSearchDepartment.Items.AddRange(New Object() {"Disabled", "From left", "Free text"})
        Me.cbSearchDepartment.Location = New System.Drawing.Point(217, 84)
        Me.cbSearchDepartment.Name = "cbSearchDepartment"
        Me.cbSearchDepartment.Size = New System.Drawing.Size(121, 21)
        Me.cbSearchDepartment.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(83, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Department"
        '
        'ctlDirctoryConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelSearch)
        Me.Controls.Add(Me.PanelConfigOperator)
        Me.Name = "ctlDirctoryConfiguration"
        Me.Size = New System.Drawing.Size(540, 326)
        Me.PanelConfigOperator.ResumeLayout(False)
        Me.PanelConfigOperator.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSearch.ResumeLayout(False)
        Me.PanelSearch.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelConfigOperator As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkShowNoteAsUnderline As System.Windows.Forms.CheckBox
    Friend WithEvents LabelConfigDisplay As System.Windows.Forms.Label
    Friend WithEvents lblSearchFieldPosition As System.Windows.Forms.Label
    Friend WithEvents rbSearchFieldButtom As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchFieldTop As System.Windows.Forms.RadioButton
    Friend WithEvents PanelSearch As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cbPhoneticSearch As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbSearchTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbSearchDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
