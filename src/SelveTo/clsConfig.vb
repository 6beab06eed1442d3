' Stores per-user display and search settings as registry values, one value per property, read and
' written through _RegUserKey. Each getter passes its default to GetValue for a missing value and
' returns that same default from Catch when the key is absent or the stored value cannot convert
' to the property's type. Setters swallow every failure, so a write can be lost without notice.
Imports Microsoft.Win32

''' <summary>
''' Per-user settings kept as values under _RegUserKey. Without that key, as for a new user profile,
''' every property reads its default and drops what is written.
''' </summary>
Public Class clsConfig

    Public _RegKey As RegistryKey = Nothing
    Public _RegUserKey As RegistryKey = Nothing
    Public _isReadOnly As Boolean = False

    Public Property DirectoryShowDefaultEntries() As Boolean
        Get
            Try
                ' GetValue returns an Object, so the value is converted implicitly: the string
                ' "True" written by the setter reads back as True, while text such as "yes" fails
                ' to convert and falls to the Catch.
                Return _RegUserKey.GetValue("DirectoryShowDefaultEntries", True)
            Catch ex As Exception
                Return True
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                ' This value is written as text through CStr, giving "True" or "False", unlike the
                ' DWord integers below.
                _RegUserKey.SetValue("DirectoryShowDefaultEntries", CStr(Value), RegistryValueKind.String)
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property SearchFieldPosition() As Boolean
        Get
            Try
                Return _RegUserKey.GetValue("SearchFieldPosition", False)
            Catch ex As Exception
                Return False
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                ' Without a RegistryValueKind, the Boolean is stored in its string form, and the
                ' getter converts it back.
                _RegUserKey.SetValue("SearchFieldPosition", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property PhoneticSearchLevel() As Integer
        Get
            Try
                Return _RegUserKey.GetValue("PhoneticSearchLevel", 3)
            Catch ex As Exception
                Return 3
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                ' Stored as a DWord, so it reads back as an Integer; a hand-edited non-numeric
                ' value yields the default 3.
                _RegUserKey.SetValue("PhoneticSearchLevel", Value, RegistryValueKind.DWord)
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property SearchTitle() As Integer
        Get
            Try
                Return _RegUserKey.GetValue("SearchTitle", 1)
            Catch ex As Exception
                Return 1
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                _RegUserKey.SetValue("SearchTitle", Value, RegistryValueKind.DWord)
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property SearchDepartment() As Integer
        Get
            Try
                Return _RegUserKey.GetValue("SearchDepartment", 1)
            Catch ex As Exception
                Return 1
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                _RegUserKey.SetValue("SearchDepartment", Value, RegistryValueKind.DWord)
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property ShowNoteAsSubText() As Boolean
        Get
            Try
                Return _RegUserKey.GetValue("ShowNoteAsSubText", False)
            Catch ex As Exception
                Return False
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                _RegUserKey.SetValue("ShowNoteAsSubText", Value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property NameFieldSize() As Integer
        Get
            Try
                Return _RegUserKey.GetValue("NameFieldSize", 0)
            Catch ex As Exception
                Return 0
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                _RegUserKey.SetValue("NameFieldSize", Value, RegistryValueKind.DWord)
            Catch ex As Exception
            End Try
        End Set
    End Property


End Class
