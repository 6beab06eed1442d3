Imports Xunit

''' <summary>
''' WELVERIORegistry: the settings under the key the installer creates.
''' </summary>
Public Class RegistryTests

    ''' <summary>
    ''' With the key emptied, each getter falls back to a built-in default. FormWidth returns the
    ''' value passed to it when nothing is stored.
    ''' </summary>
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
        ' The write passes the None category, yet a read without a category returns the same 3.
        Reg.LogLevel(WELVERIORegistry.eLogCategory.None) = 3
        Reg.FormLeft = 120
        ' Integers are stored as strings, and new Registry objects parse them back into numbers.
        Assert.Equal("3", Key.GetValue("LogLevel"))
        Assert.Equal("120", Key.GetValue("FormLeft"))
        Assert.Equal(3, New WELVERIORegistry.Registry().LogLevel)
        Assert.Equal(120, New WELVERIORegistry.Registry().FormLeft)
    End Sub

    <Fact>
    Public Sub MinimumCapabilityReadsZeroForTextThatIsNoNumber()
        Dim Key As Microsoft.Win32.RegistryKey = Settings()
        ' Text that does not parse reads as 0, not as the default of 1.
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
        ' A fresh instance makes the reads come from the key rather than from the first object.
        Dim Again As New WELVERIORegistry.Registry
        Assert.False(Again.ShowConfigHelp)
        Assert.False(Again.PopUpOnNewCall)
        Assert.True(Again.PrefereMobile)
    End Sub

    <Fact>
    Public Sub WithoutAKeySettingsReadTheirDefaultsAndWritesAreDropped()
        Settings()
        Dim Reg As New WELVERIORegistry.Registry
        ' As the constructor leaves it when it obtains no key, as for a new user profile.
        GetType(WELVERIORegistry.Registry).GetField("_RegUserKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Reg, Nothing)
        ' With no user key, reads return defaults, and the write of ShowHelpCallStatus is lost, so
        ' it still reads True.
        Assert.True(Reg.ShowConfigHelp)
        Assert.False(Reg.UseCalendarLookUp)
        Assert.Equal("", Reg.ExchangeServer)
        Reg.ShowHelpCallStatus = False
        Assert.True(Reg.ShowHelpCallStatus)
        ' The directory control also accepts the missing user key and still loads and searches.
        ' "anna" finds "Anna Berg", so the search ignores case.
        Dim Directory As New SelveTo.ctlDirectory
        Directory.Initilize(Reg.RegKey, Reg.RegUserKey, Reg.IsReadOnly)
        Directory.LoadDirectory(New List(Of SelveTo.ctlDirectory.DirectoryItem) From {New SelveTo.ctlDirectory.DirectoryItem With {.FullName = "Anna Berg"}}, 1000)
        Assert.Equal(1, Directory.Search("anna"))
    End Sub

End Class
