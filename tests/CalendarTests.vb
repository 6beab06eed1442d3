Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Xunit
Imports Operator_Express___Lync

''' <summary>
''' SelveTo's calendar lookup, started by sign-in, against the Exchange stand-in.
''' </summary>
Public Class CalendarTests

    ''' <summary>
    ''' Listed finds entries by exact URI equality, so these constants must match the URIs given to
    ''' StandIn character for character.
    ''' </summary>
    Private Const Anna As String = "sip:anna@example.dk", Bo As String = "sip:bo@example.dk"

    ''' <summary>
    ''' Calendar lookup on, against the Exchange stand-in on a free port, for operator/secret, with
    ''' two appointments of Anna's (today and tomorrow) and one of Bo's; signed in with Password.
    ''' </summary>
    Private Function SignedInWithCalendar(Password As String) As frmTVOELYNC
        Settings()
        StandIn(Person(Anna, "Anna Berg"), Person(Bo, "Bo Hansen"))
        ' Port 0 makes the system pick a free loopback port; the probe is stopped at once so the
        ' server thread started below can bind that port.
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Dim Appointments As String = Path.GetTempFileName()
        ' Matching the later assertions, the third pipe-separated field places an appointment on a
        ' day: lines with 0 land in the first detail day and the line with 1 in the second.
        File.WriteAllLines(Appointments, {"anna@example.dk|a1|0|00:00|23:00|Meeting|2|0|False", "anna@example.dk|a2|1|09:00|10:00|Visit|1|0|False", "bo@example.dk|b1|0|09:00|10:00|Dentist|2|1|False"})
        ' IsBackground lets the test process end while Main is still serving, since the thread is
        ' never joined.
        Dim Server As New Thread(Sub() ExchangeStandIn.Program.Main({Port.ToString, "operator", "secret", Appointments})) With {.IsBackground = True}
        Server.Start()
        ' Polls with plain TCP connects until the server accepts one; a refused connect throws
        ' SocketException and counts as not yet, so settings and sign-in only start once it
        ' listens.
        WaitFor(Function()
                    Try
                        Using Client As New TcpClient("127.0.0.1", Port)
                            Return True
                        End Using
                    Catch ex As SocketException
                        Return False
                    End Try
                End Function, "the Exchange stand-in")
        Dim Reg As New WELVERIORegistry.Registry
        Reg.UseCalendarLookUp = True
        Reg.ExchangeServer = "http://127.0.0.1:" & Port
        Reg.ExchangeUser = "operator"
        ' The server was started with operator and secret, so any other password takes the
        ' no-access path.
        Reg.ExchangePassword = Password
        Return SignedIn()
    End Function

    Private Function Listed(Form As frmTVOELYNC, Uri As String) As SelveTo.ctlDirectoryItem
        Return Form.CtlDirectory1.Items.Cast(Of SelveTo.ctlDirectoryItem).First(Function(I) I.URI = Uri)
    End Function

    Private Function Bars(Item As SelveTo.ctlDirectoryItem) As Integer
        Return Item.CtlDirectoryCalendarItem1.Controls.OfType(Of PictureBox).Count()
    End Function

    <Fact>
    Public Sub EachListedPersonGetsBarsAndTheSelectedOneTheirDays()
        Dim Form As frmTVOELYNC = SignedInWithCalendar("secret")
        Try
            Dim AnnaItem As SelveTo.ctlDirectoryItem = Listed(Form, Anna)
            ' Bars only appear after the lookup returns, hence the polling: two for the first
            ' person's appointments, one for the second person's.
            WaitFor(Function() Bars(AnnaItem) = 2 AndAlso Bars(Listed(Form, Bo)) = 1, "the bars")
            ' With the right credentials Label1 must not be in the strip at all, not merely
            ' hidden.
            Assert.False(AnnaItem.CtlDirectoryCalendarItem1.Controls.Contains(AnnaItem.CtlDirectoryCalendarItem1.Label1))
            Dim OldBar As PictureBox = AnnaItem.CtlDirectoryCalendarItem1.Controls.OfType(Of PictureBox).First()
            ' Assigning HourOffset its own value still redraws: the old bars are disposed and new
            ' ones made, even though nothing changed.
            AnnaItem.HourOffset = AnnaItem.HourOffset
            Assert.True(OldBar.IsDisposed)
            ' A search with one hit selects it and fills DetailWindow; its three day controls then
            ' hold one, one and zero appointments.
            Form.txtSearch.Text = "Anna"
            Dim Detail As SelveTo.ctlDirectoryItemDetail = Form.CtlDirectory1.DetailWindow
            Assert.Equal(1, Detail.CtlDirectoyCalendarItemDetail1.Panel1.Controls.Count)
            Assert.Equal(1, Detail.CtlDirectoyCalendarItemDetail2.Panel1.Controls.Count)
            Assert.Equal(0, Detail.CtlDirectoyCalendarItemDetail3.Panel1.Controls.Count)
            Dim OldDay As Control = Detail.CtlDirectoyCalendarItemDetail2.Panel1.Controls(0)
            ' Selecting another person disposes the previous day controls instead of reusing them,
            ' then fills the days from that person's appointments.
            Form.txtSearch.Text = "Bo Hansen"
            Assert.True(OldDay.IsDisposed)
            Assert.Equal(1, Detail.CtlDirectoyCalendarItemDetail1.Panel1.Controls.Count)
            Assert.Equal(0, Detail.CtlDirectoyCalendarItemDetail2.Panel1.Controls.Count)
        Finally
            Leave(Form)
        End Try
    End Sub

    <Fact>
    Public Sub AWrongPasswordShowsNoAccess()
        Dim Form As frmTVOELYNC = SignedInWithCalendar("wrong")
        Try
            Dim Calendar As SelveTo.ctlDirectoryCalendarItem = Listed(Form, Anna).CtlDirectoryCalendarItem1
            ' Polled because the failed lookup is reported asynchronously; the strip must show
            ' Label1 visibly and keep no appointments.
            WaitFor(Function() Calendar.Controls.Contains(Calendar.Label1) AndAlso Calendar.Label1.Visible, "no access")
            Assert.Empty(Calendar.Appointments.Items)
        Finally
            Leave(Form)
        End Try
    End Sub

End Class
