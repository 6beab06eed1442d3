Imports System.IO
Imports Xunit

''' <summary>
''' SelveTo: searching the directory as the main form loads it, and the appointment list.
''' </summary>
Public Class DirectoryTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so Settings() runs before each one and the tests
    ''' write search options straight into this key.
    ''' </summary>
    Private ReadOnly Key As Microsoft.Win32.RegistryKey = Settings()

    ''' <summary>
    ''' A directory control as the main form sets it up, in a working folder whose phonetic rules
    ''' turn PH into F (category 1) and W into V (category 2), holding these people.
    ''' </summary>
    Private Function Directory(ParamArray People() As SelveTo.ctlDirectory.DirectoryItem) As SelveTo.ctlDirectory
        ' A GUID-named folder per call keeps each control's rules file apart; CurrentDirectory is
        ' pointed at it because the rules file is found by a relative path.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "pho-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Path.Combine(Folder, "Phonetics"))
        ' The third line has no rule form; loading must get past it without failing.
        File.WriteAllLines(Path.Combine(Folder, "Phonetics", "Default.pho"), {"PH,F,1", "W,V,2", "no rule here"})
        Environment.CurrentDirectory = Folder
        Dim Control As New SelveTo.ctlDirectory
        Dim Reg As New WELVERIORegistry.Registry
        ' Initilize comes before LoadDirectory, in the same order the main form uses.
        Control.Initilize(Reg.RegKey, Reg.RegUserKey, Reg.IsReadOnly)
        Control.LoadDirectory(People.ToList(), 1000)
        Return Control
    End Function

    Private Function Entry(Name As String, Optional Title As String = "", Optional Department As String = "") As SelveTo.ctlDirectory.DirectoryItem
        ' The URI is built from the name, with spaces turned into dots and everything lower-cased;
        ' Activity is set to an empty string rather than left as Nothing.
        Return New SelveTo.ctlDirectory.DirectoryItem With {.FullName = Name, .Title = Title, .Department = Department, .URI = "sip:" & Name.Replace(" ", ".").ToLower & "@example.dk", .Activity = ""}
    End Function

    Private Function Listed(Control As SelveTo.ctlDirectory) As String()
        ' Sorting makes the comparison independent of the order in which the control lists its
        ' items.
        Return Control.Items.Cast(Of SelveTo.ctlDirectoryItem).Select(Function(I) I.FullName).OrderBy(Function(N) N).ToArray()
    End Function

    <Fact>
    Public Sub NamesMatchInPhoneticFormUpToTheConfiguredLevel()
        Dim Control As SelveTo.ctlDirectory = Directory(Entry("Philip Berg"), Entry("Filip Holm"), Entry("Wilhelm Dam"), Entry("Vilhelm Ask"))
        ' At the default level both rules apply, so each query finds both the PH and F spellings,
        ' or both the W and V spellings.
        Assert.Equal(2, Control.Search("filip"))
        Assert.Equal(2, Control.Search("wilhelm"))
        ' At level 1 only the category-1 rule is used: PH still folds into F, but W no longer
        ' folds into V, so only the exact W spelling is found.
        Key.SetValue("PhoneticSearchLevel", 1, Microsoft.Win32.RegistryValueKind.DWord)
        Control = Directory(Entry("Philip Berg"), Entry("Filip Holm"), Entry("Wilhelm Dam"), Entry("Vilhelm Ask"))
        Assert.Equal(2, Control.Search("filip"))
        Control.Search("wilhelm")
        Assert.Equal({"Wilhelm Dam"}, Listed(Control))
    End Sub

    <Fact>
    Public Sub DepartmentAndTitleMatchByTheirModesAndEveryTermMustMatchInOrder()
        Dim Control As SelveTo.ctlDirectory = Directory(Entry("Anna Berg", "Manager", "Sales"), Entry("Bo Hansen", "Sales Assistant", "Presales"))
        Key.SetValue("SearchTitle", 0, Microsoft.Win32.RegistryValueKind.DWord)
        ' With title matching at 0 and the department at its default mode, "sales" finds the Sales
        ' department but not Presales, so the default mode does not match inside a word.
        Control.Search("sales")
        Assert.Equal({"Anna Berg"}, Listed(Control))
        Key.SetValue("SearchDepartment", 2, Microsoft.Win32.RegistryValueKind.DWord)
        ' Department mode 2 also matches inside the text, so "sale" now finds Presales as well.
        Control.Search("sale")
        Assert.Equal({"Anna Berg", "Bo Hansen"}, Listed(Control))
        Key.SetValue("SearchDepartment", 0, Microsoft.Win32.RegistryValueKind.DWord)
        Key.SetValue("SearchTitle", 1, Microsoft.Win32.RegistryValueKind.DWord)
        ' With the department at 0 and title at 1, only the entry whose title begins with Sales is
        ' found, so 0 turns a field off.
        Control.Search("sales")
        Assert.Equal({"Bo Hansen"}, Listed(Control))
        ' Commas split the pattern into terms; every term must match, and in the given order, so
        ' the reversed pair finds nothing.
        Control.Search("anna,berg")
        Assert.Equal({"Anna Berg"}, Listed(Control))
        Assert.Equal(0, Control.Search("berg,anna"))
    End Sub

    <Fact>
    Public Sub ShortPatternsKeepTheListAndAnEmptyOneShowsTheDefaultEntries()
        Dim Control As SelveTo.ctlDirectory = Directory(Entry("Anna Berg"), Entry("Anne Holm"), Entry("Annika Dam"), Entry("Bo Hansen"))
        Assert.Equal(4, Control.Count)
        Assert.Equal(3, Control.Search("ann"))
        ' The test name holds that a pattern this short keeps the previous list; the count stays
        ' at 3.
        Assert.Equal(3, Control.Search("an"))
        Control.MAXResults = 2
        ' MAXResults caps the returned hits: the three matches are cut to 2.
        Assert.Equal(2, Control.Search("ann"))
        Control.MAXResults = 25
        ' An empty pattern lists the default entries, here all four, until
        ' DirectoryShowDefaultEntries holds the string "False".
        Assert.Equal(4, Control.Search(""))
        Key.SetValue("DirectoryShowDefaultEntries", "False")
        Assert.Equal(0, Control.Search(""))
        Assert.Equal("Enter text to search", Control.lblHelpMessage.Text)
    End Sub

    <Fact>
    Public Sub AnErrorWhileSearchingIsShownInTheHelpMessage()
        Dim Control As SelveTo.ctlDirectory = Directory()
        ' The reload passes 1 instead of 1000 as the second argument; the search that follows must
        ' end with the help message shown, which the test name calls an error.
        Control.LoadDirectory({Entry("Anna Berg"), Entry("Anne Holm", "Manager")}.ToList(), 1)
        Control.Search("manager")
        Assert.True(Control.lblHelpMessage.Visible)
    End Sub

    ''' <summary>
    ''' A click of Button on Target, twice for a double-click, as Windows Forms raises it.
    ''' </summary>
    Private Sub MouseClick(Target As Control, Button As MouseButtons, Optional Twice As Boolean = False)
        ' OnClick and OnDoubleClick are protected, so reflection calls them to raise the events as
        ' Windows Forms would, with no real mouse; the args carry the button and a click count of
        ' 1 or 2.
        Dim Handler As Reflection.MethodInfo = GetType(Control).GetMethod(If(Twice, "OnDoubleClick", "OnClick"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Handler.Invoke(Target, {New MouseEventArgs(Button, If(Twice, 2, 1), 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub ALeftClickOnAnyPartOfAnEntryRaisesItsEventOnce()
        Dim Item As SelveTo.ctlDirectoryItem = Directory(Entry("Anna Berg")).Items.Cast(Of SelveTo.ctlDirectoryItem).Single()
        Dim Clicks As Integer = 0, DoubleClicks As Integer = 0
        AddHandler Item.ItemClick, Sub() Clicks += 1
        AddHandler Item.ItemDoubleClick, Sub() DoubleClicks += 1
        For Each Part As Control In {Item.pbStatus, Item.pbLyncStatus, Item.PanelInfo, Item.CtlDirectoryCalendarItem1, Item.lblTitleDepartment}
            Clicks = 0
            ' Each part must forward a left click to ItemClick exactly once, and the right click
            ' after it must not add another.
            MouseClick(Part, MouseButtons.Left)
            MouseClick(Part, MouseButtons.Right)
            Assert.Equal(1, Clicks)
        Next
        ' Only these two parts are checked for forwarding a double-click.
        For Each Part As Control In {Item.pbStatus, Item.lblTitleDepartment}
            DoubleClicks = 0
            MouseClick(Part, MouseButtons.Left, True)
            Assert.Equal(1, DoubleClicks)
        Next
    End Sub

    <Fact>
    Public Sub ASingleHitIsSelectedAndFillsTheDetail()
        Dim Control As SelveTo.ctlDirectory = Directory(Entry("Anna Berg", "Manager", "Sales"), Entry("Bo Hansen"))
        ' Directory(0) is the first loaded entry; Mobile is set before the search so the detail
        ' window can show it.
        Control.Directory(0).Mobile = "+45 20 11 11 11"
        Assert.Equal(1, Control.Search("anna"))
        Assert.Equal("Anna Berg", Control.SelectedItem.FullName)
        Assert.Equal("sip:anna.berg@example.dk", Control.DetailWindow.URI)
        Assert.Equal("+45 20 11 11 11", Control.DetailWindow.lblMobile.Text)
        Assert.True(Control.DetailWindow.lblF4.Visible)
    End Sub

    <Fact>
    Public Sub TheHeaderMovesTheFirstHourAndItsSplitterSizesEveryNameColumn()
        Dim Control As SelveTo.ctlDirectory = Directory(Entry("Anna Berg"), Entry("Bo Hansen"))
        ' A shown form 1000 pixels wide gives the header and the items a real layout, which the
        ' splitter sizes depend on.
        Dim Host As New Form With {.Width = 1000}
        Host.Controls.Add(Control)
        Control.Dock = DockStyle.Fill
        Host.Show()
        Try
            ' One hour later than now, capped at 23: at 23:10, Now.Hour + 1 is 24 and Min turns it
            ' into 23.
            Dim Hour As Integer = Math.Min(23, Now.Hour + 1)
            Control.CtlDirectoryHeader1.cmdHourLater.PerformClick()
            Assert.All(Control.Items.Cast(Of SelveTo.ctlDirectoryItem), Sub(I) Assert.Equal(Hour, I.HourOffset))
            ' Moving the splitter stores the position as NameFieldSize and sets every PanelInfo to
            ' 243 pixels, 7 less than the 250 split.
            Control.CtlDirectoryHeader1.Splitter1.SplitPosition = 250
            Assert.Equal(250, Key.GetValue("NameFieldSize"))
            Assert.All(Control.Items.Cast(Of SelveTo.ctlDirectoryItem), Sub(I) Assert.Equal(243, I.PanelInfo.Width))
        Finally
            Host.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AnUpdateCycleKeepsUpdatesAndDropsAppointments()
        Dim Appointments As New SelveTo.ctlDirectoryCalendarItem.DirectoryApointments
        Dim Finalized As Integer = 0
        AddHandler Appointments.UpdateFinalized, Sub() Finalized += 1
        Appointments.Add(New SelveTo.ctlDirectoryCalendarItem.DirectoryAppointment With {.UniqueID = "kept", .Subject = "Old"})
        Appointments.Add(New SelveTo.ctlDirectoryCalendarItem.DirectoryAppointment With {.UniqueID = "dropped"})
        ' PrepareForUpdate starts a cycle: entries added before FinalizingUpdate replace any entry
        ' with the same UniqueID, entries not added again are dropped, and UpdateFinalized fires
        ' once at the end.
        Appointments.PrepareForUpdate()
        Appointments.Add(New SelveTo.ctlDirectoryCalendarItem.DirectoryAppointment With {.UniqueID = "kept", .Subject = "New"})
        Appointments.Add(New SelveTo.ctlDirectoryCalendarItem.DirectoryAppointment With {.UniqueID = "added"})
        Appointments.FinalizingUpdate()
        ' The re-added entry keeps its place and the new one follows it.
        Assert.Equal({"kept", "added"}, Appointments.Items.Select(Function(A) A.UniqueID).ToArray())
        Assert.Equal("New", Appointments("kept").Subject)
        ' Looking up a UniqueID that is gone returns Nothing instead of throwing.
        Assert.Null(Appointments("dropped"))
        Assert.Equal(1, Finalized)
    End Sub

End Class
