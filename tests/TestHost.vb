Imports System.IO
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the registry key the installer creates, a Lync stand-in folder, a message
''' pump so the stand-in's events reach the controls, and the program's main form.
''' </summary>
Module TestHost

    ''' <summary>
    ''' The program's settings key, emptied, so every setting reads its default.
    ''' </summary>
    Function Settings() As Microsoft.Win32.RegistryKey
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Soldaria\TeamView")
        Dim Key As Microsoft.Win32.RegistryKey = New WELVERIORegistry.Registry().RegUserKey
        For Each Name As String In Key.GetValueNames()
            Key.DeleteValue(Name)
        Next
        Return Key
    End Function

    ''' <summary>
    ''' One contact line for the stand-in: URI, name, title, department, capability, availability,
    ''' activity and mobile; the rest is made from the name.
    ''' </summary>
    Function Person(Uri As String, Name As String, Optional Title As String = "", Optional Department As String = "", Optional Capability As Integer = 1, Optional Availability As Integer = 3500, Optional Activity As String = "", Optional Mobile As String = "") As String
        Dim Mail As String = Uri.Replace("sip:", "")
        Return String.Join("|", {Uri, Name, "Company", Title, Department, "", Mail, "", "", "", Capability, Availability, Activity, Mobile, "", ""})
    End Function

    Public Const OperatorUri As String = "sip:operator@example.dk"

    ''' <summary>
    ''' A new stand-in folder holding the operator and these people, named in LYNC_STANDIN_DIR,
    ''' with the operator's SIP in the settings.
    ''' </summary>
    Function StandIn(ParamArray People() As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "lync-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        File.WriteAllLines(Path.Combine(Folder, "contacts.txt"), {Person(OperatorUri, "Operator Desk", "Operator", "Reception")}.Concat(People))
        Environment.SetEnvironmentVariable("LYNC_STANDIN_DIR", Folder)
        Call New WELVERIORegistry.Registry().RegUserKey.SetValue("LyncSIP", OperatorUri.Replace("sip:", ""))
        Return Folder
    End Function

    ''' <summary>
    ''' The other side of the line: a command for the stand-in.
    ''' </summary>
    Sub Tell(Folder As String, Command As String)
        File.AppendAllText(Path.Combine(Folder, "commands.txt"), Command & vbLf)
    End Sub

    Function StandInLog(Folder As String) As String
        Dim FileName As String = Path.Combine(Folder, "log.txt")
        Return If(File.Exists(FileName), File.ReadAllText(FileName), "")
    End Function

    ''' <summary>
    ''' Pumps messages until Condition holds; fails after ten seconds.
    ''' </summary>
    Sub WaitFor(Condition As Func(Of Boolean), Optional What As String = "")
        Dim Until As Date = Now.AddSeconds(10)
        While Not Condition()
            If Now > Until Then Throw New TimeoutException("Waited in vain for " & What)
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Pumps messages for a while, for what must not happen.
    ''' </summary>
    Sub Pump(Optional Milliseconds As Integer = 500)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        While Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Shows the main form as the program does, closing the messages Load shows (the demo notice).
    ''' </summary>
    Function StartProgram() As Operator_Express___Lync.frmTVOELYNC
        Dim Form As New Operator_Express___Lync.frmTVOELYNC
        Dim Closer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Closer.Tick, Sub()
                                    For Each Message As Form In Application.OpenForms.Cast(Of Form).Where(Function(F) F IsNot Form).ToList()
                                        Message.Close()
                                    Next
                                End Sub
        Closer.Start()
        Form.Show()
        Closer.Stop()
        Return Form
    End Function

    ''' <summary>
    ''' Starts the program and signs in, waiting for the directory to load.
    ''' </summary>
    Function SignedIn() As Operator_Express___Lync.frmTVOELYNC
        Dim Form As Operator_Express___Lync.frmTVOELYNC = StartProgram()
        Dim Loaded As Boolean = False
        AddHandler Form.LyncInterface1.DirectoryLoadEnd, Sub() Loaded = True
        Click(Form.tsbSignIn)
        WaitFor(Function() Loaded, "the directory")
        Return Form
    End Function

    ''' <summary>
    ''' A click on a toolbar button or menu entry, which must be enabled as for a user.
    ''' </summary>
    Sub Click(Item As ToolStripItem)
        Xunit.Assert.True(Item.Enabled, Item.Text & " is disabled")
        Item.PerformClick()
    End Sub

    ''' <summary>
    ''' A key pressed in the main form, which sees keys before its controls.
    ''' </summary>
    Sub Press(Form As Operator_Express___Lync.frmTVOELYNC, Key As Keys)
        Dim Handler As Reflection.MethodInfo = GetType(Operator_Express___Lync.frmTVOELYNC).GetMethod("frmTVOELYNC_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Handler.Invoke(Form, {Form, New KeyEventArgs(Key)})
    End Sub

    ''' <summary>
    ''' Stops what the form started, so the test process can end.
    ''' </summary>
    Sub Leave(Form As Operator_Express___Lync.frmTVOELYNC)
        Form.bRun = False
        Form.CtlDirectory1.CalendarUpdateEnd()
        Form.Hide()
    End Sub

End Module
