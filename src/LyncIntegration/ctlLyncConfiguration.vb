Imports Microsoft.Lync.Model
Public Class ctlLyncConfiguration
    ''' <summary>
    ''' Settings store: Load reads each setting from it, and Save writes the same settings back.
    ''' </summary>
    Dim Reg As New WELVERIORegistry.Registry
    ''' <summary>
    ''' Set only by chkSuppress_CheckedChanged: 2 when the Office 15.0 Lync key exists, otherwise 1
    ''' once the fallback runs. Save uses it to pick which LyncSuppressed entry to write.
    ''' </summary>
    Dim LyncVersion As Integer = 0


    ''' <summary>
    ''' Setting Checked to a value different from the current one raises the CheckedChanged handlers
    ''' below, so the panel layout follows the loaded settings, and LyncVersion may get set.
    ''' </summary>
    Private Sub ctlLyncConfiguration_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtLyncSIP.Text = Reg.LyncSIP
        txtLyncUser.Text = Reg.LyncUser
        txtLyncPassword.Text = Reg.LyncPassword

        chkAlternativeTransferMethod.Checked = Reg.AlternativeTransferMethod

        chkEnableCanlenderUpdate.Checked = Reg.UseCalendarLookUp
        chkUseLyncCredentials.Checked = Reg.UseLyncCredentials
        txtExchangeDomain.Text = Reg.ExchangeDomain
        txtExchangeServer.Text = Reg.ExchangeServer
        txtExchangeUser.Text = Reg.ExchangeUser
        txtExchangePassword.Text = Reg.ExchangePassword
        chkUseImpersonation.Checked = Reg.UseImpersonation

        Try
            ' GetClient can throw when no client is available; the box then reads as unchecked.
            chkSuppress.Checked = LyncClient.GetClient.InSuppressedMode
        Catch ex As Exception
            chkSuppress.Checked = False
        End Try

    End Sub


    ''' <summary>
    ''' Nothing is stored until the host calls this. Each setting read in Load is written back from
    ''' the same control, and then the embedded call-window control saves its own settings.
    ''' </summary>
    Public Sub Save()
        Reg.LyncUser = txtLyncUser.Text
        Reg.LyncPassword = txtLyncPassword.Text
        Reg.LyncSIP = txtLyncSIP.Text

        Reg.AlternativeTransferMethod = chkAlternativeTransferMethod.Checked

        Reg.UseCalendarLookUp = chkEnableCanlenderUpdate.Checked
        Reg.UseLyncCredentials = chkUseLyncCredentials.Checked
        Reg.ExchangeDomain = txtExchangeDomain.Text
        Reg.ExchangeServer = txtExchangeServer.Text
        Reg.ExchangeUser = txtExchangeUser.Text
        Reg.ExchangePassword = txtExchangePassword.Text

        Reg.UseImpersonation = chkUseImpersonation.Checked

        ' LyncVersion is set only in chkSuppress_CheckedChanged, so it stays 0 unless the box
        ' changed after the control was created.
        Reg.LyncSuppressed(LyncVersion) = chkSuppress.Checked

        ' The embedded control saves its own settings, so one Save call stores the whole page.
        CtlConfigCallWindow1.Save()

    End Sub

    Private Sub chkEnableCanlenderUpdate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnableCanlenderUpdate.CheckedChanged
        ' Panel height: calendar on with Lync credentials gives 155, calendar on without them
        ' gives 270 (room for the domain, user and password rows), and calendar off gives 92. The
        ' same formula is repeated in chkUseLyncCredentials_CheckedChanged and must stay in step
        ' with it.
        PanelCalendarIntegration.Height = IIf(chkEnableCanlenderUpdate.Checked, IIf(chkUseLyncCredentials.Checked, 155, 270), 92)
        lblExchangeServer.Visible = chkEnableCanlenderUpdate.Checked
        lblExchangeServerHelp.Visible = chkEnableCanlenderUpdate.Checked
        txtExchangeServer.Visible = chkEnableCanlenderUpdate.Checked
    End Sub

    Private Sub chkUseLyncCredentials_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUseLyncCredentials.CheckedChanged
        lblExchangeDomain.Visible = Not chkUseLyncCredentials.Checked
        lblExchangeDomainHelp.Visible = Not chkUseLyncCredentials.Checked
        txtExchangeDomain.Visible = Not chkUseLyncCredentials.Checked
        lblExchangeUser.Visible = Not chkUseLyncCredentials.Checked
        lblExchangeUserHelp.Visible = Not chkUseLyncCredentials.Checked
        txtExchangeUser.Visible = Not chkUseLyncCredentials.Checked
        lblExchanegPassword.Visible = Not chkUseLyncCredentials.Checked
        txtExchangePassword.Visible = Not chkUseLyncCredentials.Checked

        ' Recomputed here because toggling credentials shows or hides rows even while the calendar
        ' box stays checked.
        PanelCalendarIntegration.Height = IIf(chkEnableCanlenderUpdate.Checked, IIf(chkUseLyncCredentials.Checked, 155, 270), 92)
    End Sub

    Private Sub txtExchangeUser_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtExchangeUser.TextChanged
        ' A user in name@domain form carries its own domain, so the domain field is disabled.
        txtExchangeDomain.Enabled = Not txtExchangeUser.Text.Contains("@")
        ' The label is disabled under the same rule as the text box, so the two always match.
        lblExchangeDomain.Enabled = Not txtExchangeUser.Text.Contains("@")
    End Sub

    Private Sub chkSuppress_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSuppress.CheckedChanged

        Dim _regKey As Microsoft.Win32.RegistryKey = Nothing

        Try
            ' Opened read-only. A missing key returns Nothing rather than throwing, and any
            ' exception leaves LyncVersion unchanged.
            _regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office\15.0\Lync", False)
            If _regKey IsNot Nothing Then LyncVersion = 2
            If _regKey IsNot Nothing Then _regKey.Close()
        Catch ex As Exception

        End Try


        ' The fallback runs only while no version is known; the Office 15.0 check above runs on
        ' every change.
        If LyncVersion = 0 Then

            Try
                ' Set before the open, so it stays 1 even when opening the key for writing throws
                ' and the box is disabled.
                LyncVersion = 1
                ' Opened with write access. A missing key returns Nothing and causes no change,
                ' while a refused open throws and reaches the Catch below.
                _regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Communicator", True)
                If _regKey IsNot Nothing Then _regKey.Close()
            Catch ex As Exception
                ' The box cannot be changed without write access, and the help label shown here
                ' explains why.
                chkSuppress.Enabled = False
                lblUISuppressedHelp.Visible = True
            End Try

        End If

    End Sub
End Class
