''' <summary>
''' Moves settings between a clsConfig object and this control's fields: LoadConfig hands it the
''' registry keys and read-only flag, then fills the controls, so it must run before Save, which
''' writes the control values back through the same object.
''' </summary>
Public Class ctlDirctoryConfiguration
    Dim _Reg As New clsConfig
    Public Sub LoadConfig(ByVal reg As Microsoft.Win32.RegistryKey, ByVal RegUser As Microsoft.Win32.RegistryKey, ByVal isreadonly As Boolean)
        _Reg._RegKey = reg
        _Reg._RegUserKey = RegUser
        _Reg._isReadOnly = isreadonly

        rbSearchFieldTop.Checked = _Reg.SearchFieldPosition
        chkShowNoteAsUnderline.Checked = _Reg.ShowNoteAsSubText
        ' Combo boxes store position, not text, so each stored value must match the order of items
        ' in its list.
        cbPhoneticSearch.SelectedIndex = _Reg.PhoneticSearchLevel
        cbSearchDepartment.SelectedIndex = _Reg.SearchDepartment
        cbSearchTitle.SelectedIndex = _Reg.SearchTitle
    End Sub

    Private Sub ctlDirctoryConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Reads the same controls LoadConfig filled and assigns them back in the same order.
    ''' </summary>
    Public Sub Save()
        _Reg.SearchFieldPosition = rbSearchFieldTop.Checked
        _Reg.ShowNoteAsSubText = chkShowNoteAsUnderline.Checked
        _Reg.PhoneticSearchLevel = cbPhoneticSearch.SelectedIndex
        _Reg.SearchDepartment = cbSearchDepartment.SelectedIndex
        _Reg.SearchTitle = cbSearchTitle.SelectedIndex


    End Sub
End Class
