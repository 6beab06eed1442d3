''' <summary>
''' Column header over the directory list: the name column, a splitter the user drags to size
''' it, and the calendar's hours. The left padding (56) stands over the list's padding, the item's
''' padding and its picture, so the name column starts where the items' name column starts.
''' </summary>
Public Class ctlDirectoryHeader

    Public Event SplitterLocationChanged(ByVal Left As Integer)
    Public Event HourOffsetChanged(ByVal HourOffset As Integer)

    Private _HourOffset As Integer = Now.Hour

    ''' <summary>
    ''' Sets the name column's width without raising SplitterLocationChanged. Widths the splitter
    ''' could not reach are ignored, so the column keeps the items' designer width.
    ''' </summary>
    Public Sub SetSplitterLocaton(ByVal Left As Integer)
        If Left > Splitter1.MinSize Then PanelName.Width = Left
    End Sub

    Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
        RaiseEvent SplitterLocationChanged(PanelName.Width)
    End Sub

    Private Sub cmdHourEarlier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHourEarlier.Click
        MoveHour(-1)
    End Sub

    Private Sub cmdHourLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHourLater.Click
        MoveHour(1)
    End Sub

    ''' <summary>
    ''' The first hour shown stays within the day, 0 to 23.
    ''' </summary>
    Private Sub MoveHour(ByVal Hours As Integer)
        _HourOffset = Math.Min(23, Math.Max(0, _HourOffset + Hours))
        PanelHours.Invalidate()
        RaiseEvent HourOffsetChanged(_HourOffset)
    End Sub

    ''' <summary>
    ''' One mark an hour, 120 px apart from the first hour, the scale ctlDirectoryCalendarItem draws.
    ''' </summary>
    Private Sub PanelHours_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelHours.Paint
        For Hour As Integer = 0 To PanelHours.Width \ 120
            e.Graphics.DrawLine(Pens.Gray, Hour * 120, 0, Hour * 120, PanelHours.Height)
            e.Graphics.DrawString(Format((_HourOffset + Hour) Mod 24, "00") & ":00", Me.Font, Brushes.Black, Hour * 120 + 2, 5)
        Next
    End Sub
End Class
