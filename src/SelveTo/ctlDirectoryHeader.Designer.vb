<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDirectoryHeader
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
        Me.PanelName = New System.Windows.Forms.Panel()
        Me.cmdHourLater = New System.Windows.Forms.Button()
        Me.cmdHourEarlier = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PanelHours = New System.Windows.Forms.Panel()
        Me.PanelName.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelName
        '
        Me.PanelName.BackColor = System.Drawing.Color.Transparent
        Me.PanelName.Controls.Add(Me.cmdHourEarlier)
        Me.PanelName.Controls.Add(Me.cmdHourLater)
        Me.PanelName.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelName.Name = "PanelName"
        Me.PanelName.Size = New System.Drawing.Size(400, 24)
        '
        'cmdHourLater
        '
        Me.cmdHourLater.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdHourLater.Name = "cmdHourLater"
        Me.cmdHourLater.Size = New System.Drawing.Size(24, 24)
        Me.cmdHourLater.Text = ">"
        '
        'cmdHourEarlier
        '
        Me.cmdHourEarlier.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdHourEarlier.Name = "cmdHourEarlier"
        Me.cmdHourEarlier.Size = New System.Drawing.Size(24, 24)
        Me.cmdHourEarlier.Text = "<"
        '
        'Splitter1
        '
        Me.Splitter1.MinSize = 100
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 24)
        '
        'PanelHours
        '
        Me.PanelHours.BackColor = System.Drawing.Color.Transparent
        Me.PanelHours.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHours.Name = "PanelHours"
        '
        'ctlDirectoryHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelHours)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PanelName)
        Me.Name = "ctlDirectoryHeader"
        Me.Padding = New System.Windows.Forms.Padding(56, 0, 0, 0)
        Me.Size = New System.Drawing.Size(782, 24)
        Me.PanelName.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelName As System.Windows.Forms.Panel
    Friend WithEvents cmdHourLater As System.Windows.Forms.Button
    Friend WithEvents cmdHourEarlier As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelHours As System.Windows.Forms.Panel

End Class
