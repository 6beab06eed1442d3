Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Xunit

''' <summary>
''' Language: translation of a form from Languages\CULTURE.lng in the working folder.
''' </summary>
Public Class LanguageTests

    <Fact>
    Public Sub TranslateAppliesTheLanguageFileToAFormAndItsToolStrip()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "lng-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "Languages"))
        ' The lines hold a ';' comment, two entries for lblName of which only the first may count,
        ' a key with no '=', and a ToolStrip item keyed once plainly and once with .ToolTipText.
        File.WriteAllLines(Path.Combine(Folder, "Languages", "da-DK.lng"), {
            "; comment", "lblName=Navn", "lblName=Efternavn", "lblNote", "tsbCall=Ring op", "tsbCall.ToolTipText=Ring til personen"})
        Environment.CurrentDirectory = Folder
        Dim Culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' The file is picked by the current thread's culture name, so da-DK reads da-DK.lng; the
        ' old culture is restored in Finally so the other tests keep theirs.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("da-DK")
        Try
            Dim Form As New Form
            Dim Panel As New Panel
            Dim Name As New Label With {.Name = "lblName", .Text = "Name"}
            Dim Note As New Label With {.Name = "lblNote", .Text = "Note"}
            Dim Strip As New ToolStrip With {.Name = "ToolStrip1"}
            Dim CallButton As New ToolStripButton With {.Name = "tsbCall", .Text = "Call"}
            Strip.Items.Add(CallButton)
            Panel.Controls.AddRange({Name, Note})
            Form.Controls.AddRange({Panel, Strip})

            ' The label sits inside a Panel and the button sits in the ToolStrip's Items, not in
            ' Controls, so Translate must reach both.
            Language.MyGlobalization.Translate(Form)

            Assert.Equal("Navn", Name.Text)
            ' The entry for lblNote has no '=', so the label keeps its text.
            Assert.Equal("Note", Note.Text)
            Assert.Equal("Ring op", CallButton.Text)
            Assert.Equal("Ring til personen", CallButton.ToolTipText)
        Finally
            Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    <Fact>
    Public Sub ACultureWithoutALanguageOfItsOwnGetsTheDefaultLanguage()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "lng-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "Languages"))
        ' The index lists only da-DK, and its value is the language name that gets reported.
        File.WriteAllLines(Path.Combine(Folder, "Languages", "Languages.index"), {"da-DK=Dansk"})
        Environment.CurrentDirectory = Folder
        Dim Culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Dim Translation As New Language.MyGlobalization.LangSupport(Settings())
            ' The culture is changed after the object is built, so Language reads the thread's
            ' culture each time it is read.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("da-DK")
            Assert.Equal("Dansk", Translation.Language)
            ' en-JM has no entry in the index, so DefaultLanguage comes back, the same value
            ' GetDefaultLanguage gives.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-JM")
            Assert.Equal(Language.MyGlobalization.DefaultLanguage, Translation.Language)
            Assert.Equal(Language.MyGlobalization.DefaultLanguage, Language.MyGlobalization.GetDefaultLanguage())
        Finally
            Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

End Class
