<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallItem
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbCallState = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSource = New System.Windows.Forms.Label()
        CType(Me.pbCallState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbCallState
        '
        Me.pbCallState.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbCallState.Image = Global.LyncIntegration.My.Resources.Resources.Ring
        Me.pbCallState.Location = New System.Drawing.Point(0, 0)
        Me.pbCallState.Name = "pbCallState"
        Me.pbCallState.Size = New System.Drawing.Size(48, 48)
        Me.pbCallState.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbCallState.TabIndex = 0
        Me.pbCallState.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblSource, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(48, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(629, 48)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSource.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.lblSource.Location = New System.Drawing.Point(3, 0)
        Me.lblSource.Name = "lblSource"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblSource, 2)
        Me.lblSource.Size = New System.Drawing.Size(308, 48)
        Me.lblSource.TabIndex = 0
        Me.lblSource.Text = "Test"
        Me.lblSource.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CallItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = Global.LyncIntegration.My.Resources.Resources.BackgroundGrayGradientTransparent_48x48
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.pbCallState)
        Me.Name = "CallItem"
        Me.Size = New System.Drawing.Size(677, 48)
        CType(Me.pbCallState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbCallState As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSource As System.Windows.Forms.Label

End Class
