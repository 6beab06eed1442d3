' Hosts contact rows stacked in Panel1 and re-raises each row's ItemClick as ItemSelected. A
' parent can therefore handle one event for the whole list rather than one per row.
Option Explicit On
Option Strict On

Public Class ctlDepartmentView
    Public Event ItemSelected(ByVal Sender As ctlDepartmentViewItem)

    Public ReadOnly Property items() As Control.ControlCollection
        Get
            Return Panel1.Controls
        End Get
    End Property

    Public Sub Clear()
        Me.SuspendLayout()
        ' The removed items are disposed, so their handles are released.
        For Each item As Control In Panel1.Controls.Cast(Of Control).ToArray()
            item.Dispose()
        Next
        Panel1.Controls.Clear()
        Me.ResumeLayout()
    End Sub

    Public Sub AddItem(ByVal Uri As String, ByVal fullname As String, ByVal Availability As Integer, ByVal Activity As String)
        Dim item As New ctlDepartmentViewItem()
        AddHandler item.ItemClick, AddressOf ItemClickHandler

        item.Contact(Uri, fullname, Availability, Activity)
        item.Dock = DockStyle.Top
        Panel1.Controls.Add(item)
        ' Top-docked controls are laid out from the back of the z-order forward. Bringing each new
        ' row to the front docks it last, below the earlier rows, so the list reads in the order
        ' added.
        item.BringToFront()

    End Sub

    Public Sub ItemClickHandler(ByVal Sender As ctlDepartmentViewItem)
        RaiseEvent ItemSelected(Sender)
    End Sub

End Class
