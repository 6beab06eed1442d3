Public Class ctlDirectoryItem

    ' image Sizes 
    ' Using downscaled image in displaymode stretch for efficient scaling, better (no) Antialiasing 

    ' Statusflag
    ' Disabled 48x48
    ' CalendarDatabase 48x48
    ' Idle 48x48
    ' Unknown 48x48  used when modality is empty
    ' DND 48x48
    ' Busy or InACall(ActiveSpeaker) 48x48 
    ' OnThePhone 48x48
    ' DoNotDisturb 48x48 
    ' Away 48x48
    'AwayAbsence 48x48

    Public Event ItemClick(ByVal sender As Object)
    Public Event ItemDoubleClick(ByVal sender As Object)
    Public Item As ctlDirectory.DirectoryItem = Nothing


    ''' <summary>
    ''' The name lives only in the label text, so reading it returns whatever the label currently
    ''' shows.
    ''' </summary>
    Public Property FullName() As String
        Get
            Return lblFullName.Text
        End Get
        Set(ByVal value As String)
            lblFullName.Text = value
        End Set
    End Property

    ' The OffsetHour is used for GMT calculation.
    Public Property HourOffset As Integer
        Get
            ' The designer starts this at 15.
            Return CtlDirectoryCalendarItem1.OffsetHour
        End Get
        Set(ByVal value As Integer)
            CtlDirectoryCalendarItem1.OffsetHour = value
        End Set
    End Property
