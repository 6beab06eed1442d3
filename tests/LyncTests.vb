Imports Xunit

''' <summary>
''' 001 LyncIntegration over the Lync client stand-in, as the main form joins it.
''' </summary>
Public Class LyncTests

    <Fact>
    Public Sub SignInLoadsTheDirectoryAndSignOutClearsIt()
        Settings()
        Dim Folder As String = StandIn(Person("sip:anna@example.dk", "Anna Berg", "Manager", "Sales"))
        Dim Form As Operator_Express___Lync.frmTVOELYNC = SignedIn()
        Try
            Assert.Equal(3, Form.LyncInterface1.State)
            Assert.True(Form.tsbSignOut.Visible)
            Assert.False(Form.tsbSignIn.Visible)
            Assert.Equal(2, Form.CtlDirectory1.Directory.Count)
            Assert.Contains("signed in as " & OperatorUri, StandInLog(Folder))
            Form.LyncInterface1.lyncSignOut()
            WaitFor(Function() Form.tsbSignIn.Visible, "the sign-in button")
            Assert.False(Form.tsbSignOut.Visible)
            Assert.Equal(0, Form.CtlDirectory1.Count)
        Finally
            Leave(Form)
        End Try
    End Sub

End Class
