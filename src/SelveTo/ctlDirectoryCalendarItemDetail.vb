''' <summary>
''' Shows a single day as a column: SetDate fixes the day and the first hour, then each
''' SetCalendarData call adds a box for an appointment that overlaps that day, at 48 pixels per
''' hour. ClearCalendarData empties the column before it is filled again, and resizing keeps every
''' box as wide as the control.
''' </summary>
Public Class ctlDirectoryCalendarItemDetail

    Private _Date As Date = Now, _Offset As Integer = Now.Hour

    Public Sub SetDate(TS As DateTime, Optional Offset As Integer = -1)

        ' Formatting to midnight and converting back keeps only the day of TS.
        _Date = Format(TS, "yyyy-MM-dd 00:00:00")

        ' An Offset of -1 means none was given, so the hour of TS is used.
        If Offset <> -1 Then
            _Offset = Offset
        Else
            _Offset = TS.Hour
        End If

        lblDate.Text = TS.ToLongDateString

        If _Date.DayOfWeek = DayOfWeek.Saturday Or _Date.DayOfWeek = DayOfWeek.Sunday Then
            lblDate.ForeColor = Color.Gray
        Else
            lblDate.ForeColor = Color.White
        End If

    End Sub

    Public Sub ClearCalendarData()
        ' The removed appointments are disposed, so their handles are released.
        For Each dcta As Control In Panel1.Controls.Cast(Of Control).ToArray()
            dcta.Dispose()
        Next
        Panel1.Controls.Clear()
    End Sub

    Public Sub SetCalendarData(da As ctlDirectoryCalendarItem.DirectoryAppointment)

        ' Keeps appointments that start by the last second of the day and end after its midnight.
        If da.StartAt <= Format(_Date, "yyyy-MM-dd 23:59:59") And da.EndAt > _Date Then
            Dim dcta As New ctlDirectoryCalendarItemAppointment

            dcta.Left = 3
            ' The scale is 48 px per hour from _Offset. With _Offset 8, a 09:30 to 11:00
            ' appointment gets Top 72 and Height 72. One that started on an earlier day is drawn
            ' from this day's midnight.
            Dim StartAt As DateTime = IIf(da.StartAt < _Date, _Date, da.StartAt)
            dcta.Top = ((StartAt.Hour - _Offset) * 48) + (StartAt.Minute / 60) * 48
            ' Height runs to EndAt even when that falls on a later day.
            dcta.Height = (da.EndAt - StartAt).TotalMinutes / 60 * 48
            dcta.Width = Me.Width - 6
            dcta.Text = da.Subject
            dcta.State = da.State
            dcta.BackColor = Color.White
            dcta.BorderStyle = BorderStyle.FixedSingle
            dcta.Label1.MaximumSize = New Size(Me.Width - 6, 0)
            Panel1.Controls.Add(dcta)

        End If

    End Sub

    Private Sub ctlDirectoryCalendarItemDetail_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

        Dim dcta As ctlDirectoryCalendarItemAppointment

        ' Each control in Panel1 is cast to ctlDirectoryCalendarItemAppointment, so Panel1 must
        ' hold only those.
        For Each dcta In Panel1.Controls
            dcta.Width = Me.Width - 6
            dcta.Label1.MaximumSize = New Size(Me.Width - 6, 0)
        Next

    End Sub
End Class
