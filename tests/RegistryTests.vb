Imports Xunit

''' <summary>
''' 002 WELVERIORegistry: the settings under the key the installer creates.
''' </summary>
Public Class RegistryTests

    <Fact>
    Public Sub MissingSettingsReadTheirDefaults()
        Settings()
        Dim Reg As New WELVERIORegistry.Registry
        Assert.Equal("Someone@domain.com", Reg.LyncSIP)
        Assert.Equal(1, Reg.MinimumCapability)
        Assert.Equal(0, Reg.LogLevel)
        Assert.Equal(7, Reg.FormWidth(7))
        Assert.Equal("Please call $$ANI$$", Reg.EMailTopic)
        Assert.True(Reg.SupportVoicemail)
        Assert.False(Reg.AlternativeTransferMethod)
    End Sub

    <Fact>
    Public Sub IntegerSettingsAreStoredAsTextAndReadBack()
        Dim Key As Microsoft.Win32.RegistryKey = Settings()
        Dim Reg As New WELVERIORegistry.Registry
        Reg.LogLevel(WELVERIORegistry.eLogCategory.None) = 3
        Reg.FormLeft = 120
        Assert.Equal("3", Key.GetValue("LogLevel"))
        Assert.Equal("120", Key.GetValue("FormLeft"))
        Assert.Equal(3, New WELVERIORegistry.Registry().LogLevel)
        Assert.Equal(120, New WELVERIORegistry.Registry().FormLeft)
    End Sub

    <Fact>
    Public Sub MinimumCapabilityReadsZeroForTextThatIsNoNumber()
        Dim Key As Microsoft.Win32.RegistryKey = Settings()
        Key.SetValue("MinimumCapability", "many")
        Assert.Equal(0, New WELVERIORegistry.Registry().MinimumCapability)
    End Sub

    <Fact>
    Public Sub BooleanSettingsKeepWhatWasWritten()
        Settings()
        Dim Reg As New WELVERIORegistry.Registry
        Reg.ShowConfigHelp = False
        Reg.PopUpOnNewCall = False
        Reg.PrefereMobile = True
        Dim Again As New WELVERIORegistry.Registry
        Assert.False(Again.ShowConfigHelp)
        Assert.False(Again.PopUpOnNewCall)
        Assert.True(Again.PrefereMobile)
    End Sub

End Class
