''' <summary>
''' A user control that shows one directory entry in detail. SetData copies the entry's fields into
''' a summary child control and local labels, and shows its photo. It lines up five day columns and
''' an hour ruler on the current hour, then loads the entry's appointments into the summary control
''' and every day column. Clicking or double-clicking the e-mail and phone labels raises
''' RequestSendEMail or RequestMakeCall with the label's text, and the host decides what to do with
''' it.
''' </summary>
Public Class ctlDirectoryItemDetail

    ''' <summary>
    ''' Stays Nothing until SetData runs. URI reads it and returns "" while it is unset.
    ''' </summary>
    Private _Item As ctlDirectory.DirectoryItem = Nothing
    Public ReadOnly Property URI() As String
        Get
            Try
                If _Item Is Nothing Then Return ""
                Return _Item.URI
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Presence is forwarded only to the summary child control. This control keeps no presence
    ''' state of its own.
    ''' </summary>
    Public Sub UpdateStateLync(ByVal Availability As Integer, ByVal Activity As String)
        CtlDirectoryItem1.UpdateStateLync(Availability, Activity)
    End Sub

    ''' <summary>
    ''' Item must not be Nothing, and Item.Control must not be Nothing, because both are
    ''' dereferenced without a check. _Item is assigned before the lines that read _Item.
    ''' </summary>
    Public Sub SetData(ByVal Item As ctlDirectory.DirectoryItem)
        CtlDirectoryItem1.FullName = Item.FullName
        CtlDirectoryItem1.Department = Item.Department
        CtlDirectoryItem1.Title = Item.Title
        CtlDirectoryItem1.EMail = Item.EMail
        CtlDirectoryItem1.URI = Item.URI
        CtlDirectoryItem1.PersonalNote = Item.PersonalNote
        CtlDirectoryItem1.Item = Item
        CtlDirectoryItem1.Mobile = Item.Mobile
        _Item = Item
        UpdateStateLync(Item.Availability, Item.Activity)
        lblPersonalNote.Text = _Item.LocationName
        lblEMail.Text = Item.EMail
        ' Each shortcut label is shown only when its value is non-empty, so an entry with EMail ""
        ' hides lblF5.
        lblF5.Visible = Item.EMail <> ""
        lblMobile.Text = Item.Mobile
        lblF4.Visible = lblMobile.Text <> ""
        lblDirect.Text = _Item.WorkPhone
        lblHome.Text = _Item.Homephone
        If _Item.photo IsNot Nothing Then
            Try
                ' newImage is the same bitmap as _Item.photo, so this draw changes the item's own
                ' photo. If anything throws, PbPicture shows the photo as it is.
                Dim newImage As Bitmap = _Item.photo
                Dim gr As Graphics = Graphics.FromImage(newImage)
                gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                gr.DrawImage(newImage, New Rectangle(0, 0, 200, 200), New Rectangle(0, 0, 200, 200), GraphicsUnit.Pixel)
                gr.Dispose()
                PbPicture.Image = newImage
            Catch ex As Exception
                PbPicture.Image = _Item.photo
            End Try

        Else
            ' Clearing the picture keeps a previously shown entry's photo from staying on screen.
            PbPicture.Image = Nothing
        End If
        ' All calendar parts share one start hour. At 14:30 HourOffset is 14 for today's column
        ' and the next four days, the ruler and the summary control.
        Dim HourOffset As Integer = Now.Hour
        CtlDirectoyCalendarItemDetail1.SetDate(Now, HourOffset)
        CtlDirectoyCalendarItemDetail2.SetDate(Now.AddDays(1), HourOffset)
        CtlDirectoyCalendarItemDetail3.SetDate(Now.AddDays(2), HourOffset)
        CtlDirectoyCalendarItemDetail4.SetDate(Now.AddDays(3), HourOffset)
        CtlDirectoyCalendarItemDetail5.SetDate(Now.AddDays(4), HourOffset)
        CtlDirectoryCalendarItemRuler1.SetTime(HourOffset)

        CtlDirectoryItem1.HourOffset = HourOffset
        ' Old appointments are cleared before loading, so showing a second entry does not add its
        ' items to the first entry's.
        CtlDirectoryItem1.Appointments.Items.Clear()
        CtlDirectoryItem1.CtlDirectoryCalendarItem1.Refresh()
        CtlDirectoyCalendarItemDetail1.ClearCalendarData()
        CtlDirectoyCalendarItemDetail2.ClearCalendarData()
        CtlDirectoyCalendarItemDetail3.ClearCalendarData()
        CtlDirectoyCalendarItemDetail4.ClearCalendarData()
        CtlDirectoyCalendarItemDetail5.ClearCalendarData()
        ' Every appointment is handed to all five day columns, and each column receives the full
        ' list.
        For Each Appointment As ctlDirectoryCalendarItem.DirectoryAppointment In Item.Control.Appointments.Items
            CtlDirectoryItem1.AddAppointment(Appointment)

            CtlDirectoyCalendarItemDetail1.SetCalendarData(Appointment)
            CtlDirectoyCalendarItemDetail2.SetCalendarData(Appointment)
            CtlDirectoyCalendarItemDetail3.SetCalendarData(Appointment)
            CtlDirectoyCalendarItemDetail4.SetCalendarData(Appointment)
            CtlDirectoyCalendarItemDetail5.SetCalendarData(Appointment)
        Next
        ' Passes True only when at least one appointment was added above.
        CtlDirectoryItem1.FinalizingUpdate(CtlDirectoryItem1.Appointments.Items.Count > 0)
        Me.ResumeLayout(True)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The events carry only the label text. Sending mail or dialling is left to whoever handles
    ''' them.
    ''' </summary>
    Public Event RequestSendEMail(ByVal Destination As String)
    Public Event RequestMakeCall(ByVal Destination As String)

    Private Sub lblEMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEMail.LinkClicked
        RaiseEvent RequestSendEMail(lblEMail.Text)
    End Sub

    ''' <summary>
    ''' Unlike lblF4, lblMobile stays visible when empty, so a handler may receive "" here.
    ''' </summary>
    Private Sub lblMobile_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMobile.MouseDoubleClick
        RaiseEvent RequestMakeCall(lblMobile.Text)
    End Sub

    Private Sub lblF5_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblF5.MouseDoubleClick
        RaiseEvent RequestSendEMail(lblEMail.Text)
    End Sub

    Private Sub lblF4_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblF4.MouseDoubleClick
        RaiseEvent RequestMakeCall(lblMobile.Text)
    End Sub

    ''' <summary>
    ''' The direct and home labels have no visibility check, so Destination can be "".
    ''' </summary>
    Private Sub lblDirect_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDirect.MouseDoubleClick
        RaiseEvent RequestMakeCall(lblDirect.Text)
    End Sub

    Private Sub lblHome_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHome.MouseDoubleClick
        RaiseEvent RequestMakeCall(lblHome.Text)
    End Sub

End Class
