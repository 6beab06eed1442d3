Imports WELVERIORegistry
Public Class ctlOperatorExpressConfiguration

    Dim Reg As New WELVERIORegistry.Registry

    Sub New()
        ' This call is required by the designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub Save()
        ' A failure skips only its own write, so the later settings are still saved.
        On Error Resume Next

        ' The designer declares this control but never creates it, so it stays Nothing unless
        ' it is set elsewhere.
        If Not CtlConfigCallWindow1 Is Nothing Then
            CtlConfigCallWindow1.Save()
        End If

        Reg.PopUpOnNewCall = chkPopOnNewCall.Checked
        Reg.ClearSearchTextOnNewCall = chkClearSearchTextOnNewCall.Checked
        ' The drop-down only offers 0 to 10 and 99; the level is stored under category None.
        Reg.LogLevel(eLogCategory.None) = cbLogLevel.Text

        Reg.DirectoryShowDefaultEntries = chkDirectoryShowDefaultEntries.Checked
        Reg.DirectoryUseAutoCompleation = chkUseAutoCompleation.Checked
        Reg.SupportVoicemail = chkSupportVoicemail.Checked
        Reg.PrefereMobile = chkPrefereMobile.Checked
    End Sub

    Private Sub ctlOperatorExpressConfiguration_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' A read that throws leaves only its own control at the designer default; the later
        ' controls still load, so Save does not write their defaults over the stored settings.
        On Error Resume Next
        chkPopOnNewCall.Checked = Reg.PopUpOnNewCall
        chkClearSearchTextOnNewCall.Checked = Reg.ClearSearchTextOnNewCall

        cbLogLevel.Text = Reg.LogLevel(eLogCategory.None)

        chkDirectoryShowDefaultEntries.Checked = Reg.DirectoryShowDefaultEntries
        chkUseAutoCompleation.Checked = Reg.DirectoryUseAutoCompleation
        chkSupportVoicemail.Checked = Reg.SupportVoicemail
        chkPrefereMobile.Checked = Reg.PrefereMobile
    End Sub
End Class
