' STAND-IN for the Lync client (Microsoft.Lync.Model). Not the vendor's SDK: a small client that
' lets the switchboard run where no Lync client can be had. It reads its people from the folder
' named by LYNC_STANDIN_DIR (contacts.txt), takes the other side of the line from lines appended
' to commands.txt there, and appends every action it carries out to log.txt there.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading

Namespace Microsoft.Lync.Model.Internal

    ''' <summary>
    ''' An operation the stand-in completes on its worker thread.
    ''' </summary>
    Public Class StandInAsyncResult
        Implements IAsyncResult

        Private ReadOnly _Done As New ManualResetEvent(False)
        Private ReadOnly _State As Object
        Friend Value As Object

        Friend Sub New(State As Object)
            _State = State
        End Sub

        Friend Sub Complete(Callback As AsyncCallback)
            _Done.Set()
            If Callback IsNot Nothing Then Callback(Me)
        End Sub

        Public ReadOnly Property AsyncState As Object Implements IAsyncResult.AsyncState
            Get
                Return _State
            End Get
        End Property

        Public ReadOnly Property AsyncWaitHandle As WaitHandle Implements IAsyncResult.AsyncWaitHandle
            Get
                Return _Done
            End Get
        End Property

        Public ReadOnly Property CompletedSynchronously As Boolean Implements IAsyncResult.CompletedSynchronously
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsCompleted As Boolean Implements IAsyncResult.IsCompleted
            Get
                Return _Done.WaitOne(0)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One background thread runs every state change, event and callback in the order they were
    ''' asked for, as the real client raises its events off the caller's thread.
    ''' </summary>
    Friend Class StandInWorker
        Private ReadOnly _Queue As New BlockingCollection(Of Action)
        Friend ReadOnly Folder As String
        Private _CommandsRead As Long = 0

        Friend Sub New(Folder As String)
            Me.Folder = Folder
            Dim Commands As String = Path.Combine(Folder, "commands.txt")
            If File.Exists(Commands) Then _CommandsRead = New FileInfo(Commands).Length
            Dim Runner As New Thread(Sub()
                                         For Each Work As Action In _Queue.GetConsumingEnumerable()
                                             Try
                                                 Work()
                                             Catch ex As Exception
                                                 Log("failed: " & ex.Message)
                                             End Try
                                         Next
                                     End Sub)
            Runner.IsBackground = True
            Runner.Start()
            Dim Watcher As New Thread(AddressOf WatchCommands)
            Watcher.IsBackground = True
            Watcher.Start()
        End Sub

        Friend Sub Post(Work As Action)
            _Queue.Add(Work)
        End Sub

        ''' <summary>
        ''' Runs Work on the worker, then completes the returned result and calls Callback.
        ''' </summary>
        Friend Function Begin(Work As Func(Of Object), Callback As AsyncCallback, State As Object) As IAsyncResult
            Dim Result As New StandInAsyncResult(State)
            Post(Sub()
                     Result.Value = Work()
                     Result.Complete(Callback)
                 End Sub)
            Return Result
        End Function

        Friend Sub Log(Action As String)
            SyncLock Me
                File.AppendAllText(Path.Combine(Folder, "log.txt"), Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & Action & Environment.NewLine)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Reads the lines appended to commands.txt since the client started: "call URI",
        ''' "hangup URI" and "presence URI AVAILABILITY [ACTIVITY]".
        ''' </summary>
        Private Sub WatchCommands()
            Dim Commands As String = Path.Combine(Folder, "commands.txt")
            Do
                Thread.Sleep(200)
                Try
                    If Not File.Exists(Commands) Then Continue Do
                    Using Stream As New FileStream(Commands, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        If Stream.Length <= _CommandsRead Then Continue Do
                        Stream.Position = _CommandsRead
                        Dim Reader As New StreamReader(Stream)
                        Dim Text As String = Reader.ReadToEnd()
                        Dim Complete As Integer = Text.LastIndexOf(vbLf)
                        If Complete < 0 Then Continue Do
                        _CommandsRead += Reader.CurrentEncoding.GetByteCount(Text.Substring(0, Complete + 1))
                        For Each Line As String In Text.Substring(0, Complete).Split(vbLf)
                            Dim Words() As String = Line.Trim().Split(New Char() {" "c}, 4, StringSplitOptions.RemoveEmptyEntries)
                            If Words.Length >= 2 Then Post(Sub() Carry(Words))
                        Next
                    End Using
                Catch ex As IOException
                End Try
            Loop
        End Sub

        Private Sub Carry(Words() As String)
            Dim Client As LyncClient = LyncClient.GetClient()
            Select Case Words(0).ToLower
                Case "call"
                    Client.ConversationManager.Incoming(Client.ContactManager.GetContactByUri(Words(1)))
                Case "hangup"
                    Client.ConversationManager.RemoteHangUp(Words(1))
                Case "presence"
                    Dim Contact As Contact = Client.ContactManager.GetContactByUri(Words(1))
                    Contact.SetPresence(CInt(Words(2)), If(Words.Length > 3, Words(3), ""))
                Case Else
                    Log("unknown command: " & String.Join(" ", Words))
            End Select
        End Sub

        ''' <summary>
        ''' Reads contacts.txt: one contact a line, fields separated by "|" in this order: URI,
        ''' display name, company, title, department, personal note, e-mail, office, out-of-office
        ''' note, location, capabilities, availability, activity, mobile, work phone, home phone.
        ''' Empty lines and lines starting with "#" are skipped.
        ''' </summary>
        Friend Function LoadContacts() As List(Of Contact)
            Dim Contacts As New List(Of Contact)
            Dim FileName As String = Path.Combine(Folder, "contacts.txt")
            If Not File.Exists(FileName) Then Return Contacts
            For Each Line As String In File.ReadAllLines(FileName)
                If Line.Trim = "" OrElse Line.StartsWith("#") Then Continue For
                Dim F() As String = (Line & "||||||||||||||||").Split("|"c)
                Dim Contact As New Contact(F(0).Trim, Me)
                Dim Names() As ContactInformationType = {ContactInformationType.DisplayName, ContactInformationType.Company, ContactInformationType.Title, ContactInformationType.Department, ContactInformationType.PersonalNote, ContactInformationType.EmailAddresses, ContactInformationType.Office, ContactInformationType.OutOfOfficeNote, ContactInformationType.LocationName}
                For i As Integer = 0 To Names.Length - 1
                    Contact.Information(Names(i)) = F(i + 1).Trim
                Next
                Contact.Information(ContactInformationType.Capabilities) = Val(F(10))
                Contact.Information(ContactInformationType.Availability) = CInt(Val(F(11)))
                Contact.Information(ContactInformationType.Activity) = F(12).Trim
                Dim Endpoints As New List(Of ContactEndpoint)
                Dim Types() As ContactEndpointType = {ContactEndpointType.MobilePhone, ContactEndpointType.WorkPhone, ContactEndpointType.HomePhone}
                For i As Integer = 0 To 2
                    If F(13 + i).Trim <> "" Then Endpoints.Add(New ContactEndpoint("tel:" & F(13 + i).Trim.Replace(" ", ""), Types(i), F(13 + i).Trim))
                Next
                Contact.Information(ContactInformationType.ContactEndpoints) = Endpoints
                Contacts.Add(Contact)
            Next
            Return Contacts
        End Function
    End Class

End Namespace
