''' <summary>
''' Writes the licence's ID, customer, directory size and expiry time into one label, one per line,
''' then opens the dialog and blocks until it is closed.
''' </summary>
Public Class dlgLicense

    ''' <summary>
    ''' Shows the licence modally.
    ''' </summary>
    Friend Sub ShowLicense(ByVal License As mTVPEXLYNC.License)
        lblLicense.Text = "License ID: " & License.LicenseID & vbNewLine &
            "Customer: " & License.CustomerName & vbNewLine &
            "Directory size: " & License.DirSize & vbNewLine &
            "Expire at: " & License.ExpireAt
        Me.ShowDialog()
    End Sub
End Class