#Region "String content to be shown in the top label"
    Private _Department As String = ""
    Private _Title As String = ""

    Private _EMail As String = ""
    Private _URI As String = ""
    Private _PersonalNote As String = ""
    Private _ShowNote As Boolean = False
    ''' <summary>
    ''' Every setter that feeds the second label calls this, so the label always reflects the latest
    ''' title, department, note and display mode.
    ''' </summary>
    Private Sub UpdateUnderline()
        ' Update the Label for the Underline based on the Underline Preferences.
        ' Either the content of _PersonalNote, 
        ' or a combination of _Title and _Department.

        If _ShowNote Then
            ' When the note is shown, title and department are hidden even if the note is empty.
            lblTitleDepartment.Text = _PersonalNote
        Else
            If _Title = "" Then
                If _Department = "" Then
                    lblTitleDepartment.Text = ""
                Else
                    ' A dash stands in for a missing title so the comma layout is kept, e.g. Title
                    ' "" and Department "Sales" gives "-, Sales".
                    lblTitleDepartment.Text = "-" + ", " + _Department
                End If
            Else
                If Me.Department = "" Then
                    lblTitleDepartment.Text = _Title
                Else
                    lblTitleDepartment.Text = _Title + ", " + _Department
                End If
            End If
        End If
    End Sub
    Public Shadows Property Department() As String
        Get
            Return _Department
        End Get
        Set(ByVal value As String)
            _Department = value
            UpdateUnderline()
        End Set
    End Property
    Public Shadows Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
            UpdateUnderline()
        End Set
    End Property
    Public Shadows Property PersonalNote() As String
        Get
            Return _PersonalNote
        End Get
        Set(ByVal value As String)
            _PersonalNote = value
            UpdateUnderline()
        End Set
    End Property
    ''' <summary>
    ''' EMail is only stored. Setting it does not change any label.
    ''' </summary>
    Public Property EMail() As String
        Get
            Return _EMail
        End Get
        Set(ByVal value As String)
            _EMail = value
        End Set
    End Property
    Public Property Mobile() As String
        Get
            Return lblMobile.Text
        End Get
        Set(ByVal value As String)
            lblMobile.Text = value
        End Set
    End Property
    Public Property ShowNoteAsUnderLine() As Boolean
        Get
            Return _ShowNote
        End Get
        Set(ByVal value As Boolean)
            ' Setting the same value again skips the relabel.
            If value = _ShowNote Then
                Return
            End If
            _ShowNote = value
            UpdateUnderline()
        End Set
    End Property
    ''' <summary>
    ''' URI is only stored. Setting it does not change any label.
    ''' </summary>
    Public Property URI() As String
        Get
            Return _URI
        End Get
        Set(ByVal value As String)
            _URI = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Item must be assigned before calling, since its LyncModality is read first. A modality of 0
    ''' shows the no-modality images and leaves Item's Activity and Availability unchanged.
    ''' </summary>
    Public Sub UpdateStateLync(ByVal Availability As Integer, ByVal Activity As String)
        '    Availability ranges:
        '    Disabled Unknown 
        '    0 < A <= 6500 Available     Available 
        '    6500 < A <= 9500 Busy       Busy or InACall (ActiveSpeaker)
        '    9500 < A <= 12500 Do Not Disturb Busy Do Not Disturb 
        '    12500 < A <= 15500 Be Right Back    Be Right Back    Be Right Back 
        '    15500 < A <= 18500 Away Away    Away 
        '    A > 18500 Offline   Offline Offline 
        If Item.LyncModality = 0 Then
            ' Disabled
            pbLyncStatus.Image = My.Resources.LyncOffLine_15x50
            pbStatus.Image = My.Resources.StatusNoModality_48x48
        Else
            ' Item keeps Activity in its original casing, because only the local copy is
            ' uppercased on the next line.
            Item.Activity = Activity
            Item.Availability = Availability
            Activity = Activity.ToUpper()
            ' Zero is tested before the Available band, so an Availability of 0 shows as unknown
            ' rather than available.
            If Availability = 0 Then ' When offline or Unknown 
                'Unknown
                ' See FavoriteView also

                pbLyncStatus.Image = My.Resources.LyncOffLine_15x50
                pbStatus.Image = My.Resources.StatusUnknownFrameNoTop_48x48
            Else
                ' Bounds are exclusive, so 6500 itself maps to Busy, 9500 to Do Not Disturb, 12500
                ' to Be Right Back, 15500 to Away and 18500 to offline.
                If Availability < 6500 Then
                    'Available
                    pbLyncStatus.Image = My.Resources.LyncAvialable_15x50
                    pbStatus.Image = My.Resources.StatusIdleFrameNoTop_48x481
                ElseIf (Availability < 9500) Then
                    'Busy or InACall, ActiveSpeaker
                    pbLyncStatus.Image = My.Resources.LyncBusy_15x50
                    ' The Busy band changes the large icon only when Activity matches one of these
                    ' three tokens; any other activity leaves the previous large image in place.
                    ' Both sides are uppercased, so the match ignores case.
                    If Activity.ToUpper = mSelveTo.LyncActivityBusyPhone.ToUpper Then
                        pbStatus.Image = My.Resources.TelephoneHandleFrameNoTop_48x48
                    End If
                    If Activity.ToUpper = mSelveTo.LyncActivityBusy.ToUpper Then
                        pbStatus.Image = My.Resources.TelephoneHandleFrameNoTop_48x48
                    End If
                    ' This check runs last, so a DND activity inside the Busy band replaces the
                    ' busy bar and icon with the DND ones.
                    If Activity.ToUpper = mSelveTo.lyncActivityDND.ToUpper Then
                        pbLyncStatus.Image = My.Resources.LyncDND_15x50
                        pbStatus.Image = My.Resources.StatusDNDFrameNoTop
                    End If
                ElseIf (Availability < 12500) Then
                    'Do not disturb
                    pbLyncStatus.Image = My.Resources.LyncDND_15x50
                    pbStatus.Image = My.Resources.StatusDNDFrameNoTop
                ElseIf (Availability < 15500) Then
                    ' Idle, Be right back
                    pbLyncStatus.Image = My.Resources.LyncAway_15x50
                    pbStatus.Image = My.Resources.AbsenceFrameNoTop_48x48
                ElseIf (Availability < 18500) Then
                    ' Away
                    pbLyncStatus.Image = My.Resources.LyncAway_15x50
                    pbStatus.Image = My.Resources.StatusAwayFrameNoTop_48x48 ' The moon lit up
                Else
                    ' offline
                    pbLyncStatus.Image = My.Resources.LyncOffLine_15x50
                    pbStatus.Image = My.Resources.StatusUnknownFrameNoTop_48x48
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' pbPicture is handled only here, so a click on the photo raises ItemClick for any mouse
    ''' button.
    ''' </summary>
    Private Sub pbPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbPicture.Click
        RaiseEvent ItemClick(Me)
    End Sub

    Public Sub PrepareForUpdate()
        CtlDirectoryCalendarItem1.PrepareForUpdate()
    End Sub

    Public Sub FinalizingUpdate(ByVal Access As Boolean)
        CtlDirectoryCalendarItem1.FinalizingUpdate(Access)
    End Sub
    Public Sub AddAppointment(ByVal DA As ctlDirectoryCalendarItem.DirectoryAppointment)
        CtlDirectoryCalendarItem1.AddAppointment(DA)
    End Sub

    Public ReadOnly Property Appointments() As ctlDirectoryCalendarItem.DirectoryApointments
        Get
            Return CtlDirectoryCalendarItem1.Appointments
        End Get
    End Property

    Private Sub ItemClick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtlDirectoryCalendarItem1.Click, PanelInfo.Click, TableLayoutPanel1.Click, PanelMain.Click, pbLyncStatus.Click, pbStatus.Click, lblMobile.Click, lblFullName.Click, lblTitleDepartment.Click

        'Only for left button single click should the Availability dialog open for all other buttons by right click a contextmenu is opened.
        Dim fMouseEvent As MouseEventArgs = CType(e, MouseEventArgs)
        ' Only a left click raises ItemClick. Other buttons raise nothing here.
        If fMouseEvent.Button = Windows.Forms.MouseButtons.Left Then
            RaiseEvent ItemClick(Me)
        End If

    End Sub

    Private Sub ItemDoubleClick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtlDirectoryCalendarItem1.DoubleClick, PanelMain.DoubleClick, pbStatus.DoubleClick, lblFullName.DoubleClick, lblTitleDepartment.DoubleClick, lblMobile.DoubleClick, PanelInfo.DoubleClick, TableLayoutPanel1.DoubleClick, pbLyncStatus.DoubleClick
        'Only for left button double click should a call/chat be initiated for all other buttons by right click a context menu is opened.
        Dim mouseEvent As MouseEventArgs = CType(e, MouseEventArgs)
        ' Only a left double-click raises ItemDoubleClick. Other buttons raise nothing here.
        If mouseEvent.Button = Windows.Forms.MouseButtons.Left Then
            RaiseEvent ItemDoubleClick(Me)
        End If
    End Sub
End Class
