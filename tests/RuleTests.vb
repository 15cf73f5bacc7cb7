Imports Microsoft.Win32
Imports MimeKit
Imports ExAttachments

''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    Inherits AppTest

    <Fact>
    Public Sub ProductType_WrongEmptyAndShortKeysGiveDemo()
        ' Three keys are checked, and each gives Demo: a wrong key with five groups of five
        ' letters, an empty string, and a key with only two groups. Using disposes the form, which
        ' is never shown.
        Using main As New frmMain
            Assert.Equal(frmMain.ProgramMode.Demo, main.GetProductType("ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"))
            Assert.Equal(frmMain.ProgramMode.Demo, main.GetProductType(""))
            Assert.Equal(frmMain.ProgramMode.Demo, main.GetProductType("ABCDE-FGHIJ"))
        End Using
    End Sub

    <Fact>
    Public Sub Trial_EndsAt30DaysAndClosesTheProgram()
        ' An install date exactly 30 days back ends the trial. The program shows the end message,
        ' switches to ReducedOut and hides its window.
        SetInstallDate(Date.Today.AddDays(-30))
        Dim main As frmMain = StartMain()
        Assert.StartsWith("Der 30-tägigige Testzeitraum ist beendet.", Messages.Single)
        Assert.Equal(frmMain.ProgramMode.ReducedOut, main.aktProgramMode)
        Assert.False(main.Visible)
    End Sub

    <Fact>
    Public Sub Trial_HasEndedWhereNoDateIsRecorded()
        ' With the key deleted there is no install date, and the program treats the trial as ended
        ' in the same way.
        Registry.LocalMachine.DeleteSubKeyTree(ProductKeyPath, False)
        Dim main As frmMain = StartMain()
        Assert.StartsWith("Der 30-tägigige Testzeitraum ist beendet.", Messages.Single)
        Assert.False(main.Visible)
    End Sub

    <Fact>
    Public Sub FileType_IsUnknownWhereTheClassHasNoNameOrTheExtensionIsNotRegistered()
        ' .xyz is registered to a class without a name and .qqq is not registered at all. Both
        ' must show "unbekannt" as their type and group, and saving by type files Roh.qqq under a
        ' folder of that name.
        RegisterType(".xyz", "Test.Xyz", Nothing)
        WriteMail("Daten.xyz", "<p>Daten</p>")
        WriteMail("Roh.qqq", "<p>Roh</p>")
        Dim main As frmMain = StartMain()
        SelectFolder(main, "Projekte")
        Assert.Equal("unbekannt", Listed(main, "Daten.xyz").SubItems(0).Value)
        Assert.Equal("unbekannt", Listed(main, "Daten.xyz").Group.Text)
        Assert.Equal("unbekannt", Listed(main, "Roh.qqq").SubItems(0).Value)
        Assert.Equal("unbekannt", Listed(main, "Roh.qqq").Group.Text)
        Answer(Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Contains("unbekannt/Roh.qqq", SavedFiles)
    End Sub

    <Fact>
    Public Sub SaveBy_SenderAndFolderPathNameTheSubfolder()
        ' Choice 1 files by sender: Anna Becker gets Rechnung.pdf and Bernd Schulz the other two.
        ' Choice 2 turns the backslash folder path into nested folders under the destination.
        Global.ExAttachments.My.MySettings.Default.SaveBy = 1
        Dim main As frmMain = StartMain()
        Answer(Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Equal({"Anna Becker/Rechnung.pdf", "Bernd Schulz/Angebot.doc", "Bernd Schulz/Notizen.txt"}, SavedFiles)
        Pick(main, "SaveBy", 2)
        Answer(Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Contains("Persönliche Ordner/Posteingang/Notizen.txt", SavedFiles)

        ' A sender named "..\Böse" must end up as the single folder __Böse inside the destination.
        WriteMail("Lieferschein.pdf", "<p>Lieferschein</p>", "..\Böse")
        Pick(main, "SaveBy", 1)
        SelectFolder(main, "Projekte")
        Answer(Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Contains("__Böse/Lieferschein.pdf", SavedFiles)
    End Sub

    <Fact>
    Public Sub SaveAll_WritesUnderThePathTypedIntoTheBox()
        Dim main As frmMain = StartMain()
        ' A path typed into the box is used for this save instead of the stored destination.
        ToolItem(main, "FolderPath").Text = Path.Combine(Dest, "Getippt")
        Answer(Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Contains("Getippt/Adobe Acrobat-Dokument/Rechnung.pdf", SavedFiles)
    End Sub

    <Fact>
    Public Sub SaveType_MarkedFolderWithSubfoldersSavesItAndItsSubfolders()
        ' Save type 1 saves the selected Posteingang and its subfolders: its 3 attachments plus
        ' Plan.xls from Projekte, 4 files.
        Global.ExAttachments.My.MySettings.Default.SaveType = 1
        Dim main As frmMain = StartMain()
        Click(main, "SaveAll")
        Assert.Equal({"Adobe Acrobat-Dokument/Rechnung.pdf", "Microsoft Excel 97-2003-Arbeitsblatt/Plan.xls", "Microsoft Word 97-2003-Dokument/Angebot.doc", "Textdokument/Notizen.txt"}, SavedFiles)
    End Sub

    <Fact>
    Public Sub SaveType_WholeTreeSavesEveryFolderAndListsPosteingangAgain()
        ' Save type 0 saves every folder whatever is selected, 5 files in all. Afterwards
        ' Posteingang is selected again, even though Projekte was picked.
        Global.ExAttachments.My.MySettings.Default.SaveType = 0
        Dim main As frmMain = StartMain()
        SelectFolder(main, "Projekte")
        Click(main, "SaveAll")
        Assert.Equal(5, SavedFiles.Length)
        Assert.Contains("ZIP-komprimierter Ordner/Archiv.zip", SavedFiles)
        Assert.Equal("Posteingang (3)", main.utvOtlFolder.SelectedNodes(0).ToString)
    End Sub

    <Fact>
    Public Sub Delete_PutsTheNoteIntoHtmlAndPlainBodiesAndRemovesTheAttachments()
        Global.ExAttachments.My.MySettings.Default.DeleteAttachment = True
        ' With the two added mails, Projekte holds Bericht.pdf and Plan.xls twice, so 3 files are
        ' saved. The second Plan.xls becomes "Plan (2).xls", and the link in its mail's note
        ' encodes the space as %20.
        WriteMail("Bericht.pdf", "<html><body><p>Guten Tag, hier der Bericht.</p></body></html>")
        WriteMail("Plan.xls", "<p>Plan</p>")
        Dim main As frmMain = StartMain(Press(DialogResult.OK))
        SelectFolder(main, "Projekte")
        ' Yes confirms deleting and OK closes the count message.
        Answer(Press(DialogResult.Yes), Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Equal("Es wurden 3 Anhänge gespeichert.", Messages.Last)
        Dim other As MimeMessage = MimeMessage.Load(Path.Combine(Store, "Posteingang", "Projekte", "09-Bericht.pdf.eml"))
        Assert.Empty(other.Attachments)
        Assert.Contains("Bericht.pdf</a>' wurde im Verzeichnis", other.HtmlBody)
        ' The note in an HTML body starts right after the opening body tag with a rule and the
        ' marker line.
        Assert.Contains("<body><hr>*** OutlookExAttachments ***", other.HtmlBody)
        Assert.Contains("Microsoft Excel 97-2003-Arbeitsblatt/Plan.xls", SavedFiles)
        Assert.Contains("Microsoft Excel 97-2003-Arbeitsblatt/Plan (2).xls", SavedFiles)
        Assert.Contains("Plan%20(2).xls", MimeMessage.Load(Path.Combine(Store, "Posteingang", "Projekte", "09-Plan.xls.eml")).HtmlBody)

        SelectFolder(main, "Posteingang")
        Answer(Press(DialogResult.Yes), Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Equal("Es wurden 3 Anhänge gespeichert.", Messages.Last)
        Dim html As MimeMessage = MimeMessage.Load(Path.Combine(Store, "Posteingang", "01-Rechnung.eml"))
        Assert.Empty(html.Attachments)
        ' In a body with a Section1 div, the marker must come after that div.
        Assert.True(html.HtmlBody.IndexOf("*** OutlookExAttachments ***") > html.HtmlBody.IndexOf("<div class=Section1>"))
        Dim plain As MimeMessage = MimeMessage.Load(Path.Combine(Store, "Posteingang", "02-Angebot.eml"))
        Assert.Empty(plain.Attachments)
        ' In a plain text body, the note starts with dashes and names both removed attachments.
        Assert.StartsWith("-----", plain.TextBody)
        Assert.Contains("Notizen.txt", plain.TextBody)
        Assert.Contains("Angebot.doc", plain.TextBody)
        Assert.Contains("Microsoft Word 97-2003-Dokument/Angebot.doc", SavedFiles)
    End Sub

    <Fact>
    Public Sub Delete_AnsweredNoTurnsDeletingOffAndKeepsTheMails()
        Global.ExAttachments.My.MySettings.Default.DeleteAttachment = True
        Dim main As frmMain = StartMain(Press(DialogResult.OK))
        ' No switches the setting off, but the 3 attachments are still saved; 02-Angebot.eml must
        ' keep its 2 attachments.
        Answer(Press(DialogResult.No), Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.False(Global.ExAttachments.My.MySettings.Default.DeleteAttachment)
        Assert.Equal("Es wurden 3 Anhänge gespeichert.", Messages.Last)
        Assert.Equal(2, MimeMessage.Load(Path.Combine(Store, "Posteingang", "02-Angebot.eml")).Attachments.Count)
    End Sub

    ''' <summary>
    ''' Adds a mail to Projekte, named "09-" plus the attachment name plus ".eml", from a fixed
    ''' address with a changeable display name. Its attachment holds the six ASCII bytes of
    ''' "Inhalt".
    ''' </summary>
    Private Sub WriteMail(ByVal attachment As String, ByVal htmlBody As String, Optional ByVal sender As String = "Eva Roth")
        Dim body As New BodyBuilder With {.HtmlBody = htmlBody}
        body.Attachments.Add(attachment, System.Text.Encoding.ASCII.GetBytes("Inhalt"))
        Dim mail As New MimeMessage
        mail.From.Add(New MailboxAddress(sender, "eva.roth@example.com"))
        mail.Subject = "Bericht"
        mail.Body = body.ToMessageBody
        mail.WriteTo(Path.Combine(Store, "Posteingang", "Projekte", "09-" & attachment & ".eml"))
    End Sub

End Class
