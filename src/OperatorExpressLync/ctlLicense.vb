''' <summary>
''' Displays license details and this machine's MAC address, and resizes a panel when the
''' subscription checkbox changes. On load it formats an Ethernet adapter's address through the
''' recursive MakeMAC and copies directory size, customer, expiry and license ID from mTVPEXLYNC.Lic
''' into text boxes.
''' </summary>
Public Class ctlLicense

    Private Sub chkUseSubscription_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSubscription.CheckedChanged
        If chkUseSubscription.Checked Then
            Panel1.Height = 135
        Else
            Panel1.Height = 50
        End If
    End Sub

    Private Sub Panel2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Public Sub Save()

    End Sub

    Private Function MakeMAC(ByVal MAC As String) As String
        Try
            ' Takes two characters per call, and an empty tail makes Substring throw and return
            ' "", so "AABBCC" becomes "AA-BB-CC" once each inner result's trailing dash is
            ' trimmed.
            Return MAC.Substring(0, 2) & "-" & MakeMAC(MAC.Substring(2)).ToString.TrimEnd("-"c)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub ctlLicense_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim nics() As System.Net.NetworkInformation.NetworkInterface = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
        Dim ni As System.Net.NetworkInformation.NetworkInterface


        ' Each Ethernet adapter overwrites txtMAC, so the last one enumerated is the one shown.
        For Each ni In nics
            If ni.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Ethernet Then
                txtMAC.Text = MakeMAC(ni.GetPhysicalAddress.ToString)
            End If
        Next
        txtDirSize.Text = CStr(mTVPEXLYNC.Lic.DirSize)
        txtCustomer.Text = mTVPEXLYNC.Lic.CustomerName
        txtExpireAt.Text = CStr(mTVPEXLYNC.Lic.ExpireAt)
        txtLicenseID.Text = mTVPEXLYNC.Lic.LicenseID
    End Sub
End Class
