''' <summary>
''' One contact row showing a name and two presence images chosen from a numeric availability and an
''' activity text. Contact stores the URI and name, then calls UpdateStateLync, which can be called
''' again later to refresh only the images. A left click on any part of the row marks it selected
''' and raises ItemClick.
''' </summary>
Public Class ctlDepartmentViewItem

    Public Event ItemClick(ByVal Sender As ctlDepartmentViewItem)

    Property Fullname() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property

    Dim _State As Integer = -1
    Property State() As Integer
        Get
            Return _State
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Stays empty until Contact is called.
    ''' </summary>
    Dim _URI As String = ""
    ReadOnly Property URI() As String
        Get
            Return _URI
        End Get
    End Property

    Public Sub Contact(ByVal Uri As String, ByVal FullName As String, ByVal Availability As Integer, ByVal Activity As String)
        _URI = Uri
        Label1.Text = FullName

        UpdateStateLync(Availability, Activity)
    End Sub

    Public Sub UpdateStateLync(ByVal Availability As Integer, ByVal Activity As String)
        ' Uppercased once so that the comparisons with the mSelveTo activity constants ignore
        ' case.
        Activity = Activity.ToUpper

        ' Bands are checked in ascending order, so each branch covers from the previous bound up
        ' to its own. For example, 7000 fails the 6500 test and falls in the 6500 to 9499 busy
        ' band.
        If Availability = 0 Then
            pbLyncStatus.Image = My.Resources.LyncOffLine_15x50
            pbStatus.Image = My.Resources.StatusUnknownFrameNoTop_48x48
        ElseIf Availability < 6500 Then
            pbLyncStatus.Image = My.Resources.LyncAvialable_15x50
            pbStatus.Image = My.Resources.StatusIdle_32x32
        ElseIf Availability < 9500 Then
            pbLyncStatus.Image = My.Resources.LyncBusy_15x50

            If Activity.ToUpper = mSelveTo.LyncActivityBusyPhone.ToUpper Then pbStatus.Image = My.Resources.TelephoneHandle_32x32
            If Activity.ToUpper = mSelveTo.LyncActivityBusy.ToUpper Then pbStatus.Image = My.Resources.TelephoneHandle_32x32
            ' A do-not-disturb activity overrides the busy presence image set just above.
            If Activity.ToUpper = mSelveTo.lyncActivityDND.ToUpper Then
                pbLyncStatus.Image = My.Resources.LyncDND_15x50
                pbStatus.Image = My.Resources.StatusDND_32x32
            End If
        ElseIf Availability < 12500 Then
            pbLyncStatus.Image = My.Resources.LyncDND_15x50
            pbStatus.Image = My.Resources.StatusDND_32x32
        ElseIf Availability < 15500 Then
            pbLyncStatus.Image = My.Resources.LyncAway_15x50
            pbStatus.Image = My.Resources.Absence_32x32
        ElseIf Availability < 18500 Then
            pbLyncStatus.Image = My.Resources.LyncAway_15x50
            pbStatus.Image = My.Resources.StatusAway_32x32
        Else
            pbLyncStatus.Image = My.Resources.LyncOffLine_15x50
            pbStatus.Image = My.Resources.StatusUnknown_48x48
        End If

    End Sub

    Dim _ItemSelected As Boolean = False
    Property ItemSelected() As Boolean
        Get
            Return _ItemSelected
        End Get
        Set(ByVal Value As Boolean)
            _ItemSelected = Value
        End Set
    End Property

    Private Sub Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.Click, pbLyncStatus.Click, pbStatus.Click, Label1.Click
        Dim mea As MouseEventArgs = DirectCast(e, MouseEventArgs)
        ' Only the left button selects the row; other buttons are ignored.
        If mea.Button = Windows.Forms.MouseButtons.Left Then
            Me.ItemSelected = True
            RaiseEvent ItemClick(Me)
        End If
    End Sub
End Class
