''' <summary>
''' Shows one directory entry's appointments as a strip of bars, 120 pixels per hour counted from
''' OffsetHour on today's date. The nested list is refreshed in three steps: PrepareforUpdate clears
''' each Updated flag, AddAppointment inserts or refreshes items and marks them, and
''' FinalizingUpdate drops the unmarked ones. Dropping them raises UpdateFinalized, which this
''' control handles on its own thread by rebuilding all bars in UpdateView. UpdateCalendarAccess
''' swaps the background and shows or hides Label1.
''' </summary>
Public Class ctlDirectoryCalendarItem


    Public Class DirectoryApointments

        Public _Items As New List(Of DirectoryAppointment)

        Public Event UpdateFinalized()

        ''' <summary>
        ''' Searches linearly and returns the first item whose UniqueID matches, or Nothing when
        ''' none does, so callers must check for Nothing.
        ''' </summary>
        Default ReadOnly Property Item(UniqueID As String) As DirectoryAppointment

            Get
                For Each x As DirectoryAppointment In _Items

                    If x.UniqueID = UniqueID Then
                        Return x
                    End If

                Next
                Return Nothing
            End Get

        End Property

        Public ReadOnly Property Items As List(Of DirectoryAppointment)
            Get
                Return _Items
            End Get
        End Property

        Public Sub PrepareForUpdate()
            For Each x As DirectoryAppointment In _Items
                x.Updated = False
            Next
        End Sub

        Public Sub FinalizingUpdate()

            ' Walks backwards so that RemoveAt does not shift the indexes still to be visited. The
            ' event is raised even when nothing was removed.
            For i As Integer = _Items.Count - 1 To 0 Step -1
                If _Items(i).Updated = False Then
                    _Items.RemoveAt(i)
                End If
            Next
            RaiseEvent UpdateFinalized()
        End Sub


        Public Sub Add(DA As DirectoryAppointment)
            ' found becomes True when an item with the same UniqueID already exists. That item
            ' is updated in place and keeps its Category, Dirty and pb.
            Dim ptr As DirectoryAppointment = Nothing, found As Boolean = False

            For Each x As DirectoryAppointment In _Items
                ptr = x
                If x.UniqueID = DA.UniqueID Then
                    found = True
                    Exit For
                End If
            Next

            If Not found Then
                Me._Items.Add(DA)
            Else
                ptr.StartAt = DA.StartAt
                ptr.EndAt = DA.EndAt
                ptr.Subject = DA.Subject
                ptr.State = DA.State
                ptr.Privacy = DA.Privacy
                ptr.AllDayEvent = DA.AllDayEvent
                ptr.Updated = True
            End If

        End Sub
    End Class

    Public Class DirectoryAppointment

        Public UniqueID As String
        Public StartAt As DateTime
        Public EndAt As DateTime
        Public Subject As String
        ''' <summary>
        ''' State 0 gets no bar in UpdateView, while 1, 2 and 3 choose the CalendarStateTentive,
        ''' CalendarStateBusy and CalendarStateOOF images, so the default 2 uses the busy image.
        ''' </summary>
        Public State As Integer = 2
        Public AllDayEvent As Boolean = False
        Public Privacy As Integer = 0
        Public Category As Integer = 0
        Public Dirty As Boolean = True
        ''' <summary>
        ''' True by default so a newly added appointment counts as seen by the next
        ''' FinalizingUpdate.
        ''' </summary>
        Public Updated As Boolean = True
        Public pb As PictureBox = Nothing

        Public ReadOnly Property Duration As Integer
            Get
                Try
                    ' TotalMinutes is a Double and is converted to Integer on return, so 09:00 to
                    ' 10:30 gives 90 and a fractional minute is rounded.
                    Return EndAt.Subtract(StartAt).TotalMinutes
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property
    End Class

    Public Delegate Sub UpdateCalendarAccessCallback(access As Boolean)

    Public Sub UpdateCalendarAccess(Access As Boolean)
        If Me.InvokeRequired Then
            Dim d As New UpdateCalendarAccessCallback(AddressOf UpdateCalendarAccess)
            Me.Invoke(d, New Object() {Access})
        Else
            _Access = Access
            If Access Then
                ' Enable control
                Me.BackgroundImage = My.Resources.CalendarBackground_120x48
                Label1.Visible = False
            Else
                ' Disable control
                Me.BackgroundImage = My.Resources.CalendarBackgroundNoAccess_120x48
                ' UpdateView clears every child control, Label1 included, so the label is added
                ' back here before it is shown.
                Me.Controls.Add(Label1)
                Label1.Dock = DockStyle.Fill
                Label1.TextAlign = ContentAlignment.MiddleLeft
                Label1.Visible = True
            End If
        End If

    End Sub

    Public Sub UpdateCalendarAccess()

        UpdateCalendarAccess(_Access)

    End Sub
    Public Sub PrepareforUpdate()
        Appointments.PrepareForUpdate()
    End Sub
    Public Sub FinalizingUpdate(access As Boolean)
        Appointments.FinalizingUpdate()
        ' Must follow FinalizingUpdate: the redraw it triggers clears Label1 from the control, and
        ' this call restores the label when access is False.
        UpdateCalendarAccess(access)
    End Sub


    Public Sub AddAppointment(DA As DirectoryAppointment)
        Appointments.Add(DA)
    End Sub

    Private Sub UpdateView()
        Try
            Dim dt As DateTime

            ' The old bars are released, with their tooltips, before the view is drawn again.
            ToolTip1.RemoveAll()
            ' ToArray copies the list first because disposing a PictureBox removes it from
            ' Me.Controls while the loop runs.
            For Each pb As PictureBox In Me.Controls.OfType(Of PictureBox).ToArray()
                pb.Dispose()
            Next
            Me.Controls.Clear()
            For Each DA As DirectoryAppointment In Appointments.Items
                If DA.State <> 0 Then

                    DA.pb = New PictureBox
                    DA.pb.Height = 24
                    DA.pb.Top = 12
                    DA.pb.BackColor = Color.Transparent
                    Me.Controls.Add(DA.pb)

                    Select Case DA.State
                        Case 1
                            DA.pb.BackgroundImage = My.Resources.CalendarStateTentive_16x16
                        Case 2
                            DA.pb.BackgroundImage = My.Resources.CalendarStateBusy_16x16
                        Case 3
                            DA.pb.BackgroundImage = My.Resources.CalendarStateOOF_16x16
                    End Select

                    dt = New DateTime(Now.Year, Now.Month, Now.Day, OffsetHour, 0, 0)
                    ' With OffsetHour 8, a 09:30 start today is 90 minutes later, so Left is 1.5
                    ' hours times 120, or 180. An appointment on another day is still measured
                    ' from today.
                    DA.pb.Left = (DA.StartAt.Subtract(dt).TotalMinutes / 60) * 120
                    ' A 45-minute appointment gets Width 90.
                    DA.pb.Width = (DA.Duration / 60) * 120

                    ' Any Privacy other than 0 hides the subject and shows Personal after the
                    ' times.
                    If DA.Privacy = 0 Then
                        ToolTip1.SetToolTip(DA.pb, Format(DA.StartAt, "yyyy-MM-dd HH:mm") & " - " & Format(DA.EndAt, "yyyy-MM-dd HH:mm") & " " & DA.Subject)
                    Else
                        ToolTip1.SetToolTip(DA.pb, Format(DA.StartAt, "yyyy-MM-dd HH:mm") & " - " & Format(DA.EndAt, "yyyy-MM-dd HH:mm") & " " & "Personal")
                    End If

                End If
            Next

        Catch ex As Exception

        End Try
    End Sub


    Private _OffsetHour As Integer = Now.Hour

    Public Property OffsetHour As Integer
        Get
            Return _OffsetHour
        End Get
        Set(value As Integer)
            _OffsetHour = value
            ' Every change redraws all bars at once.
            UpdateView()
        End Set
    End Property

    Public WithEvents Appointments As New DirectoryApointments

    Private _Access As Boolean = True

    Private Sub Appointments_UpdateFinalized() Handles Appointments.UpdateFinalized

        ' UpdateFinalized is raised on whatever thread called FinalizingUpdate, so the redraw is
        ' marshalled to the control's thread.
        If Me.InvokeRequired Then
            Dim d As New Appointments_upateFinalizedCallback(AddressOf Appointments_UpdateFinalized)
            Me.Invoke(d)
        Else
            UpdateView()
        End If
    End Sub

    Private Delegate Sub Appointments_upateFinalizedCallback()

End Class
