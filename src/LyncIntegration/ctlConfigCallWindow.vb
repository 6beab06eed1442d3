''' <summary>
''' The call-window part of the Lync configuration page: whether Lync201X shows the own picture.
''' </summary>
Public Class ctlConfigCallWindow
    Dim Reg As New WELVERIORegistry.Registry

    Private Sub ctlConfigCallWindow_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        chkShowPictureSelf.Checked = Reg.ShowPictureSelf
    End Sub

    Public Sub Save()
        Reg.ShowPictureSelf = chkShowPictureSelf.Checked
    End Sub
End Class
