' STAND-IN for the Lync client (Microsoft.Lync.Model.Conversation): see Internal.vb.
Imports Microsoft.Lync.Model.Conversation.AudioVideo
Imports Microsoft.Lync.Model.Internal

Namespace Microsoft.Lync.Model.Conversation

    Public Enum ModalityState
        Invalid = -1
        Disconnected = 0
        Connecting = 1
        Notified = 2
        Joining = 3
        ConnectingToCaller = 4
        Connected = 5
        Suspended = 6
        OnHold = 7
        Forwarding = 8
        Transferring = 9
    End Enum

    ''' <summary>
    ''' Only AudioVideo exists in this stub; the real enum also lists other modality types such as
    ''' instant messaging.
    ''' </summary>
    Public Enum ModalityTypes
        AudioVideo
    End Enum

    Public Enum ConversationProperty
        Id
    End Enum

    Public Enum ConversationState
        Active
        Terminated
    End Enum

    Public Enum ParticipantProperty
        Uri
    End Enum

    Public Enum ConversationAction
        AddParticipant
    End Enum

    Public Enum TransferOptions
        None
    End Enum

    Public Class ConversationManagerEventArgs
        Inherits EventArgs

        Friend Sub New(Conversation As Conversation)
            Me.Conversation = Conversation
        End Sub

        Public ReadOnly Property Conversation As Conversation
    End Class

    Public Class ModalityStateChangedEventArgs
        Inherits EventArgs

        Friend Sub New(NewState As ModalityState)
            Me.NewState = NewState
        End Sub

        Public ReadOnly Property NewState As ModalityState
    End Class

    Public Class ConversationManager
        Private ReadOnly _Worker As StandInWorker
        Private ReadOnly _Client As LyncClient
        Private ReadOnly _Conversations As New List(Of Conversation)
        Private _LastId As Integer = 0

        Public Event ConversationAdded As EventHandler(Of ConversationManagerEventArgs)
        Public Event ConversationRemoved As EventHandler(Of ConversationManagerEventArgs)

        Friend Sub New(Client As LyncClient, Worker As StandInWorker)
            _Client = Client
            _Worker = Worker
        End Sub

        ''' <summary>
        ''' A new conversation holding the own participant and an audio modality.
        ''' </summary>
        Public Function AddConversation() As Conversation
            Dim Added As Conversation
            SyncLock _Conversations
                _LastId += 1
                Added = New Conversation("conversation-" & _LastId, Me, _Worker)
                _Conversations.Add(Added)
            End SyncLock
            Added.AddParticipant(_Client.Self.Contact, True)
            _Worker.Post(Sub() RaiseEvent ConversationAdded(Me, New ConversationManagerEventArgs(Added)))
            Return Added
        End Function

        ''' <summary>
        ''' The remote party calls in: a new conversation that rings (Notified).
        ''' </summary>
        Friend Sub Incoming(Caller As Contact)
            Dim Call_ As Conversation = AddConversation()
            Call_.AddParticipant(Caller)
            _Worker.Post(Sub()
                             _Worker.Log("incoming call from " & Caller.Uri & " (" & Call_.Id & ")")
                             Call_.AudioVideo.SetState(ModalityState.Notified)
                         End Sub)
        End Sub

        ''' <summary>
        ''' The remote party of the newest call with this URI hangs up.
        ''' </summary>
        Friend Sub RemoteHangUp(Uri As String)
            Dim Found As Conversation
            SyncLock _Conversations
                Found = _Conversations.FindLast(Function(C) C.RemoteUri.Equals(Uri, StringComparison.OrdinalIgnoreCase))
            End SyncLock
            If Found Is Nothing Then
                _Worker.Log("no call with " & Uri & " to hang up")
            Else
                _Worker.Log("remote party " & Uri & " hung up (" & Found.Id & ")")
                Found.End()
            End If
        End Sub

        Friend Sub Removed(Ended As Conversation)
            SyncLock _Conversations
                _Conversations.Remove(Ended)
            End SyncLock
            RaiseEvent ConversationRemoved(Me, New ConversationManagerEventArgs(Ended))
        End Sub
    End Class

    Public Class Participant
        Friend Sub New(Uri As String, IsSelf As Boolean)
            Properties = New Dictionary(Of ParticipantProperty, Object) From {{ParticipantProperty.Uri, Uri}}
            Me.IsSelf = IsSelf
        End Sub

        Public ReadOnly Property Properties As IDictionary(Of ParticipantProperty, Object)
        Public ReadOnly Property IsSelf As Boolean
    End Class

    Public Class Conversation
        Private ReadOnly _Manager As ConversationManager
        Private ReadOnly _Worker As StandInWorker
        Private ReadOnly _Participants As New List(Of Participant)
        Private _State As ConversationState = ConversationState.Active
        Friend ReadOnly AudioVideo As AVModality
        Friend ReadOnly Id As String

        Friend Sub New(Id As String, Manager As ConversationManager, Worker As StandInWorker)
            Me.Id = Id
            _Manager = Manager
            _Worker = Worker
            AudioVideo = New AVModality(Me, Worker)
            Modalities = New Dictionary(Of ModalityTypes, Modality) From {{ModalityTypes.AudioVideo, AudioVideo}}
        End Sub

        Public ReadOnly Property Modalities As IDictionary(Of ModalityTypes, Modality)

        Public ReadOnly Property Properties As IDictionary(Of ConversationProperty, Object)
            Get
                Return New Dictionary(Of ConversationProperty, Object) From {{ConversationProperty.Id, Id}}
            End Get
        End Property

        Public ReadOnly Property State As ConversationState
            Get
                Return _State
            End Get
        End Property

        Public ReadOnly Property Participants As IList(Of Participant)
            Get
                SyncLock _Participants
                    Return _Participants.ToList()
                End SyncLock
            End Get
        End Property

        Friend ReadOnly Property RemoteUri As String
            Get
                Dim Remote As Participant = Participants.LastOrDefault(Function(P) Not P.IsSelf)
                Return If(Remote Is Nothing, "", CStr(Remote.Properties(ParticipantProperty.Uri)))
            End Get
        End Property

        ''' <summary>
        ''' Action is ignored in this stub, so every action counts as available while the
        ''' conversation is Active, whereas the real client answers for the particular action asked
        ''' about.
        ''' </summary>
        Public Function CanInvoke(Action As ConversationAction) As Boolean
            Return _State = ConversationState.Active
        End Function

        Public Sub AddParticipant(Contact As Contact)
            AddParticipant(Contact.Uri, False)
        End Sub

        Public Sub AddParticipant(Endpoint As ContactEndpoint)
            AddParticipant(Endpoint.Uri, False)
        End Sub

        Friend Sub AddParticipant(Uri As String, IsSelf As Boolean)
            SyncLock _Participants
                _Participants.Add(New Participant(Uri, IsSelf))
            End SyncLock
        End Sub

        Friend Sub AddParticipant(Contact As Contact, IsSelf As Boolean)
            AddParticipant(If(Contact Is Nothing, "", Contact.Uri), IsSelf)
        End Sub

        ''' <summary>
        ''' Hangs up: the audio modality goes Disconnected and the conversation is removed. Ending
        ''' an ended conversation does nothing.
        ''' </summary>
        Public Sub [End]()
            SyncLock _Participants
                If _State = ConversationState.Terminated Then Return
                _State = ConversationState.Terminated
            End SyncLock
            _Worker.Post(Sub()
                             _Worker.Log("ended call with " & RemoteUri & " (" & Id & ")")
                             AudioVideo.SetState(ModalityState.Disconnected)
                             _Manager.Removed(Me)
                         End Sub)
        End Sub
    End Class

    ''' <summary>
    ''' The audio part of a call, where its state lives.
    ''' </summary>
    Public MustInherit Class Modality
        Private ReadOnly _Worker As StandInWorker
        Private _State As ModalityState = ModalityState.Disconnected

        Public Event ModalityStateChanged As EventHandler(Of ModalityStateChangedEventArgs)

        Friend Sub New(Conversation As Conversation, Worker As StandInWorker)
            Me.Conversation = Conversation
            _Worker = Worker
        End Sub

        Public ReadOnly Property Conversation As Conversation

        Public ReadOnly Property State As ModalityState
            Get
                Return _State
            End Get
        End Property

        Public ReadOnly Property Endpoint As ContactEndpoint
            Get
                Return New ContactEndpoint(Conversation.RemoteUri, ContactEndpointType.Other, Conversation.RemoteUri)
            End Get
        End Property

        Friend Sub SetState(State As ModalityState)
            _State = State
            RaiseEvent ModalityStateChanged(Me, New ModalityStateChangedEventArgs(State))
        End Sub

        ''' <summary>
        ''' Places an outgoing call (Connecting, then Connected) or answers a ringing one.
        ''' </summary>
        Public Function BeginConnect(Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     If _State = ModalityState.Notified Then
                                         _Worker.Log("answered " & Conversation.RemoteUri & " (" & Conversation.Id & ")")
                                     Else
                                         _Worker.Log("call placed to " & Conversation.RemoteUri & " (" & Conversation.Id & ")")
                                         SetState(ModalityState.Connecting)
                                     End If
                                     SetState(ModalityState.Connected)
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        Public Sub EndConnect(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub

        Public Function BeginHold(Callback As AsyncCallback, State As Object) As IAsyncResult
            Return Move("held", ModalityState.OnHold, Callback, State)
        End Function

        Public Sub EndHold(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub

        Public Function BeginRetrieve(Callback As AsyncCallback, State As Object) As IAsyncResult
            Return Move("retrieved", ModalityState.Connected, Callback, State)
        End Function

        Private Function Move(Action As String, NewState As ModalityState, Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     _Worker.Log(Action & " " & Conversation.RemoteUri & " (" & Conversation.Id & ")")
                                     SetState(NewState)
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        Public Sub EndRetrieve(Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
        End Sub

        Public Function BeginTransfer(Contact As Contact, Options As TransferOptions, Callback As AsyncCallback, State As Object) As IAsyncResult
            Return Transfer(Contact.Uri, Callback, State)
        End Function

        Public Function BeginTransfer(Endpoint As ContactEndpoint, Options As TransferOptions, Callback As AsyncCallback, State As Object) As IAsyncResult
            Return Transfer(Endpoint.Uri, Callback, State)
        End Function

        ''' <summary>
        ''' Blind transfer: the call goes Transferring, then ends on this side.
        ''' </summary>
        Private Function Transfer(Destination As String, Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     _Worker.Log("transferred " & Conversation.RemoteUri & " to " & Destination & " (" & Conversation.Id & ")")
                                     SetState(ModalityState.Transferring)
                                     Conversation.End()
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        ''' <summary>
        ''' Joins this call with the other conversation's party; both calls then end on this side.
        ''' </summary>
        Public Function BeginConsultativeTransfer(Target As Conversation, Options As TransferOptions, Callback As AsyncCallback, State As Object) As IAsyncResult
            Return _Worker.Begin(Function()
                                     _Worker.Log("joined " & Conversation.RemoteUri & " with " & Target.RemoteUri & " (" & Conversation.Id & ", " & Target.Id & ")")
                                     SetState(ModalityState.Transferring)
                                     Conversation.End()
                                     Target.End()
                                     Return Nothing
                                 End Function, Callback, State)
        End Function

        ''' <summary>
        ''' Reason is the state the transfer left the call in; Failures stays empty on success.
        ''' </summary>
        Public Sub EndTransfer(ByRef Reason As ModalityState, Failures As List(Of String), Result As IAsyncResult)
            Result.AsyncWaitHandle.WaitOne()
            Reason = _State
        End Sub

        Public Sub EndConsultativeTransfer(ByRef Reason As ModalityState, Failures As List(Of String), Result As IAsyncResult)
            EndTransfer(Reason, Failures, Result)
        End Sub
    End Class

    Namespace AudioVideo
        Public Class AVModality
            Inherits Modality

            Friend Sub New(Conversation As Conversation, Worker As StandInWorker)
                MyBase.New(Conversation, Worker)
            End Sub
        End Class
    End Namespace

End Namespace
