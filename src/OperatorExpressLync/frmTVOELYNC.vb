' Main operator window that links a searchable contact directory to a Lync client. Typing in the
' search box filters the directory, the match count turns call buttons on or off, and shortcut
' keys or toolbar clicks go to LyncInterface1 to call, answer, hold, transfer or hang up. Lync
' events flow back the other way: they refresh presence, reload the directory and reset the call
' buttons from the current call modality. A second thread polls presence every two seconds and
' does its work on the UI thread. On load the form checks license files and falls back to a
' thirty-minute demo guarded by Timer1, then starts the directory, Lync, the config and the poller
' in that order.
Imports System.Threading
Imports LyncIntegration
Imports SelveTo

Public Class frmTVOELYNC

#Region "Declarations"

    ''' <summary>
    ''' Settings source read throughout the form: log level, voicemail support, search and
    ''' autocomplete options, pop-up behaviour and calendar credentials.
    ''' </summary>
    Private Registry As New WELVERIORegistry.Registry
    Private LogLevel As Integer = 4
    ''' <summary>
    ''' LogMessage appends TVOME.log in this folder; Load creates the same folder with MkDir so the
    ''' first write has somewhere to go.
    ''' </summary>
    Private LogPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Log"

    ' Timer, counter, timecheck
    Private AskShutDown As Boolean = True
    ''' <summary>
    ''' Timer1_Tick compares Now against this value to detect a clock set backwards between ticks,
    ''' then stores Now again for the next tick.
    ''' </summary>
    Dim lastTime As DateTime = Now
    ''' <summary>
    ''' Keeps the presence poller looping; ContactStatusThread sets it True when it starts and
    ''' leaves its loop once it is False.
    ''' </summary>
    Public bRun As Boolean = False
    ''' <summary>
    ''' Set only by the ButtonSignIn and ButtonSignOut events; while False, UpdateContactStatus
    ''' returns at once and the poller does no work.
    ''' </summary>
    Public IsSignedIn As Boolean = False

    ''' <summary>
    ''' Handle of the presence poller started at the end of Load.
    ''' </summary>
    Private hContactStatusThread As Thread = Nothing
    ''' <summary>
    ''' Text of the last .lic file read, whether or not it verified.
    ''' </summary>
    Private License As String = ""
    ''' <summary>
    ''' True only when some license file verified as LicenseStatus.OK; otherwise Load switches to
    ''' demo mode.
    ''' </summary>
    Private isValid As Boolean = False
    ''' <summary>
    ''' Captured when the form is created; a Timer1 tick that sees Now earlier than this closes the
    ''' program.
    ''' </summary>
    Private startTime As DateTime = Now
