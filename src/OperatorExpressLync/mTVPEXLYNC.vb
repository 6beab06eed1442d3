' LICENCE CHECK. A licence file is only valid once it verifies against the vendor's key, and that
' key is not part of this project; none is made here. VerifyLicense therefore refuses every file,
' and the program runs in the demo mode frmTVOELYNC_Load handles: 30 minutes, then Timer1 closes it.

''' <summary>
''' The current licence. Until a file verifies, Lic is the demo licence.
''' </summary>
Module mTVPEXLYNC

    Public Enum LicenseStatus
        OK
        NotVerified
    End Enum

    ''' <summary>
    ''' A new licence is the demo licence. Its DirSize is GetDirectory's own limit, 1000 contacts,
    ''' so the demo lists the whole directory.
    ''' </summary>
    Public Class License
        Public Valid As LicenseStatus = LicenseStatus.NotVerified
        Public LicenseID As String = "Demo"
        Public CustomerName As String = "Demo"
        Public DirSize As Integer = 1000
        Public ExpireAt As DateTime = Now
    End Class

    Public Lic As New License

    ''' <summary>
    ''' Refuses every licence text: without the vendor's key none can be verified.
    ''' </summary>
    Public Function VerifyLicense(ByVal LicenseText As String) As License
        Return New License
    End Function

End Module
