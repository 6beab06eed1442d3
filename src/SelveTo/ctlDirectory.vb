' A WinForms user control that shows directory entries as item controls in a scrolling panel,
' filters them with a comma-separated search pattern and shows a detail view for the chosen entry.
' LoadDirectory builds one item control per DirectoryItem, storing a phonetic form of each name
' made by the nested Phonetics rules, which the constructor loads from a file. Search then
' re-evaluates the entries and refills the panel with the matches, up to MAXResults. Search
' options come from clsConfig, which Initilize points at the registry keys. An optional background
' thread reads each shown person's calendar from Exchange Web Services and passes the appointments
' to the item controls through Invoke, until CalendarUpdateEnd or disposal stops it.
Imports System.Resources
Imports System.ComponentModel
Imports System.Globalization
Imports Microsoft.Win32
Imports System.Collections.Generic
Imports System.IO
Imports Microsoft.Exchange.WebServices.Data
Imports System.Threading

Public Class ctlDirectory

    ''' <summary>
    ''' Holds the list given to LoadDirectory; Search, SearchClear and SelectItem(URI) iterate it,
    ''' so they expect LoadDirectory to have run.
    ''' </summary>
    Private _Directory As List(Of DirectoryItem)
    ''' <summary>
    ''' Settings source for default-entry display, department and title search modes, name column
    ''' width and phonetic level; Initilize sets its keys.
    ''' </summary>
    Private _Registry As New clsConfig
    ''' <summary>
    ''' Raised with the number of items shown after a load, search, clear or selection; a selection
    ''' always reports 1.
    ''' </summary>
    Public Event FoundItems(ByVal Count As Integer)
    Public Event MakeCall(ByVal Item As DirectoryItem)

    Public Event RequestMakeCall(ByVal Destination As String)
    Public Event RequestSendMail(ByVal Destination As String)
    ''' <summary>
    ''' True until Initilize runs, so splitter moves made by the header during start-up do not
    ''' overwrite the stored column width.
    ''' </summary>
    Private _Starting As Boolean = True
    Private _SelectedItem As DirectoryItem
    Public ReadOnly Property SelectedItem() As DirectoryItem

        Get
            Return _SelectedItem
        End Get
    End Property
    ''' <summary>
    ''' Windows message that turns painting of a window off or on, used around bulk changes to the
    ''' panel.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB
    Public ReadOnly Property SearchFieldPosition() As Boolean
        Get
            Return _Registry.SearchFieldPosition

        End Get
    End Property
    ''' <summary>
    ''' Only Top is compared with the panel height, so an item scrolled above the panel (negative
    ''' Top) still counts as visible.
    ''' </summary>
    Public Function IsVisible(ByVal Item As ctlDirectoryItem) As Boolean
        If Item.Visible = False Then Return False
        If Item.Top > PanelItems.Height Then Return False
        Return True

    End Function
    Public ReadOnly Property DetailWindow() As ctlDirectoryItemDetail
        Get
            Return CtlDirectoryItemDetail1
        End Get
    End Property
    ''' <summary>
    ''' Lets another control forward its wheel events to the item panel; a positive Delta (wheel up)
    ''' lowers the scroll value and moves the list up.
    ''' </summary>
    Public Sub PostMouseWheel(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            PanelItems.VerticalScroll.Value = PanelItems.VerticalScroll.Value - e.Delta
        Catch ex As Exception
            ' Setting a value outside the scroll range throws; the Catch then clamps, e.g. value
            ' 40 with Delta 120 asks for -80 and gets Minimum instead, while a negative Delta gets
            ' Maximum.
            If PanelItems.VerticalScroll.Value > PanelItems.VerticalScroll.Value - e.Delta Then PanelItems.VerticalScroll.Value = PanelItems.VerticalScroll.Minimum
            If PanelItems.VerticalScroll.Value < PanelItems.VerticalScroll.Value - e.Delta Then PanelItems.VerticalScroll.Value = PanelItems.VerticalScroll.Maximum
        End Try
    End Sub

    Private _newDirectory As Boolean = True


    Private _EnableCalendar As Boolean = False
    Private _useImpersonation As Boolean = False
    Private _CalendarURL As String = ""
    Private _CalendarVersion As Integer = 1
    Private _CalendarUser As String = ""
    Private _CalendarPassword As String = ""
    Private _CalendarDomain As String = ""
    ''' <summary>
    ''' Minutes between calendar passes; the thread waits 60 times this many one-second sleeps.
    ''' </summary>
    Private _CalendarUpdateInterval As Integer = 15

    Private _CalendarUpdateThread As Threading.Thread = Nothing


    ''' <summary>
    ''' The constructor installs this on the shared ServicePointManager, so it is used for other
    ''' HTTPS requests in the process too; it accepts a server certificate only when no policy error
    ''' was reported.
    ''' </summary>
    Private Function remoteCertValidator(ByVal Sender As Object, ByVal Cert As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal [error] As System.Net.Security.SslPolicyErrors) As Boolean
        Return [error] = System.Net.Security.SslPolicyErrors.None
    End Function


    ''' <summary>
    ''' Each pass builds an EWS service, completes the URL, then reads every item control in the
    ''' panel and fills it with that mailbox's appointments before waiting the update interval. A
    ''' failure while building the service or listing the items ends the loop for good, while a
    ''' failure for one mailbox only marks that item as failed.
    ''' </summary>
    Private Sub UpdateCalendarThread()

        While _EnableCalendar
            Dim Service As ExchangeService = New ExchangeService(ExchangeVersion.Exchange2007_SP1)

            Dim li As ctlDirectoryItem = Nothing
            Try
                If _CalendarDomain <> "" Then
                    Service.Credentials = New WebCredentials(_CalendarUser, _CalendarPassword, _CalendarDomain)
                Else
                    Service.Credentials = New WebCredentials(_CalendarUser, _CalendarPassword)
                End If

                _CalendarURL = _CalendarURL.ToUpper
                If Not _CalendarURL.EndsWith(".ASMX") Then _CalendarURL = _CalendarURL + "/EWS/EXCHANGE.ASMX"
                If Not (_CalendarURL.StartsWith("HTTP://") Or (_CalendarURL.StartsWith("HTTPS://"))) Then _CalendarURL = "HTTPS://" + _CalendarURL

                ' A string that Uri cannot parse is caught below and ends the thread.
                Service.Url = New Uri(_CalendarURL)
            Catch ex As Exception

                Exit While
            End Try

            Try
                ' The items are listed, their appointments added and their view redrawn on the UI
                ' thread, so a search that refills the panel meanwhile does not break this loop,
                ' and a redraw never meets a list of appointments that changes under it.
                For Each li In CType(Me.Invoke(New Func(Of ctlDirectoryItem())(Function() PanelItems.Controls.Cast(Of ctlDirectoryItem).ToArray())), ctlDirectoryItem())
                    Try
                        ' Each item gets PrepareForUpdate first, then FinalizingUpdate(True) after
                        ' all its appointments or FinalizingUpdate(False) when anything for that
                        ' mailbox throws.
                        li.PrepareForUpdate()
                        ' Reset to the current hour on every pass; Invoke is used because it
                        ' changes a control.
                        Me.Invoke(New MethodInvoker(Sub() li.HourOffset = Now.Hour))

                        If _useImpersonation Then
                            ' Cleared and set again per item so each request runs as that item's
                            ' mailbox owner.
                            Service.ImpersonatedUserId = Nothing
                            Service.ImpersonatedUserId = New ImpersonatedUserId(ConnectingIdType.SmtpAddress, li.EMail)
                        End If

                        ' The mailbox is the item's EMail, upper-cased with any "SIP:" prefix
                        ' removed, e.g. sip:someone becomes SOMEONE.
                        Dim calendarFolder As FolderId = New FolderId(WellKnownFolderName.Calendar, New Mailbox(li.EMail.ToUpper.Replace("SIP:", "")))

                        ' Runs from midnight today to 23:59:59 seven days later, so eight calendar
                        ' days are covered.
                        Dim cv As CalendarView = New CalendarView(New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0), New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59).AddDays(7))

                        ' With a CalendarView, EWS returns the single occurrences of recurring
                        ' meetings inside the window.
                        Dim findResults As FindItemsResults(Of Appointment) = Service.FindAppointments(calendarFolder, cv)

                        For Each appointmentItem As Appointment In findResults.Items
                            Dim CalAppointment As New ctlDirectoryCalendarItem.DirectoryAppointment
                            CalAppointment.UniqueID = appointmentItem.Id.UniqueId
                            CalAppointment.StartAt = appointmentItem.Start
                            CalAppointment.EndAt = appointmentItem.End
                            ' A missing subject becomes an empty string.
                            CalAppointment.Subject = IIf(appointmentItem.Subject Is Nothing, "", appointmentItem.Subject)
                            ' If the free/busy status cannot be read, the appointment is treated
                            ' as Busy.
                            Try
                                CalAppointment.State = appointmentItem.LegacyFreeBusyStatus
                            Catch ex As Exception
                                CalAppointment.State = LegacyFreeBusyStatus.Busy
                            End Try
                            CalAppointment.Privacy = appointmentItem.Sensitivity
                            CalAppointment.AllDayEvent = appointmentItem.IsAllDayEvent
                            ' Invoke waits for the UI thread, so each appointment is added before
                            ' the next one is read.
                            Me.Invoke(New MethodInvoker(Sub() li.AddAppointment(CalAppointment)))
                        Next
                        Me.Invoke(New MethodInvoker(Sub() li.FinalizingUpdate(True)))
                    Catch ex As Exception
                        Me.Invoke(New MethodInvoker(Sub() li.FinalizingUpdate(False)))
                    End Try
                Next


            Catch ex As Exception
                Exit While
            End Try
            Service = Nothing
            Dim cnt As Integer = 0
            ' Sleeping in one-second steps lets a cleared _EnableCalendar be noticed within about
            ' a second; an interval of 15 gives 900 steps.
            For cnt = 1 To 60 * _CalendarUpdateInterval
                Threading.Thread.Sleep(1000)
                ' This call runs on the calendar thread itself, so CalendarUpdateEnd aborts the
                ' thread it is running on when the field still refers to it.
                If Not _EnableCalendar Then CalendarUpdateEnd()
            Next


            End While
    End Sub

    ''' <summary>
    ''' Stores the connection settings read by UpdateCalendarThread and starts that loop on a new
    ''' thread; any error while starting is swallowed.
    ''' </summary>
    Public Sub CalendarUpdateStart(ByVal Url As String, ByVal User As String, Password As String, Optional Domain As String = "", Optional useImpersonation As Boolean = False)
        Try
            _EnableCalendar = True
            _CalendarDomain = Domain
            _CalendarPassword = Password
            _CalendarURL = Url
            _CalendarUser = User
            _useImpersonation = useImpersonation
            _CalendarUpdateThread = New Threading.Thread(AddressOf UpdateCalendarThread)
            _CalendarUpdateThread.Start()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stops the calendar thread with Thread.Abort and clears the flag; it does nothing if no
    ''' thread is recorded. DirectoryClear and disposal call it.
    ''' </summary>
    Public Sub CalendarUpdateEnd()
        Try
            If _CalendarUpdateThread Is Nothing Then Exit Sub
            _CalendarUpdateThread.Abort()
            _CalendarUpdateThread = Nothing
            _EnableCalendar = False
        Catch ex As Exception

        End Try
    End Sub
    Private Declare Auto Function SendMessage Lib "user32.dll" ( _
        ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, _
        ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' wParam 0 turns painting of the panel off; it must be paired with ResumeLayoutProperly or the
    ''' panel stays unpainted.
    ''' </summary>
    Private Sub SuspendLayoutProperly()
        Dim wParam As New IntPtr(0)
        SendMessage(PanelItems.Handle, WM_SETREDRAW, wParam, IntPtr.Zero)
    End Sub
    Private Sub ResumeLayoutProperly(Optional ByVal Refresh = True)
        ' A non-zero wParam turns painting back on; the optional Refresh then redraws the changes
        ' made while it was off.
        Dim wParam As New IntPtr(-1)
        SendMessage(PanelItems.Handle, WM_SETREDRAW, wParam, IntPtr.Zero)
        If Refresh Then PanelItems.Refresh()
    End Sub

    Private _ShowNoteAsUnderline As Boolean = False
    ''' <summary>
    ''' The setter pushes the value to every item already in the panel; AddEntry gives it to items
    ''' created later.
    ''' </summary>
    Public Property ShowNoteAsUnderline() As Boolean
        Get
            Return _ShowNoteAsUnderline
        End Get
        Set(ByVal Value As Boolean)
            _ShowNoteAsUnderline = Value
            Dim li As ctlDirectoryItem
            For Each li In PanelItems.Controls
                li.ShowNoteAsUnderLine = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Passes through to the phonetic rules; rules whose Category is above this level are skipped.
    ''' </summary>
    Public Property PhoneticsLevel() As Integer
        Get
            Return _Phonetics.PhoneticsLevel
        End Get
        Set(ByVal value As Integer)
            _Phonetics.PhoneticsLevel = value
        End Set
    End Property

    ''' <summary>
    ''' The phonetics path is relative, so it is resolved against the current working directory; if
    ''' the file cannot be read, names are only upper-cased.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf remoteCertValidator)
        _Phonetics.Load(_FileName)
    End Sub

    ''' <summary>
    ''' Rewrites text with ordered substitution rules so names with similar spellings map to the
    ''' same form; only rules whose Category is at or below PhoneticsLevel are applied.
    ''' </summary>
    Public Class Phonetics
        Private _PhoneticsLevel As Integer = 3
        Public Property PhoneticsLevel() As Integer
            Get
                Return _PhoneticsLevel
            End Get
            Set(ByVal value As Integer)
                _PhoneticsLevel = value
            End Set
        End Property
        Public Class PhoneticEntry
            Public Pattern As String = ""
            Public Result As String = ""
            Public Category As Integer = 1

            ''' <summary>
            ''' Parses a "pattern,result,category" line with both strings upper-cased, e.g. PH,F,2
            ''' replaces PH with F at level 2 or higher; missing fields or a non-numeric category
            ''' throw, and Load skips that line.
            ''' </summary>
            Public Sub New(ByVal S As String)
                Dim Values() As String = S.Split(",")
                Pattern = Values(0).ToUpper
                Result = Values(1).ToUpper
                Category = Values(2)
            End Sub
            Public Sub New()

            End Sub
            ''' <summary>
            ''' Replaces every occurrence, matching case; callers upper-case the text first. An
            ''' empty Pattern makes Replace throw, so the text comes back unchanged.
            ''' </summary>
            Public Function Convert(ByVal S As String) As String
                Try
                    Return S.Replace(Pattern, Result)
                Catch ex As Exception
                    Return S
                End Try
            End Function

        End Class
        Private rules As New List(Of PhoneticEntry)
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Reads the file line by line with the VB file functions and appends each valid rule in
        ''' file order, which is the order they are applied; an error opening or reading ends
        ''' loading silently with the rules read so far.
        ''' </summary>
        Public Sub Load(ByVal FileName As String)
            Try
                Dim fn As Integer = FreeFile()
                Dim S As String = ""
                FileOpen(fn, FileName, OpenMode.Input, OpenAccess.Read)
                While Not EOF(fn)
                    S = LineInput(fn)
                    Try
                        Dim AddToList As New PhoneticEntry(S)
                        rules.Add(AddToList)
                    Catch ex As Exception
                        'Just ignore errors
                    End Try

                End While
                FileClose(fn)
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Rules run in order, each on the output of the previous one, e.g. with PH→F and F→V both
        ''' enabled, PHIL becomes FIL and then VIL.
        ''' </summary>
        Public Function GetPhoneticValue(ByVal S As String) As String
            Try
                S = S.ToUpper
                Dim q As PhoneticEntry
                For Each q In rules
                    If q.Category <= _PhoneticsLevel Then S = q.Convert(S)
                Next
                Return S.ToUpper
            Catch ex As Exception
                Return S.ToUpper
            End Try
        End Function

    End Class
    Private _FileName As String = ".\Phonetics\Default.pho"


    Private _Phonetics As New Phonetics

    ''' <summary>
    ''' One directory entry; Control is the item control built for it by AddEntry, and Found keeps
    ''' the result of its last Evaluate.
    ''' </summary>
    Public Class DirectoryItem
        Implements IComparable
        Public FullName As String
        Public Company As String
        Public Title As String
        Public Department As String
        Public PersonalNote As String
        Public Activity As String
        Public Availability As Integer
        Public URI As String
        Public EMail As String
        Private _PhoneticName As String = ""
        Public photo As System.Drawing.Bitmap = Nothing
        Public Office As String = ""
        Public OOF As String = ""
        Public LocationName As String = ""
        Public LyncModality As Integer = 0
        Public Mobile As String = ""
        Public WorkPhone As String = ""
        Public Homephone As String = ""

        Private _Found As Boolean = False
        Public Control As ctlDirectoryItem
        Public LyncContact As Object = Nothing
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Orders entries by FullName ignoring case; the argument is used late-bound.
        ''' </summary>
        Public Function CompareTo(ByVal Item As Object) As Integer Implements IComparable.CompareTo
            Return String.Compare(FullName, Item.FullName, True)
        End Function

        Public Property Found() As Boolean
            Get
                Return _Found
            End Get
            Set(ByVal Value As Boolean)
                _Found = Value
            End Set
        End Property

        ''' <summary>
        ''' The pattern is split on commas and every term must match. A term matches if the phonetic
        ''' name contains its phonetic form, or if the department or title matches it under mode 1
        ''' (starts with) or 2 (contains). Name matches must follow in order: "JO,SM" against JOHN
        ''' SMITH finds JO at 1, then searches from 2 and finds SM at 6.
        ''' </summary>
        Public Function Evaluate(ByVal Values As String, Optional ByVal Force As Boolean = False, Optional ByVal SearchName As Integer = 1, Optional ByVal SearchDepartment As Integer = 2, Optional ByVal searchTitle As Integer = 2, Optional ByVal Phonetic As Phonetics = Nothing) As Boolean
            _Found = True
            ' An empty pattern matches every entry.
            If Values = "" Then Return _Found

            If Not _Found And Not Force Then Return _Found
            Dim Searchvalues() As String = Values.Split(",")
            Dim Searchvalue As String = ""
            Dim pos As Integer = 0
            Dim CurPosition = 1
            Dim EvaluationResult As Boolean = False

            For Each Searchvalue In Searchvalues
                If Searchvalue <> "" Then
                    EvaluationResult = False

                    If Phonetic Is Nothing Then
                        pos = InStr(CurPosition, PhoneticName, Searchvalue, CompareMethod.Text)
                    Else
                        ' The term is converted by the same rules as the stored name, so both
                        ' sides are compared in phonetic form.
                        pos = InStr(CurPosition, PhoneticName, Phonetic.GetPhoneticValue(Searchvalue), CompareMethod.Text)
                    End If

                    ' InStr gives 0 when the term is absent; any other position counts as True.
                    If pos Then
                        EvaluationResult = True
                        ' Only a name hit moves the start point, so a term matched only by
                        ' department or title leaves it unchanged.
                        CurPosition = pos + 1
                    End If
                    If Department <> "" Then
                        Select Case SearchDepartment
                            Case 1 'Begin with
                                EvaluationResult = EvaluationResult Or Department.StartsWith(Searchvalue, StringComparison.CurrentCultureIgnoreCase)
                            Case 2 'Contains
                                EvaluationResult = EvaluationResult Or Department.ToUpper.Contains(Searchvalue.ToUpper)
                            Case Else  'No search on department

                        End Select

                    End If
                    If Title <> "" Then
                        Select Case searchTitle
                            Case 1 'Begin with
                                EvaluationResult = EvaluationResult Or Title.StartsWith(Searchvalue, StringComparison.CurrentCultureIgnoreCase)
                            Case 2 'Contains
                                EvaluationResult = EvaluationResult Or Title.ToUpper.Contains(Searchvalue.ToUpper)
                            Case Else  'No search on Title

                        End Select

                    End If
                End If

                ' One term that matches nothing makes the whole result False.
                _Found = _Found And EvaluationResult
            Next Searchvalue

            Return _Found


        End Function
        Public Property PhoneticName() As String
            Get
                Return _PhoneticName
            End Get
            Set(ByVal Value As String)
                ' Stored upper-cased; LoadDirectory fills it with the phonetic form of FullName.
                _PhoneticName = Value.ToUpper
            End Set
        End Property
    End Class
    Public ReadOnly Property Directory() As List(Of DirectoryItem)
        Get
            Return _Directory
        End Get
    End Property
    ''' <summary>
    ''' Widths of 100 or less are ignored. Items get the width minus the panel's left padding and 2,
    ''' e.g. Left 250 with padding 5 gives 243; the detail item gets Left minus 2.
    ''' </summary>
    Private Sub SetSplitterLocation(ByVal Left As Integer)

        If Left > 100 Then
            Dim filler As ctlDirectoryItem
            For Each filler In PanelItems.Controls
                filler.PanelInfo.Width = Left - PanelItems.Padding.Left - 2
            Next
            CtlDirectoryItemDetail1.CtlDirectoryItem1.PanelInfo.Width = Left - 2
        End If
    End Sub
    ''' <summary>
    ''' Points the settings at the registry keys, ends the start-up state and applies the stored
    ''' phonetic level; settings read before this call are not taken from these keys.
    ''' </summary>
    Public Sub Initilize(ByVal RegKey As RegistryKey, ByVal RegUserKey As RegistryKey, ByVal IsReadOnly As Boolean)
        _Registry._RegKey = RegKey
        _Registry._RegUserKey = RegUserKey
        _Registry._isReadOnly = IsReadOnly
        _Starting = False

        _Phonetics.PhoneticsLevel = _Registry.PhoneticSearchLevel

    End Sub
    Private helpTextNoEntriesFound As String = "No entries found"
    Private helpTextEnterTextToSearch As String = "Enter text to search"
    Private HelpTextNoEntriesInDirectory As String = "No entries in Directory"
    Private HelpTextLoadingDirectory As String = "Loading Directory"


    ''' <summary>
    ''' The count is checked after the entry is built, so at most DirSize controls are made and at
    ''' least one even when DirSize is 0; later entries get no phonetic name and no control.
    ''' </summary>
    Public Sub LoadDirectory(ByVal Directory As List(Of DirectoryItem), ByVal DirSize As Integer)
        Dim cnt As Integer = 0
        _Directory = Directory
        For Each li In _Directory
            cnt += 1
            li.PhoneticName = _Phonetics.GetPhoneticValue(li.FullName)
            li.Control = AddEntry(li)
            If cnt >= DirSize Then Exit For
        Next li

        ' The header is shown only for a non-empty directory; otherwise the help message stays as
        ' it was.
        If Not (_Directory Is Nothing OrElse _Directory.Count = 0) Then
            lblHelpMessage.Visible = False
            CtlDirectoryHeader1.Visible = True
        End If
        RaiseEvent FoundItems(PanelItems.Controls.Count)
    End Sub
    ''' <summary>
    ''' Result cap; Search stops at exactly this many matches, while AddEntry and SearchClear
    ''' compare the panel count with it before adding.
    ''' </summary>
    Public _MAXResult As Integer = 25
    Public Property MAXResults() As Integer
        Get
            Return _MAXResult
        End Get
        Set(ByVal value As Integer)
            _MAXResult = value
        End Set
    End Property
    ''' <summary>
    ''' Sender is used late-bound and must expose an item property; any failure is ignored.
    ''' </summary>
    Public Sub ItemDoubleClickHandler(ByVal Sender As Object)
        Try
            Dim Item As DirectoryItem = Sender.item
            RaiseEvent MakeCall(Item)
        Catch ex As Exception

        End Try
    End Sub


    Public Sub ItemClickHandler(ByVal Sender As Object)
        Try
            Dim Item As DirectoryItem = Sender.item
            SelectItem(Item)
        Catch ex As Exception

        End Try

    End Sub
    Public ReadOnly Property Count() As Integer
        Get
            Return PanelItems.Controls.Count
        End Get
    End Property
    Public ReadOnly Property Items() As System.Windows.Forms.Control.ControlCollection
        Get
            Return PanelItems.Controls
        End Get
    End Property
    ''' <summary>
    ''' Updates only the first panel item with this URI, plus the detail view if it shows the same
    ''' URI; entries not in the panel are not touched.
    ''' </summary>
    Public Sub UpdateItemState(ByVal uri As String, ByVal Availability As Integer, ByVal Activity As String)
        For Each itm As ctlDirectoryItem In PanelItems.Controls
            If itm.URI = uri Then
                itm.UpdateStateLync(Availability, Activity)
                Exit For
            End If
        Next

        If CtlDirectoryItemDetail1.URI = uri Then
            CtlDirectoryItemDetail1.UpdateStateLync(Availability, Activity)
        End If
    End Sub
    Private _lastPattern As String = ""
    ''' <summary>
    ''' Linear search by URI; if no entry matches, nothing happens.
    ''' </summary>
    Public Sub SelectItem(ByVal URI As String)
        Dim Item As DirectoryItem = Nothing
        For Each Item In _Directory
            If Item.URI = URI Then
                SelectItem(Item)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills the detail view and brings it in front of the list.
    ''' </summary>
    Public Sub SelectItem(ByVal Item As DirectoryItem)
        _SelectedItem = Item

        CtlDirectoryItemDetail1.SetData(Item)
        CtlDirectoryItemDetail1.Visible = True
        CtlDirectoryItemDetail1.ResumeLayout(True)
        CtlDirectoryItemDetail1.BringToFront()

        RaiseEvent FoundItems(1)
    End Sub
    ''' <summary>
    ''' With default entries enabled, the panel is refilled from the whole directory and a single
    ''' result is selected; otherwise it stays empty and asks for search text.
    ''' </summary>
    Public Function SearchClear() As Integer
        'Return All Entries
        CtlDirectoryItemDetail1.Visible = False
        PanelItems.Visible = False
        PanelItems.Controls.Clear()
        If _Registry.DirectoryShowDefaultEntries Then
            Dim li As DirectoryItem
            For Each li In _Directory
                ' Every entry is marked found, including those past the cap that get no place in
                ' the panel.
                li.Found = True
                If PanelItems.Controls.Count <= _MAXResult Then
                    PanelItems.Controls.Add(li.Control)
                    li.Control.BringToFront()
                    li.Control.Visible = True
                End If
            Next
            PanelItems.Visible = True
            If PanelItems.Controls.Count = 1 Then
                SelectItem(CType(PanelItems.Controls(0), ctlDirectoryItem).Item)
            End If
            RaiseEvent FoundItems(PanelItems.Controls.Count)

            Return PanelItems.Controls.Count
        Else
            lblHelpMessage.Text = helpTextEnterTextToSearch
            lblHelpMessage.Visible = True
            RaiseEvent FoundItems(0)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Stops the calendar thread and empties the panel with painting off; the list in _Directory
    ''' itself is kept.
    ''' </summary>
    Public Sub DirectoryClear()
        'Empty collection
        SuspendLayoutProperly()

        CalendarUpdateEnd()
        CtlDirectoryHeader1.Visible = False
        PanelItems.Visible = False

        PanelItems.Controls.Clear()
        lblHelpMessage.Visible = True
        lblHelpMessage.Text = HelpTextNoEntriesInDirectory
        PanelItems.Visible = True
        ResumeLayoutProperly()

        RaiseEvent FoundItems(PanelItems.Controls.Count)
    End Sub
    ''' <summary>
    ''' Builds the item control for an entry, copying its fields and wiring click and double-click
    ''' to this control's handlers.
    ''' </summary>
    Private Function AddEntry(ByVal item As DirectoryItem) As ctlDirectoryItem
        Dim li As New ctlDirectoryItem
        li.ShowNoteAsUnderLine = _ShowNoteAsUnderline
        li.FullName = item.FullName
        li.Department = item.Department
        li.Title = item.Title
        li.EMail = item.EMail
        li.URI = item.URI
        li.PersonalNote = item.PersonalNote
        li.Item = item
        li.Mobile = item.Mobile

        AddHandler li.ItemClick, AddressOf ItemClickHandler
        AddHandler li.ItemDoubleClick, AddressOf ItemDoubleClickHandler

        ' The photo's top-left 48×48 pixels are drawn back onto the same bitmap, which the picture
        ' box then shows; any error leaves the item without a picture.
        If Not item.photo Is Nothing Then
            Dim graphicsImage As Graphics
            Try
                Dim Img As Bitmap
                Img = item.photo
                graphicsImage = Graphics.FromImage(Img)
                graphicsImage.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                graphicsImage.DrawImage(Img, New Rectangle(0, 0, 48, 48), New Rectangle(0, 0, 48, 48), GraphicsUnit.Pixel)
                graphicsImage.Dispose()

                li.pbPicture.Image = Img
            Catch ex As Exception

            End Try


        End If
        li.UpdateStateLync(item.Availability, item.Activity)

        li.Dock = DockStyle.Top
        li.Visible = True
        ' The control joins the panel only when default entries are shown and the cap allows; it
        ' is returned either way so Search can place it later.
        If _Registry.DirectoryShowDefaultEntries Then
            If PanelItems.Controls.Count <= _MAXResult Then
                PanelItems.Controls.Add(li)
                li.BringToFront()
                li.Visible = True
            End If
        End If

        Return li
    End Function

    Public Function Search(ByVal Pattern As String) As Integer
        'Search and post results
        'Find each entry
        Dim Force As Boolean = False
        ' Force is True only when the pattern differs from the previous call.
        If _lastPattern <> Pattern Then
            Force = True
            _lastPattern = Pattern
        End If

        ' A one- or two-character pattern returns the current count at once, without searching or
        ' raising FoundItems.
        If Pattern.Length < 3 And Not Pattern.Length = 0 Then
            Return PanelItems.Controls.Count
        End If


        ' And binds tighter than Or, so the search runs unless default entries are off and the
        ' pattern is empty; that case goes to SearchClear.
        If Not _Registry.DirectoryShowDefaultEntries And Not Pattern.Length = 0 Or _Registry.DirectoryShowDefaultEntries Then

            SuspendLayoutProperly()

            PanelItems.Visible = False


            Try

                PanelItems.Controls.Clear()

                Dim FoundItemList As New List(Of ctlDirectoryItem)
                Dim Counter As Integer = 0

                For Each Entry In _Directory
                    If Entry.Evaluate(Pattern, Force, 3, _Registry.SearchDepartment, _Registry.SearchTitle, _Phonetics) Then
                        FoundItemList.Add(Entry.Control)
                        Entry.Control.ShowNoteAsUnderLine = _Registry.ShowNoteAsSubText
                        Entry.Control.Visible = True
                        Counter += 1
                    End If
                    ' Scanning stops at the cap, so later entries keep the Found value of an
                    ' earlier search.
                    If Counter = MAXResults Then Exit For
                Next
                ' Docking starts from the last control in the collection, so the list is reversed
                ' to keep directory order from top to bottom.
                FoundItemList.Reverse()
                PanelItems.Controls.AddRange(FoundItemList.ToArray)

                ' With no match, the help text depends on the setting: "enter text" only when
                ' default entries are off and the pattern is empty.
                If PanelItems.Controls.Count = 0 Then 'Add "No telephone directory entries found"
                    If _Registry.DirectoryShowDefaultEntries Then
                        lblHelpMessage.Text = helpTextNoEntriesFound
                    Else
                        If Pattern.Length = 0 Then
                            lblHelpMessage.Text = helpTextEnterTextToSearch
                        Else
                            lblHelpMessage.Text = helpTextNoEntriesFound
                        End If
                    End If

                    lblHelpMessage.Visible = True
                    _SelectedItem = Nothing
                    CtlDirectoryItemDetail1.Visible = False
                    PanelItems.Visible = False
                Else
                    lblHelpMessage.Visible = False
                    ' A single match is selected at once and its detail view opens.
                    If PanelItems.Controls.Count = 1 Then
                        SelectItem(CType(PanelItems.Controls(0), ctlDirectoryItem).Item)
                    Else
                        CtlDirectoryItemDetail1.Visible = False
                    End If
                    PanelItems.Visible = True


                End If

            Catch ex As Exception
                lblHelpMessage.Text = ex.Message
                lblHelpMessage.Visible = True
            End Try
            ' Runs even after an error, because the Catch above shows it in the help message.
            ResumeLayoutProperly()
        Else
            ' SearchClear raises FoundItems itself, so on this path listeners get the event twice.
            SearchClear()

        End If

        RaiseEvent FoundItems(PanelItems.Controls.Count)


        Return PanelItems.Controls.Count
    End Function
    ''' <summary>
    ''' Hides the list and shows the loading text; LoadEnd undoes this.
    ''' </summary>
    Public Sub LoadBegin()
        PanelItems.Visible = False
        lblHelpMessage.Visible = True
        lblHelpMessage.Text = HelpTextLoadingDirectory

    End Sub
    ''' <summary>
    ''' Applies the stored name column width to the items and the header; the header gets the width
    ''' minus padding and 2 so its splitter lines up with the item columns.
    ''' </summary>
    Public Sub LoadEnd()

        Try
            lblHelpMessage.Visible = False 'Clear text
            SetSplitterLocation(_Registry.NameFieldSize)
            CtlDirectoryHeader1.SetSplitterLocaton(_Registry.NameFieldSize - PanelItems.Padding.Left - 2)
            PanelItems.Visible = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Gives the header's hour offset to every item in the panel.
    ''' </summary>
    Private Sub CtlDirectoryHeader1_HourOffsetChanged(ByVal HourOffset As Integer) Handles CtlDirectoryHeader1.HourOffsetChanged
        Dim li As SelveTo.ctlDirectoryItem
        For Each li In PanelItems.Controls

            li.HourOffset = HourOffset
        Next
    End Sub

    ''' <summary>
    ''' Saves the new width to the settings before resizing the items.
    ''' </summary>
    Private Sub CtlDirectoryHeader1_SplitterLocationChanged(ByVal left As Integer) Handles CtlDirectoryHeader1.SplitterLocationChanged
        If _Starting Then Exit Sub

        _Registry.NameFieldSize = left
        SetSplitterLocation(left)
    End Sub


    ''' <summary>
    ''' Stops the calendar thread when the control is disposed.
    ''' </summary>
    Private Sub ctlDirectory_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Disposed
        CalendarUpdateEnd()
    End Sub

    ''' <summary>
    ''' Forwards call and mail requests from the detail view to the host.
    ''' </summary>
    Private Sub CtlDirectoryItemDetail1_RequestMakeCall(ByVal Destination As String) Handles CtlDirectoryItemDetail1.RequestMakeCall
        RaiseEvent RequestMakeCall(Destination)
    End Sub

    Private Sub CtlDirectoryItemDetail1_RequestSendEMail(ByVal Destination As String) Handles CtlDirectoryItemDetail1.RequestSendEMail
        RaiseEvent RequestSendMail(Destination)
    End Sub

End Class
