' A list entry control that stands for one call: it stores the call's conversation, caller text,
' selection and last reported state, and shows them through a state icon, a label and a background
' image. The hold, resume, answer, join and transfer requests do not touch the conversation here;
' they raise events carrying the stored conversation, so a listener does the work. Only HangUp and
' SetState's Transferring case end the conversation directly. A click anywhere on the control
' raises ItemClickEvent, and a double click asks to answer before raising ItemDoubleClickEvent.
Imports Microsoft.Lync.Model.Conversation


Public Class CallItem
    Public Event ItemClickEvent(CallItem As CallItem)
    Public Event ItemDoubleClickEvent(CallItem As CallItem)
    Public Event HoldCallEvent(Conversation As Conversation)
    Public Event UnHoldCallEvent(Conversation As Conversation)
    Public Event AnswerCallEvent(Conversation As Conversation)
    Public Event TransferCallEvent(Conversation As Conversation, Destination As String, ToVoicemail As Boolean)
    Public Event JoinCallEvent(Conversation As Conversation, OtherParty As Conversation)
    ''' <summary>
    ''' Raised only when SelectItem changes from False to True, never when it is cleared or set to
    ''' True again.
    ''' </summary>
    Public Event Selected(Sender As CallItem)

    Private _CallID As String = ""
    Private _Conversation As Conversation
    Private _Source As String = ""
    ''' <summary>
    ''' Invalid means no state has been set yet, and it matches none of the cases in SetState.
    ''' </summary>
    Private _State As ModalityState = ModalityState.Invalid
    Private _Selected As Boolean = False
    Private _isVoiceCall As Boolean = False


    ''' <summary>
    ''' _Selected is written before Selected is raised, so handlers reading SelectItem already see
    ''' True. The background image is reset on every set, even when the value does not change.
    ''' </summary>
    Public Property SelectItem As Boolean
        Set(value As Boolean)
            If Not _Selected And value Then
                _Selected = value
                RaiseEvent Selected(Me)
            End If
            _Selected = value
            If value Then
                Me.BackgroundImage = My.Resources.BackgroundYellowGradientTransparent_48x48
            Else
                Me.BackgroundImage = My.Resources.BackgroundGrayGradientTransparent_48x48
            End If
        End Set
        Get
            Return _Selected
        End Get
    End Property

    Public Property CallID As String
        Set(value As String)
            _CallID = value
        End Set
        Get
            Return _CallID
        End Get
    End Property

    ''' <summary>
    ''' This replaces any conversation given earlier through the Conversation property. Only OnHold
    ''' and Notified get their own icons; Connected, the in-progress states and any state not listed
    ''' all show the busy icon.
    ''' </summary>
    Public Sub SetState(Conversation As Conversation, state As ModalityState)
        _State = state
        _Conversation = Conversation
        Select Case state
            Case ModalityState.Connected
                pbCallState.Image = My.Resources.Stat_Busy_32x32
            Case ModalityState.OnHold
                pbCallState.Image = My.Resources.ParkNew_32x32
            Case ModalityState.Notified
                Me.pbCallState.Image = My.Resources.Ring
            Case ModalityState.Joining, ModalityState.ConnectingToCaller, ModalityState.Suspended
                Me.pbCallState.Image = My.Resources.Stat_Busy_32x32
            Case Else
                Me.pbCallState.Image = My.Resources.Stat_Busy_32x32
        End Select

        ' The call is ended as soon as Transferring arrives. Unlike HangUp, an exception from End
        ' reaches the caller here.
        If state = ModalityState.Transferring Then
            Conversation.End()
        End If

    End Sub

    Property Conversation As Conversation
        Set(value As Conversation)
            _Conversation = value
        End Set
        Get
            Return _Conversation
        End Get
    End Property

    Property Source As String
        Set(value As String)
            _Source = value
            lblSource.Text = value
        End Set
        Get
            Return _Source
        End Get
    End Property

    ''' <summary>
    ''' With no conversation this does nothing, and any exception thrown by End is swallowed.
    ''' </summary>
    Sub HangUp()
        If Me._Conversation Is Nothing Then
            Exit Sub
        Else
            Try
                _Conversation.End()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' If no conversation has been set, the event carries Nothing, and each handler must cope with
    ''' that.
    ''' </summary>
    Public Sub HoldCall()

        RaiseEvent HoldCallEvent(_Conversation)
    End Sub

    Public Sub UnHold()
        RaiseEvent UnHoldCallEvent(_Conversation)
    End Sub

    Public Sub AnswerCall()

        RaiseEvent AnswerCallEvent(_Conversation)

    End Sub

    ''' <summary>
    ''' The stored conversation goes first and the argument goes second as the other party.
    ''' </summary>
    Public Sub Join(Conversation As Conversation)
        RaiseEvent JoinCallEvent(_Conversation, Conversation)
    End Sub

    Public Sub Transfer(Destination As String, ToVoicemail As Boolean)
        RaiseEvent TransferCallEvent(_Conversation, Destination, ToVoicemail)
    End Sub

    ''' <summary>
    ''' One handler covers the control and its child controls, so a click on any of them raises
    ''' ItemClickEvent once with this item.
    ''' </summary>
    Private Sub CallItem_Click(sender As Object, e As EventArgs) Handles MyBase.Click, pbCallState.Click, TableLayoutPanel1.Click, lblSource.Click
        RaiseEvent ItemClickEvent(Me)
    End Sub

    ''' <summary>
    ''' AnswerCallEvent is raised before ItemDoubleClickEvent, so listeners see the answer request
    ''' first.
    ''' </summary>
    Private Sub CallItem_DoubleClick(sender As Object, e As EventArgs) Handles MyBase.DoubleClick, pbCallState.DoubleClick, TableLayoutPanel1.DoubleClick, lblSource.DoubleClick
        AnswerCall()
        RaiseEvent ItemDoubleClickEvent(Me)
    End Sub

    ''' <summary>
    ''' Returns the state last passed to SetState, or Invalid if SetState has not been called.
    ''' </summary>
    Public ReadOnly Property State As Lync201X.Modalities
        Get
            Return _State
        End Get
    End Property

End Class
