' STAND-IN for the Lync client (Microsoft.Lync.Model): see Internal.vb. Only what the switchboard
' calls is here.
Imports System.IO
Imports System.Threading
Imports Microsoft.Lync.Model.Internal

Namespace Microsoft.Lync.Model

    Public Enum ClientState
        Invalid = -1
        Uninitialized = 0
        SignedOut = 1
        SigningIn = 2
        SignedIn = 3
        SigningOut = 4
        ShuttingDown = 5
        Initializing = 6
    End Enum

    Public Enum ContactAvailability
        None = 0
        Free = 3500
        Busy = 6500
        DoNotDisturb = 9500
        TemporarilyAway = 12500
        Away = 15500
        Offline = 18500
    End Enum

    Public Enum ContactInformationType
        DisplayName
        Company
        Title
        Department
        PersonalNote
        EmailAddresses
        Office
        OutOfOfficeNote
        LocationName
        Capabilities
        Availability
        Activity
        ContactEndpoints
        Photo
    End Enum

    Public Enum PublishableContactInformationType
        Availability
    End Enum

    Public Enum ContactEndpointType
        Other
        MobilePhone
        WorkPhone
        HomePhone
    End Enum

    Public Enum SearchProviders
        [Default]
    End Enum

    Public Enum SearchFields
        All
    End Enum

    Public Enum SearchOptions
        [Default]
    End Enum

    Public Enum ContactSubscriptionRefreshRate
        Low
        High
    End Enum

    Public Class ClientStateChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class PreferredCapabilitiesChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class ContactInformationChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class NotSignedInException
        Inherits Exception
    End Class

    Public Class LyncClient
        Private Shared _Client As LyncClient
        Private ReadOnly _Worker As StandInWorker
        Private ReadOnly _Directory As List(Of Contact)
        Private _State As ClientState = ClientState.Uninitialized

        Public Event StateChanged As EventHandler(Of ClientStateChangedEventArgs)
        ''' <summary>
        ''' In this stub CapabilitiesChanged and ClientDisconnected are never raised, while the real
        ''' client raises ClientDisconnected when it loses its connection to the running Lync
        ''' process.
        ''' </summary>
        Public Event CapabilitiesChanged As EventHandler(Of PreferredCapabilitiesChangedEventArgs)
        Public Event ClientDisconnected As EventHandler

        Public ReadOnly ContactManager As ContactManager
        Public ReadOnly ConversationManager As Conversation.ConversationManager
        Public ReadOnly DeviceManager As New DeviceManager
        Public ReadOnly Self As Self

        ''' <summary>
        ''' The client of the folder LYNC_STANDIN_DIR names; a new one when that folder changes.
        ''' Throws when the variable is unset or the folder is missing, as when Lync is not running.
        ''' </summary>
        Public Shared Function GetClient() As LyncClient
            Dim Folder As String = Environment.GetEnvironmentVariable("LYNC_STANDIN_DIR")
            ' This stub throws InvalidOperationException here, unlike the real GetClient, which
            ' throws ClientNotFoundException when no Lync client is running.
            If String.IsNullOrEmpty(Folder) OrElse Not Directory.Exists(Folder) Then Throw New InvalidOperationException("The Lync client is not running.")
            SyncLock GetType(LyncClient)
                If _Client Is Nothing OrElse _Client._Worker.Folder <> Folder Then _Client = New LyncClient(Folder)
                Return _Client
            End SyncLock
        End Function

        Private Sub New(Folder As String)
            _Worker = New StandInWorker(Folder)
            _Directory = _Worker.LoadContacts()
            ContactManager = New ContactManager(_Directory, _Worker)
            ConversationManager = New Conversation.ConversationManager(Me, _Worker)
            Self = New Self(_Worker)
        End Sub

        Public ReadOnly Property State As ClientState
            Get
                Return _State
            End Get
        End Property

        Public ReadOnly Property InSuppressedMode As Boolean
            Get
                ' Fixed at True in this stub, whereas the real property reports whether the client
                ' actually runs in UI suppression mode.
                Return True
            End Get
        End Property

        Private Sub SetState(State As ClientState)
            _State = State
            RaiseEvent StateChanged(Me, New ClientStateChangedEventArgs)
        End Sub

        Public Function BeginInitialize(Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     If _State = ClientState.Uninitialized Then _State = ClientState.SignedOut
                                     _Worker.Post(Sub() RaiseEvent StateChanged(Me, New ClientStateChangedEventArgs))
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        Public Sub EndInitialize(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub

        ''' <summary>
        ''' Signs in when the SIP address is a contact's URI, with or without "sip:", and falls
        ''' back to SignedOut otherwise. User and password are not checked.
        ''' </summary>
        Public Function BeginSignIn(SipUri As String, UserName As String, Password As String, Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     SetState(ClientState.SigningIn)
                                     Dim Own As Contact = _Directory.Find(Function(C) C.Matches(SipUri))
                                     If Own Is Nothing Then
                                         _Worker.Log("sign-in refused for " & SipUri)
                                         SetState(ClientState.SignedOut)
                                     Else
                                         Own.Information(ContactInformationType.Availability) = CInt(ContactAvailability.Free)
                                         Self.Contact = Own
                                         _Worker.Log("signed in as " & Own.Uri)
                                         SetState(ClientState.SignedIn)
                                     End If
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        Public Sub EndSignIn(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub

        Public Function BeginSignOut(Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     SetState(ClientState.SigningOut)
                                     _Worker.Log("signed out")
                                     Self.Contact = Nothing
                                     SetState(ClientState.SignedOut)
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        Public Sub EndSignOut(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub

        Public Function BeginShutdown(Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     _Worker.Log("shut down")
                                     SetState(ClientState.ShuttingDown)
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        Public Sub EndShutdown(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub
    End Class

    Public Class Self
        Private ReadOnly _Worker As StandInWorker

        Friend Sub New(Worker As StandInWorker)
            _Worker = Worker
        End Sub

        ''' <summary>
        ''' The signed-in contact; Nothing while signed out.
        ''' </summary>
        Public Property Contact As Contact

        Public Function BeginPublishContactInformation(Values As IDictionary(Of PublishableContactInformationType, Object), Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     If Contact Is Nothing Then Throw New NotSignedInException
                                     _Worker.Log("presence published: availability " & CInt(Values(PublishableContactInformationType.Availability)))
                                     Contact.SetPresence(CInt(Values(PublishableContactInformationType.Availability)), Contact.Information(ContactInformationType.Activity))
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        Public Sub EndPublishContactInformation(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub
    End Class

    Public Class Contact
        Friend ReadOnly Information As New Dictionary(Of ContactInformationType, Object)
        Private ReadOnly _Worker As StandInWorker
        Friend SubscribedTo As Integer = 0

        Public Event ContactInformationChanged As EventHandler(Of ContactInformationChangedEventArgs)

        Friend Sub New(Uri As String, Worker As StandInWorker)
            Me.Uri = Uri
            _Worker = Worker
            Information(ContactInformationType.DisplayName) = Uri
        End Sub

        Public ReadOnly Property Uri As String

        Friend Function Matches(Address As String) As Boolean
            Return String.Equals(Uri, Address, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(Uri, "sip:" & Address, StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>
        ''' Throws NotSignedInException while the client is not signed in.
        ''' </summary>
        Public Function GetContactInformation(Type As ContactInformationType) As Object
            If LyncClient.GetClient().State <> ClientState.SignedIn Then Throw New NotSignedInException
            SyncLock Information
                Dim Value As Object = Nothing
                Information.TryGetValue(Type, Value)
                Return Value
            End SyncLock
        End Function

        Public Function CreateContactEndpoint(Address As String) As ContactEndpoint
            Return New ContactEndpoint(Address, ContactEndpointType.Other, Address)
        End Function

        ''' <summary>
        ''' Sets availability and activity, and tells the subscribers.
        ''' </summary>
        Friend Sub SetPresence(Availability As Integer, Activity As String)
            SyncLock Information
                Information(ContactInformationType.Availability) = Availability
                Information(ContactInformationType.Activity) = Activity
            End SyncLock
            _Worker.Log("presence of " & Uri & ": " & Availability & " " & Activity)
            If SubscribedTo > 0 Then RaiseEvent ContactInformationChanged(Me, New ContactInformationChangedEventArgs)
        End Sub
    End Class

    Public Class ContactEndpoint
        Friend Sub New(Uri As String, Type As ContactEndpointType, DisplayName As String)
            Me.Uri = Uri
            Me.Type = Type
            Me.DisplayName = DisplayName
        End Sub

        Public ReadOnly Property Uri As String
        Public ReadOnly Property Type As ContactEndpointType
        Public ReadOnly Property DisplayName As String
    End Class

    Public Class SearchResults
        Friend Sub New(Contacts As IList(Of Contact))
            Me.Contacts = Contacts
        End Sub

        Public ReadOnly Property Contacts As IList(Of Contact)
    End Class

    Public Class ContactManager
        Private ReadOnly _Directory As List(Of Contact)
        Private ReadOnly _Worker As StandInWorker

        Friend Sub New(Directory As List(Of Contact), Worker As StandInWorker)
            _Directory = Directory
            _Worker = Worker
        End Sub

        ''' <summary>
        ''' Finds the contacts whose display name or URI contains the text, ignoring case, at most
        ''' MaxResults of them. Searches complete in the order they were begun.
        ''' </summary>
        Public Function BeginSearch(Text As String, Providers As SearchProviders, Fields As SearchFields, Options As SearchOptions, MaxResults As Integer, Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     Dim Found As List(Of Contact) = _Directory.FindAll(Function(C) C.Uri.IndexOf(Text, StringComparison.OrdinalIgnoreCase) >= 0 OrElse CStr(C.Information(ContactInformationType.DisplayName)).IndexOf(Text, StringComparison.OrdinalIgnoreCase) >= 0)
                                     _Worker.Log("search for """ & Text & """: " & Math.Min(Found.Count, MaxResults) & " found")
                                     Return New SearchResults(Found.Take(MaxResults).ToList())
                                 End Function, Callback, State)
        End Function

        Public Function EndSearch(Result As IAsyncResult) As SearchResults
            Result.AsyncWaitHandle.WaitOne()
            Return CType(Result, StandInAsyncResult).Value
        End Function

        ''' <summary>
        ''' The directory contact with this URI, or a new contact for any other number or URI.
        ''' </summary>
        Public Function GetContactByUri(Uri As String) As Contact
            If String.IsNullOrEmpty(Uri) Then Throw New ArgumentException("No URI given.")
            Dim Found As Contact = _Directory.Find(Function(C) C.Matches(Uri))
            Return If(Found, New Contact(Uri, _Worker))
        End Function

        Public Function CreateSubscription() As ContactSubscription
            Return New ContactSubscription
        End Function
    End Class

    ''' <summary>
    ''' While subscribed, its contacts raise ContactInformationChanged on presence changes.
    ''' </summary>
    Public Class ContactSubscription
        Private ReadOnly _Contacts As New List(Of Contact)
        Private _Subscribed As Boolean = False

        Public Sub AddContact(Contact As Contact)
            SyncLock _Contacts
                If _Contacts.Contains(Contact) Then Return
                _Contacts.Add(Contact)
                If _Subscribed Then Interlocked.Increment(Contact.SubscribedTo)
            End SyncLock
        End Sub

        ''' <summary>
        ''' RefreshRate and Types are ignored in this stub, so any presence change of a subscribed
        ''' contact raises its event, while the real subscription covers only the given information
        ''' types at the given rate.
        ''' </summary>
        Public Sub Subscribe(RefreshRate As ContactSubscriptionRefreshRate, Types As IEnumerable(Of ContactInformationType))
            SyncLock _Contacts
                If _Subscribed Then Return
                _Subscribed = True
                For Each Contact As Contact In _Contacts
                    Interlocked.Increment(Contact.SubscribedTo)
                Next
            End SyncLock
        End Sub

        Public Sub Unsubscribe()
            SyncLock _Contacts
                If Not _Subscribed Then Return
                _Subscribed = False
                For Each Contact As Contact In _Contacts
                    Interlocked.Decrement(Contact.SubscribedTo)
                Next
            End SyncLock
        End Sub
    End Class

    Public Class DeviceManager
        ''' <summary>
        ''' In this stub the list is fixed to a single name string, whereas the real DeviceManager
        ''' lists the machine's audio devices as device objects.
        ''' </summary>
        Public ReadOnly AudioDevices As New List(Of String) From {"Stand-in headset"}
    End Class

End Namespace
