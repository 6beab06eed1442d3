Imports Xunit
Imports Operator_Express___Lync
Imports Modalities = LyncIntegration.Lync201X.Modalities

''' <summary>
''' LyncIntegration over the Lync client stand-in, as the main form joins it.
''' </summary>
Public Class LyncTests

    Private Const Anna As String = "sip:anna@example.dk", Bo As String = "sip:bo@example.dk"
    ''' <summary>
    ''' The folder StandIn returns; Tell takes it to send commands, and StandInLog takes it to read
    ''' back the logged actions.
    ''' </summary>
    Private ReadOnly Folder As String

    Public Sub New()
        Settings()
        ' xUnit runs this constructor before every test, so each test starts with pop-up on new
        ' calls turned off, stored as a string in the per-user key.
        Call New WELVERIORegistry.Registry().RegUserKey.SetValue("PopUpOnNewCall", "False")
        ' Only the first person has a mobile number, which the F4 test dials.
        Folder = StandIn(Person(Anna, "Anna Berg", "Manager", "Sales", Mobile:="+4520111111"), Person(Bo, "Bo Hansen", "Assistant", "Sales"))
    End Sub

    ''' <summary>
    ''' An incoming call from Uri, answered.
    ''' </summary>
    Private Function Answered(Form As frmTVOELYNC, Uri As String) As LyncIntegration.CallItem
        Tell(Folder, "call " & Uri)
        ' Waits until the call rings as Notified before AnswerCall, so the answer has a ringing
        ' call to act on.
        WaitFor(Function() Form.LyncInterface1.Calls.Any(Function(C) C.Source = Uri AndAlso C.State = Modalities.Notified), "the call from " & Uri)
        Form.LyncInterface1.AnswerCall()
        ' The call is picked by Source, so the right item comes back even when another call is on
        ' hold.
        Dim Item As LyncIntegration.CallItem = Form.LyncInterface1.Calls.First(Function(C) C.Source = Uri)
        WaitFor(Function() Item.State = Modalities.Connected, "the answer")
        Return Item
    End Function

    ''' <summary>
    ''' Bo's call answered and held, then Anna's answered.
    ''' </summary>
    Private Sub HeldAndConnected(Form As frmTVOELYNC)
        Answered(Form, Bo)
        Form.LyncInterface1.HoldCall()
        ' Single requires the held call to be the only one at this point, before the second call
        ' comes in.
        WaitFor(Function() Form.LyncInterface1.Calls.Single().State = Modalities.OnHold, "the hold")
        ' This leaves one call on hold and one connected, the pair the transfer tests need.
        Answered(Form, Anna)
    End Sub

    <Fact>
    Public Sub SignInLoadsTheDirectoryAndSignOutClearsIt()
        Dim Form As frmTVOELYNC = StartProgram()
        Dim OwnState As Integer = -1
        AddHandler Form.LyncInterface1.ButtonAgent, Sub(Visible, State) OwnState = State
        Try
            Click(Form.tsbSignIn)
            ' The directory loads asynchronously after sign-in, so the count is polled.
            WaitFor(Function() Form.CtlDirectory1.Directory IsNot Nothing AndAlso Form.CtlDirectory1.Directory.Count = 3, "the directory")
            Assert.Equal(3, Form.LyncInterface1.State)
            Assert.True(Form.tsbSignOut.Visible)
            Assert.False(Form.tsbSignIn.Visible)
            ' 3500 is the same state the Online menu item publishes in the state menu test.
            Assert.Equal(3500, OwnState)
            Assert.Contains("signed in as " & OperatorUri, StandInLog(Folder))
            Click(Form.tsbSignOut)
            WaitFor(Function() Form.tsbSignIn.Visible, "the sign-in button")
            Assert.False(Form.tsbSignOut.Visible)
            ' Signing out empties the directory list.
            Assert.Equal(0, Form.CtlDirectory1.Count)
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub TheDirectoryLeavesOutOtherDomainsLowCapabilitiesSystemUrisShortNamesAndDuplicates()
        Dim Reg As New WELVERIORegistry.Registry
        ' The filters are set before StandIn and sign-in, so the directory load applies them.
        Reg.DomainFilter = "example.dk"
        Reg.MinimumCapability = 2
        ' The test name ties each extra person to one filter: another domain, capability 1 below
        ' the minimum of 2, a system URI, a phone-context URI and a two-letter name; only one
        ' entry may remain.
        StandIn(Person(Anna, "Anna Berg", Capability:=3), Person("sip:carl@other.dk", "Carl Other", Capability:=3),
                Person("sip:dan@example.dk", "Dan Lowcap", Capability:=1), Person("sip:rtcapplication-queue@example.dk", "Queue Robot", Capability:=3),
                Person("sip:+4512;phone-context=defaultprofile@example.dk", "Phone Profile", Capability:=3), Person("sip:al@example.dk", "Al", Capability:=3))
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            Assert.Equal({"Anna Berg"}, Form.CtlDirectory1.Directory.Select(Function(D) D.FullName).ToArray())
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub EnterF4AndTheVoicemailButtonPlaceCalls()
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            ' Setting Text runs the search and leaves one selected hit, which Enter then calls.
            Form.txtSearch.Text = "Anna"
            Press(Form, Keys.Enter)
            WaitFor(Function() Form.LyncInterface1.Calls.Any(Function(C) C.State = Modalities.Connected), "the call")
            ' The trailing space ends the match right after the URI, so a call placed with a
            ' suffix would not pass.
            Assert.Contains("call placed to " & Anna & " ", StandInLog(Folder))
            Form.LyncInterface1.HangUp()
            WaitFor(Function() Form.LyncInterface1.Calls.Count = 0, "the hang-up")
            Form.txtSearch.Text = "Anna"
            ' F4 dials the selected entry's mobile number instead of its SIP URI.
            Press(Form, Keys.F4)
            WaitFor(Function() StandInLog(Folder).Contains("call placed to +4520111111"), "the call to the mobile")
            Form.LyncInterface1.HangUp()
            WaitFor(Function() Form.LyncInterface1.Calls.Count = 0, "the hang-up")
            Form.txtSearch.Text = "Anna"
            ' The voicemail button calls the selected URI with the ;opaque=app:voicemail suffix
            ' added.
            Click(Form.tsbMakeCallVoiceMail)
            WaitFor(Function() StandInLog(Folder).Contains("call placed to " & Anna & ";opaque=app:voicemail"), "the call to voicemail")
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub AnIncomingCallIsAnsweredHeldRetrievedAndHungUp()
        Dim Form As frmTVOELYNC = SignedIn()
        Dim First As Boolean = False
        AddHandler Form.LyncInterface1.NewCall, Sub(Item, FirstCall) First = FirstCall
        Try
            Tell(Folder, "call " & Bo)
            ' tsbAnswer becoming enabled shows that the ringing call reached the form.
            WaitFor(Function() Form.tsbAnswer.Enabled, "the ringing call")
            Dim Item As LyncIntegration.CallItem = Form.LyncInterface1.Calls.Single()
            ' FirstCall is True because no other call existed when this one arrived.
            Assert.True(First)
            Assert.Equal(Bo, Item.Source)
            Click(Form.tsbAnswer)
            WaitFor(Function() Item.State = Modalities.Connected AndAlso Form.tsbHold.Enabled, "the answer")
            Click(Form.tsbHold)
            ' After the hold, tsbAnswer is enabled again and the next click retrieves the call.
            WaitFor(Function() Item.State = Modalities.OnHold AndAlso Form.tsbAnswer.Enabled, "the hold")
            Click(Form.tsbAnswer)
            WaitFor(Function() Item.State = Modalities.Connected AndAlso Form.tsbHangUp.Enabled, "the retrieve")
            Click(Form.tsbHangUp)
            WaitFor(Function() Form.LyncInterface1.Calls.Count = 0, "the hang-up")
            Assert.False(Form.tsbHangUp.Enabled)
            Dim Log As String = StandInLog(Folder)
            ' Each action must be logged with the caller's URI, and no step may have logged a
            ' failure.
            For Each Action As String In {"answered ", "held ", "retrieved ", "ended call with "}
                Assert.Contains(Action & Bo, Log)
            Next
            Assert.DoesNotContain("failed:", Log)
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub OneCallIsTransferredBlindOrToVoicemail()
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            Answered(Form, Bo)
            Form.txtSearch.Text = "Anna"
            ' With one connected call, Transfer sends it to the selected entry blind, and the call
            ' leaves the list.
            Click(Form.tsbTransfer)
            WaitFor(Function() Form.LyncInterface1.Calls.Count = 0, "the transfer")
            Assert.Contains("transferred " & Bo & " to " & Anna & " ", StandInLog(Folder))
            Answered(Form, Bo)
            ' Clearing first makes the second assignment a real change, since assigning the same
            ' Text raises no TextChanged and would not search again.
            Form.txtSearch.Text = ""
            Form.txtSearch.Text = "Anna"
            Click(Form.tsbTransferToVoicemail)
            WaitFor(Function() Form.LyncInterface1.Calls.Count = 0, "the transfer to voicemail")
            Assert.Contains("transferred " & Bo & " to " & Anna & ";opaque=app:voicemail", StandInLog(Folder))
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub TwoCallsAreJoinedOrByTheAlternativeMethodTheHeldOneIsTransferred()
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            HeldAndConnected(Form)
            ' By default, an empty target with one held and one connected call joins the two
            ' calls, and both leave the list.
            Form.LyncInterface1.TransferCall("")
            WaitFor(Function() Form.LyncInterface1.Calls.Count = 0, "the join")
            Assert.Contains("joined " & Bo & " with " & Anna, StandInLog(Folder))

            ' With the alternative method, TransferCall ends the connected call first and then
            ' transfers the held call to the given target, as the log order check below shows.
            Call New WELVERIORegistry.Registry().RegUserKey.SetValue("AlternativeTransferMethod", "True")
            HeldAndConnected(Form)
            Form.LyncInterface1.TransferCall("sip:eva@example.dk")
            WaitFor(Function() Form.LyncInterface1.Calls.Count = 0, "the alternative transfer")
            Dim Log As String = StandInLog(Folder)
            Assert.Contains("transferred " & Bo & " to sip:eva@example.dk", Log)
            ' LastIndexOf compares the latest entries, since the log still holds lines from the
            ' first half of the test.
            Assert.True(Log.LastIndexOf("ended call with " & Anna) < Log.LastIndexOf("transferred " & Bo))

            ' With no call on hold, the alternative method leaves both calls up.
            Answered(Form, Bo)
            Answered(Form, Anna)
            Form.LyncInterface1.TransferCall("sip:eva@example.dk")
            ' Pump is used instead of WaitFor because the expected outcome is no change at all.
            Pump()
            Assert.Equal(2, Form.LyncInterface1.Calls.Count)
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub TheStateMenuPublishesTheOwnAvailability()
        Dim Form As frmTVOELYNC = SignedIn()
        Dim OwnState As Integer = -1
        AddHandler Form.LyncInterface1.ButtonAgent, Sub(Visible, State) OwnState = State
        Try
            ' Each menu item paired with the state ButtonAgent must report; Out of office and Show
            ' as offline both give 15500.
            Dim Menu As New Dictionary(Of ToolStripMenuItem, Integer) From {
                {Form.BusyToolStripMenuItem, 6500}, {Form.DoNotDisturbToolStripMenuItem, 9500}, {Form.BeRightBackToolStripMenuItem, 12500},
                {Form.OutOfOfficeToolStripMenuItem, 15500}, {Form.OnlineToolStripMenuItem, 3500}, {Form.ShowAsOfflineToolStripMenuItem, 15500}}
            For Each Entry As KeyValuePair(Of ToolStripMenuItem, Integer) In Menu
                ' Each state is awaited before the next click, so the reports of two items cannot
                ' be confused.
                Click(Entry.Key)
                WaitFor(Function() OwnState = Entry.Value, Entry.Key.Text)
            Next
            ' Six clicks must give six presence publications in the log, one per menu item.
            Assert.Equal(6, System.Text.RegularExpressions.Regex.Matches(StandInLog(Folder), "presence published").Count)
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub APresenceChangeReachesTheListEntry()
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            Dim Entry As SelveTo.ctlDirectory.DirectoryItem = Form.CtlDirectory1.Directory.First(Function(D) D.URI = Anna)
            ' The command is the URI, the availability and then the rest of the line as the
            ' activity text.
            Tell(Folder, "presence " & Anna & " 6500 optaget af et opkald")
            ' The entry taken before the change is the object that gets updated in place, so
            ' polling it sees the new values.
            WaitFor(Function() Entry.Availability = 6500 AndAlso Entry.Activity = "optaget af et opkald", "the presence change")
        Finally
            Leave(Form)
        End Try
    End Sub

End Class
