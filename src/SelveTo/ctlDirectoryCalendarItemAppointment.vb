''' <summary>
''' Draws one appointment box whose PictureBox1 color follows State and whose Label1 holds the text.
''' </summary>
Public Class ctlDirectoryCalendarItemAppointment

    Private _State As Integer = 0

    Public Property State As Integer
        Get
            Return _State
        End Get
        Set(value As Integer)
            _State = value
            ' Values outside 0 to 3 are stored but leave the previous color in place.
            Select Case value
                Case 0
                    PictureBox1.BackColor = Color.White

                Case 1
                    PictureBox1.BackColor = Color.LightCyan

                Case 2
                    PictureBox1.BackColor = Color.Blue

                Case 3
                    PictureBox1.BackColor = Color.Magenta

            End Select

        End Set
    End Property

    ''' <summary>
    ''' Text reads and writes Label1 directly.
    ''' </summary>
    Public Overrides Property Text As String
        Get
            Return Label1.Text
        End Get
        Set(value As String)
            Label1.Text = value
        End Set
    End Property

End Class
