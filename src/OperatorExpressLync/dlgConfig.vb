''' <summary>
''' Hosts four configuration pages in one dialog, stacked in the same area and switched by clicking
''' labels in a side menu. Each menu label brings its page to the front and highlights itself
''' through UpdateSelection. On load, the directory page is shown first and is filled from the
''' registry object. OK saves all four pages in turn, raises ConfigChanged and closes. Cancel closes
''' without saving anything.
''' </summary>
Public Class dlgConfig

    Private Reg As New WELVERIORegistry.Registry


    Private Sub dlgConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language.MyGlobalization.Translate(Me)


        ' All pages fill the same space and overlap, so only the control most recently brought to
        ' front is visible.
        CtlDirctoryConfiguration1.Dock = DockStyle.Fill
        CtlLyncConfiguration1.Dock = DockStyle.Fill
        CtlOperatorExpressConfiguration1.Dock = DockStyle.Fill
        CtlLicense1.Dock = DockStyle.Fill
        CtlDirctoryConfiguration1.BringToFront()

        ' Of the four pages, only the directory page is given the registry key, user key and
        ' read-only flag here.
        CtlDirctoryConfiguration1.LoadConfig(Reg.RegKey, Reg.RegUserKey, Reg.IsReadOnly)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Every page is saved, including ones the user never opened, before listeners are told the
        ' configuration changed.
        CtlDirctoryConfiguration1.Save()
        CtlLyncConfiguration1.Save()
        CtlOperatorExpressConfiguration1.Save()
        CtlLicense1.Save()

        RaiseEvent ConfigChanged()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each control in PanelMenu must be a Label, because the loop variable is typed Label. The
    ''' clicked label gets a light blue background with black text, and all others get a transparent
    ''' background with white text.
    ''' </summary>
    Private Sub UpdateSelection(ByVal sender As Object)
        Dim Item As Label
        For Each Item In Me.PanelMenu.Controls
            If Item Is sender Then
                Item.BackColor = Color.LightBlue
                Item.ForeColor = Color.Black
            Else
                Item.BackColor = Color.Transparent
                Item.ForeColor = Color.White
            End If
        Next
    End Sub

    Private Sub LabelDirectoryConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDirectoryConfig.Click
        CtlDirctoryConfiguration1.BringToFront()
        UpdateSelection(sender)
    End Sub

    Private Sub LabelLyncConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelLyncConfig.Click
        CtlLyncConfiguration1.BringToFront()
        UpdateSelection(sender)
    End Sub

    Private Sub lblCallWindowConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCallWindowConfig.Click
        CtlOperatorExpressConfiguration1.BringToFront()
        UpdateSelection(sender)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Lic As New dlgLicense
        Lic.ShowLicense(mTVPEXLYNC.Lic)
    End Sub

    Private Sub PanelMenu_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelMenu.Paint

    End Sub

    ''' <summary>
    ''' Raised only by cmdOK_Click, after all pages have saved.
    ''' </summary>
    Public Event ConfigChanged()

    Private Sub lblLicensing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLicensing.Click
        CtlLicense1.BringToFront()
        UpdateSelection(sender)
    End Sub

End Class
