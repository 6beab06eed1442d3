Imports System.IO
Imports Xunit
Imports Operator_Express___Lync
Imports Modalities = LyncIntegration.Lync201X.Modalities

''' <summary>
''' OperatorExpressLync: start, licence, e-mail and the main form's button rules.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub StartsInDemoModeWhenTheLicenceFileDoesNotVerify()
        Settings()
        StandIn()
        ' A fresh folder per run means the customer.lic written here is the only licence in the
        ' working directory the program starts in.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "start-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        ' The signature is one the test expects to fail verification, so the start must fall back
        ' to demo mode.
        File.WriteAllText(Path.Combine(Folder, "customer.lic"), "LicenseID=1;Customer=Someone;DirSize=50;Signature=00")
        Environment.CurrentDirectory = Folder
        ' Started is taken before the form is shown and Now after the checks, so ExpireAt must lie
        ' thirty minutes past the start. With a start at 10:00:00 and checks at 10:00:02, any
        ' value from 10:30:00 to 10:30:02 passes.
        Dim Started As Date = Now
        Dim Form As Operator_Express___Lync.frmTVOELYNC = StartProgram()
        Try
            Assert.NotEqual(Operator_Express___Lync.mTVPEXLYNC.LicenseStatus.OK, Operator_Express___Lync.mTVPEXLYNC.Lic.Valid)
            ' In demo mode the directory size becomes 1000, whatever DirSize the file names.
            Assert.Equal(1000, Operator_Express___Lync.mTVPEXLYNC.Lic.DirSize)
            Assert.InRange(Operator_Express___Lync.mTVPEXLYNC.Lic.ExpireAt, Started.AddMinutes(30), Now.AddMinutes(30))
            Assert.Contains("(Demo Mode - Expire at: ", Form.Text)
            Assert.True(Form.Timer1.Enabled)
        Finally
            ' Leave runs even when an assert fails, so the form's work stops and the test process
            ' can end.
            Leave(Form)
        End Try
    End Sub

    ''' <summary>
    ''' The mailto open command in the registry is pointed at a script, so the exact URI that MailTo
    ''' hands to the mail handler ends up in mail.txt.
    ''' </summary>
    <Fact>
    Public Sub MailToStartsTheMailHandlerWithSubjectAndBodyFilledIn()
        Settings()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "mail-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Handler As String = Path.Combine(Folder, "mail.sh")
        File.WriteAllText(Handler, "#!/bin/sh" & vbLf & "echo ""$*"" > """ & Folder & "/mail.txt""" & vbLf)
        ' The script must be executable before the mailto command can run it.
        Diagnostics.Process.Start("chmod", "+x " & Handler).WaitForExit()
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("mailto\shell\open\Command")
            Key.SetValue("", Handler & " %1")
        End Using
        Dim Form As New frmTVOELYNC
        ' $$ANI$$ is replaced by the number given, and $$TIME$$ is replaced even when no number is
        ' passed.
        Assert.Equal("Call 5551234 now", Form.FormatMessage("Call $$ANI$$ now", "5551234"))
        Assert.DoesNotContain("$$TIME$$", Form.FormatMessage("At $$TIME$$"))
        Form.MailTo("anna@example.dk", "Call $$ANI$$", "Back soon", "5551234")
        ' The handler runs as a separate process, so the test pumps and polls for its file for up
        ' to ten seconds.
        WaitFor(Function() File.Exists(Path.Combine(Folder, "mail.txt")), "the mail handler")
        ' The subject has $$ANI$$ filled in, and subject and body go into the query unescaped.
        Assert.Equal("mailto:anna@example.dk?Subject=Call 5551234&Body=Back soon", File.ReadAllText(Path.Combine(Folder, "mail.txt")).Trim())
    End Sub

    ''' <summary>
    ''' Which of answer, hold, hang up, transfer and transfer to voicemail are enabled.
    ''' </summary>
    Private Function Buttons(Form As frmTVOELYNC) As String
        ' Builds a five-character mask in the fixed order answer, hold, hang up, transfer,
        ' transfer to voicemail. For example, "01101" means hold, hang up and transfer to
        ' voicemail are enabled.
        Return String.Join("", {Form.tsbAnswer, Form.tsbHold, Form.tsbHangUp, Form.tsbTransfer, Form.tsbTransferToVoicemail}.Select(Function(B) If(B.Enabled, "1", "0")))
    End Function

    <Fact>
    Public Sub TheCallButtonsFollowTheCallState()
        Settings()
        StandIn(Person("sip:anna@example.dk", "Anna Berg"))
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            Form.txtSearch.Text = "Anna"
            ' Notified enables only answer, and OnHold enables answer and transfer to voicemail.
            ' Disconnected and Invalid disable all five.
            Dim Expected As New Dictionary(Of Modalities, String) From {
                {Modalities.Notified, "10000"}, {Modalities.Connecting, "00100"}, {Modalities.Connected, "01101"},
                {Modalities.OnHold, "10001"}, {Modalities.Disconnected, "00000"}, {Modalities.Invalid, "00000"}}
            For Each State As KeyValuePair(Of Modalities, String) In Expected
                ' The states are applied one after another on the same form, so each mask must
                ' follow from the state alone, whatever state came before.
                Form.UpdateButtonsFromModality(State.Key)
                Assert.Equal(State.Value, Buttons(Form))
            Next
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub TheMakeCallButtonsFollowTheSearchResult()
        Settings()
        StandIn(Person("sip:anna@example.dk", "Anna Berg"), Person("sip:anne@example.dk", "Anne Holm"))
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            ' Setting Text runs the search. "Anna" matches one person, which enables both
            ' make-call buttons.
            Form.txtSearch.Text = "Anna"
            Assert.True(Form.tsbMakeCall.Enabled And Form.tsbMakeCallVoiceMail.Enabled)
            ' "Ann" matches both Anna and Anne, so neither button may be enabled.
            Form.txtSearch.Text = "Ann"
            Assert.False(Form.tsbMakeCall.Enabled Or Form.tsbMakeCallVoiceMail.Enabled)
            ' Digits that match no one still allow a plain call but not a call to voicemail.
            Form.txtSearch.Text = "55512"
            Assert.True(Form.tsbMakeCall.Enabled)
            Assert.False(Form.tsbMakeCallVoiceMail.Enabled)
            Form.txtSearch.Text = "nobody"
            Assert.False(Form.tsbMakeCall.Enabled)
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub ASingleHitShowsItsDepartmentAndAColleagueCanBeSelectedThere()
        Settings()
        ' Eva is in another department and must not appear among Anna's colleagues.
        StandIn(Person("sip:anna@example.dk", "Anna Berg", Department:="Sales"), Person("sip:bo@example.dk", "Bo Hansen", Department:="Sales"), Person("sip:eva@example.dk", "Eva Larsen", Department:="Finance"))
        Dim Form As frmTVOELYNC = SignedIn()
        Try
            Form.txtSearch.Text = "Anna"
            Dim Colleagues As List(Of SelveTo.ctlDepartmentViewItem) = Form.CtlDepartmentView1.items.Cast(Of SelveTo.ctlDepartmentViewItem).ToList()
            Assert.Equal({"Anna Berg", "Bo Hansen"}, Colleagues.Select(Function(C) C.Fullname).OrderBy(Function(N) N).ToArray())
            ' A click in the department view moves both the directory selection and its detail
            ' window to that colleague.
            Form.CtlDepartmentView1.ItemClickHandler(Colleagues.First(Function(C) C.Fullname = "Bo Hansen"))
            Assert.Equal("sip:bo@example.dk", Form.CtlDirectory1.SelectedItem.URI)
            Assert.Equal("sip:bo@example.dk", Form.CtlDirectory1.DetailWindow.URI)
            ' Clearing the search empties the department view and disposes every item it showed.
            Form.txtSearch.Text = ""
            Assert.All(Colleagues, Sub(C) Assert.True(C.IsDisposed))
        Finally
            Leave(Form)
        End Try
    End Sub

End Class
