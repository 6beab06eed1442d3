' Wraps one per-user registry key as a set of typed settings, plus two writes to other keys for a
' UI suppression flag. The constructor finds the key, creating its last level when missing, and
' records whether only read access could be had. After that, each property reads or writes a named
' value through the private GetUserValue and SetUserValue helpers. Reads fall back to a fixed or
' caller-given default when the value is absent or no key was obtained, and failed writes are
' dropped silently. Values are stored as text by default, so Integer and Boolean properties rely
' on implicit conversion when they are read back.
Imports System.Security.Permissions
Imports Microsoft.Win32

Public Class Registry

    '### BEGIN /// SOLDARIA REGISTRY KEY ///
    Private _RegUserKey As RegistryKey = Nothing
    ''' <summary>
    ''' Set only in the constructor, so it reflects the access obtained at creation and is not
    ''' updated if permissions change later.
    ''' </summary>
    Private _IsReadOnly As Boolean = False


    ''' <summary>
    ''' Returns the same key object as RegUserKey, as a live reference that callers can use
    ''' directly. It is Nothing when construction found no key.
    ''' </summary>
    Public ReadOnly Property RegKey As RegistryKey
        Get
            Return _RegUserKey
        End Get
    End Property

    Public ReadOnly Property RegUserKey As RegistryKey
        Get
            Return _RegUserKey
        End Get
    End Property


    ''' <summary>
    ''' Lets callers know ahead of time that writes may not stick; the setters do not check this
    ''' flag themselves and simply fail silently.
    ''' </summary>
    Public ReadOnly Property IsReadOnly As Boolean
        Get
            Return _IsReadOnly
        End Get
    End Property

    ''' <summary>
    ''' Access is tried in falling order: open the last level writable, create it if it is absent,
    ''' and only if either step throws, reopen it read-only. Construction itself never throws, so
    ''' callers always get an object whose reads fall back to defaults.
    ''' </summary>
    Public Sub New()
        Try
            '### BEGIN /// SOLDARIA REGISTRY KEY ///
            If _RegUserKey Is Nothing Then
                '#### BEGIN Soldaria Setup Registry Key ####
                Try
                    ' The Soldaria and TeamView keys are never created here. If either is absent,
                    ' OpenSubKey returns Nothing, the next call throws, and the Catch leaves
                    ' _RegUserKey as Nothing.
                    Dim baseKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", False)
                    Dim regRoot As RegistryKey = baseKey.OpenSubKey("Soldaria", False)
                    ' This level is opened writable because CreateSubKey below needs a writable
                    ' parent to add the missing child.
                    Dim regVendorKey As RegistryKey = regRoot.OpenSubKey("TeamView", True)
                    Try
                        _RegUserKey = regVendorKey.OpenSubKey("OperatorExpress", True)
                        If _RegUserKey Is Nothing Then
                            _RegUserKey = regVendorKey.CreateSubKey("OperatorExpress", RegistryKeyPermissionCheck.ReadWriteSubTree)
                        End If
                    Catch ex As Exception
                        ' Reached when the writable open or the create throws, for example when
                        ' the user lacks write rights. If the key is absent here too, _RegUserKey
                        ' ends as Nothing and the check below still marks the object read-only.
                        _RegUserKey = regVendorKey.OpenSubKey("OperatorExpress", False)
                        _IsReadOnly = True
                    End Try
                    ' The child key obtained above has its own handle, so closing the three parent
                    ' keys does not invalidate it.
                    regVendorKey.Close()
                    regRoot.Close()
                    baseKey.Close()

                    ' The flag is True when no key was obtained at all, and when the key was opened
                    ' through the read-only fallback.
                    If _RegUserKey Is Nothing Then _IsReadOnly = True
                Catch ex As Exception
                End Try
                '#### END Soldaria Setup Registry Key ####
            End If
            '### END /// SOLDARIA REGISTRY KEY ///
        Catch ex As Exception
        End Try
    End Sub


    '### BEGIN /// SOLDARIA REGISTRY KEY ///
    Private Function GetUserValue(Name As String, DefaultValue As String) As String
        ' Used when the default is a String, as in the text settings. GetValue returns the default
        ' when the name is absent, and a Nothing key throws into the Catch, which yields the
        ' default as well.
        Try
            Return _RegUserKey.GetValue(Name, DefaultValue)
        Catch ex As Exception
            Return DefaultValue
        End Try
    End Function

    ''' <summary>
    ''' Used for Integer and Boolean defaults, which widen to Object but not to String. Stored text
    ''' such as "120" comes back as a String and is converted to the property's type at the caller's
    ''' Return.
    ''' </summary>
    Private Function GetUserValue(Name As String, DefaultValue As Object) As Object
        Try
            Return _RegUserKey.GetValue(Name, DefaultValue)
        Catch ex As Exception
            Return DefaultValue
        End Try
    End Function


    ''' <summary>
    ''' Every failure is swallowed, including a Nothing or read-only key. With the default String
    ''' kind, an Integer such as 120 is stored as the text "120"; the text is passed, as Mono's
    ''' registry takes nothing else for that kind.
    ''' </summary>
    Private Sub SetUserValue(Name As String, Value As Object, Optional Valuekind As RegistryValueKind = RegistryValueKind.String)
        Try
            ' Any kind other than String passes the value through unchanged. CStr of a Nothing
            ' value gives Nothing, which SetValue rejects, so writing Nothing leaves the earlier
            ' value in place.
            _RegUserKey.SetValue(Name, If(Valuekind = RegistryValueKind.String, CStr(Value), Value), Valuekind)
        Catch ex As Exception
        End Try
    End Sub

    '### BEGIN /// SOLDARIA REGISTRY KEY ///
    Public Property LyncSIP As String
        Get
            Return GetUserValue("LyncSIP", "Someone@domain.com")
        End Get
        Set(value As String)
            SetUserValue("LyncSIP", value)
        End Set
    End Property

    Public Property LyncUser As String
        Get
            Return GetUserValue("LyncUser", "domain\user")
        End Get
        Set(value As String)
            SetUserValue("LyncUser", value)
        End Set
    End Property

    Public Property LyncPassword As String
        Get
            Return GetUserValue("LyncPassword", "")
        End Get
        Set(value As String)
            SetUserValue("LyncPassword", value)
        End Set
    End Property

    Public Property MinimumCapability As Integer
        Get
            ' Only this getter guards the conversion. Stored text that is not a number, such as
            ' "abc", makes the Object-to-Integer conversion throw and the getter return 0, while a
            ' missing value gives 1.
            Try
                Return GetUserValue("MinimumCapability", 1)
            Catch ex As Exception
                Return 0
            End Try
        End Get
        Set(value As Integer)
            SetUserValue("MinimumCapability", value)
        End Set
    End Property

    Public Property DomainFilter As String
        Get
            Return GetUserValue("DomainFilter", "")
        End Get
        Set(value As String)
            SetUserValue("DomainFilter", value)
        End Set
    End Property
  
    '### BEGIN /// SOLDARIA REGISTRY KEY ///
    Public Property [FormLeft](Optional ByVal [default] As Integer = 0) As Integer
        Get
            ' The optional argument is only the fallback for a missing value, and the setter
            ' ignores it. On a fresh key, FormLeft(50) returns 50; after FormLeft = 200 it returns
            ' 200, converted from the stored text "200". Unlike MinimumCapability, a non-numeric
            ' stored value throws to the caller here.
            Return GetUserValue("FormLeft", [default])
        End Get
        Set(ByVal value As Integer)
            SetUserValue("FormLeft", value)
        End Set
    End Property
    Public Property [FormTop](Optional ByVal [default] As Integer = 0) As Integer
        Get
            Return GetUserValue("FormTop", [default])
        End Get
        Set(ByVal value As Integer)
            SetUserValue("FormTop", value)
        End Set
    End Property
    Public Property [FormDepartmentWidth](Optional ByVal [default] As Integer = 0) As Integer
        Get
            Return GetUserValue("FormDepartmentWidth", [default])
        End Get
        Set(ByVal value As Integer)
            SetUserValue("FormDepartmentWidth", value)
        End Set
    End Property
    Public Property [FormWidth](Optional ByVal [default] As Integer = 0) As Integer
        Get
            Return GetUserValue("FormWidth", [default])
        End Get
        Set(ByVal value As Integer)
            SetUserValue("FormWidth", value)
        End Set
    End Property
    Public Property [FormHeight](Optional ByVal [default] As Integer = 0) As Integer
        Get
            Return GetUserValue("FormHeight", [default])
        End Get
        Set(ByVal value As Integer)
            SetUserValue("FormHeight", value)
        End Set
    End Property
    Public Property [FormCallWindowHeight](Optional ByVal [default] As Integer = 0) As Integer
        Get
            Return GetUserValue("FormCallWindowHeight", [default])
        End Get
        Set(ByVal value As Integer)
            SetUserValue("FormCallWindowHeight", value)
        End Set
    End Property
    Public Property EMailTopic As String
        Get
            ' The default subject keeps the $$ANI$$ token verbatim; this class does no
            ' substitution on it.
            Return GetUserValue("EMailTopic", "Please call $$ANI$$")
        End Get
        Set(ByVal value As String)
            SetUserValue("EMailTopic", value)
        End Set
    End Property
    Public Property EMailBody As String
        Get
            Return GetUserValue("EMailBody", "")
        End Get
        Set(ByVal value As String)
            SetUserValue("EMailBody", value)
        End Set
    End Property
    Public Property ShowConfigHelp As Boolean
        Get
            ' Like the other properties, these read their default and drop what is written when no
            ' key was obtained. Values are written as the text "True" or "False", which converts
            ' back to Boolean on read.
            Return GetUserValue("ShowConfigHelp", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("ShowConfigHelp", value)
        End Set
    End Property
    Public Property ShowHelpPanel As Boolean
        Get
            Return GetUserValue("ShowHelpPanel", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("ShowHelpPanel", value)
        End Set
    End Property
    Public Property UseCalendarLookUp As Boolean
        Get
            Return GetUserValue("UseCalendarLookUp", False)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("UseCalendarLookUp", value)
        End Set
    End Property
    Public Property UseLyncCredentials As Boolean
        Get
            Return GetUserValue("UseLyncCredentials", False)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("UseLyncCredentials", value)
        End Set
    End Property
    Public Property ExchangeServer As String
        Get
            Return GetUserValue("ExchangeServer", "")
        End Get
        Set(ByVal value As String)
            SetUserValue("ExchangeServer", value)
        End Set
    End Property
    Public Property ExchangeDomain As String
        Get
            Return GetUserValue("ExchangeDomain", "")
        End Get
        Set(ByVal value As String)
            SetUserValue("ExchangeDomain", value)
        End Set
    End Property
    Public Property ExchangeUser As String
        Get
            Return GetUserValue("ExchangeUser", "")
        End Get
        Set(ByVal value As String)
            SetUserValue("ExchangeUser", value, RegistryValueKind.String)
        End Set
    End Property
    Public Property ExchangePassword As String
        Get
            Return GetUserValue("ExchangePassword", "")
        End Get
        Set(ByVal value As String)
            SetUserValue("ExchangePassword", value, RegistryValueKind.String)
        End Set
    End Property
    Public Property UseImpersonation As Boolean
        Get
            Return GetUserValue("UseImpersonation", False)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("UseImpersonation", value)
        End Set
    End Property
    Public Property [LogLevel](Optional ByVal [default] As Integer = 0) As Integer
        Get
            Return GetUserValue("LogLevel", [default])
        End Get
        Set(ByVal value As Integer)
            ' The kind passed here equals the default, so LogLevel is stored as text just like the
            ' other integer settings.
            SetUserValue("LogLevel", value, RegistryValueKind.String)
        End Set
    End Property
    Public Property ShowPictureSelf As Boolean
        Get
            Return GetUserValue("ShowPictureSelf", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("ShowPictureSelf", value)
        End Set
    End Property
    Public Property ShowHelpCallStatus As Boolean
        Get
            Return GetUserValue("ShowHelpCallStatus", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("ShowHelpCallStatus", value)
        End Set
    End Property
    Public Property PopUpOnNewCall As Boolean
        Get
            Return GetUserValue("PopUpOnNewCall", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("PopUpOnNewCall", value)
        End Set
    End Property
    Public Property ClearSearchTextOnNewCall As Boolean
        Get
            Return GetUserValue("ClearSearchTextOnNewCall", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("ClearSearchTextOnNewCall", value)
        End Set
    End Property
    Public Property DirectoryShowDefaultEntries As Boolean
        Get
            Return GetUserValue("DirectoryShowDefaultEntries", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("DirectoryShowDefaultEntries", value)
        End Set
    End Property
    Public Property DirectoryUseAutoCompleation As Boolean
        Get
            Return GetUserValue("DirectoryUseAutoCompleation", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("DirectoryUseAutoCompleation", value)
        End Set
    End Property
    Public Property PrefereMobile As Boolean
        Get
            Return GetUserValue("PrefereMobile", False)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("PrefereMobile", value)
        End Set
    End Property
    Public Property SupportVoicemail As Boolean
        Get
            Return GetUserValue("SupportVoicemail", True)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("SupportVoicemail", value)
        End Set
    End Property

    Public Property AlternativeTransferMethod As Boolean
        Get
            Return GetUserValue("AlternativeTransferMethod", False)
        End Get
        Set(ByVal value As Boolean)
            SetUserValue("AlternativeTransferMethod", value)
        End Set
    End Property

    ''' <summary>
    ''' Writes one flag to a per-user key and to a machine-wide key, as DWord 1 for True and 0 for
    ''' False. Nothing is read back, which is why the property is write-only.
    ''' </summary>
    Public WriteOnly Property LyncSuppressed(ByVal LyncVersion As Integer) As Boolean
        Set(ByVal value As Boolean)

            ' The two writes sit in separate Try blocks, so a failure in the per-user write does
            ' not stop the machine-wide one. When OpenSubKey returns Nothing, SetValue throws into
            ' the Catch, and Using skips disposal of the Nothing reference.
            Try
                Using Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Office\15.0\Lync", True)
                    ' IIf returns a boxed Integer, which SetValue stores as a DWord.
                    Key.SetValue("UISuppressionMode", IIf(value, 1, 0), Microsoft.Win32.RegistryValueKind.DWord)
                End Using
            Catch ex As Exception
            End Try

            Try
                ' The machine hive is opened in its 32-bit view, so on 64-bit Windows the value
                ' lands where 32-bit programs look for it. Writing there usually needs elevated
                ' rights, and a denied open or write is swallowed like any other error.
                Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
                    Using SubKey As Microsoft.Win32.RegistryKey = Key.OpenSubKey("SOFTWARE\Microsoft\Communicator", True)
                        SubKey.SetValue("UISuppressionMode", IIf(value, 1, 0), Microsoft.Win32.RegistryValueKind.DWord)
                    End Using
                End Using
            Catch ex As Exception
            End Try

        End Set
    End Property
    '### END /// SOLDARIA REGISTRY KEY ///
    
End Class
