' Wraps the Lync client SDK in a Windows Forms control that signs the user in and out, shows each
' audio conversation as a CallItem in PanelCalls, and runs answer, hold, hang-up and transfer
' actions on whichever conversation is active. The Load handler obtains the client and initializes
' it, and Initialize then hooks the conversation manager and aligns the UI with the current client
' state. Client events arrive off the UI thread, so each handler that touches controls first
' re-invokes itself through Me.Invoke. After sign-in, a series of contact searches fills a
' directory keyed by URI, and a presence subscription then reports status changes for its entries.
' The fields myActiveConversation, myTransferModality, _IntDir and Subscriber are shared between
' the call actions, the asynchronous callbacks and the directory code.
Imports Microsoft.Lync.Model
Imports Microsoft.Lync.Model.Internal
Imports Microsoft.Lync.Model.Conversation
Imports Microsoft.Lync.Model.Conversation.AudioVideo
Imports System.IO

Public Class Lync201X
    ''' <summary>
    ''' Orders strings by length first and only compares text when the lengths are equal, so digit
    ''' strings without leading zeros sort numerically: "9" comes before "10" because length 1 is
    ''' less than length 2.
    ''' </summary>
    Public Class ItemComparer
        Implements System.Collections.Generic.IComparer(Of String)

        ''' <summary>
        ''' Nothing sorts before any non-null string, and two Nothing values compare as equal, so a
        ''' list that holds nulls can be sorted without an exception.
        ''' </summary>
        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
            Dim nameCompare As Integer
            If x Is Nothing Then
                If y Is Nothing Then
                    ' x is null,y is null.
                    Return 0
                Else
                    ' x is null,y is not null.
                    Return -1
                End If
            Else
                If y Is Nothing Then
                    ' x is not null,y is null.
                    Return 1
                Else
                    ' x is not null,y is not null.
                    ' First compare the lengths of the two strings.
                    nameCompare = x.Length.CompareTo(y.Length)

                    ' If the names have the same length, compare the strings.
                    If nameCompare <> 0 Then
                        Return nameCompare
                    Else
                        ' String.CompareTo is culture-sensitive, so equal-length strings are
                        ' ordered by the current culture's rules rather than by character code.
                        Return x.CompareTo(y)
                    End If
                End If
            End If
        End Function

    End Class


#Region "Lync Layout control"
    ''' <summary>
    ''' Shared by every instance of the control, and settings are read from it at the moment they
    ''' are needed, so changes made elsewhere take effect on the next log line, search or state
    ''' change.
    ''' </summary>
    Private Shared Reg As New WELVERIORegistry.Registry

    ''' <summary>
    ''' The 99 only lasts until the first LogMessage call, because each call reloads the value from
    ''' the registry before testing the level.
    ''' </summary>
    Public LogLevel As Int64 = 99
    ''' <summary>
    ''' Writes the line only when the configured level is at least the message level. With LogLevel
    ''' 10, messages at levels 1, 4 and 10 are appended and those at 99 are dropped. Any failure,
    ''' including one while reading the level, is swallowed, so logging never throws into a caller.
    ''' </summary>
    Sub LogMessage(Message As String, Optional Level As Int64 = 1)
        Try
            LogLevel = Reg.LogLevel
            If LogLevel >= Level Then My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\log\OperatorExpressLync.log", Now & " " & Message & vbNewLine, True)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>Event for showing valid buttons
    ''' </summary>
    ''' <param name="Visible">True=SignOut button is visible</param>
    ''' <remarks></remarks>
    Public Event ButtonSignOut(ByVal Visible As Boolean, ByVal Enabled As Boolean)

    ''' <summary>Event for showing valid buttons
    ''' </summary>
    ''' <param name="Visible">True=SignIn button is visible</param>
    ''' <remarks></remarks>
    Public Event ButtonSignIn(ByVal Visible As Boolean, ByVal Enabled As Boolean)

    ''' <summary>
    ''' Visible is true only when the own availability equals ContactAvailability.None; State
    ''' carries the raw availability value held in mylyncState.
    ''' </summary>
    Public Event ButtonAgent(ByVal Visible As Boolean, ByVal State As Integer)

    ''' <summary>Event for showing valid capabilities
    ''' </summary>
    ''' <param name="MakeCalls">True=Lync is capable of making canvas calls</param>
    ''' <remarks></remarks>
    Public Event Capabilities(ByVal MakeCalls As Boolean)

    ''' <summary>Event raised before the directory is loaded
    ''' </summary>
    ''' <remarks></remarks>
    Public Event InitializeLoadDirectory()

    ''' <summary>Event new call entering an empty pipeline</summary>
    ''' <param name="NewCall">The new Call as CallItem object</param>
    ''' <param name="FirstCall">True = First call on entering an empty pipeline, False not first call</param>
    ''' <remarks></remarks>
    Public Event NewCall(ByVal NewCall As CallItem, ByVal FirstCall As Boolean)

    ''' <summary>
    ''' WithEvents makes the Handles clauses below subscribe to client state, capability and
    ''' disconnect events as soon as the Load handler assigns this field.
    ''' </summary>
    Private WithEvents Lync As LyncClient
    ''' <summary>
    ''' Assigned in Initialize; from then on every conversation added or removed in the client
    ''' reaches AddCall or RemoveCall through the Handles clauses.
    ''' </summary>
    Private WithEvents myConversationManager As ConversationManager
    ''' <summary>
    ''' Target of AnswerCall, HoldCall, HangUp and the single-call branch of TransferCall. MakeCall,
    ''' the first state change of a call and a click on an item set it, and RemoveCall clears it
    ''' when that conversation goes away.
    ''' </summary>
    Private WithEvents myActiveConversation As Conversation = Nothing
    ''' <summary>
    ''' Assigned only by MakeCall through TryGetValue and then used to start the outgoing connect.
    ''' </summary>
    Private WithEvents myActiveAVModality As Modality = Nothing
    ''' <summary>
    ''' Last own availability read by UpdateMyLyncStatus. While it is Offline, incoming presence
    ''' changes cancel the contact subscription instead of being forwarded.
    ''' </summary>
    Private mylyncState As Integer = ContactAvailability.Offline

#End Region

#Region "Lync Layout control"
    ''' <summary>
    ''' Texts put into lblStatus: the first when the client is signed out, the second when it signs
    ''' in.
    ''' </summary>
    Public NotSignedIn As String = "Not Signed-In"
    Public NoActiveCalls As String = "No active Calls"
    Public NoAudioDevice As String = "Not able handle Calls"

    ''' <summary>
    ''' Holds the modality of the most recently started transfer or join, because the transfer
    ''' callbacks receive no state object and must end the operation on this modality.
    ''' </summary>
    Private myTransferModality As Modality = Nothing

    ''' <summary>
    ''' Sign-out is only started here, not awaited, so the shutdown request is issued while sign-out
    ''' may still be in progress.
    ''' </summary>
    Public Sub Shutdown()
        lyncSignOut()
        Lync.BeginShutdown(AddressOf lyncBeginShutdown, Nothing)
    End Sub
    ''' <summary>
    ''' Completes the request that LyncInitialize started; LyncInitialize blocks on the wait handle
    ''' until this has run.
    ''' </summary>
    Private Sub LyncBeginInitialize(ByVal Result As System.IAsyncResult)
        Lync.EndInitialize(Result)
    End Sub
    Private Sub lyncBeginShutdown(ByVal Result As System.IAsyncResult)
        Lync.EndShutdown(Result)
    End Sub

    ''' <summary>
    ''' Sign-in failures are ignored here; the outcome reaches the UI through the StateChanged event
    ''' instead.
    ''' </summary>
    Private Sub LyncBeginSignIn(ByVal Result As System.IAsyncResult)
        Try
            Lync.EndSignIn(Result)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Cancels the presence subscription before completing sign-out, and each step has its own Try
    ''' so that a failure in the first still lets the sign-out complete.
    ''' </summary>
    Private Sub LyncBeginSignOut(ByVal result As System.IAsyncResult)
        Try
            Subscriber.Unsubscribe()
        Catch ex As Exception

        End Try
        Try
            Lync.EndSignOut(result)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each Begin call passes its own modality as the state, so the operation is ended on the
    ''' modality that started it, which for an incoming call is not myActiveAVModality.
    ''' </summary>
    Private Sub myActiveAVModalityBeginConnect(ByVal result As System.IAsyncResult)
        Try
            CType(result.AsyncState, Modality).EndConnect(result)
        Catch ex As Exception
            LogMessage("myActiveAVModalityBeginConnect - *** ERROR *** Exception " & ex.Message, 1)
        End Try
    End Sub
    Private Sub myActiveAVModalityBeginHold(ByVal Result As System.IAsyncResult)
        Try
            CType(Result.AsyncState, Modality).EndHold(Result)
        Catch ex As Exception
            LogMessage("myActiveAVModalityBeginHold - *** ERROR *** Exception " & ex.Message, 1)
        End Try
    End Sub
    Private Sub myActiveAVModalityBeginRetrieve(ByVal Result As System.IAsyncResult)
        Try
            CType(Result.AsyncState, Modality).EndRetrieve(Result)
        Catch ex As Exception
            LogMessage("myActiveAVModalityBeginRetrieve - *** ERROR *** Exception " & ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the status image right after a LyncSetState publish has finished, instead of
    ''' waiting for the next timer tick.
    ''' </summary>
    Private Sub LyncBeginPublishContactInformation(ByVal Result As System.IAsyncResult)
        Lync.Self.EndPublishContactInformation(Result)
        UpdateMyLyncStatus()
    End Sub
    ''' <summary>
    ''' Logs at level 10, so the whole trace, errors included, appears only when the configured log
    ''' level is 10 or higher.
    ''' </summary>
    Private Sub LyncBeginTransfer(ByVal Result As System.IAsyncResult)
        Try
            LogMessage("LyncBeginTransfer - Start", 10)
            If Result.IsCompleted = True Then
                LogMessage("LyncBeginTransfer - Completed", 10)
                Dim Reason As New Microsoft.Lync.Model.Conversation.ModalityState, Failures As New System.Collections.Generic.List(Of String)
                Try
                    If Not myTransferModality Is Nothing Then
                        LogMessage("LyncBeginTransfer - EndTransfer", 10)
                        myTransferModality.EndTransfer(Reason, Failures, Result)
                    Else
                        LogMessage("LyncBeginTransfer - EndTransfer - No Active Modality", 10)
                    End If
                Catch ex As Exception
                    LogMessage("LyncBeginTransfer - EndTransfer *** ERROR *** Exception " & ex.Message, 10)
                End Try
            Else
                LogMessage("LyncBeginTransfer - Not Completed", 10)
            End If
        Catch ex As Exception
            LogMessage("LyncBeginTransfer - *** ERROR *** Exception " & ex.Message, 10)
        End Try
        LogMessage("LyncBeginTransfer - Finish", 10)
    End Sub
    ''' <summary>
    ''' Ends the join started by JoinCallEventHandler; if the result is not yet completed it skips
    ''' straight to the finish log line without ending the operation.
    ''' </summary>
    Private Sub LyncBeginConsultativeTransfer(ByVal Result As System.IAsyncResult)
        Try
            LogMessage("LyncBeginConsultativeTransfer - Start", 10)
            If Result.IsCompleted = True Then
                If Not myTransferModality Is Nothing Then
                    Dim Reason As New Microsoft.Lync.Model.Conversation.ModalityState, Failures As New System.Collections.Generic.List(Of String)
                    LogMessage("LyncBeginConsultativeTransfer - EndConsultativeTransfer", 10)
                    myTransferModality.EndConsultativeTransfer(Reason, Failures, Result)
                Else
                    LogMessage("LyncBeginConsultativeTransfer - Modality is Nothing", 10)
                End If
            End If
        Catch ex As Exception
            LogMessage("LyncBeginConsultativeTransfer - *** ERROR *** Exception " & ex.Message, 10)
        End Try
        LogMessage("LyncBeginConsultativeTransfer - Finish", 10)
    End Sub


    Private Sub lync_CapabilitiesChanged(sender As Object, e As Microsoft.Lync.Model.PreferredCapabilitiesChangedEventArgs) Handles Lync.CapabilitiesChanged

    End Sub
    Private Sub lync_ClientDisconnected(sender As Object, e As System.EventArgs) Handles Lync.ClientDisconnected

    End Sub
    Private Delegate Sub lync_StateChangedCallback(ByVal sender As Object, ByVal e As Microsoft.Lync.Model.ClientStateChangedEventArgs)
    ''' <summary>
    ''' Maps the client's state onto the control's picture, status image, label and button events.
    ''' Initialize also calls it directly with Nothing as the event args, which works because only
    ''' Lync.State is read, never e. States not listed below change nothing, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub lync_StateChanged(ByVal sender As System.Object, ByVal e As Microsoft.Lync.Model.ClientStateChangedEventArgs) Handles Lync.StateChanged

        Try
            ' Re-enters on the UI thread with the same arguments and returns, so the code below
            ' always runs on the thread that owns the controls.
            If Me.InvokeRequired Then
                Dim d As New lync_StateChangedCallback(AddressOf lync_StateChanged)
                Me.Invoke(d, New Object() {sender, e})
                Return
            End If
            LogMessage("lync_StateChanged - State:" & Lync.State.ToString, 4)
            Select Case Lync.State
                Case ClientState.SignedIn
                    Dim _image
                    Try
                        ' A missing own photo yields Nothing and leaves the old picture in place;
                        ' an exception while preparing it clears the picture instead.
                        _image = GetPicture
                        If Not _image Is Nothing Then
                            Dim gr As Graphics = Graphics.FromImage(_image)
                            gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                            gr.DrawImage(_image, New Rectangle(0, 0, 200, 200), New Rectangle(0, 0, 200, 200), GraphicsUnit.Pixel)

                            gr.Dispose()
                            pbPictureSelf.Image = _image
                        End If
                    Catch ex As Exception
                        pbPictureSelf.Image = Nothing
                    End Try

                    ' The picture box is shown or hidden following the registry setting, while the
                    ' status image is always shown once signed in.
                    If Reg.ShowPictureSelf Then
                        pbPictureSelf.Visible = True
                    Else
                        pbPictureSelf.Visible = False
                    End If
                    pbLyncStatus.Visible = True
                    RaiseEvent ButtonSignOut(True, True)
                    RaiseEvent ButtonSignIn(False, False)
                    RaiseEvent Capabilities(True)
                    lblStatus.Text = NoActiveCalls
                    UpdateMyLyncStatus()
                    ' Starts the periodic availability refresh, which runs until a sign-out or
                    ' shutdown disables the timer.
                    TimerMyStatus.Enabled = True

                    ' Listeners get InitializeLoadDirectory before GetDirectory raises
                    ' DirectoryLoadBegin, so a directory reload follows every transition into
                    ' SignedIn.
                    RaiseEvent InitializeLoadDirectory()
                    GetDirectory()
                Case ClientState.Uninitialized,
                     ClientState.SignedOut
                    pbPictureSelf.Visible = False
                    pbLyncStatus.Visible = False
                    TimerMyStatus.Enabled = False
                    RaiseEvent ButtonSignIn(True, True)
                    RaiseEvent ButtonSignOut(False, False)
                    RaiseEvent Capabilities(False)
                    ' Hides the agent button while passing the last known availability, which is
                    ' not re-read here.
                    RaiseEvent ButtonAgent(False, mylyncState)
                    lblStatus.Text = NotSignedIn
                ' During transitions both sign buttons are disabled and hidden, so neither action
                ' can be started twice.
                Case ClientState.SigningIn,
                     ClientState.SigningOut,
                     ClientState.Initializing
                    RaiseEvent ButtonSignIn(False, False)
                    RaiseEvent ButtonSignOut(False, False)
                    RaiseEvent Capabilities(False)
                ' Only the timer is stopped, so the tick handler does not read status from a
                ' client that is going away.
                Case ClientState.ShuttingDown
                    TimerMyStatus.Enabled = False
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' CurrentModality and ModalityStateChangedEvent convert ModalityState values to this enum by
    ''' number, so each name here reads correctly only where its value matches the ModalityState
    ''' member with the same number.
    ''' </summary>
    Public Enum Modalities As Integer
        Invalid = -1
        Disconnected = 0
        Connecting = 1
        Notified = 2
        Joining = 3
        ConnectiontoCaller = 4
        Connected = 5
        Suspended = 6
        OnHold = 7
        Forwarding = 8
        Transfering = 9
    End Enum

    ''' <summary>
    ''' The own availability each entry of the State menu publishes through LyncSetState.
    ''' </summary>
    Public Enum UserState As Integer
        ''' <summary>
        ''' Each value is a ContactAvailability that LyncSetState publishes directly. conOOF and
        ''' conAppearAway share Away, so choosing either publishes the same availability.
        ''' </summary>
        conAvailable = ContactAvailability.Free
        conBusy = ContactAvailability.Busy
        conDND = ContactAvailability.DoNotDisturb
        conBRB = ContactAvailability.TemporarilyAway
        conOOF = ContactAvailability.Away
        conAppearAway = ContactAvailability.Away
    End Enum
#Region "ModalityStateChanged"

    ''' <summary>
    ''' Returns the state of whichever call changed last, not necessarily the active one, and the
    ''' conversion to Modalities relies on the numeric match described on the enum.
    ''' </summary>
    ReadOnly Property CurrentModality As Modalities
        Get
            Return _Modalitystate
        End Get
    End Property

    ''' <summary>
    ''' Reads back through CurrentModality as Modalities.Invalid until the first state change
    ''' arrives.
    ''' </summary>
    Private _Modalitystate As ModalityState = ModalityState.Invalid
    ''' <summary>
    ''' Raised with the newest modality state on every change, with Disconnected when a conversation
    ''' is removed, and with the clicked item's state when an item is clicked.
    ''' </summary>
    Public Event ModalityStateChangedEvent(ByVal ModalityState As Modalities)

    ''' <summary>
    ''' Finds the item by reference identity of its conversation and returns Nothing when no item
    ''' wraps it, for example for a conversation without an audio modality, which AddCall never
    ''' added.
    ''' </summary>
    Private Function GetCall(ByVal Conversation As Conversation) As CallItem
        For Each callitem As CallItem In Me.PanelCalls.Controls
            If callitem.Conversation Is Conversation Then
                Return callitem
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The help label shows only when no call item is visible and the registry option is on; a
    ''' newly added, still hidden item keeps it showing.
    ''' </summary>
    Private Sub EvaluateShowHellpText()
        lblStatus.Visible = (getCallCount() = 0) And Reg.ShowHelpCallStatus
    End Sub
    ' Den skal kun være relevant for den aktive samtale
    Public Function getCallCount() As Integer
        Try
            Dim i As Integer = 0
            ' Counts only visible items, and items stay hidden from AddCall until their first
            ' modality state change, so a just-arrived conversation is not yet counted.
            For Each callitem As Control In Me.PanelCalls.Controls
                If callitem.Visible Then i += 1
            Next
            getCallCount = i
        Catch ex As Exception
            getCallCount = 0
        End Try
    End Function
    ''' <summary>
    ''' Returns right after removing the match, so the Controls collection is never enumerated after
    ''' it has changed. The removed item is disposed and its modality handler detached. If the
    ''' removed call was active, no conversation is active afterwards.
    ''' </summary>
    Private Sub RemoveCall(ByVal Conversation As Conversation)
        For Each callitem As CallItem In Me.PanelCalls.Controls
            If callitem.Conversation Is Conversation Then
                Me.PanelCalls.Controls.Remove(callitem)
                Dim AudioVideoModality As Modality = Nothing
                ' Detaches only when the conversation still exposes its audio modality; otherwise
                ' the handler attached in AddCall stays on that modality.
                If Conversation.Modalities.TryGetValue(ModalityTypes.AudioVideo, AudioVideoModality) Then RemoveHandler AudioVideoModality.ModalityStateChanged, AddressOf ModalityStateChanged
                callitem.Dispose()
                If Conversation Is myActiveConversation Then myActiveConversation = Nothing
                EvaluateShowHellpText()
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a new list on each read, so callers can loop over it while items are being added to
    ''' or removed from the panel. It returns Nothing if reading the panel fails.
    ''' </summary>
    ReadOnly Property Calls As List(Of CallItem)
        Get
            Try
                Dim A As New List(Of CallItem)
                For Each CallItem As Object In Me.PanelCalls.Controls
                    Try
                        ' Adding converts each control to CallItem, so a control of another type
                        ' fails here and is left out of the list.
                        A.Add(CallItem)
                    Catch ex As Exception

                    End Try
                Next
                Return A
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Creates a CallItem only for conversations that have an audio modality, routes the item's
    ''' events to the handlers below, and keeps it hidden until ModalityStateChanged reports the
    ''' call's first state.
    ''' </summary>
    Private Sub AddCall(ByVal Conversation As Conversation)

        LogMessage("AddCall - Start", 10)

        Dim AudioVideoModality As Modality = Nothing
        If Conversation.Modalities.TryGetValue(ModalityTypes.AudioVideo, AudioVideoModality) Then
            LogMessage("AddCall - TryGetConversation", 10)
            Dim mycallitem As New CallItem
            AddHandler mycallitem.ItemClickEvent, AddressOf ItemClickEventHandler
            AddHandler mycallitem.Selected, AddressOf ItemSelectedHandler
            AddHandler mycallitem.HoldCallEvent, AddressOf HoldCallEventHandler
            AddHandler mycallitem.UnHoldCallEvent, AddressOf UnHoldCallEventHandler
            AddHandler mycallitem.AnswerCallEvent, AddressOf AnswerCallEventHandler
            AddHandler mycallitem.TransferCallEvent, AddressOf TransferCallEventHandler
            AddHandler mycallitem.JoinCallEvent, AddressOf JoinCallEventHandler

            ' The conversation's Id property becomes the CallID that every action log line prints.
            mycallitem.CallID = Conversation.Properties.Item(ConversationProperty.Id)
            mycallitem.Conversation = Conversation
            ' Each participant other than the user overwrites Source, so with several remote
            ' participants the last one listed is kept.
            For Each Participant As Participant In Conversation.Participants
                If Participant.IsSelf = False Then
                    mycallitem.Source = Participant.Properties(ParticipantProperty.Uri).ToString
                    LogMessage("AddCall - Source: " & mycallitem.Source & " CallID: " & mycallitem.CallID, 10)
                End If
            Next

            ' This handler drives visibility and selection of the item, and RemoveCall detaches it
            ' again.
            AddHandler AudioVideoModality.ModalityStateChanged, AddressOf ModalityStateChanged
            mycallitem.Visible = False
            Me.PanelCalls.Controls.Add(mycallitem)
            mycallitem.BringToFront()
            mycallitem.Dock = DockStyle.Top
            Try
                EvaluateShowHellpText()
            Catch ex As Exception

            End Try
            ' FirstCall is true when this item is the only control in the panel, hidden items
            ' included; for example, a second conversation arriving while one is on hold gets
            ' False.
            RaiseEvent NewCall(mycallitem, Me.PanelCalls.Controls.Count = 1)
        Else
            LogMessage("AddCall - Unable to GetConversation", 4)
        End If
        LogMessage("AddCall - Finish", 10)
    End Sub

    Private Delegate Sub ModalityStateChangedCallback(ByVal sender As System.Object, ByVal e As Microsoft.Lync.Model.Conversation.ModalityStateChangedEventArgs)
    ''' <summary>
    ''' Records the new state, raises it to listeners and updates the item that wraps the
    ''' conversation of the modality that changed. Exceptions are swallowed so that one bad update
    ''' does not stop later events.
    ''' </summary>
    Private Sub ModalityStateChanged(ByVal sender As System.Object, ByVal e As Microsoft.Lync.Model.Conversation.ModalityStateChangedEventArgs)

        If Me.InvokeRequired Then
            Dim d As New ModalityStateChangedCallback(AddressOf ModalityStateChanged)
            Me.Invoke(d, New Object() {sender, e})
            Return
        End If

        Try
            LogMessage("ModalityStateChanged - Modality State:" & CInt(e.NewState), 4)
            ' The sender is the audio modality that AddCall subscribed to, so its Conversation
            ' leads back to the matching item.
            Dim myModality As Modality = sender
            _Modalitystate = e.NewState
            RaiseEvent ModalityStateChangedEvent(_Modalitystate)
            Dim myCallItem As CallItem = Me.GetCall(myModality.Conversation)
            If (Not myCallItem Is Nothing) Then
                ' The first state change of a call reveals its item, selects it and makes its
                ' conversation active, so a new incoming or outgoing call becomes the target of
                ' the call actions.
                If Not myCallItem.Visible Then
                    myCallItem.Visible = True
                    myCallItem.SelectItem = True
                    myActiveConversation = myModality.Conversation
                End If
                ' Disconnected is not passed to the item; the item is removed when the client
                ' reports the conversation as removed.
                If Not (e.NewState = ModalityState.Disconnected) Then myCallItem.SetState(myModality.Conversation, e.NewState)
            End If
            Try
                EvaluateShowHellpText()
            Catch ex As Exception

            End Try
        Catch ex As Exception
        End Try

    End Sub
    Private Delegate Sub MyConversationManager_ConversationAddedCallback(ByVal sender As System.Object, ByVal e As Microsoft.Lync.Model.Conversation.ConversationManagerEventArgs)
    ''' <summary>
    ''' Runs on the UI thread after the marshaling check, because AddCall adds a control to
    ''' PanelCalls.
    ''' </summary>
    Private Sub MyConversationManager_ConversationAdded(ByVal sender As System.Object, ByVal e As Microsoft.Lync.Model.Conversation.ConversationManagerEventArgs) Handles myConversationManager.ConversationAdded
        Try
            If Me.InvokeRequired Then
                Dim d As New MyConversationManager_ConversationAddedCallback(AddressOf MyConversationManager_ConversationAdded)
                Me.Invoke(d, New Object() {sender, e})
                Return
            End If
            LogMessage("ConversationAdded - Start", 10)
            Me.AddCall(e.Conversation)
            LogMessage("ConversationAdded - Finish", 10)
        Catch ex As Exception
            ' A failure here is shown to the user in a message box as well as logged.
            MsgBox("Unable to Add Conversation Error: " & ex.Message)
            LogMessage("ConversationAdded - *** ERROR *** Exception " & ex.Message, 10)
        End Try
    End Sub

    Private Delegate Sub MyConversationManager_ConversationRemovedCallback(ByVal sender As System.Object, ByVal e As Microsoft.Lync.Model.Conversation.ConversationManagerEventArgs)
    Private Sub MyConversationManager_ConversationRemoved(ByVal sender As System.Object, ByVal e As Microsoft.Lync.Model.Conversation.ConversationManagerEventArgs) Handles myConversationManager.ConversationRemoved

        Try
            If Me.InvokeRequired Then
                Dim d As New MyConversationManager_ConversationRemovedCallback(AddressOf MyConversationManager_ConversationRemoved)
                Me.Invoke(d, New Object() {sender, e})
                Return
            End If

            LogMessage("ConversationRemoved - Start", 10)
            Dim myconversation As Conversation = e.Conversation
            ' Listeners are told Disconnected before the item is removed, whichever call was
            ' removed, even one that was not active.
            RaiseEvent ModalityStateChangedEvent(Modalities.Disconnected)
            Me.RemoveCall(myconversation)
            LogMessage("ConversationRemoved - Finish", 10)
        Catch ex As Exception
            LogMessage("ConversationRemoved - *** ERROR ***, Exception " & ex.Message, 1)
        End Try

    End Sub
#End Region
#Region "Directory"
    ''' <summary>
    ''' Raised once per entry with its name, group, department, title, URI, picture and personal
    ''' note.
    ''' </summary>
    Public Event DirectoryEntryAdded(ByVal FullName As String, ByVal Group As String, ByVal Department As String, ByVal title As String, ByVal URI As String, ByVal Picture As Image, ByVal PersonalNote As String)
    Public Event DirectoryClear()
    Public Event DirectoryLoadBegin()
    Public Event DirectoryLoadEnd(ByVal Directory As List(Of SelveTo.ctlDirectory.DirectoryItem))
    Public Event DirectoryItemStatusChanged(ByVal URI As String, ByVal Availability As Integer, ByVal [Activity] As String)
    Private Delegate Sub DirectoryLoadEndHandlerCallback(ByVal _IntDir As Collection)
    Private Delegate Sub ContactInformationChangedHandlerCallback(ByVal sender As System.Object, ByVal e As ContactInformationChangedEventArgs)
    ''' <summary>
    ''' One presence subscription for the whole directory. The Load handler creates it,
    ''' LyncBeginSearch adds contacts to it, DirectoryLoadEndHandler starts it, and it is cancelled
    ''' on sign-out or when the user is offline.
    ''' </summary>
    Public Subscriber As ContactSubscription
    ''' <summary>
    ''' Forwards a subscribed contact's new activity and availability as DirectoryItemStatusChanged.
    ''' The sender is read late-bound as an Object, so its Uri and GetContactInformation are
    ''' resolved at run time.
    ''' </summary>
    Private Sub ContactInformationChangedHandler(ByVal sender As System.Object, ByVal e As ContactInformationChangedEventArgs)


        If Me.InvokeRequired Then
            Dim d As New ContactInformationChangedHandlerCallback(AddressOf ContactInformationChangedHandler)
            Me.Invoke(d, New Object() {sender, e})
            Return
        End If


        Try
            LogMessage("ContactInformationChangedHandler - Change - URI: " & sender.uri, 1)
            ' While the own availability is Offline, the first change that arrives cancels the
            ' whole subscription rather than raising status events.
            If mylyncState = ContactAvailability.Offline Then
                Subscriber.Unsubscribe()
                Return
            End If
            Dim _Activity As String = sender.GetContactInformation(ContactInformationType.Activity)
            Dim _Availability As Integer = sender.GetContactInformation(ContactInformationType.Availability)
            RaiseEvent DirectoryItemStatusChanged(sender.uri, _Availability, _Activity)

        Catch ex As NotSignedInException
            Subscriber.Unsubscribe()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Directory entries keyed by URI. A Visual Basic Collection rejects a duplicate key and
    ''' matches keys without regard to case, and GetDirectory does not clear it, so entries from
    ''' earlier loads stay and are not searched again.
    ''' </summary>
    Dim _IntDir As New Collection
    ''' <summary>
    ''' Default property, so the control can be indexed by URI; an unknown URI makes the Collection
    ''' throw, which returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property GetContact(ByVal Uri As System.String) As Object
        Get
            Try
                Return _IntDir.Item(Uri)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Reads status through late binding on C; if either read fails, the ByRef arguments keep their
    ''' current values and the failure is only logged.
    ''' </summary>
    Public Sub GetContactStatus(ByVal C As Object, ByRef availability As Integer, ByRef activity As String)
        Try
            activity = C.GetContactInformation(ContactInformationType.Activity)
            availability = C.GetContactInformation(ContactInformationType.Availability)
        Catch ex As Exception
            LogMessage("GetContactStatus - *** ERROR *** Setting Entry Activity and Availablity failed: " & ex.Message, 10)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes an entry in place from its stored Lync contact; an entry whose contact was never
    ''' set fails the read and is only logged.
    ''' </summary>
    Public Sub GetContactStatus(ByVal C As SelveTo.ctlDirectory.DirectoryItem)
        Dim _Contact As Contact = C.LyncContact
        Try

            C.Activity = _Contact.GetContactInformation(ContactInformationType.Activity)
            C.Availability = _Contact.GetContactInformation(ContactInformationType.Availability)
        Catch ex As Exception
            LogMessage("GetContactStatus - *** ERROR *** Setting Entry Activity and Availablity failed: " & ex.Message, 10)
        End Try
    End Sub

    ''' <summary>
    ''' Completes one directory search and merges its contacts into _IntDir. It runs on the search
    ''' callback thread and touches no controls until the final hand-off, which
    ''' DirectoryLoadEndHandler marshals.
    ''' </summary>
    Public Sub LyncBeginSearch(result As System.IAsyncResult)
        LogMessage("LyncBeginSearch - Start", 99)
        Dim SearchResults As Microsoft.Lync.Model.SearchResults = Lync.ContactManager.EndSearch(result)
        LogMessage("LyncBeginSearch - Contact Manager EndSearch", 99)
        If Not SearchResults Is Nothing Then
            LogMessage("LyncBeginSearch - Contact Manager EndSearch - returned count " & SearchResults.Contacts.Count, 99)
            If SearchResults.Contacts.Count > 0 Then
                For Each Contact As Contact In SearchResults.Contacts
                    Try
                        ' Keeps only contacts whose URI contains the registry domain filter,
                        ' compared without regard to case.
                        If Contact.Uri.ToUpper.Contains(Reg.DomainFilter.ToUpper) Then
                            ' A contact that several single-character searches return is processed
                            ' once, because later results find its URI already present.
                            If Not _IntDir.Contains(Contact.Uri) Then
                                LogMessage("LyncBeginSearch - Loop Contact - Start", 99)
                                Dim _Entry As New SelveTo.ctlDirectory.DirectoryItem

                                Dim _Capability As Int32 = Contact.GetContactInformation(ContactInformationType.Capabilities)

                                _Entry.LyncModality = _Capability
                                LogMessage("LyncBeginSearch - Capablitiy: " & _Entry.LyncModality, 10)

                                ' Contacts whose capability value is below the registry minimum
                                ' are only logged and never become entries.
                                If _Capability < Reg.MinimumCapability Then
                                    LogMessage("LyncBeginSearch - Contact is not legilabel as contact : " & Contact.GetContactInformation(ContactInformationType.DisplayName), 10)
                                Else
                                    LogMessage("LyncBeginSearch - Contact URI: " & Contact.Uri, 10)
                                    _Entry.URI = Contact.Uri
                                    LogMessage("LyncBeginSearch - Contact Display Name: " & Contact.GetContactInformation(ContactInformationType.DisplayName).ToString, 10)

                                    ' Skips application endpoints, phone-context URIs and names
                                    ' shorter than three characters; for example, a contact
                                    ' displayed as "AB" is left out.
                                    If _Entry.URI.ToLower.StartsWith("sip:rtcapplication-") Or _Entry.URI.Contains("phone-context=defaultprofile") Or Contact.GetContactInformation(ContactInformationType.DisplayName).ToString.Length < 3 Then
                                        LogMessage("LyncBeginSearch - system user excluded: " & Contact.Uri, 10)
                                    Else
                                        Try
                                            ' The entry is stored before its fields are filled,
                                            ' and since it is an object reference the assignments
                                            ' below still appear in the stored entry. If the add
                                            ' fails, the contact is skipped completely.
                                            _IntDir.Add(_Entry, _Entry.URI)
                                        Catch ex As Exception
                                            LogMessage("LyncBeginSearch - *** ERROR *** Adding Entry to Directory failed: " & ex.Message, 10)
                                            Continue For
                                        End Try
                                        Try
                                            ' A failure partway through leaves the remaining
                                            ' fields unset; the entry stays in the directory and
                                            ' processing continues with the photo.
                                            _Entry.FullName = Contact.GetContactInformation(ContactInformationType.DisplayName)
                                            _Entry.Company = Contact.GetContactInformation(ContactInformationType.Company)
                                            _Entry.Title = Contact.GetContactInformation(ContactInformationType.Title)
                                            _Entry.Department = Contact.GetContactInformation(ContactInformationType.Department)
                                            _Entry.PersonalNote = Contact.GetContactInformation(ContactInformationType.PersonalNote)
                                            Dim tmp As Object = Contact.GetContactInformation(ContactInformationType.EmailAddresses)
                                            ' A missing e-mail value becomes an empty string
                                            ' rather than Nothing.
                                            _Entry.EMail = IIf(tmp Is Nothing, "", tmp)
                                            _Entry.Office = Contact.GetContactInformation(ContactInformationType.Office)
                                            _Entry.OOF = Contact.GetContactInformation(ContactInformationType.OutOfOfficeNote)
                                            _Entry.LocationName = Contact.GetContactInformation(ContactInformationType.LocationName)
                                            _Entry.LyncContact = Contact
                                        Catch ex As Exception
                                            LogMessage("LyncBeginSearch - *** ERROR *** Setting Entry data failed: " & ex.Message, 10)
                                        End Try
                                        Try

                                            ' A contact without a readable photo keeps no picture;
                                            ' the error is ignored.
                                            Dim PictureStream As Stream = Contact.GetContactInformation(ContactInformationType.Photo)
                                            _Entry.photo = New Bitmap(PictureStream)
                                        Catch ex As Exception

                                        End Try

                                        ' Copies the display text of mobile, home and work phone
                                        ' endpoints; a later endpoint of the same type overwrites
                                        ' an earlier one.
                                        Dim ContactEndpoints As Object = Contact.GetContactInformation(ContactInformationType.ContactEndpoints)
                                        For Each ContactEndpoint As ContactEndpoint In ContactEndpoints
                                            Try
                                                Select Case ContactEndpoint.Type
                                                    Case ContactEndpointType.MobilePhone
                                                        _Entry.Mobile = ContactEndpoint.DisplayName
                                                    Case ContactEndpointType.HomePhone
                                                        _Entry.Homephone = ContactEndpoint.DisplayName
                                                    Case ContactEndpointType.WorkPhone
                                                        _Entry.WorkPhone = ContactEndpoint.DisplayName
                                                End Select
                                            Catch ex As Exception

                                            End Try
                                        Next
                                        Try
                                            ' Only contacts with a non-zero capability are
                                            ' subscribed for presence and get their current
                                            ' status; the others get status 0 and never raise
                                            ' change events.
                                            If Not _Entry.LyncModality = 0 Then
                                                AddHandler Contact.ContactInformationChanged, AddressOf ContactInformationChangedHandler
                                                Subscriber.AddContact(Contact)

                                                _Entry.Activity = Contact.GetContactInformation(ContactInformationType.Activity)
                                                _Entry.Availability = Contact.GetContactInformation(ContactInformationType.Availability)
                                            Else
                                                _Entry.Activity = 0
                                                _Entry.Availability = 0

                                            End If


                                        Catch ex As Exception
                                            LogMessage("LyncBeginSearch - *** ERROR *** Setting Entry Activity and Availablity failed: " & ex.Message, 10)
                                        End Try

                                    End If
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        LogMessage("LyncBeginSearch - *** ERROR *** Setting Entry Activity and Availablity failed: " & ex.Message, 10)
                    End Try
                Next
            Else
                LogMessage("LyncBeginSearch - No Data in Search", 99)
            End If
        End If

        ' The state object is the search string, so the directory is handed over when the callback
        ' for "å", the last character GetDirectory searches for, has finished.
        If result.AsyncState = "å" Then
            LogMessage("LyncBeginSearch - DirectoryLoadEndHandler", 10)
            DirectoryLoadEndHandler(_IntDir)
        End If
        LogMessage("LyncBeginSearch - End", 99)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, copies every collected entry into the list raised to listeners, sorts
    ''' it and then starts the presence subscription for the contacts added during the searches.
    ''' </summary>
    Private Sub DirectoryLoadEndHandler(ByVal _IntDir As Collection)
        If Me.InvokeRequired Then
            Dim d As New DirectoryLoadEndHandlerCallback(AddressOf DirectoryLoadEndHandler)
            Me.Invoke(d, New Object() {_IntDir})
            Return
        End If
        For Each _Con In _IntDir
            _Directory.Add(_Con)
        Next
        ' Uses the default comparison of the directory item type, since no comparer is passed.
        _Directory.Sort()
        Dim _RefreshRate() As ContactInformationType = {ContactInformationType.Activity, _
         ContactInformationType.Availability}
        ' Only activity and availability are requested, at the high refresh rate, which are the
        ' two values ContactInformationChangedHandler reads.
        Subscriber.Subscribe(ContactSubscriptionRefreshRate.High, _RefreshRate)

        RaiseEvent DirectoryLoadEnd(_Directory)
    End Sub

    ''' <summary>
    ''' The sorted list raised by DirectoryLoadEnd, rebuilt from _IntDir on every load.
    ''' </summary>
    Private _Directory As List(Of SelveTo.ctlDirectory.DirectoryItem)

    ''' <summary>
    ''' Starts one asynchronous contact search per character, each returning at most 1000 results,
    ''' and relies on LyncBeginSearch to merge them by URI and to finish the load.
    ''' </summary>
    Public Sub GetDirectory()
        LogMessage("GetDirectory - Start", 99)

        ' Clearing before dropping the reference also empties the list that an earlier
        ' DirectoryLoadEnd handed to listeners.
        If Not _Directory Is Nothing Then
            _Directory.Clear()
            _Directory = Nothing
        End If
        _Directory = New List(Of SelveTo.ctlDirectory.DirectoryItem)
        RaiseEvent DirectoryLoadBegin()
        If Not Lync Is Nothing Then

            Dim chararray() As Char = "0123456789abcdefghijklmnopqrstuvwzyxæøå".ToCharArray
            Dim searchstring As String = ""
            For Each T As Char In chararray
                searchstring = T
                LogMessage("GetDirectory - Search for: " & searchstring, 10)
                Try


                    ' The search string is passed as the state object, which is what
                    ' LyncBeginSearch tests to detect the final search; a search that fails to
                    ' start is only logged.
                    Lync.ContactManager.BeginSearch(searchstring, SearchProviders.Default, SearchFields.All, SearchOptions.Default, 1000, AddressOf LyncBeginSearch, searchstring)
                Catch ex As Exception
                    LogMessage("GetDirectory - *** ERROR *** ContactManager.BeginSearch - Exception: " & ex.Message, 1)

                End Try

            Next


        End If


    End Sub
#End Region
#End Region
#Region "Lync Actions"
    ''' <summary>
    ''' Initializes an uninitialized client first, blocking until that is done, and then signs in
    ''' with the registry SIP address, user and password only if the client is signed out; in any
    ''' other state nothing happens.
    ''' </summary>
    Public Sub LyncSignIn()
        If Not Lync Is Nothing Then
            If Lync.State = ClientState.Uninitialized Then LyncInitialize()
            If Lync.State = ClientState.SignedOut Then
                Lync.BeginSignIn(Reg.LyncSIP, Reg.LyncUser, Reg.LyncPassword, AddressOf LyncBeginSignIn, Nothing)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sign-out starts only from SignedIn; in every other state the call does nothing.
    ''' </summary>
    Public Sub lyncSignOut()
        If Not Lync Is Nothing Then
            If Lync.State = ClientState.Uninitialized Then Exit Sub
            If Lync.State = ClientState.SignedIn Then Lync.BeginSignOut(AddressOf LyncBeginSignOut, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Creates a new conversation, makes it active, adds the destination and starts connecting its
    ''' audio modality, passing the modality as the callback state.
    ''' </summary>
    Public Sub MakeCall(ByVal Destination As String, Optional ByVal ToVoicemail As Boolean = False)
        Try
            Dim EP As ContactEndpoint
            Dim Contact As Contact
            LogMessage("MakeCall - Start - " & Destination, 10)
            myActiveConversation = myConversationManager.AddConversation()
            If myActiveConversation.CanInvoke(ConversationAction.AddParticipant) Then
                LogMessage("MakeCall - CanInvoke", 10)

                If ToVoicemail Then
                    ' A voicemail call targets an endpoint made from the destination with
                    ' ";opaque=app:voicemail" appended, instead of the contact itself.
                    EP = Lync.Self.Contact.CreateContactEndpoint(Destination & ";opaque=app:voicemail")
                    If Not EP Is Nothing Then
                        LogMessage("Resolved URI:" & EP.Uri, 10)
                        myActiveConversation.AddParticipant(EP)
                        ' TryGetValue stores the audio modality in myActiveAVModality, which the
                        ' connect below then uses.
                        If myActiveConversation.Modalities.TryGetValue(ModalityTypes.AudioVideo, myActiveAVModality) Then
                            LogMessage("MakeCall - Begin Connect", 10)
                            myActiveAVModality.BeginConnect(AddressOf myActiveAVModalityBeginConnect, myActiveAVModality)
                            LogMessage("MakeCall - Connect Began", 10)
                        Else
                            LogMessage("MakeCall - No valid modality", 4)
                        End If
                    Else
                        LogMessage("MakeCall - Cannot Convert URL to a Contact", 4)
                    End If
                Else
                    Contact = Lync.ContactManager.GetContactByUri(Destination)
                    If Not Contact Is Nothing Then
                        LogMessage("Resolved URI:" & Contact.Uri, 10)
                        myActiveConversation.AddParticipant(Contact)
                        If myActiveConversation.Modalities.TryGetValue(ModalityTypes.AudioVideo, myActiveAVModality) Then
                            LogMessage("MakeCall - Begin Connect", 10)
                            myActiveAVModality.BeginConnect(AddressOf myActiveAVModalityBeginConnect, myActiveAVModality)
                            LogMessage("MakeCall - Connect Began", 10)
                        Else
                            LogMessage("MakeCall - No valid modality", 4)
                        End If
                    Else
                        LogMessage("MakeCall - Cannot Convert URL to a Contact", 4)
                    End If
                End If
            Else
                LogMessage("MakeCall - Cannot Invoke Conversation", 4)
            End If
            LogMessage("MakeCall - Finished", 10)
        Catch ex As Exception
            LogMessage("MakeCall - *** ERROR *** Exception - " & ex.Message, 1)
        End Try
    End Sub
    Public Sub AnswerCall()
        LogMessage("AnswerCall - Start", 10)
        Try
            For Each MyCall As CallItem In Calls
                LogMessage("AnswerCall - Conversation CallID:" & MyCall.CallID & " State:" & MyCall.Conversation.State, 10)

                ' Only the active conversation is considered: a held call is taken off hold,
                ' anything else is answered, and the loop stops after the first match.
                If MyCall.Conversation Is myActiveConversation Then

                    ' Den aktive samtale er den der skal holdes
                    If MyCall.State = Modalities.OnHold Then
                        LogMessage("AnswerCall - Unhold " & MyCall.CallID, 10)
                        MyCall.UnHold()
                        Exit Sub
                    Else
                        LogMessage("AnswerCall - Asnwer " & MyCall.CallID, 10)
                        MyCall.AnswerCall()
                        Exit Sub
                    End If
                End If
            Next
            LogMessage("AnswerCall - No Call found to Hold", 10)
        Catch ex As Exception
            LogMessage("AnswerCall - *** ERROR *** Exception " & ex.Message, 1)
        End Try
        LogMessage("AnswerCall - Finish", 10)
    End Sub
    ''' <summary>
    ''' Connecting the audio modality is how an incoming call is answered, with the modality passed
    ''' as state so the shared callback ends the right operation.
    ''' </summary>
    Public Sub AnswerCallEventHandler(ByVal Conversation As Conversation)
        Try
            LogMessage("AnswerCallEventHandler - Start", 10)
            Dim AudioVideoModality As Modality = Nothing
            If Conversation.Modalities.TryGetValue(ModalityTypes.AudioVideo, AudioVideoModality) Then
                LogMessage("AnswerCallEventHandler - Got modailty " & AudioVideoModality.Endpoint.Uri, 10)
                LogMessage("AnswerCallEventHandler - Begin Asnwer CallID:" & Conversation.Properties.Item(ConversationProperty.Id), 10)
                AudioVideoModality.BeginConnect(AddressOf myActiveAVModalityBeginConnect, AudioVideoModality)
            Else
                LogMessage("AnswerCallEventHandler - Unable to get Modality", 10)
            End If
        Catch ex As Exception
            LogMessage("AnswerCallEventHandler - *** ERROR *** Exception " & ex.Message, 1)
        End Try
        LogMessage("AnswerCallEventHandler - Finish", 10)

    End Sub

    ''' <summary>
    ''' Retrieves a held call by starting a retrieve on the conversation's audio modality.
    ''' </summary>
    Public Sub UnHoldCallEventHandler(ByVal Conversation As Conversation)
        Try
            LogMessage("UnHoldCallEventHandler - Start", 10)
            Dim AudioVideoModality As Modality = Nothing
            If Conversation.Modalities.TryGetValue(ModalityTypes.AudioVideo, AudioVideoModality) Then
                LogMessage("UnHoldCallEventHandler - Got modailty " & AudioVideoModality.Endpoint.Uri, 10)
                LogMessage("UnHoldCallEventHandler - Begin Asnwer CallID:" & Conversation.Properties.Item(ConversationProperty.Id), 10)
                AudioVideoModality.BeginRetrieve(AddressOf myActiveAVModalityBeginRetrieve, AudioVideoModality)
            Else
                LogMessage("UnHoldCallEventHandler - Unable to get Modality", 10)
            End If
        Catch ex As Exception
            LogMessage("UnHoldCallEventHandler - *** ERROR *** Exception " & ex.Message, 1)
        End Try
        LogMessage("UnHoldCallEventHandler - Finish", 10)

    End Sub
    'HoldCall
    Public Sub HoldCall()
        ' Finds the active conversation among the items and asks its item to hold it; it stops at
        ' the first match and only logs when none matches.
        LogMessage("HoldCall - Start", 10)
        Try
            For Each MyCall As CallItem In Calls
                LogMessage("HoldCall - Conversation CallID:" & MyCall.CallID & " State:" & MyCall.Conversation.State, 10)
                If MyCall.Conversation Is myActiveConversation Then
                    ' Den aktive samtale skal holdes
                    LogMessage("HoldCall - Hold " & MyCall.CallID, 10)
                    MyCall.HoldCall()
                    Exit Sub
                End If
            Next
            LogMessage("HoldCall - No Call found to Hold", 10)
        Catch ex As Exception
            LogMessage("HoldCall - *** ERROR *** Exception " & ex.Message, 1)
        End Try
        LogMessage("HoldCall - Finish", 10)
    End Sub
    ''' <summary>
    ''' Starts the hold on the given conversation's audio modality; the outcome is reported through
    ''' ModalityStateChanged.
    ''' </summary>
    Public Sub HoldCallEventHandler(ByVal Conversation As Conversation)
        Try
            LogMessage("HoldCallEventHandler - Start", 10)
            Dim AudioVideoModality As Modality = Nothing
            If Conversation.Modalities.TryGetValue(ModalityTypes.AudioVideo, AudioVideoModality) Then
                LogMessage("HoldCallEventHandler - Got modailty " & AudioVideoModality.Endpoint.Uri, 10)
                LogMessage("HoldCallEventHandler - Begin Hold CallID:" & Conversation.Properties.Item(ConversationProperty.Id), 10)
                AudioVideoModality.BeginHold(AddressOf myActiveAVModalityBeginHold, AudioVideoModality)
            Else
                LogMessage("HoldCallEventHandler - Unable to get Modality", 10)
            End If
        Catch ex As Exception
            LogMessage("HoldCallEventHandler - *** ERROR *** Exception " & ex.Message, 1)
        End Try
        LogMessage("HoldCallEventHandler - Finish", 10)
    End Sub
    'HangUp
    Public Sub HangUp()
        ' Hangs up only the active conversation, through its item; other calls are untouched.
        LogMessage("HangUp - Start", 10)
        Try
            For Each MyCall As CallItem In Calls
                LogMessage("HangUp - Conversation CallID:" & MyCall.CallID & " State:" & MyCall.Conversation.State, 10)
                If MyCall.Conversation Is myActiveConversation Then
                    LogMessage("HangUp - Release " & MyCall.CallID, 10)
                    MyCall.HangUp()
                    Exit Sub
                End If
            Next
            LogMessage("HangUp - No Call found to Release", 10)
        Catch ex As Exception
            LogMessage("HangUp - *** ERROR *** Exception " & ex.Message, 1)
        End Try
        LogMessage("HangUp - Finish", 10)
    End Sub
    ''' <summary>
    ''' Resolves the destination either to a voicemail endpoint or to a contact, then starts a blind
    ''' transfer of the conversation's audio modality to it.
    ''' </summary>
    Public Sub TransferCallEventHandler(ByVal Connection As Conversation, ByVal Destination As String, Optional ByVal Voicemail As Boolean = False)
        Try
            Dim Audio As Modality = Nothing
            LogMessage("TransferCallEventHandler - Active Conversation:" & Connection.State, 10)
            LogMessage("TransferCallEventHandler - Destination :" & Destination, 10)

            If Voicemail Then
                Dim EP As ContactEndpoint = Lync.Self.Contact.CreateContactEndpoint(Destination & ";opaque=app:voicemail")
                If Not EP Is Nothing Then
                    LogMessage("TransferCallEventHandler Resolved: " & EP.Uri, 10)
                    If Connection.Modalities.TryGetValue(ModalityTypes.AudioVideo, Audio) Then
                        ' Stored before the transfer starts so that LyncBeginTransfer can end the
                        ' operation on this modality.
                        myTransferModality = Audio
                        Audio.BeginTransfer(EP, TransferOptions.None, AddressOf LyncBeginTransfer, Nothing)
                    Else
                        LogMessage("TransferCallEventHandler - No valid modality", 10)
                    End If
                Else
                    LogMessage("TransferCallEventHandler - Not able to get a lync contact", 10)
                End If
            Else
                Dim Contact As Contact = Lync.ContactManager.GetContactByUri(Destination)
                If Not Contact Is Nothing Then
                    LogMessage("TransferCallEventHandler Resolved: " & Contact.Uri, 10)
                    If Connection.Modalities.TryGetValue(ModalityTypes.AudioVideo, Audio) Then
                        myTransferModality = Audio
                        Audio.BeginTransfer(Contact, TransferOptions.None, AddressOf LyncBeginTransfer, Nothing)
                    Else
                        LogMessage("TransferCallEventHandler - No valid modality", 10)
                    End If
                Else
                    LogMessage("TransferCallEventHandler - Not able to get a lync contact", 10)
                End If
            End If
        Catch ex As Exception
            LogMessage("TransferCallEventHandler - *** ERROR *** Exception" & ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Joins two calls by transferring OtherParty's audio modality consultatively to the Connection
    ''' conversation.
    ''' </summary>
    Public Sub JoinCallEventHandler(ByVal Connection As Conversation, ByVal OtherParty As Conversation)

        LogMessage("JoinCallEventHandler - Start", 10)
        Try
            LogMessage("JoinCallEventHandler - Connection: " & Connection.Properties.Item(ConversationProperty.Id), 10)
            LogMessage("JoinCallEventHandler - OtherParty: " & OtherParty.Properties.Item(ConversationProperty.Id), 10)

            Dim Audio As Modality = Nothing

            If OtherParty.Modalities.TryGetValue(ModalityTypes.AudioVideo, Audio) Then
                LogMessage("JoinCallEventHandler - BeginConsultativeTransfer", 10)
                myTransferModality = Audio
                ' Starts a consultative transfer on the other party's modality, with Connection as
                ' the target. LyncBeginConsultativeTransfer ends it on myTransferModality.
                Audio.BeginConsultativeTransfer(Connection, TransferOptions.None, AddressOf LyncBeginConsultativeTransfer, Nothing)
            Else
                LogMessage("JoinCallEventHandler - No Valid Modality", 10)
            End If
        Catch ex As Exception
            LogMessage("JoinCallEventHandler *** ERROR ***, Exception " & ex.Message, 1)
        End Try
        LogMessage("JoinCallEventHandler - Finish", 10)
    End Sub
    ''' <summary>
    ''' With exactly one call it transfers that call if it is the active one; with any other count,
    ''' zero included, it pairs the first connected call with the first held call.
    ''' </summary>
    Public Sub TransferCall(ByVal Destination As String, Optional ByVal Voicemail As Boolean = False)
        LogMessage("TransferCall - Start", 10)
        LogMessage("TransferCall - Destination:" & Destination, 10)
        Try
            ' If the single call is not the active one, the loop finds nothing and only the "No
            ' Call found" line is logged.
            If Calls.Count = 1 Then
                LogMessage("TransferCall - Transfer - Start", 10)
                For Each MyCall As CallItem In Calls
                    LogMessage("TransferCall - Conversation CallID: " & MyCall.CallID & " State: " & MyCall.Conversation.State, 10)
                    If MyCall.Conversation Is myActiveConversation Then
                        LogMessage("TransferCall - Transfer CallID: " & MyCall.CallID, 10)
                        MyCall.Transfer(Destination, Voicemail)
                        LogMessage("TransferCall - Transfer - Finish", 10)
                        Exit Sub
                    End If
                Next
                LogMessage("TransferCall - No Call found to Transfer", 10)
            Else
                LogMessage("TransferCall - Join - Start", 10)

                Dim ActiveCall As CallItem = Nothing, Holdcall As CallItem = Nothing
                For Each MyCall As CallItem In Calls
                    ' Both searches use the item's State, so a call that is neither connected nor
                    ' on hold is never chosen.
                    If MyCall.State = Modalities.Connected Then
                        ActiveCall = MyCall
                        Exit For
                    End If
                Next
                For Each MyCall As CallItem In Calls
                    If MyCall.State = Modalities.OnHold Then
                        Holdcall = MyCall
                        Exit For
                    End If
                Next
                ' When both are found, the alternative method hangs up the connected call, waits
                ' 250 ms, and then transfers the held call to the destination instead of joining
                ' the two.
                If Reg.AlternativeTransferMethod And Not ActiveCall Is Nothing And Not Holdcall Is Nothing Then
                    ActiveCall.HangUp()
                    Threading.Thread.Sleep(250)
                    Holdcall.Transfer(Destination, False)
                Else
                    ' The connected item joins the held conversation; with no calls, or with a
                    ' connected or held call missing, only the failure is logged.
                    If Not ActiveCall Is Nothing And Not Holdcall Is Nothing Then
                        ActiveCall.Join(Holdcall.Conversation)
                    Else
                        LogMessage("TransferCall - Unable to transfer", 10)
                    End If
                    LogMessage("TransferCall - Join - Finish", 10)
                End If

            End If
        Catch ex As Exception
            LogMessage("TransferCall - *** ERROR *** Exception " & ex.Message, 1)
        End Try
        LogMessage("TransferCall - Finish", 10)

    End Sub
#End Region
#Region "Items"
    ''' <summary>
    ''' Clears the selection on every other item, so at most one item stays selected.
    ''' </summary>
    Public Sub ItemSelectedHandler(ByVal Sender As CallItem)
        For Each Callitem As CallItem In Calls
            If Not Callitem Is Sender Then
                Callitem.SelectItem = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' A click makes that item's conversation the target of the call actions and reports its state,
    ''' so listeners show the clicked call rather than the one that changed last.
    ''' </summary>
    Public Sub ItemClickEventHandler(ByVal CallItem As CallItem)

        LogMessage("ItemClickEventHandler - Start", 10)
        LogMessage("ItemClickEventHandler - CallID: " & CallItem.CallID & " State: " & CallItem.State, 10)

        myActiveConversation = CallItem.Conversation
        CallItem.SelectItem = True
        RaiseEvent ModalityStateChangedEvent(CallItem.State)
        LogMessage("ItemClickEventHandler - Finish", 10)

    End Sub
#End Region
    ''' <summary>
    ''' The client's ClientState as an integer.
    ''' </summary>
    ReadOnly Property State As Integer
        Get
            Return Lync.State
        End Get
    End Property
    ''' <summary>
    ''' Starts initialization only from Uninitialized and blocks the calling thread until
    ''' LyncBeginInitialize has ended it; errors, including a missing client, are swallowed.
    ''' </summary>
    Private Sub LyncInitialize()
        Try
            If Lync.State = ClientState.Uninitialized Then
                Dim Result As System.IAsyncResult
                Result = Lync.BeginInitialize(AddressOf LyncBeginInitialize, Nothing)
                Result.AsyncWaitHandle.WaitOne()
            End If
        Catch ex As Exception

        End Try
    End Sub
''' <summary>
''' Must run after the Load handler has obtained the client; it makes sure the client is
''' initialized, hooks conversation events and brings the controls into line with the current state.
''' Any error is swallowed.
''' </summary>
Public Sub Initialize()
    Try
        If Lync.State = ClientState.Uninitialized Then
            LyncInitialize()
        End If
        ' Assigning the WithEvents field subscribes ConversationAdded and ConversationRemoved, so
        ' conversations created earlier get no item from here.
        myConversationManager = Lync.ConversationManager

        ' Called directly with Nothing event args to apply the current client state to the
        ' controls, since no StateChanged event may arrive for a state the client is already in.
        lync_StateChanged(Lync, Nothing)
        EvaluateShowHellpText()
    Catch ex As Exception

    End Try

End Sub
Public Sub New()
    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

End Sub
''' <summary>
''' Returns True only when the client reports at least one audio device; any error reading the
''' devices returns False.
''' </summary>
Public Function LyncCheckAudioDevice() As Boolean
    Try
        If Lync.DeviceManager.AudioDevices.Count = 0 Then
            LogMessage("LyncCheckAudioDevice - No audiodevice available", 1)
            Return False
        Else
            LogMessage("LyncCheckAudioDevice - Audiodevice available", 10)
            Return True
        End If
    Catch ex As Exception

    End Try
    Return False
End Function

''' <summary>
''' Publishes the given integer as the own availability, typically a UserState value; the callback
''' refreshes the status image once the publish completes.
''' </summary>
Public Sub LyncSetState(ByVal state As Integer)

    LogMessage("LyncSetState - State:" & state, 10)
    Dim ht As New Dictionary(Of PublishableContactInformationType, Object)()
    ht.Add(PublishableContactInformationType.Availability, state)
    Lync.Self.BeginPublishContactInformation(ht, AddressOf LyncBeginPublishContactInformation, Nothing)
End Sub

    ''' <summary>
    ''' Reads the own availability into mylyncState and picks the status image; without a self
    ''' contact the state is taken as Offline.
    ''' </summary>
    Private Sub UpdateMyLyncStatus()
        If Me.InvokeRequired Then
            Dim d As New updatemylyncstatusCallback(AddressOf UpdateMyLyncStatus)
            Me.Invoke(d)
            Return
        End If
        Try
            If Not Lync.Self.Contact Is Nothing Then
                mylyncState = Lync.Self.Contact.GetContactInformation(ContactInformationType.Availability)
            Else
                mylyncState = ContactAvailability.Offline
            End If
            ' Cases are ranges tested in ascending order and the first match wins: a value above
            ' Free and no higher than Busy gets the busy image, and Offline or any value above
            ' Away gets the offline image.
            Select Case mylyncState
                Case Is <= ContactAvailability.Free
                    pbLyncStatus.Image = My.Resources.LyncAvialable_15x50
                Case Is <= ContactAvailability.Busy
                    pbLyncStatus.Image = My.Resources.LyncBusy_15x50
                Case Is <= ContactAvailability.DoNotDisturb
                    pbLyncStatus.Image = My.Resources.LyncDND_15x50
                Case Is <= ContactAvailability.TemporarilyAway
                    pbLyncStatus.Image = My.Resources.LyncAway_15x50
                Case Is <= ContactAvailability.Away
                    pbLyncStatus.Image = My.Resources.LyncAway_15x50
                Case Else
                    pbLyncStatus.Image = My.Resources.LyncOffLine_15x50
            End Select
            ' Raised on every refresh, so listeners see the agent button follow the availability
            ' read just now.
            RaiseEvent ButtonAgent(mylyncState = ContactAvailability.None, mylyncState)

        Catch ex As Exception
        End Try
    End Sub
#Region "Timer"
    ''' <summary>
    ''' The timer runs only while signed in and skips the refresh while the client is shutting down.
    ''' </summary>
    Private Sub TimerMyStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMyStatus.Tick
        If Lync.State = ClientState.ShuttingDown Then Exit Sub
        UpdateMyLyncStatus()
    End Sub
#End Region

    ''' <summary>
    ''' Setting the value stores it in the registry and applies it to the help label at once.
    ''' </summary>
    Property HelpShowCallStatusText() As Boolean
        Set(value As Boolean)
            Reg.ShowHelpCallStatus = value
            EvaluateShowHellpText()
        End Set
        Get
            Return Reg.ShowHelpCallStatus
        End Get
    End Property
    ''' <summary>
    ''' Obtains the running client, initializes it and creates the presence subscription; creating
    ''' the subscription may fail silently, which leaves Subscriber as Nothing.
    ''' </summary>
    Private Sub Lync201X_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Lync = LyncClient.GetClient()
        Catch ex As Exception
            MsgBox("Lync is not running in Suppressed mode or is not started. Please start Lync on restart Operator Express")
            ' Without a client the handler stops here, so Lync stays Nothing and the rest of the
            ' setup is skipped.
            Exit Sub
        End Try

        LyncInitialize()
        Try
            Subscriber = Lync.ContactManager.CreateSubscription()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the picture square by setting its width to its height; for example, a height of 48
    ''' gives a 48 by 48 box.
    ''' </summary>
    Private Sub Lync201X_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Me.pbPictureSelf.Size = New Size(Me.pbPictureSelf.Size.Height, Me.pbPictureSelf.Size.Height)
    End Sub

    ''' <summary>
    ''' Builds a bitmap from the own contact's photo stream, or returns Nothing when there is no
    ''' photo or it cannot be read.
    ''' </summary>
    Public ReadOnly Property GetPicture
        Get
            Dim _Image As Bitmap
            Try
                _Image = New Bitmap(CType(Lync.Self.Contact.GetContactInformation(ContactInformationType.Photo), Stream))
                Return _Image
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Used by UpdateMyLyncStatus to re-invoke itself on the UI thread.
    ''' </summary>
    Delegate Sub updatemylyncstatusCallback()

End Class
