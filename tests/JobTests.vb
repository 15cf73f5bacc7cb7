Imports Microsoft.Win32
Imports ExAttachments
Imports Infragistics.Win.UltraWinListView

''' <summary>One test a job of the program, run through the main window as a user runs it.</summary>
Public Class JobTests
    Inherits AppTest

    <Fact>
    Public Sub Install_CreatesTheKeyWithTodayAndKeepsARecordedDate()
        ' DeleteSubKeyTree with False does nothing when the key is missing, so the first Install
        ' always runs with no recorded date, whether or not an earlier test left the key behind.
        Registry.LocalMachine.DeleteSubKeyTree(ProductKeyPath, False)
        Install()
        ' The expected text is today in day.month.year form with two-digit day and month; 2
        ' January 2026, for example, gives "02.01.2026".
        Assert.Equal(Date.Today.ToString("dd.MM.yyyy"), Registry.LocalMachine.OpenSubKey(ProductKeyPath).GetValue("InstallDate"))
        ' The recorded date differs from today, so the second Install passes only if it keeps the
        ' stored value instead of writing today again.
        SetInstallDate(New Date(2026, 1, 2))
        Install()
        Assert.Equal("02.01.2026", Registry.LocalMachine.OpenSubKey(ProductKeyPath).GetValue("InstallDate"))
    End Sub

    ''' <summary>The setup's step: Mono's installutil runs the program's Installer class.</summary>
    Private Shared Sub Install()
        ' The assembly's location gives both the bare file name passed to installutil and the
        ' working directory, so installutil finds the file in the program's own folder.
        Dim exe As String = GetType(frmMain).Assembly.Location
        ' With UseShellExecute False, mono is started directly as a process and runs in the
        ' program's folder.
        Dim setup As Process = Process.Start(New ProcessStartInfo("mono", "/usr/lib/mono/4.5/installutil.exe " & Path.GetFileName(exe)) With {.WorkingDirectory = Path.GetDirectoryName(exe), .UseShellExecute = False})
        ' The wait comes before reading the registry; a non-zero exit code fails the test here
        ' instead of later at a missing key.
        setup.WaitForExit()
        Assert.Equal(0, setup.ExitCode)
    End Sub

    <Fact>
    Public Sub Start_SaysTheDaysLeftCountsTheFirstStartAndListsPosteingang()
        ' With the count reset to zero, this start is the first one, so afterwards the count must
        ' read exactly 1.
        Global.ExAttachments.My.MySettings.Default.UseCount = 0
        Dim main As frmMain = StartMain()
        Assert.StartsWith("Sie können das Produkt noch 20 Tage", Messages.Single)
        Assert.Equal(1, Global.ExAttachments.My.MySettings.Default.UseCount)
        ' The number in brackets after each folder name is its attachment count: 0 for the root
        ' and 3 for Posteingang, which starts selected and lists the three attachments asserted
        ' next.
        Assert.Equal("Persönliche Ordner (0)", main.utvOtlFolder.Nodes(0).ToString)
        Assert.Equal("Posteingang (3)", main.utvOtlFolder.SelectedNodes(0).ToString)
        Assert.Equal({"Angebot.doc", "Notizen.txt", "Rechnung.pdf"}, ListedNames(main))
        ' SubItems(0) holds the file type description.
        Assert.Equal("Adobe Acrobat-Dokument", Listed(main, "Rechnung.pdf").SubItems(0).Value)
    End Sub

    <Fact>
    Public Sub PickFolder_ListsItsAttachmentsTickedWithTypeSenderAndPath()
        Dim main As frmMain = StartMain()
        ' Picking Projekte replaces the list with that folder's single attachment. Its folder path
        ' starts with two backslashes, followed by the folder chain from the root.
        SelectFolder(main, "Projekte")
        Dim item As UltraListViewItem = Listed(main, "Plan.xls")
        Assert.Equal(1, main.ulvAttachmentsList.Items.Count)
        Assert.Equal("Microsoft Excel 97-2003-Arbeitsblatt", item.SubItems(0).Value)
        Assert.Equal("Dieter Krause", item.SubItems(1).Value)
        Assert.Equal("\\Persönliche Ordner\Posteingang\Projekte", item.SubItems(2).Value)
        ' Newly listed attachments arrive ticked.
        Assert.Equal(CheckState.Checked, item.CheckState)
        ' The group header repeats the type text from SubItems(0), because the list starts grouped
        ' by type.
        Assert.Equal("Microsoft Excel 97-2003-Arbeitsblatt", item.Group.Text)
        ' The group box title carries the folder name and its attachment count, and the status bar
        ' panel aktOtlFolder carries the folder name. Picking a second folder must update both.
        Assert.Equal("Auflistung der E-Mails mit Anhängen aus dem Ordner Projekte (1 Anhänge)", main.ugbAttachmentsList.Text)
        Assert.Equal("Projekte", main.usbMain.Panels.Item("aktOtlFolder").Text)
        SelectFolder(main, "Gesendete Objekte")
        Assert.Equal("Auflistung der E-Mails mit Anhängen aus dem Ordner Gesendete Objekte (1 Anhänge)", main.ugbAttachmentsList.Text)
        Assert.Equal("Gesendete Objekte", main.usbMain.Panels.Item("aktOtlFolder").Text)
    End Sub

    <Fact>
    Public Sub GroupBy_SenderRegroupsTheListAndIsKept()
        Dim main As frmMain = StartMain()
        ' Choice 1 groups by sender. The setting must hold 1 afterwards, so the grouping is kept
        ' for later starts.
        Pick(main, "GroupBy", 1)
        Assert.Equal("Anna Becker", Listed(main, "Rechnung.pdf").Group.Text)
        Assert.Equal("Bernd Schulz", Listed(main, "Notizen.txt").Group.Text)
        Assert.Equal(1, Global.ExAttachments.My.MySettings.Default.GroupBy)
    End Sub

    <Fact>
    Public Sub ContextMenu_SwitchesTheListView()
        Dim main As frmMain = StartMain()
        ' Each menu item sets one of four views. They are clicked in an order where every click
        ' changes the view from the one before.
        main.tsmiKacheln.PerformClick()
        Assert.Equal(UltraListViewStyle.Tiles, main.ulvAttachmentsList.View)
        main.tsmiSymbole.PerformClick()
        Assert.Equal(UltraListViewStyle.Icons, main.ulvAttachmentsList.View)
        main.tsmiListe.PerformClick()
        Assert.Equal(UltraListViewStyle.List, main.ulvAttachmentsList.View)
        main.tsmiDetails.PerformClick()
        Assert.Equal(UltraListViewStyle.Details, main.ulvAttachmentsList.View)
    End Sub

    <Fact>
    Public Sub RenameGroup_TakesTheNewNameAndRefusesAnEmptyOne()
        Dim main As frmMain = StartMain()
        ' The list view's first child control is used as a WinForms ListView. Its item bounds
        ' place the context menu 5 pixels inside Angebot.doc rather than on its edge.
        Dim list As ListView = DirectCast(main.ulvAttachmentsList.Controls(0), ListView)
        main.cmsListView.Show(list, list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Angebot.doc").Bounds.Location + New Drawing.Size(5, 5))
        ' The editor's answer is registered before the click that opens the editor.
        Answer(EnterGroupName("Angebote"))
        main.tsmiGroupeChange.PerformClick()
        main.cmsListView.Close()
        Assert.Equal("Angebote", Listed(main, "Angebot.doc").Group.Text)

        Activate(main, "Rechnung.pdf")
        ' This time the menu opens 5 pixels above the bottom of the client area, below the items.
        ' The rename must therefore hit the activated Rechnung.pdf.
        main.cmsListView.Show(list, New Drawing.Point(5, list.ClientSize.Height - 5))
        Answer(EnterGroupName("Rechnungen"))
        main.tsmiGroupeChange.PerformClick()
        Assert.Equal("Rechnungen", Listed(main, "Rechnung.pdf").Group.Text)

        ' The first OK confirms the editor without typing a name, and the second closes the error
        ' message that follows. The group must keep its earlier name.
        Answer(Press(DialogResult.OK), Press(DialogResult.OK))
        main.tsmiGroupeChange.PerformClick()
        Assert.Equal("Es muss ein Gruppenname angegeben werden!", Messages.Last)
        Assert.Equal("Rechnungen", Listed(main, "Rechnung.pdf").Group.Text)
    End Sub

    ''' <summary>Types the name into the group editor (frmEditor) and presses OK.</summary>
    Private Function EnterGroupName(ByVal name As String) As Action(Of Form)
        ' A handler is returned rather than run at once, so Answer can call it when the editor
        ' form appears; it reuses Press for the OK.
        Return Sub(f)
                   DirectCast(f, frmEditor).uteEditor.Text = name
                   Press(DialogResult.OK)(f)
               End Sub
    End Function

    <Fact>
    Public Sub ShowMail_DisplaysTheSelectedMail()
        Dim main As frmMain = StartMain()
        ' Three requests to show a mail are made around an activation and a save. Afterwards
        ' exactly two mail windows must be open, each naming Anna Becker, the sender of
        ' Rechnung.pdf.
        Click(main, "ShowMail")
        Activate(main, "Rechnung.pdf")
        Answer(Press(DialogResult.OK))
        Click(main, "SaveAll")
        Click(main, "ShowMail")
        main.tsmiGetMail.PerformClick()
        ' A form counts as a mail window when the text of any of its controls contains "Von: ".
        Dim shown = Application.OpenForms.Cast(Of Form).Where(Function(f) AllControls(f).Any(Function(c) c.Text.Contains("Von: ")))
        Assert.Equal(2, shown.Count)
        Assert.All(shown, Sub(f) Assert.Contains(AllControls(f), Function(c) c.Text.Contains("Anna Becker")))
    End Sub

    <Fact>
    Public Sub Check_TicksAllUnticksAllAndADoubleClickTogglesOne()
        Dim main As frmMain = StartMain()
        ' CheckDelete clears every tick and CheckSet ticks all three items. Double-clicking the
        ' activated Notizen.txt then removes only its tick, leaving 3 − 1 = 2.
        Click(main, "CheckDelete")
        ' CheckedItems is cast to Object so that xUnit's Empty and LINQ's Count can enumerate it.
        Assert.Empty(main.ulvAttachmentsList.CheckedItems.Cast(Of Object))
        Click(main, "CheckSet")
        Assert.Equal(3, main.ulvAttachmentsList.CheckedItems.Cast(Of Object).Count)
        Activate(main, "Notizen.txt")
        DoubleClickList(main)
        Assert.Equal(CheckState.Unchecked, Listed(main, "Notizen.txt").CheckState)
        Assert.Equal(2, main.ulvAttachmentsList.CheckedItems.Cast(Of Object).Count)
    End Sub

    <Fact>
    Public Sub FolderOpen_PutsThePickedFolderIntoTheBoxAndTheSettings()
        Dim main As frmMain = StartMain()
        ' This OK answers the folder dialog opened by FolderOpen. The box must then show a folder
        ' other than Dest, and FldDestination must hold the same text.
        Answer(Press(DialogResult.OK))
        Click(main, "FolderOpen")
        Dim shown As String = DirectCast(ToolItem(main, "FolderPath"), ToolStripTextBox).Text
        Assert.NotEqual(Dest, shown)
        Assert.Equal(shown, Global.ExAttachments.My.MySettings.Default.FldDestination)
    End Sub

    <Fact>
    Public Sub SaveOptions_AreKeptAcrossARestartAndUsedByTheNextSave()
        Dim main As frmMain = StartMain()
        ' Both options are set to choice 1. Switching on DeleteAttachment shows a warning that
        ' starts "Mit Aktivierung dieser Funktion", which the OK closes.
        Pick(main, "SaveBy", 1)
        Pick(main, "SaveType", 1)
        Answer(Press(DialogResult.OK))
        Click(main, "DeleteAttachment")
        Assert.StartsWith("Mit Aktivierung dieser Funktion", Messages.Last)
        main.Close()

        With Global.ExAttachments.My.MySettings.Default
            ' Reload drops the values in memory and reads the stored ones, so the three asserts
            ' pass only if closing the window saved them.
            .Reload()
            Assert.Equal(1, .SaveBy)
            Assert.Equal(1, .SaveType)
            Assert.True(.DeleteAttachment)
        End With
        ' With deleting switched on, the start shows a message that this OK answers, as in the
        ' delete tests.
        main = StartMain(Press(DialogResult.OK))
        Assert.Equal("Speichern nach Absender", ToolItem(main, "SaveBy").Text)
        ' No answers the delete question, so the mails keep their attachments. With save type 1
        ' the subfolders are saved too, which is why Plan.xls from Projekte appears under its
        ' sender.
        Answer(Press(DialogResult.No))
        Click(main, "SaveAll")
        Assert.Contains("Anna Becker/Rechnung.pdf", SavedFiles)
        Assert.Contains("Dieter Krause/Plan.xls", SavedFiles)
    End Sub

    <Fact>
    Public Sub SaveAll_MarkedFolderOnlySavesTheTickedAttachmentsByType()
        Dim main As frmMain = StartMain()
        ' Only two of the three items stay ticked, so the count message reads 2. Without
        ' subfolders, Plan.xls is not saved, and each file lands in a folder named after its type.
        Listed(main, "Notizen.txt").CheckState = CheckState.Unchecked
        Answer(Press(DialogResult.OK))
        Click(main, "SaveAll")
        Assert.Equal("Es wurden 2 Anhänge gespeichert.", Messages.Last)
        Assert.Equal({"Adobe Acrobat-Dokument/Rechnung.pdf", "Microsoft Word 97-2003-Dokument/Angebot.doc"}, SavedFiles)
        ' A saved file that starts with %PDF shows that the attachment's own bytes were written.
        Assert.StartsWith("%PDF", File.ReadAllText(Path.Combine(Dest, "Adobe Acrobat-Dokument", "Rechnung.pdf")))
    End Sub

    <Fact>
    Public Sub Refresh_ReadsTheFolderTreeAgain()
        Dim main As frmMain = StartMain()
        ' Projekte is copied to a new top-level folder Archiv, so Archiv shows in the tree only if
        ' RefreshOutlook reads the store again.
        My.Computer.FileSystem.CopyDirectory(Path.Combine(Store, "Posteingang", "Projekte"), Path.Combine(Store, "Archiv"))
        Click(main, "RefreshOutlook")
        Assert.NotNull(FindNode(main.utvOtlFolder.Nodes, "Archiv"))
    End Sub

    <Fact>
    Public Sub ProductKey_ShowsTheKeyFollowsTypingStoresItAndAWrongOneKeepsTheTrial()
        Dim main As frmMain = StartMain()
        ' These two values are filled inside the handler, because the dialog is closed by the time
        ' the click returns.
        Dim shownKey As String = Nothing
        Dim followed As Boolean
        ' The handler clears the indicator image and types 25 letters; a new image shows that the
        ' indicator follows typing. Its OK stores the key split into five groups of five. The two
        ' OKs after it answer the messages that follow, the last of which rejects the key.
        Answer(Sub(f)
                   Dim dialog As frmNewProductKey = DirectCast(f, frmNewProductKey)
                   shownKey = dialog.uteProductKey.Text
                   dialog.upbIndicator.Image = Nothing
                   dialog.uteProductKey.Text = "ABCDEFGHIJKLMNOPQRSTUVWXY"
                   followed = dialog.upbIndicator.Image IsNot Nothing
                   dialog.ubtnOk.PerformClick()
               End Sub, Press(DialogResult.OK), Press(DialogResult.OK))
        Click(main, "NewProductKey")
        Assert.Equal("00000-00000-00000-00000-00000", shownKey)
        Assert.True(followed)
        Assert.Equal("ABCDE-FGHIJ-KLMNO-PQRST-UVWXY", Registry.LocalMachine.OpenSubKey(ProductKeyPath).GetValue("ProductID"))
        Assert.StartsWith("Der Produkschlüssel ist nicht korrekt", Messages.Last)
        ' A rejected key keeps Demo mode and leaves the window open, not disposed.
        Assert.Equal(frmMain.ProgramMode.Demo, main.aktProgramMode)
        Assert.False(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub Register_OpensTheRegistrationPage()
        Dim main As frmMain = StartMain()
        Click(main, "reg")
        ' Opening the registration page leaves the main window visible.
        Assert.True(main.Visible)
    End Sub

    <Fact>
    Public Sub Info_ShowsTheInfoDialog()
        Dim main As frmMain = StartMain()
        Dim title As String = Nothing
        Answer(Sub(f)
                   ' The title is read inside the handler, before its OK closes the about box.
                   title = DirectCast(f, frmAbout).lblTitle.Text
                   Press(DialogResult.OK)(f)
               End Sub)
        Click(main, "ShowInfo")
        Assert.Equal("ExAttachments", title)
    End Sub

    <Fact>
    Public Sub Close_StoresTheDestinationFromTheBox()
        Dim main As frmMain = StartMain()
        ' The typed path must be the one stored: after AppClose hides the window, Reload must find
        ' it in FldDestination.
        ToolItem(main, "FolderPath").Text = "/tmp/Anhänge"
        Click(main, "AppClose")
        Assert.False(main.Visible)
        Global.ExAttachments.My.MySettings.Default.Reload()
        Assert.Equal("/tmp/Anhänge", Global.ExAttachments.My.MySettings.Default.FldDestination)
    End Sub

End Class