#End Region

    ''' <summary>
    ''' Re-applies the settings that shape the layout. It runs during Load and is also the
    ''' ConfigChanged handler of the config dialog, so edits apply while the form stays open. The
    ''' search panel docks at the top when SearchFieldPosition is true, otherwise at the bottom.
    ''' </summary>
    Public Sub LoadConfig()
        lblHelpConfig.Visible = Registry.ShowConfigHelp
        CtlDirectory1.Initilize(Registry.RegKey, Registry.RegUserKey, Registry.IsReadOnly)
        PanelSearchBox.Dock = IIf(CtlDirectory1.SearchFieldPosition, DockStyle.Top, DockStyle.Bottom)
    End Sub

    ''' <summary>
    ''' End stops the whole process at once, including the poller thread, whose loop has no other
    ''' exit while bRun stays True and which is an ordinary foreground thread.
    ''' </summary>
    Private Sub frmTVOELYNC_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    ''' <summary>
    ''' Lets UpdateContactStatus re-enter itself through Control.Invoke on the UI thread.
    ''' </summary>
    Delegate Sub UpdateContactStatusCallback()
    ''' <summary>
    ''' Called from the poller thread. Off the UI thread it calls itself again through Invoke, which
    ''' blocks the poller until the UI-thread pass finishes. That pass refreshes presence in three
    ''' places: the visible directory rows, the department view rows and the detail window of the
    ''' selected entry.
    ''' </summary>
    Sub UpdateContactStatus()

        If IsSignedIn = False Then Exit Sub

        If Me.InvokeRequired Then
            Dim d As New UpdateContactStatusCallback(AddressOf Me.UpdateContactStatus)
            Me.Invoke(d)
        Else
            ' need to update the selected, the ones shown in search and the ones in the department view
            For Each mItem As ctlDirectoryItem In CtlDirectory1.Items
                ' Only rows the directory reports as visible are queried, so each cycle costs in
                ' line with what is on screen, not with the size of the directory.
                If CtlDirectory1.IsVisible(mItem) Then
                    LyncInterface1.GetContactStatus(mItem.Item)
                    mItem.UpdateStateLync(mItem.Item.Availability, mItem.Item.Activity)
                End If
            Next
            For Each mItem As ctlDepartmentViewItem In CtlDepartmentView1.items
                ' Late-bound lookup by URI; mC.lynccontact is resolved at run time, and a URI the
                ' client cannot resolve returns Nothing, so that row is skipped.
                Dim mC As Object = LyncInterface1.GetContact(mItem.URI)
                If mC IsNot Nothing Then
                    Dim mActivity As String = ""
                    Dim mAvailability As Integer = 0
                    LyncInterface1.GetContactStatus(mC.lynccontact, mAvailability, mActivity)
                    mItem.UpdateStateLync(mAvailability, mActivity)
                End If
            Next
            If CtlDirectory1.SelectedItem IsNot Nothing Then
                ' The selected entry is looked up by its URI in the same way, and its presence
                ' goes to the detail window instead of to a list row.
                Dim mC As Object = LyncInterface1.GetContact(CtlDirectory1.SelectedItem.URI)
                If mC IsNot Nothing Then
                    Dim mActivity As String = ""
                    Dim mAvailability As Integer = 0
                    LyncInterface1.GetContactStatus(mC.lynccontact, mAvailability, mActivity)
                    CtlDirectory1.DetailWindow.UpdateStateLync(mAvailability, mActivity)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sleeps before each update, so the first refresh comes two seconds after the thread starts,
    ''' and later ones come two seconds after the previous one finishes.
    ''' </summary>
    Sub ContactStatusThread()
        bRun = True
        While bRun
            Threading.Thread.Sleep(2000)
            UpdateContactStatus()
        End While
        Return
    End Sub

    ''' <summary>
    ''' The confirmation appears only when the user closes the window and AskShutDown is still True;
    ''' Timer1 sets it False before calling Close, so demo expiry and clock checks close without
    ''' asking. Calendar updates and Lync are then shut down, and any exception is swallowed so the
    ''' close still goes ahead.
    ''' </summary>
    Private Sub frmTVOELYNC_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing And AskShutDown Then
            If MsgBox("Would you like to shutdown TeamView - Operator Express", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True : Exit Sub
            End If
        End If
        Try
            CtlDirectory1.CalendarUpdateEnd()
            LyncInterface1.Shutdown()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmTVOELYNC_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Level 10 entries reach the log only when Registry.LogLevel is 10 or higher.
            LogMessage("KeyDown - KeyCode: " & e.KeyCode, 10)
            'Focus DepartmentView on F10
            If e.KeyCode = Keys.F10 AndAlso CtlDirectory1.Items.Count > 0 Then
                ' Focus moves to the department view only when the directory has items.
                CtlDepartmentView1.Focus()
                e.SuppressKeyPress = True
                e.Handled = True
            End If

            'Call MobilePhoneNumber F4
            If e.KeyCode = Keys.F4 Then
                ' F4 dials only when exactly one entry is listed, one is selected and it has a
                ' mobile number. The key is consumed either way, so it never reaches the search
                ' box.
                If CtlDirectory1.Items.Count = 1 AndAlso CtlDirectory1.SelectedItem IsNot Nothing AndAlso Not CtlDirectory1.SelectedItem.Mobile = "" Then
                    LogMessage("KeyDown - Call Mobile : " & CtlDirectory1.SelectedItem.Mobile, 10)
                    LyncInterface1.MakeCall(CtlDirectory1.SelectedItem.Mobile)
                End If
                e.SuppressKeyPress = True
                e.Handled = True
            End If

            'Mailto F5
            If e.KeyCode = Keys.F5 Then
                If CtlDirectory1.Items.Count = 1 AndAlso CtlDirectory1.SelectedItem IsNot Nothing AndAlso Not CtlDirectory1.SelectedItem.EMail = "" Then
                    LogMessage("KeyDown - Mailto : " & CtlDirectory1.SelectedItem.EMail, 10)
                    MailTo(CtlDirectory1.SelectedItem.EMail)
                End If
                e.SuppressKeyPress = True
                e.Handled = True
            End If

            'ESC to reset
            If e.KeyCode = Keys.Escape Then
                ' Clearing the text raises TextChanged, which runs an empty search before
                ' SearchClear resets the directory.
                txtSearch.Text = ""
                CtlDirectory1.SearchClear()
                e.SuppressKeyPress = True
                e.Handled = True
                ' Exit Sub skips the remaining key checks after a reset.
                lblHelpSearch.Visible = True : Exit Sub
            End If

            'Answer +
            If e.KeyCode = Keys.Add Then
                ' It answers only while the answer button is enabled, so the key follows the same
                ' rules as the toolbar.
                If tsbAnswer.Enabled Then
                    LogMessage("KeyDown - Call Answer", 10)
                    AnswerCall()
                    e.SuppressKeyPress = True
                    e.Handled = True
                End If
                ' When answering is disabled the key is left unhandled, so '+' reaches the focused
                ' control as normal input.
                Exit Sub
            End If

            'If one record is displayed then call it else call number in searchBox
            If e.KeyCode = Keys.Enter Then
                'Check if there is one option to call

                If CtlDirectory1.Count = 1 Then
                    ' With one match, PrefereMobile decides which number is tried first, and the
                    ' other one is the fallback. The Shift state is passed only with URI calls.
                    ' For example, if the entry has both a URI and a mobile number and
                    ' PrefereMobile is off, Enter dials the URI and Shift+Enter passes True with
                    ' it.
                    If Registry.PrefereMobile Then
                        If Not CtlDirectory1.SelectedItem.Mobile = "" Then
                            LyncInterface1.MakeCall(CtlDirectory1.SelectedItem.Mobile)
                        ElseIf Not CtlDirectory1.SelectedItem.URI = "" Then
                            LyncInterface1.MakeCall(CtlDirectory1.SelectedItem.URI, e.Shift)
                        End If
                    Else
                        If Not CtlDirectory1.SelectedItem.URI = "" Then
                            LyncInterface1.MakeCall(CtlDirectory1.SelectedItem.URI, e.Shift)
                        ElseIf Not CtlDirectory1.SelectedItem.Mobile = "" Then
                            LyncInterface1.MakeCall(CtlDirectory1.SelectedItem.Mobile)
                        End If
                    End If
                End If
                ' With no match the typed text is dialed as it stands. With several matches Enter
                ' dials nothing but is still consumed.
                If CtlDirectory1.Count = 0 Then
                    ' make call with searchstring 
                    LyncInterface1.MakeCall(txtSearch.Text)
                End If
                e.SuppressKeyPress = True
                e.Handled = True
                Exit Sub
            End If

            'MakeCall F3
            If e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F12 Then

                ' F3 and F12 act the same. Shift picks the voicemail variant, and each branch also
                ' needs its button enabled, so the keys follow the enable rules set by FoundItems
                ' and UpdateButtons.
                If tsbMakeCall.Enabled AndAlso e.Shift = False Then
                    LogMessage("KeyDown - MakeCall", 10)
                    MakeCall()
                End If
                If tsbMakeCallVoiceMail.Enabled AndAlso e.Shift Then
                    LogMessage("KeyDown - MakeCall to Voicemail", 10)
                    MakeCall2VoiceMail()
                End If
                e.SuppressKeyPress = True
                e.Handled = True
                Exit Sub
            End If

            'Call on hold 
            If e.KeyCode = Keys.Divide Then
                LogMessage("KeyDown - HoldCall", 10)
                ' Numpad '/' is consumed even when hold is disabled.
                If tsbHold.Enabled Then HoldCall()
                e.SuppressKeyPress = True
                e.Handled = True
                Exit Sub
            End If

            'Transfer call
            If e.KeyCode = Keys.Multiply Then
                ' Shift sends the call to voicemail instead.
                If tsbTransfer.Enabled Then
                    If e.Shift = False Then
                        LogMessage("KeyDown - Transfer", 10)
                        TransferCall()
                    Else
                        LogMessage("KeyDown - Transfer 2 Voicemail", 10)
                        TransferCall2Voicemail()
                    End If
                End If
                e.SuppressKeyPress = True
                e.Handled = True
            End If

            'Hang up call
            If e.KeyCode = Keys.Subtract Then
                LogMessage("KeyDown - HangUp", 10)
                ' Numpad '-' is consumed even when hang-up is disabled.
                If tsbHangUp.Enabled Then HangUpCall()
                e.SuppressKeyPress = True
                e.Handled = True
            End If

            'Sign in Ctrl-I
            If e.KeyCode = Keys.I And e.Control Then
                LogMessage("KeyDown - SignIn", 10)
                ' The result of sign-in comes back through the ButtonSignIn and ButtonSignOut
                ' events, which also set IsSignedIn.
                LyncInterface1.LyncSignIn()
                e.SuppressKeyPress = True
                e.Handled = True
            End If

            'Sign out Ctrl-O
            If e.KeyCode = Keys.O And e.Control Then
                LogMessage("KeyDown - SignOut", 10)
                LyncInterface1.lyncSignOut()
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each startup step has its own Try, so a failure is logged and the later steps still run.
    ''' </summary>
    Private Sub frmTVOELYNC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only .lic files at the top level of the current working directory are considered, so
            ' the result depends on the folder the program is started from.
            Dim mLicenseFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(".", FileIO.SearchOption.SearchTopLevelOnly, "*.lic")
            If mLicenseFiles.Count > 0 Then
                ' Files are tried in order until one verifies as OK. License and Lic keep the last
                ' file read, valid or not.
                For Each licfile As String In mLicenseFiles
                    LogMessage("Load - Licensefile: " & licfile, 1)
                    License = My.Computer.FileSystem.ReadAllText(licfile)
                    Lic = VerifyLicense(License)
                    isValid = (Lic.Valid = LicenseStatus.OK)
                    If isValid Then Exit For
                Next
            Else
                LogMessage("Load - licensefile Not found", 1)
            End If
        Catch ex As Exception
            LogMessage("Load - *** ERROR *** Error reading logfile: Expection " & ex.Message, 1)
        End Try
        Try
            ' If translation fails, the designer texts stay as they are.
            Language.MyGlobalization.Translate(Me)
        Catch ex As Exception

        End Try

        ' Demo mode sets the expiry to thirty minutes from now, replacing whatever verification
        ' returned, and shows it in the title and a message box. Loaded at 14:00:00, the program
        ' expires at 14:30:00, and Timer1 enforces that.
        If Not isValid Then
            Lic.ExpireAt = Now.AddMinutes(30)
            Me.Text = Me.Text & " (Demo Mode - Expire at: " & Lic.ExpireAt.ToLongTimeString & ")"
            MsgBox("(DEMO Mode - Needs to be restarted at: " & Lic.ExpireAt.ToLongTimeString & ")", MsgBoxStyle.OkOnly, "This is a Demo")
            Timer1.Enabled = True
        End If
        Try
            ' MkDir throws when the folder already exists; the error is ignored, so an existing
            ' folder is fine.
            MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Log")
        Catch ex As Exception
            ' The folder can already exists.
        End Try

        Try
            ' Initialize the directory object.
            CtlDirectory1.Initilize(Registry.RegKey, Registry.RegUserKey, Registry.IsReadOnly)
        Catch ex As Exception
            LogMessage("Load *** ERROR ***, Error Initializing Directory")
        End Try

        Try
            ' Lync starts after the directory control is initialized; its DirectoryLoadBegin and
            ' DirectoryLoadEnd handlers call straight into CtlDirectory1.
            LyncInterface1.Initialize()
        Catch ex As Exception
            LogMessage("Load *** ERROR ***, Error Initializing Lync")
        End Try

        Try
            LoadConfig()
        Catch ex As Exception
            LogMessage("Load *** ERROR ***, Error Loading Config")
        End Try

        Try
            ' Until ButtonSignIn sets IsSignedIn, each pass of this poller returns without
            ' querying anything.
            hContactStatusThread = New Thread(AddressOf ContactStatusThread)
            hContactStatusThread.Start()
        Catch ex As Exception
            LogMessage("Load *** ERROR ***, Error Starting updater Thread")
        End Try
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Marks the client as signed in every time this event fires, whatever Visible and Enabled
    ''' hold.
    ''' </summary>
    Private Sub LyncInterface1_ButtonSignIn(Visible As Boolean, Enabled As Boolean) Handles LyncInterface1.ButtonSignIn
        'Sign In
        tsbSignIn.Visible = Visible
        tsbSignIn.Enabled = Enabled
        IsSignedIn = True
    End Sub

    ''' <summary>
    ''' A single Visible flag shows or hides the whole call toolbar, the search panel and the search
    ''' help. The two voicemail buttons also need Registry.SupportVoicemail. The sign-in hint shows
    ''' exactly when the rest is hidden.
    ''' </summary>
    Private Sub LyncInterface1_ButtonSignOut(Visible As Boolean, Enabled As Boolean) Handles LyncInterface1.ButtonSignOut
        'Sign Out
        IsSignedIn = False
        tsbSignOut.Visible = Visible
        tsbLyncStates.Visible = Visible
        tsSepCallButtons.Visible = Visible
        tsbMakeCall.Visible = Visible
        tsbMakeCallVoiceMail.Visible = Visible And Registry.SupportVoicemail
        tsbHangUp.Visible = Visible
        tsbAnswer.Visible = Visible
        tsbHold.Visible = Visible
        tsbTransfer.Visible = Visible
        tsbTransferToVoicemail.Visible = Visible And Registry.SupportVoicemail
        PanelSearchBox.Visible = Visible
        txtSearch.Focus()

        tsbSignOut.Enabled = Enabled
        lblHelpSearch.Visible = Visible
        lblHelpLyncSignIn.Visible = Not Visible
        ' The directory is emptied only when the event reports the sign-out button as disabled.
        If Enabled = False Then CtlDirectory1.DirectoryClear()
    End Sub

    Private Sub tsbSignIn_Click(sender As System.Object, e As System.EventArgs) Handles tsbSignIn.Click
        LyncInterface1.LyncSignIn()
    End Sub

    Private Sub tsbSignOut_Click(sender As System.Object, e As System.EventArgs) Handles tsbSignOut.Click
        LyncInterface1.lyncSignOut()
    End Sub

    Private Sub tsbConfig_Click(sender As System.Object, e As System.EventArgs) Handles tsbConfig.Click
        ' Shown modeless with this form as owner; each ConfigChanged from the dialog re-runs
        ' LoadConfig.
        Dim tmp As New dlgConfig
        AddHandler tmp.ConfigChanged, AddressOf LoadConfig
        tmp.Show(Me)
        ' The config hint shows only until the dialog is first opened, because the flag is cleared
        ' in Registry.
        Registry.ShowConfigHelp = False
        lblHelpConfig.Visible = Registry.ShowConfigHelp
    End Sub

    Private Sub OnlineToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OnlineToolStripMenuItem.Click
        LyncInterface1.LyncSetState(Lync201X.UserState.conAvailable)
    End Sub

    Private Sub BusyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BusyToolStripMenuItem.Click
        LyncInterface1.LyncSetState(Lync201X.UserState.conBusy)
    End Sub

    Private Sub DoNotDisturbToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DoNotDisturbToolStripMenuItem.Click
        LyncInterface1.LyncSetState(Lync201X.UserState.conDND)
    End Sub

    Private Sub BeRightBackToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BeRightBackToolStripMenuItem.Click
        LyncInterface1.LyncSetState(Lync201X.UserState.conBRB)
    End Sub

    Private Sub OutOfOfficeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OutOfOfficeToolStripMenuItem.Click
        LyncInterface1.LyncSetState(Lync201X.UserState.conOOF)
    End Sub

    Private Sub ShowAsOfflineToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowAsOfflineToolStripMenuItem.Click
        ' The offline item sets the conAppearAway state.
        LyncInterface1.LyncSetState(Lync201X.UserState.conAppearAway)
    End Sub

    Private Sub txtSearch_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtSearch.MouseWheel, CtlDirectory1.MouseWheel
        ' Wheel turns over the search box or the directory both go to the directory, so the list
        ' scrolls while focus stays in the search box.
        CtlDirectory1.PostMouseWheel(sender, e)
    End Sub

    Private Sub txtSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.TextChanged
        ' Every text change re-runs the search, including the changes made by Escape and by a new
        ' call.
        CtlDirectory1.Search(txtSearch.Text)
    End Sub

    Private Sub LyncInterface1_DirectoryItemStatusChanged(URI As String, Availability As Integer, Activity As String) Handles LyncInterface1.DirectoryItemStatusChanged
        ' Presence pushed by Lync for one URI; this runs alongside the two-second poller.
        CtlDirectory1.UpdateItemState(URI, Availability, Activity)
    End Sub

    Private Sub LyncInterface1_DirectoryLoadBegin() Handles LyncInterface1.DirectoryLoadBegin
        CtlDirectory1.LoadBegin()
    End Sub

    Private Sub LyncInterface1_DirectoryLoadEnd(Directory As List(Of ctlDirectory.DirectoryItem)) Handles LyncInterface1.DirectoryLoadEnd
        ' The full list is handed over together with Lic.DirSize.
        CtlDirectory1.LoadDirectory(Directory, Lic.DirSize)

        ' Cleared first so that repeated directory loads do not pile up duplicate names.
        txtSearch.AutoCompleteCustomSource.Clear()
        If Registry.DirectoryUseAutoCompleation = True Then
            txtSearch.AutoCompleteMode = AutoCompleteMode.Suggest
            For Each item In Directory
                txtSearch.AutoCompleteCustomSource.Add(item.FullName)
            Next
        Else
            txtSearch.AutoCompleteMode = AutoCompleteMode.None
        End If

        ' Closes the load after autocomplete is rebuilt, then calendar lookup starts with either
        ' the Lync credentials or the separate Exchange ones, or is stopped when lookup is turned
        ' off.
        CtlDirectory1.LoadEnd()
        'Init Calendar lookup
        If Registry.UseCalendarLookUp = True Then
            If Registry.UseLyncCredentials Then
                ' With Lync credentials the domain argument is an empty string.
                CtlDirectory1.CalendarUpdateStart(Registry.ExchangeServer, Registry.LyncUser, Registry.LyncPassword, "", Registry.UseImpersonation)
            Else
                CtlDirectory1.CalendarUpdateStart(Registry.ExchangeServer, Registry.ExchangeUser, Registry.ExchangePassword, Registry.ExchangeDomain, Registry.UseImpersonation)
            End If
        Else
            CtlDirectory1.CalendarUpdateEnd()
        End If

    End Sub

    ''' <summary>
    ''' Maps the Lync modality to the button set. UpdateButtons takes Answer, Hold, HangUp,
    ''' Transfer, TransferVoicemail in that order. Joining, ConnectiontoCaller, Suspended, Forwarding
    ''' and Transfering only log and leave the buttons as they were.
    ''' </summary>
    Public Sub UpdateButtonsFromModality(ByVal ModalityState As Lync201X.Modalities)

        Select Case ModalityState
            Case Lync201X.Modalities.Invalid
                LogMessage("Modaility: Invalid", 10)
                UpdateButtons(False, False, False, False, False)
            Case Lync201X.Modalities.Disconnected
                LogMessage("Modaility: Disconnected", 10)
                UpdateButtons(False, False, False, False, False)
            Case Lync201X.Modalities.Connecting
                LogMessage("Modaility: Connecting", 10)
                UpdateButtons(False, False, True, False, False)
            Case Lync201X.Modalities.Notified
                LogMessage("Modaility: Notified", 10)
                UpdateButtons(True, False, False, False, False)
            Case Lync201X.Modalities.Joining
                LogMessage("Modaility: Joining", 10)
            Case Lync201X.Modalities.ConnectiontoCaller
                LogMessage("Modaility: ConnectiontoCaller", 10)
            Case Lync201X.Modalities.Connected
                LogMessage("Modaility: Connected", 10)
                LogMessage("Count Calls: " & LyncInterface1.Calls.Count, 10)

                ' With several calls connected, the buttons change only if some other call is on
                ' hold. Then hold, hang-up and transfer are enabled. If none is on hold,
                ' the buttons stay as they were.
                If LyncInterface1.Calls.Count > 1 Then
                    ' Only the first held call found matters; Exit For stops at it.
                    For Each mC As LyncIntegration.CallItem In LyncInterface1.Calls
                        If mC.State = Lync201X.Modalities.OnHold Then
                            UpdateButtons(False, True, True, True, False)
                            Exit For
                        End If
                    Next
                Else
                    ' Single connected call: hold, hang-up and transfer to voicemail are on, plain
                    ' transfer is off. So a lone incoming call goes from answer-only at Notified
                    ' to hold, hang-up and voicemail transfer at Connected.
                    UpdateButtons(False, True, True, False, True)
                End If

            Case Lync201X.Modalities.Suspended
                LogMessage("Modaility: Suspended", 10)
            Case Lync201X.Modalities.OnHold
                LogMessage("Modaility: OnHold", 10)
                LogMessage("Count Calls: " & LyncInterface1.Calls.Count, 10)
                ' With several calls and this one on hold, answer and transfer are enabled only
                ' when another call is connected.
                If LyncInterface1.Calls.Count > 1 Then
                    For Each mC As LyncIntegration.CallItem In LyncInterface1.Calls
                        If mC.State = Lync201X.Modalities.Connected Then
                            UpdateButtons(True, False, False, True, False)
                            Exit For
                        End If
                    Next
                Else
                    ' Single held call: answer and transfer to voicemail are on, hold and hang-up
                    ' are off.
                    UpdateButtons(True, False, False, False, True)
                End If

            Case Lync201X.Modalities.Forwarding
                LogMessage("Modaility: Forwarding", 10)
            Case Lync201X.Modalities.Transfering
                LogMessage("Modaility: Transfering", 10)
        End Select

    End Sub

    ''' <summary>
    ''' Both transfer buttons also need tsbMakeCall enabled, meaning a callable target is selected
    ''' or typed. The help labels follow the raw flags, so with one connected call and three matches
    ''' (tsbMakeCall off), the voicemail transfer stays disabled even though it was requested.
    ''' </summary>
    Private Sub UpdateButtons(ByVal Answer As Boolean, ByVal Hold As Boolean, ByVal HangUp As Boolean,
                              ByVal Transfer As Boolean, ByVal transferVoicemail As Boolean)
        tsbAnswer.Enabled = Answer
        tsbHold.Enabled = Hold
        tsbHangUp.Enabled = HangUp
        tsbTransfer.Enabled = Transfer And tsbMakeCall.Enabled
        tsbTransferToVoicemail.Enabled = transferVoicemail And tsbMakeCall.Enabled

        lblHelpAnswer.Visible = Answer
        lblHelpHold.Visible = Hold
        lblHelpHangup.Visible = HangUp
        lblHelpTransfer.Visible = Transfer
    End Sub

    Private Sub LyncInterface1_ModalityStateChangedEvent(ByVal ModalityState As Lync201X.Modalities) Handles LyncInterface1.ModalityStateChangedEvent
        ' The enum value is logged as its number.
        LogMessage("Lyncinterface - Modality Changed:" & ModalityState, 10)
        UpdateButtonsFromModality(ModalityState)
    End Sub

#Region "Buttons"

    ''' <summary>
    ''' Drives button state from the match count. LastCount is Static, so it survives between calls,
    ''' and the department view is rebuilt only when the count changes to 1 from some other value.
    ''' The search hint shows for several matches, or for none when the box is empty and default
    ''' entries are turned off.
    ''' </summary>
    Private Sub CtlDirectory1_FoundItems(Count As Integer) Handles CtlDirectory1.FoundItems
        Static LastCount As Integer = 0
        If Count > 1 Or (Registry.DirectoryShowDefaultEntries = False And Count = 0 And txtSearch.Text.Length = 0) Then
            lblHelpSearch.Visible = True
        Else
            lblHelpSearch.Visible = False
        End If

        ' No match, so the typed text may be a number to dial. The button needs a signed-in client
        ' and at least three numeric characters. For example, "123" enables it and "12" does not.
        ' Every operand is evaluated.
        If Count < 1 Then
            'Check if what is in textbox, is a number.
            tsbMakeCall.Enabled = LyncInterface1.State = Microsoft.Lync.Model.ClientState.SignedIn And txtSearch.Text.Length > 2 And IsNumeric(txtSearch.Text)
            lblHelpMakeCall.Visible = tsbMakeCall.Enabled
            tsbMakeCallVoiceMail.Enabled = False
            ' With no match, transfer stays possible during a connected or held call, because
            ' TransferCall sends the call to the typed text when nothing is selected.
            tsbTransfer.Enabled = LyncInterface1.CurrentModality = Lync201X.Modalities.Connected Or LyncInterface1.CurrentModality = Lync201X.Modalities.OnHold
            lblHelpTransfer.Visible = tsbTransfer.Enabled
            tsbTransferToVoicemail.Enabled = False
        ElseIf Count > 1 Then
            'If many, disable the call buttons
            tsbMakeCall.Enabled = False
            tsbMakeCallVoiceMail.Enabled = False
            lblHelpMakeCall.Visible = False
            tsbTransfer.Enabled = False
            lblHelpTransfer.Visible = False
        End If
        If Count = 1 Then
            If LastCount <> 1 Then
                If CtlDirectory1.SelectedItem IsNot Nothing Then
                    'If one, show the one

                    'update the callbuttons
                    tsbMakeCall.Enabled = LyncInterface1.State = Microsoft.Lync.Model.ClientState.SignedIn
                    lblHelpMakeCall.Visible = tsbMakeCall.Enabled
                    ' A voicemail call needs only a signed-in client; transfer to voicemail also
                    ' needs exactly one call.
                    tsbMakeCallVoiceMail.Enabled = LyncInterface1.State = Microsoft.Lync.Model.ClientState.SignedIn
                    tsbTransfer.Enabled = LyncInterface1.CurrentModality = Lync201X.Modalities.Connected Or LyncInterface1.CurrentModality = Lync201X.Modalities.OnHold
                    lblHelpTransfer.Visible = tsbTransfer.Enabled
                    tsbTransferToVoicemail.Enabled = (LyncInterface1.CurrentModality = Lync201X.Modalities.Connected Or LyncInterface1.CurrentModality = Lync201X.Modalities.OnHold) And LyncInterface1.Calls.Count = 1

                    ' Try to update Department dialog
                    Dim curdep As String = CtlDirectory1.SelectedItem.Department
                    ' An entry with an empty department leaves the department view untouched.
                    If Not curdep = "" Then
                        ' Layout is suspended while rows are added in bulk and resumed once at the
                        ' end.
                        CtlDepartmentView1.SuspendLayout()
                        CtlDepartmentView1.Clear()
                        ' The whole loaded directory is scanned, not just the search results, so
                        ' every colleague in that department is listed.
                        For Each adItem As ctlDirectory.DirectoryItem In CtlDirectory1.Directory
                            If adItem.Department = curdep Then
                                CtlDepartmentView1.AddItem(adItem.URI, adItem.FullName, adItem.Availability, adItem.Activity)
                            End If
                        Next
                        CtlDepartmentView1.ResumeLayout()
                    End If

                End If
            End If
        Else
            ' Any count other than 1 empties the department view.
            CtlDepartmentView1.Clear()
        End If
        LastCount = Count
    End Sub

    Private Sub AnswerCall()
        LyncInterface1.AnswerCall()
    End Sub


    Private Sub tsbAnswer_Click(sender As System.Object, e As System.EventArgs) Handles tsbAnswer.Click
        AnswerCall()
    End Sub

    Private Sub HoldCall()
        LyncInterface1.HoldCall()
    End Sub

    Private Sub tsbHold_Click(sender As System.Object, e As System.EventArgs) Handles tsbHold.Click
        HoldCall()
    End Sub

    Private Sub HangUpCall()
        LyncInterface1.HangUp()
    End Sub

    Private Sub tsbHangUp_Click(sender As System.Object, e As System.EventArgs) Handles tsbHangUp.Click
        HangUpCall()
    End Sub



    ''' <summary>
    ''' Passes True as the second MakeCall argument, the same slot the Enter handler fills from
    ''' Shift.
    ''' </summary>
    Private Sub MakeCall2VoiceMail()
        LogMessage("Make Call to Voicemail", 10)
        If CtlDirectory1.SelectedItem IsNot Nothing Then
            LyncInterface1.MakeCall(CtlDirectory1.SelectedItem.URI, True)
        End If
    End Sub

    ''' <summary>
    ''' The selected entry's URI comes first; with nothing selected the typed text is dialed, which
    ''' FoundItems only allows for numeric text of three or more characters.
    ''' </summary>
    Private Sub MakeCall()
        LogMessage("MakeCall", 10)
        If CtlDirectory1.SelectedItem IsNot Nothing Then
            LyncInterface1.MakeCall(CtlDirectory1.SelectedItem.URI)
        Else
            LyncInterface1.MakeCall(txtSearch.Text)
        End If
    End Sub

    Private Sub tsbMakeCall_Click(sender As System.Object, e As System.EventArgs) Handles tsbMakeCall.Click
        MakeCall()
    End Sub

    Private Sub TransferCall2Voicemail()
        ' The ?. operator keeps the log line working with no selection, writing only the prefix.
        LogMessage("TransferCall to Voicemail:" & CtlDirectory1.SelectedItem?.URI, 10)
        If CtlDirectory1.SelectedItem IsNot Nothing Then
            LyncInterface1.TransferCall(CtlDirectory1.SelectedItem.URI, True)
        End If
    End Sub

    ''' <summary>
    ''' With no selection, the call goes to the typed text and the Voicemail flag has no effect.
    ''' </summary>
    Private Sub TransferCall(Optional Voicemail As Boolean = False)
        LogMessage("TransferCall", 10)
        If CtlDirectory1.SelectedItem IsNot Nothing Then
            If Voicemail Then
                TransferCall2Voicemail()
            Else
                LyncInterface1.TransferCall(CtlDirectory1.SelectedItem.URI)
            End If
        Else
            LyncInterface1.TransferCall(txtSearch.Text)
        End If
    End Sub

    Private Sub tsbTransfer_Click(sender As System.Object, e As System.EventArgs) Handles tsbTransfer.Click
        TransferCall()
    End Sub


    ''' <summary>
    ''' Appends one timestamped line per call when Level is at most Registry.LogLevel. With
    ''' Registry.LogLevel at 4, level 1 startup entries are written and level 10 key entries are
    ''' skipped. Write failures are swallowed, so logging never throws into its callers.
    ''' </summary>
    Public Sub LogMessage(ByVal Message As String, Optional ByVal Level As Long = 1)
        Try
            If Level <= Registry.LogLevel Then
                My.Computer.FileSystem.WriteAllText(LogPath & "\TVOME.log", Format(Now, "yyyy-MM-dd HH:mm:ss:ffff") & " " & Message & ControlChars.NewLine, True)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub pbHelpCollapse_Click(sender As System.Object, e As System.EventArgs) Handles pbHelpCollapse.Click
        ' This panel and PictureBox1 swap visibility; PictureBox1_Click reverses it.
        PanelHelp.Visible = False
        PictureBox1.Visible = True
    End Sub

    Private Sub LyncInterface1_NewCall(NewCall As LyncIntegration.CallItem, FirstCall As Boolean) Handles LyncInterface1.NewCall
        ' Raised off the UI thread, the event does nothing. On the UI thread only the first call
        ' acts: it can restore and activate the window and clear the search text, and it always
        ' returns focus to the search box.
        If Me.InvokeRequired Then

        ElseIf FirstCall = True Then
            If Registry.PopUpOnNewCall Then
                If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
                ' Activates by the main form's current title, which carries the demo suffix in
                ' demo mode.
                AppActivate(My.Application.ApplicationContext.MainForm.Text)
            End If
            If Registry.ClearSearchTextOnNewCall Then
                txtSearch.Text = ""
            End If
            txtSearch.Focus()
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        PanelHelp.Visible = True
        PictureBox1.Visible = False
    End Sub

    Private Sub CtlDirectory1_MakeCall(Item As ctlDirectory.DirectoryItem) Handles CtlDirectory1.MakeCall
        Try
            ' Any exception from the call is swallowed.
            LyncInterface1.MakeCall(Item.URI)
        Catch
        End Try
    End Sub


    Private Sub CtlDepartmentView1_ItemSelected(Sender As ctlDepartmentViewItem) Handles CtlDepartmentView1.ItemSelected
        ' find in this list to select it
        CtlDirectory1.SelectItem(Sender.URI)
    End Sub

    Private Sub tsbTransferToVoicemail_Click(sender As System.Object, e As System.EventArgs) Handles tsbTransferToVoicemail.Click
        TransferCall(True)
    End Sub

    ''' <summary>
    ''' Replaces the $$ANI$$ and $$TIME$$ placeholders; Now becomes text in the current culture's
    ''' format. With ANI 1234, "Call from $$ANI$$" becomes "Call from 1234".
    ''' </summary>
    Public Function FormatMessage(Message As String, Optional ANI As String = "") As String
        Message = Message.Replace("$$ANI$$", ANI)
        Message = Message.Replace("$$TIME$$", Now)
        Return Message
    End Function

    ''' <summary>
    ''' Builds a mailto link and launches it through the command registered for mailto. On Error
    ''' Resume Next means any failure, such as no handler being registered, ends silently. The
    ''' subject uses '?' and the body '&amp;' after it, or '?' when there is no subject: subject Hi
    ''' and body Text give the address followed by ?Subject=Hi&amp;Body=Text.
    ''' </summary>
    Public Sub MailTo(EMail As String, Optional Subject As String = "", Optional body As String = "", Optional ANI As String = "")
        'export a mail-link

        On Error Resume Next
        Dim mRegKey As Microsoft.Win32.RegistryKey
        Dim sTmp, MailLink As String
        Dim bFirstOperator As Boolean = True

        MailLink = EMail

        body = FormatMessage(body, ANI)
        Subject = FormatMessage(Subject, ANI)
        If Not Subject = "" Then
            bFirstOperator = False
            MailLink = MailLink & "?Subject=" & Subject
        End If
        If Not body = "" Then
            If bFirstOperator Then
                MailLink = MailLink & "?Body="
            Else
                MailLink = MailLink & "&Body="
            End If
            MailLink = MailLink & body
        End If

        ' Opened read-only; when the key is missing nothing is launched.
        mRegKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("mailto\shell\open\Command", False)

        If Not mRegKey Is Nothing Then
            sTmp = mRegKey.GetValue("")
            ' Double quotes are removed from the link before it replaces %1 in the registered
            ' command line.
            sTmp = sTmp.Replace("%1", "mailto:" & MailLink.Replace("""", ""))
            Shell(sTmp, AppWinStyle.NormalFocus)
        End If
    End Sub


    Private Sub tsbMakeCallVoiceMail_Click(sender As System.Object, e As System.EventArgs) Handles tsbMakeCallVoiceMail.Click
        MakeCall2VoiceMail()
    End Sub

    ''' <summary>
    ''' Enabled only by Load in demo mode. Each check disables the timer, clears AskShutDown so
    ''' FormClosing does not ask, and closes the form. The checks are: the clock moved back since
    ''' the last tick, the clock is before the start time, or the demo expiry has passed.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        'Check if time is going backwards, then stop running the software.
        If lastTime > Now Then
            Timer1.Enabled = False
            MsgBox("Hey. You discovered time traveling. Good Job. However, I do not support that. Bye:)", , "Ups!")
            AskShutDown = False
            Me.Close()
        End If

        'Check that time is not so in the future that the system decides to go home. 
        If startTime > Now Then
            Timer1.Enabled = False
            AskShutDown = False
            MsgBox("Hey. You discovered time traveling. Good Job. However, I do not support that. Bye:)", , "Ups!")
            Me.Close()
        End If

        'Check if we need to shut down.
        If Now > Lic.ExpireAt Then
            Timer1.Enabled = False
            AskShutDown = False
            MsgBox("Demo time has expired.")
            Me.Close()
        End If

        ' Stored after the checks so that the next tick compares against this tick's time.
        lastTime = Now


    End Sub

    Private Sub CtlDirectory1_RequestMakeCall(Destination As String) Handles CtlDirectory1.RequestMakeCall
        ' Call requests raised by the directory go straight to Lync with the destination
        ' unchanged.
        LyncInterface1.MakeCall(Destination)
    End Sub

    Private Sub CtlDirectory1_RequestSendMail(Destination As String) Handles CtlDirectory1.RequestSendMail
        ' Mail requests from the directory use MailTo with an empty subject and body.
        MailTo(Destination)
    End Sub

End Class
