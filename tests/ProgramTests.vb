Imports System.IO
Imports Xunit

''' <summary>
''' 004 OperatorExpressLync: start, licence, e-mail and the main form's button rules.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub StartsInDemoModeWhenTheLicenceFileDoesNotVerify()
        Settings()
        StandIn()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "start-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "customer.lic"), "LicenseID=1;Customer=Someone;DirSize=50;Signature=00")
        Environment.CurrentDirectory = Folder
        Dim Started As Date = Now
        Dim Form As Operator_Express___Lync.frmTVOELYNC = StartProgram()
        Try
            Assert.NotEqual(Operator_Express___Lync.mTVPEXLYNC.LicenseStatus.OK, Operator_Express___Lync.mTVPEXLYNC.Lic.Valid)
            Assert.Equal(1000, Operator_Express___Lync.mTVPEXLYNC.Lic.DirSize)
            Assert.InRange(Operator_Express___Lync.mTVPEXLYNC.Lic.ExpireAt, Started.AddMinutes(30), Now.AddMinutes(30))
            Assert.Contains("(Demo Mode - Expire at: ", Form.Text)
            Assert.True(Form.Timer1.Enabled)
        Finally
            Leave(Form)
        End Try
    End Sub

End Class
