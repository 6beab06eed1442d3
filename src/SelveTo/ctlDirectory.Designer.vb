<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDirectory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlDirectory))
        Me.PanelItems = New System.Windows.Forms.Panel()
        Me.lblHelpMessage = New System.Windows.Forms.Label()
        Me.CtlDirectoryHeader1 = New SelveTo.ctlDirectoryHeader()
        Me.CtlDirectoryItemDetail1 = New SelveTo.ctlDirectoryItemDetail()
        Me.SuspendLayout()
        '
        'PanelItems
        '
        Me.PanelItems.AutoScroll = True
        Me.PanelItems.AutoSize = True
        Me.PanelItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelItems.Location = New System.Drawing.Point(0, 24)
        Me.PanelItems.Name = "PanelItems"
        Me.PanelItems.Padding = New System.Windows.Forms.Padding(5)
        Me.PanelItems.Size = New System.Drawing.Size(782, 393)
        Me.PanelItems.TabIndex = 0
        '
        'lblHelpMessage
        '
        Me.lblHelpMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHelpMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblHelpMessage.Location = New System.Drawing.Point(0, 0)
        Me.lblHelpMessage.Name = "lblHelpMessage"
        Me.lblHelpMessage.Size = New System.Drawing.Size(782, 417)
        Me.lblHelpMessage.TabIndex = 2
        Me.lblHelpMessage.Text = "No entries in Directory"
        Me.lblHelpMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CtlDirectoryHeader1
        '
        Me.CtlDirectoryHeader1.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoryHeader1.BackgroundImage = CType(resources.GetObject("CtlDirectoryHeader1.BackgroundImage"), System.Drawing.Image)
        Me.CtlDirectoryHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlDirectoryHeader1.Location = New System.Drawing.Point(0, 0)
        Me.CtlDirectoryHeader1.Name = "CtlDirectoryHeader1"
        Me.CtlDirectoryHeader1.Size = New System.Drawing.Size(782, 24)
        Me.CtlDirectoryHeader1.TabIndex = 1
        '
        'CtlDirectoryItemDetail1
        '
        Me.CtlDirectoryItemDetail1.BackColor = System.Drawing.Color.Transparent
        Me.CtlDirectoryItemDetail1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlDirectoryItemDetail1.Location = New System.Drawing.Point(0, 0)
        Me.CtlDirectoryItemDetail1.Name = "CtlDirectoryItemDetail1"
        Me.CtlDirectoryItemDetail1.Size = New System.Drawing.Size(782, 417)
        Me.CtlDirectoryItemDetail1.TabIndex = 3
        '
        'ctlDirectory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelItems)
        Me.Controls.Add(Me.CtlDirectoryHeader1)
        Me.Controls.Add(Me.lblHelpMessage)
        Me.Controls.Add(Me.CtlDirectoryItemDetail1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ctlDirectory"
        Me.Size = New System.Drawing.Size(782, 417)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelItems As System.Windows.Forms.Panel
    Friend WithEvents CtlDirectoryHeader1 As SelveTo.ctlDirectoryHeader
    Friend WithEvents lblHelpMessage As System.Windows.Forms.Label
    Friend WithEvents CtlDirectoryItemDetail1 As SelveTo.ctlDirectoryItemDetail

End Class
