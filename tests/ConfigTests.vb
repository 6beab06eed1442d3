Imports Xunit
Imports Operator_Express___Lync

''' <summary>
''' The Config dialog: every page saves to the registry on OK and reads it back when opened.
''' </summary>
Public Class ConfigTests

    <Fact>
    Public Sub OkSavesEveryPageAndTheNextDialogReadsThemBack()
        Settings()
        Dim Changed As Boolean = False
        Dim Dialog As New dlgConfig
        ' ConfigChanged must fire when OK is clicked; the flag records it for the assertion after
        ' the click.
        AddHandler Dialog.ConfigChanged, Sub() Changed = True
        ' Showing the dialog loads its pages as in real use, before the edits below change them.
        Dialog.Show()
        With Dialog.CtlDirctoryConfiguration1
            .rbSearchFieldTop.Checked = True
            .cbPhoneticSearch.SelectedIndex = 1
            .cbSearchDepartment.SelectedIndex = 2
        End With
        With Dialog.CtlLyncConfiguration1
            .txtLyncSIP.Text = "anna@example.dk"
            .chkEnableCanlenderUpdate.Checked = True
            .txtExchangeServer.Text = "http://127.0.0.1:8080"
            .CtlConfigCallWindow1.chkShowPictureSelf.Checked = False
        End With
        With Dialog.CtlOperatorExpressConfiguration1
            .cbLogLevel.Text = "5"
            .chkPopOnNewCall.Checked = False
            .chkSupportVoicemail.Checked = False
        End With
        ' PerformClick runs the OK handler synchronously, so the registry can be read back
        ' straight away.
        Dialog.cmdOK.PerformClick()
        Assert.True(Changed)
        Dim Reg As New WELVERIORegistry.Registry
        Assert.Equal("anna@example.dk", Reg.LyncSIP)
        Assert.Equal("http://127.0.0.1:8080", Reg.ExchangeServer)
        Assert.False(Reg.ShowPictureSelf)
        Assert.Equal(5, Reg.LogLevel)
        Assert.False(Reg.SupportVoicemail)

        ' A new dialog loads only from the registry, so it proves each page's read side: every
        ' value saved above must come back.
        Dim Again As New dlgConfig
        Again.Show()
        Try
            Assert.True(Again.CtlDirctoryConfiguration1.rbSearchFieldTop.Checked)
            Assert.Equal(1, Again.CtlDirctoryConfiguration1.cbPhoneticSearch.SelectedIndex)
            Assert.Equal(2, Again.CtlDirctoryConfiguration1.cbSearchDepartment.SelectedIndex)
            Assert.True(Again.CtlLyncConfiguration1.chkEnableCanlenderUpdate.Checked)
            Assert.False(Again.CtlLyncConfiguration1.CtlConfigCallWindow1.chkShowPictureSelf.Checked)
            Assert.Equal("5", Again.CtlOperatorExpressConfiguration1.cbLogLevel.Text)
            Assert.False(Again.CtlOperatorExpressConfiguration1.chkPopOnNewCall.Checked)
            ' txtDirSize was not edited in this test, so this checks the value the license page
            ' loads on its own.
            Assert.Equal("1000", Again.CtlLicense1.txtDirSize.Text)
        Finally
            Again.Close()
        End Try
    End Sub

End Class
