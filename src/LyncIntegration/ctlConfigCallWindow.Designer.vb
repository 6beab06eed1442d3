<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlConfigCallWindow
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelConfigCallWindow = New System.Windows.Forms.Label()
        Me.lblShowPictureSelf = New System.Windows.Forms.Label()
        Me.chkShowPictureSelf = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'LabelConfigCallWindow
        '
        Me.LabelConfigCallWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabelConfigCallWindow.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelConfigCallWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConfigCallWindow.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelConfigCallWindow.Name = "LabelConfigCallWindow"
        Me.LabelConfigCallWindow.Size = New System.Drawing.Size(540, 20)
        Me.LabelConfigCallWindow.TabIndex = 0
        Me.LabelConfigCallWindow.Text = "Call Window"
        '
        'lblShowPictureSelf
        '
        Me.lblShowPictureSelf.AutoSize = True
        Me.lblShowPictureSelf.Location = New System.Drawing.Point(83, 34)
        Me.lblShowPictureSelf.Name = "lblShowPictureSelf"
        Me.lblShowPictureSelf.Size = New System.Drawing.Size(87, 13)
        Me.lblShowPictureSelf.TabIndex = 1
        Me.lblShowPictureSelf.Text = "Show my picture"
        '
        'chkShowPictureSelf
        '
        Me.chkShowPictureSelf.AutoSize = True
        Me.chkShowPictureSelf.Location = New System.Drawing.Point(238, 34)
        Me.chkShowPictureSelf.Name = "chkShowPictureSelf"
        Me.chkShowPictureSelf.Size = New System.Drawing.Size(15, 14)
        Me.chkShowPictureSelf.TabIndex = 2
        Me.chkShowPictureSelf.UseVisualStyleBackColor = True
        '
        'ctlConfigCallWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkShowPictureSelf)
        Me.Controls.Add(Me.lblShowPictureSelf)
        Me.Controls.Add(Me.LabelConfigCallWindow)
        Me.Name = "ctlConfigCallWindow"
        Me.Size = New System.Drawing.Size(540, 150)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelConfigCallWindow As System.Windows.Forms.Label
    Friend WithEvents lblShowPictureSelf As System.Windows.Forms.Label
    Friend WithEvents chkShowPictureSelf As System.Windows.Forms.CheckBox

End Class
