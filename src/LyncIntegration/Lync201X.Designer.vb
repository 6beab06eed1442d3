<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lync201X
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lync201X))
        Me.TimerMyStatus = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.PanelCalls = New System.Windows.Forms.Panel()
        Me.pbLyncStatus = New System.Windows.Forms.PictureBox()
        Me.pbPictureSelf = New System.Windows.Forms.PictureBox()
        CType(Me.pbLyncStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPictureSelf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerMyStatus
        '
        Me.TimerMyStatus.Interval = 500
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(464, 186)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Not Signed in"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelCalls
        '
        Me.PanelCalls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCalls.Location = New System.Drawing.Point(0, 0)
        Me.PanelCalls.Name = "PanelCalls"
        Me.PanelCalls.Size = New System.Drawing.Size(464, 186)
        Me.PanelCalls.TabIndex = 2
        '
        'pbLyncStatus
        '
        Me.pbLyncStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbLyncStatus.Dock = System.Windows.Forms.DockStyle.Right
        Me.pbLyncStatus.Location = New System.Drawing.Point(464, 0)
        Me.pbLyncStatus.Name = "pbLyncStatus"
        Me.pbLyncStatus.Size = New System.Drawing.Size(30, 186)
        Me.pbLyncStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLyncStatus.TabIndex = 0
        Me.pbLyncStatus.TabStop = False
        '
        'pbPictureSelf
        '
        Me.pbPictureSelf.Dock = System.Windows.Forms.DockStyle.Right
        Me.pbPictureSelf.Image = CType(resources.GetObject("pbPictureSelf.Image"), System.Drawing.Image)
        Me.pbPictureSelf.InitialImage = Nothing
        Me.pbPictureSelf.Location = New System.Drawing.Point(494, 0)
        Me.pbPictureSelf.Name = "pbPictureSelf"
        Me.pbPictureSelf.Size = New System.Drawing.Size(186, 186)
        Me.pbPictureSelf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbPictureSelf.TabIndex = 3
        Me.pbPictureSelf.TabStop = False
        Me.pbPictureSelf.Visible = False
        '
        'Lync201X
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.PanelCalls)
        Me.Controls.Add(Me.pbLyncStatus)
        Me.Controls.Add(Me.pbPictureSelf)
        Me.Name = "Lync201X"
        Me.Size = New System.Drawing.Size(680, 186)
        CType(Me.pbLyncStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPictureSelf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbLyncStatus As System.Windows.Forms.PictureBox
    Friend WithEvents TimerMyStatus As System.Windows.Forms.Timer
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents PanelCalls As System.Windows.Forms.Panel
    Friend WithEvents pbPictureSelf As System.Windows.Forms.PictureBox
End Class
