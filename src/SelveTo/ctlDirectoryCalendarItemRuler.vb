''' <summary>
''' The hours down the left of the five day columns in ctlDirectoryItemDetail, 48 px an hour from
''' the first hour as ctlDirectoryCalendarItemDetail places appointments. The marks start below the
''' 23 px date label those columns have at the top.
''' </summary>
Public Class ctlDirectoryCalendarItemRuler
    Inherits System.Windows.Forms.UserControl

    Private _HourOffset As Integer = Now.Hour

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub

    Public Sub SetTime(ByVal HourOffset As Integer)
        _HourOffset = HourOffset
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        For Hour As Integer = 0 To (Me.Height - 23) \ 48
            e.Graphics.DrawLine(Pens.Gray, 0, 23 + Hour * 48, Me.Width, 23 + Hour * 48)
            e.Graphics.DrawString(Format((_HourOffset + Hour) Mod 24, "00") & ":00", Me.Font, Brushes.Black, 2, 25 + Hour * 48)
        Next
    End Sub
End Class
