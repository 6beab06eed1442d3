' REPLACEMENT for the Exchange Web Services library (Microsoft.Exchange.WebServices), holding only
' what the directory's calendar lookup calls. It asks the Exchange stand-in server
' (stubs/ExchangeStandIn) over HTTP: a GET on Url with the mailbox, the impersonated address and
' the range in the query and the credentials as Basic authorization. The answer is one
' appointment a line: id|start|end|free-busy|sensitivity|all-day|subject.
Imports System.Globalization
Imports System.Net
Imports System.Text

Namespace Microsoft.Exchange.WebServices.Data

    Public Enum ExchangeVersion
        Exchange2007_SP1
    End Enum

    Public Enum ConnectingIdType
        SmtpAddress
    End Enum

    Public Enum WellKnownFolderName
        Calendar
    End Enum

    Public Enum LegacyFreeBusyStatus
        Free = 0
        Tentative = 1
        Busy = 2
        OOF = 3
    End Enum

    Public Enum Sensitivity
        Normal = 0
        Personal = 1
        [Private] = 2
        Confidential = 3
    End Enum

    Public Class WebCredentials
        Friend ReadOnly User As String
        Friend ReadOnly Password As String

        Public Sub New(User As String, Password As String, Optional Domain As String = "")
            Me.User = If(Domain = "", User, Domain & "\" & User)
            Me.Password = Password
        End Sub
    End Class

    Public Class ImpersonatedUserId
        Friend ReadOnly Address As String

        ''' <summary>
        ''' IdType is ignored in this stub; the real class keeps it to say how Address identifies
        ''' the user.
        ''' </summary>
        Public Sub New(IdType As ConnectingIdType, Address As String)
            Me.Address = Address
        End Sub
    End Class

    Public Class Mailbox
        Friend ReadOnly Address As String

        Public Sub New(Address As String)
            Me.Address = Address
        End Sub
    End Class

    Public Class FolderId
        Friend ReadOnly Mailbox As Mailbox

        ''' <summary>
        ''' The folder name is ignored here, so the stub always reads the calendar, unlike the real
        ''' class, which keeps the folder it was given.
        ''' </summary>
        Public Sub New(Folder As WellKnownFolderName, Mailbox As Mailbox)
            Me.Mailbox = Mailbox
        End Sub
    End Class

    Public Class CalendarView
        Friend ReadOnly StartDate As Date
        Friend ReadOnly EndDate As Date

        Public Sub New(StartDate As Date, EndDate As Date)
            Me.StartDate = StartDate
            Me.EndDate = EndDate
        End Sub
    End Class

    Public Class ItemId
        Public ReadOnly Property UniqueId As String

        Friend Sub New(UniqueId As String)
            Me.UniqueId = UniqueId
        End Sub
    End Class

    Public Class Appointment
        Public Property Id As ItemId
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Subject As String
        Public Property LegacyFreeBusyStatus As LegacyFreeBusyStatus
        Public Property Sensitivity As Sensitivity
        Public Property IsAllDayEvent As Boolean
    End Class

    Public Class FindItemsResults(Of T)
        Public ReadOnly Property Items As New List(Of T)
    End Class

    Public Class ExchangeService
        Public Property Credentials As WebCredentials
        Public Property Url As Uri
        Public Property ImpersonatedUserId As ImpersonatedUserId

        ''' <summary>
        ''' The version is ignored in this stub; the real service uses it as the schema version of
        ''' its requests.
        ''' </summary>
        Public Sub New(Version As ExchangeVersion)
        End Sub

        ''' <summary>
        ''' The mailbox's appointments that overlap the view. Throws when the server refuses the
        ''' credentials or can't be reached.
        ''' </summary>
        Public Function FindAppointments(Folder As FolderId, View As CalendarView) As FindItemsResults(Of Appointment)
            Const Stamp As String = "yyyy-MM-ddTHH:mm:ss"
            Dim Query As String = "?mailbox=" & Uri.EscapeDataString(Folder.Mailbox.Address) &
                "&impersonate=" & Uri.EscapeDataString(If(ImpersonatedUserId Is Nothing, "", ImpersonatedUserId.Address)) &
                "&start=" & View.StartDate.ToString(Stamp, CultureInfo.InvariantCulture) &
                "&end=" & View.EndDate.ToString(Stamp, CultureInfo.InvariantCulture)
            Dim Answer As String
            Using Client As New WebClient
                Client.Encoding = Encoding.UTF8
                Client.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(Credentials.User & ":" & Credentials.Password))
                ' This sends a GET with Basic authorization and the query in the URL, where the
                ' real library posts a SOAP request to Url.
                Answer = Client.DownloadString(Url.GetLeftPart(UriPartial.Path) & Query)
            End Using
            Dim Results As New FindItemsResults(Of Appointment)
            For Each Line As String In Answer.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim F() As String = Line.TrimEnd(ControlChars.Cr).Split(New Char() {"|"c}, 7)
                Results.Items.Add(New Appointment With {
                    .Id = New ItemId(F(0)),
                    .Start = Date.ParseExact(F(1), Stamp, CultureInfo.InvariantCulture),
                    .End = Date.ParseExact(F(2), Stamp, CultureInfo.InvariantCulture),
                    .LegacyFreeBusyStatus = CInt(F(3)),
                    .Sensitivity = CInt(F(4)),
                    .IsAllDayEvent = Boolean.Parse(F(5)),
                    .Subject = F(6)})
            Next
            Return Results
        End Function
    End Class

End Namespace
