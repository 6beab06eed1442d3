' Translates Windows Forms UI text using plain-text language files in a relative "Languages"
' folder. The shared Translate walks a form's control tree, creates one shared LangSupport on
' first use, and passes each control and each ToolStrip item to LangSupport.Translate. That method
' looks up the item's name and replaces its Text with the matching value. LangSupport loads
' "Languages\<code>.lng" into a name-to-text Collection, taking the code from the registry
' "Language" value or from the current culture name. GetDefaultLanguage and the Language property
' map cultures to display names on their own, and the property does so through
' "Languages\Languages.index".
Imports System
Imports System.Globalization
Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class MyGlobalization

    'Resources
    '   Translation: Class used to translate strings to translated ones
    Private Shared Translation As MyGlobalization.LangSupport = Nothing

    'Variables
    '   DefaultLanguage: Default language when is not possible to determine the user's language
    '   Language: Current language
    Public Shared DefaultLanguage As String = "(Default)"

    ''' <summary>
    ''' Starts as the "(Default)" sentinel, the same value GetDefaultLanguage returns when no
    ''' culture matches.
    ''' </summary>
    Public Shared Language As String = MyGlobalization.DefaultLanguage

    'Public sub
    ' GetDefaultLanguage :sub used to get the default language basing on the user's culture

    '*************************************************************************
    '* Function GetDefaultLanguage
    '*************************************************************************
    '* Description
    '*     This function return the default language on the basis of the 
    '* user's preferences
    '* Parameters
    '*     none
    '* Return Value
    '*     string: language
    '*
    '*************************************************************************
    Public Shared Function GetDefaultLanguage() As String
        Dim sCultureName As String
        Try
            ' The whole culture name must match a case exactly, so "de-CH" gives "German" while a
            ' neutral "de" or "en-US" falls to Case Else. The results are display names, not the
            ' culture codes that LanguageFile uses.
            sCultureName = Globalization.CultureInfo.CurrentCulture.Name
            Select Case sCultureName
                Case "arn-CL"
                    Return "Spanish"
                Case "da-DK"
                    Return "Danish"
                Case "de-AT"
                    Return "German"
                Case "de-CH"
                    Return "German"
                Case "de-DE"
                    Return "German"
                Case "de-LI"
                    Return "German"
                Case "de-LU"
                    Return "German"
                Case "es-AR"
                    Return "Spanish"
                Case "es-BO"
                    Return "Spanish"
                Case "es-CL"
                    Return "Spanish"
                Case "es-CO"
                    Return "Spanish"
                Case "es-CR"
                    Return "Spanish"
                Case "es-DO"
                    Return "Spanish"
                Case "es-EC"
                    Return "Spanish"
                Case "es-ES"
                    Return "Spanish"
                Case "es-GT"
                    Return "Spanish"
                Case "es-HN"
                    Return "Spanish"
                Case "en-JM"
                    ' Gives the same result as Case Else.
                    Return MyGlobalization.DefaultLanguage
                Case "es-MX"
                    Return "Spanish"
                Case "es-NI"
                    Return "Spanish"
                Case "es-PA"
                    Return "Spanish"
                Case "es-PE"
                    Return "Spanish"
                Case "es-PY"
                    Return "Spanish"
                Case "es-SV"
                    Return "Spanish"
                Case "es-UY"
                    Return "Spanish"
                Case "es-VE"
                    Return "Spanish"
                Case "fi-FI"
                    Return "Finish"
                Case "fr-BE"
                    Return "French"
                Case "fr-CA"
                    Return "French"
                Case "fr-FR"
                    Return "French"
                Case "fr-LU"
                    Return "French"
                Case "fr-MC"
                    Return "French"
                Case "fr-CH"
                    Return "French"
                Case "nb-NO"
                    Return "Norwegian"
                Case "nn-NO"
                    Return "Norwegian"
                Case "nl-BE"
                    Return "Dutch"
                Case "nl-NL"
                    Return "Dutch"
                Case "pt-BR"
                    Return "Portugeese"
                Case "pt-PT"
                    Return "Portugeese"
                Case "qut-GT"
                    Return "Spanish"
                Case "quz-BO"
                    Return "Spanish"
                Case "quz-EC"
                    Return "Spanish"
                Case "quz-PE"
                    Return "Spanish"
                Case "sv-SE"
                    Return "Swedish"
                Case "sv-FI"
                    Return "Swedish"
                Case Else
                    Return MyGlobalization.DefaultLanguage
            End Select
        Catch ex As Exception
            ' Any failure while reading the current culture also yields the default sentinel.
            Return MyGlobalization.DefaultLanguage
        End Try
    End Function

    'Public sub
    '   Translate: sub used to translate the UI of a form
    Public Shared Sub Translate(ByVal d As Object)

        If (Translation Is Nothing) Then Translation = New MyGlobalization.LangSupport

        ' d is late-bound, so at run time it must expose a Controls collection, as a Form or any
        ' Control does.
        For Each c As Control In d.Controls
            ' The first call loads the resource file. If that load failed, ResourceExists stays
            ' False and the next check leaves the whole call, so only one control is tried. Errors
            ' for a single control are swallowed so the loop goes on.
            Try : Translation.Translate(c) : Catch ex As Exception : End Try
            'QUit if no resource exists
            If (Not Translation.ResourceExists) Then Exit Sub
            'Translate next level
            Try
                ' Recursion handles nested containers such as panels and group boxes, and they
                ' share the same Translation instance.
                If (c.Controls.Count > 0) Then Translate(c)
            Catch ex As Exception
            End Try
            'Translate toolstrip
            If c.GetType.Name = "ToolStrip" Then
                ' ToolStrip items are not in Controls, so they are walked here. The type name must
                ' equal "ToolStrip" exactly, so derived strips such as MenuStrip are not matched,
                ' and items inside drop-downs are not visited.
                Try
                    Dim U As Object = Nothing
                    For Each U In CType(c, ToolStrip).Items
                        Translation.Translate(U)
                    Next
                Catch ex As Exception
                End Try
            End If
        Next

    End Sub

    'Class LangSupport
    '   All the code to translate languages
    Public Class LangSupport

        Dim _RegUser As RegistryKey = Nothing
        ''' <summary>
        ''' Maps a control name to its translated text. It stays Nothing until LoadResource
        ''' succeeds, so each Translate call retries the load while the file is missing.
        ''' </summary>
        Dim _Res As Collection = Nothing
        Public ResourceExists As Boolean = False

        Public Sub New(ByVal Reg As RegistryKey)
            _RegUser = Reg
            ' Loads the table at once, using the "Language" value under Reg to pick the file.
            LoadResource()
        End Sub

        ''' <summary>
        ''' Leaves _RegUser as Nothing and defers loading until the first Translate. The Language
        ''' getter then fails inside its Try and returns the default.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' A missing key makes Collection.Item throw, and the Catch returns c unchanged. With the
        ''' line "btnOk = OK" and Name "btnOk", c is set to "OK" and returned. An empty value keeps
        ''' the original text.
        ''' </summary>
        Public Function Translate(ByRef c As String, ByVal Name As String) As String
            If _Res Is Nothing Then LoadResource()
            Try
                If (_Res Is Nothing) Then Return c
                Dim NameGet As String = _Res.Item(Name)
                If NameGet = "" Then Return c Else c = NameGet
                Return c
            Catch ex As Exception
                Return c
            End Try
        End Function

        Public Sub Translate(ByRef C As Object, Optional ByVal Name As String = "")
            If _Res Is Nothing Then LoadResource()
            If _Res Is Nothing Then Exit Sub
            Dim d As String
            Dim RN As String
            Try
                'Automatic translation if parameter is not passed
                d = CStr(IIf(Name <> "", Name, C.name))
                If _Res.Contains(d) Then
                    RN = CStr(_Res.Item(d))
                    'If Button, Translate also tooltiptext
                    If C.GetType().Name = "ToolStripButton" AndAlso _Res.Contains(d & ".ToolTipText") Then _
                       C.tooltiptext = _Res.Item(d & ".ToolTipText")
                    If RN = "" Then Exit Sub Else C.Text = RN
                End If
            Catch ex As Exception
            End Try
        End Sub


        'Class Property
        ' Language

        '******************************************************************
        '* Property  Language
        '******************************************************************
        '* Description
        '*     Accessed by classes or modules, It return or set
        '*     selected language
        '* Parameters
        '*     Name of property and value to set
        '* Return Value
        '*     get return language, set no value 
        '*
        '******************************************************************
        Public Property Language() As String
            Get
                ' Maps the stored culture code, or the current culture name, to its display name
                ' through the index. A code the index does not list, or a missing index, gives the
                ' default language.
                Dim Collection As Collection = LanguageIndex()
                Try
                    ' With the index line "de-DE = German" and the stored value "de-DE", the
                    ' getter returns "German".
                    Return CStr(Collection.Item(_RegUser.GetValue("Language", _
                       Globalization.CultureInfo.CurrentCulture.Name)))
                Catch ex As Exception
                    Return MyGlobalization.DefaultLanguage
                End Try
            End Get
            Set(ByVal value As String)
                ' The reversed index maps a display name to a code, so setting "German" stores
                ' "de-DE". A name the index lacks makes Item throw, and "en-EN" is written
                ' instead.
                Dim Collection As Collection = LanguageIndex(True)
                Try
                    _RegUser.SetValue("Language", Collection.Item(value))
                Catch ex As Exception
                    _RegUser.SetValue("Language", "en-EN")
                End Try
            End Set
        End Property

        Public ReadOnly Property LanguageFile() As String
            Get
                If _RegUser Is Nothing Then
                    ' The path is relative to the current working directory. In the "fr-FR"
                    ' culture the file is "Languages\fr-FR.lng".
                    Return CultureInfo.CurrentCulture.Name & ".lng"
                Else
                    Return (_RegUser.GetValue("Language", CultureInfo.CurrentCulture.Name) & ".lng")
                End If
            End Get
        End Property

        Public Sub LoadResource()
            Dim Col As New Collection
            Try
                Dim inputFile As Integer = FreeFile()
                ' If the file cannot be opened, the Catch sets ResourceExists to False and leaves
                ' _Res as it was.
                FileOpen(inputFile, "Languages\" & LanguageFile, _
                      OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

                Dim line As String = ""
                While Not EOF(inputFile)
                    line = Trim(LineInput(inputFile))
                    Try
                        ' Each line is split on "=", and only the first two parts are used: the
                        ' left part becomes the key and the right part the value, so any text
                        ' after a second "=" is dropped. A line without "=" throws and is skipped.
                        ' A duplicate key also throws, so the first one wins.
                        If (line <> "" And Not line.StartsWith(";")) Then Col.Add(Trim(line.Split("=")(1)), Trim(line.Split("=")(0)))
                    Catch ex As Exception
                    End Try
                End While
                FileClose(inputFile)
                _Res = Col
                ResourceExists = True
            Catch ex As Exception
                ResourceExists = False
            End Try
        End Sub

        ''' <summary>
        ''' By default the Collection is keyed by culture code with display names as values; Reverse
        ''' swaps the two. Index lines read "code = name". If the index file cannot be opened, the
        ''' function returns Nothing, and the built-in English entry is lost as well.
        ''' </summary>
        Public Function LanguageIndex(Optional ByVal Reverse As Boolean = False) As Collection
            Try
                'Scan available languages
                Dim Col As New Collection
                If Reverse Then
                    Col.Add("en-EN", "English (English)")
                Else
                    ' This entry is added first, so an "en-EN" line in the index file is a
                    ' duplicate and is skipped by the Catch.
                    Col.Add("English (English)", "en-EN")
                End If

                'Add other languages
                Dim inputFile As Integer = FreeFile()
                FileOpen(inputFile, "Languages\Languages.index", _
                      OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

                Dim line As String = ""
                While Not EOF(inputFile)
                    line = Trim(LineInput(inputFile))
                    Try
                        If (line <> "" And Not line.StartsWith(";")) Then
                            If Reverse Then
                                Col.Add(Trim(line.Split("=")(0)), Trim(line.Split("=")(1)))
                            Else
                                Col.Add(Trim(line.Split("=")(1)), Trim(line.Split("=")(0)))
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End While
                FileClose(inputFile)
                Return Col
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

    End Class
End Class
