Imports System.Drawing.Icon
Imports System.Drawing.Bitmap
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop
Imports Microsoft.Win32


Public Class frmMain

#Region "Variablendeklaration"

    Private aktOtlFolder As String = String.Empty
    Private aktFldKey As String = String.Empty
    Private aktItem As Infragistics.Win.UltraWinListView.UltraListViewItem
    Private aktMailItem As Outlook.MailItem
    Private isOtlRunning As Boolean
    Friend isRefresh As Boolean
    Private FileType As String
    Private nodePosteingang As Infragistics.Win.UltraWinTree.UltraTreeNode

    Friend objOutlook As Outlook.Application
    Friend OtlNs As Outlook.NameSpace

    Private CrossKeyExAttachments As Integer() = {1, 1, 1, 1, 1}


    Friend aktProgramMode As ProgramMode

    ' Enum für die Art des Speicherns
    Private aktSaveType As SaveType
    Private Enum SaveType As Integer
        FolderAll
        FolderAndSubfolder
        FolderCheck
    End Enum

    ' Enum für die Art des Speicherns nach Kategorie
    Private aktSaveBy As SaveBy
    Private Enum SaveBy As Integer
        FileType
        MailSenderName
        Folder
    End Enum

    ' Enum für die Art der Gruppierung
    Private aktGroupBy As GroupBy
    Private Enum GroupBy As Integer
        FileType
        MailSenderName
    End Enum

    Friend Enum ProgramMode
        Full
        Reduced
        Demo
        ReducedOut
    End Enum

#End Region

#Region "Der Startvorgang wird einmalig durchgeführt"

    ' Die Startfunktion wird einmalig durchgeführt
    Friend Sub StartUp()

        ' -- Die Speichen-Button erst aktivieren, wenn die Verbindung zu Outlook besteht und wenn sich Anhänge in der Liste befinden
        DirectCast(utmMain.Tools("SaveAll"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = False
        DirectCast(utmMain.Tools("SaveOne"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = False

        ' -- Die Check-Button erst aktivieren, wenn die Verbindung zu Outlook besteht
        DirectCast(utmMain.Tools("CheckSet"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = False
        DirectCast(utmMain.Tools("CheckDelete"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = False

        ' Listview 'Attachmentslist' konfigurieren
        ' *****************************************
        With ulvAttachmentsList
            ' Anpassung der Spaltenbreite
            .MainColumn.Width = 380
            ' SubItems einblendbar machen
            .ViewSettingsDetails.SubItemColumnsVisibleByDefault = True
            ' SubItems in Tile-Ansicht anzeigen
            .ViewSettingsTiles.SubItemsVisibleByDefault = True
            ' SubItems in Tooltip anzeigen
            .ItemSettings.SubItemsVisibleInToolTipByDefault = False
            ' 3 SubItems (Spalten) festlegen
            ' Zusätzliche Spalte für den Dateityp
            .SubItemColumns.Add("FileType")
            .SubItemColumns("FileType").Text = "Dateityp"
            .SubItemColumns("FileType").Width = 280
            ' Zuzätzliche Spalte für den Mailabsender
            .SubItemColumns.Add("MailSenderName")
            .SubItemColumns("MailSenderName").Text = "Absender"
            .SubItemColumns("MailSenderName").Width = 200
            ' Zuzätzliche Spalte für den Ordner
            .SubItemColumns.Add("Folder")
            .SubItemColumns("Folder").Text = "Ordner"
            .SubItemColumns("Folder").Width = 280
            .SubItemColumns("Folder").VisibleInDetailsView = Infragistics.Win.DefaultableBoolean.False
        End With

        ' My-Settings (Anwendungseinstellungen)
        With My.Settings
            ' Zielverzeichnis
            If String.IsNullOrEmpty(.FldDestination) Then
                DirectCast(utmMain.Tools("FolderPath"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                DirectCast(utmMain.Tools("FolderPath"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text = .FldDestination
            End If
            DirectCast(utmMain.Tools("SaveBy"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value = .SaveBy
            DirectCast(utmMain.Tools("SaveType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value = .SaveType
            DirectCast(utmMain.Tools("DeleteAttachment"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = .DeleteAttachment
            DirectCast(utmMain.Tools("GroupBy"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value = .GroupBy
        End With

    End Sub

#End Region

#Region "Methoden"

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' === My Settings (Anwendungseinstellungen) speichern ===
        With My.Settings
            ' Zielverzeichnis speichern
            .FldDestination = DirectCast(utmMain.Tools("FolderPath"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text
            ' Einstellungen speichern
            .Save()
        End With
        '***

        ' Wenn Outlook gestartet wurde und nicht schon vorher lief, so soll es beim Schließen beendet werden.
        Dim otlProcess As Process() = Process.GetProcessesByName("Outlook")
        If otlProcess.Length > 0 And isOtlRunning = False Then
            otlProcess(0).Kill()
            OtlNs = Nothing
            objOutlook = Nothing
        End If
    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        Select Case e.Tool.Key
            Case "ShowInfo"
                ' Zeigt das Info-Formular an
                frmAbout.ShowDialog()

            Case "NewProductKey"
                ' Dialog zur Eingabe eines neuen Lizenzschlüssels anzeigen
                If frmNewProductKey.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    CheckProductState()
                    Dim Message As String = String.Empty
                    Select Case aktProgramMode
                        Case ProgramMode.Demo
                            Message = "Der Produkschlüssel ist nicht korrekt." & vbCrLf & "Sie können das Produkt weiterhin nur zu Testzwecken nutzen." & vbCrLf & vbCrLf & "Eine Produktschlüssel können Sie hier erwerben: www.vendor.example"
                        Case ProgramMode.Full
                            Message = "Das Produkt ist nun freigeschaltet." & vbCrLf & "Sie können die Software jetzt auf unbestimmte Zeit nutzen." & vbCrLf & "Vielen Dank."
                    End Select
                    MessageBox.Show(Message, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case "AppClose"
                ' Schließt das Formular und beendet die Anwendung
                Me.Close()

            Case "SaveOne"
                Return

            Case "ShowMail"
                ' Zeigt die momentan markierte Mail an
                If Not IsNothing(aktMailItem) Then aktMailItem.Display()

            Case "SaveAll"
                If (DirectCast(utmMain.Tools("DeleteAttachment"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = True) Then
                    Dim strMessage As String = "Es werden alle Anhänge nach dem Speichern aus den betreffenden E-Mails gelöscht!" & vbCrLf & "Das Löschen kann nicht rückgängig gemacht werden!" & vbCrLf & vbCrLf & "Möchten Sie die Anhänge wirklich löschen?"
                    If MessageBox.Show(strMessage, "Warnung", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                        DirectCast(utmMain.Tools("DeleteAttachment"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                Select Case aktSaveType
                    Case SaveType.FolderAll
                        ' Alle Anhänge aus allen Ordnern exportieren
                        TraverseNodes(Me.utvOtlFolder.Nodes)
                        ' Auf Posteingang wieder oben setzen
                        nodePosteingang.Selected = True
                        GetAttachments(nodePosteingang.Key, nodePosteingang.Tag)


                    Case SaveType.FolderAndSubfolder
                        ' Alle Anhänge nur aus dem aktuellen Ordner exportieren
                        ' Setzt die aktuelle markierte Node aus
                        Dim aktNode As Infragistics.Win.UltraWinTree.UltraTreeNode = utvOtlFolder.SelectedNodes(0)
                        SaveByXX(aktSaveBy, False)
                        TraverseNodes(Me.utvOtlFolder.SelectedNodes(0).Nodes)
                        ' Fokus wieder auf die ursprüngliche Node setzen
                        aktNode.Selected = True
                        GetAttachments(aktNode.Key, aktNode.Tag)

                    Case SaveType.FolderCheck
                        ' Anhänge nach Ordnerstruktur speichern
                        SaveByXX(aktSaveBy, True)

                End Select
                Me.Cursor = Cursors.Default


            Case "RefreshOutlook"
                ' Die Refresh-Variable aktivieren
                isRefresh = True
                If GetOutlookData() = False Then
                    MessageBox.Show("Keine Verbindung zu Outlook möglich.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Case "FolderOpen"
                ' Der Benutzer darf den Zielordner ändern
                Dim FolderBrowserDialog As New FolderBrowserDialog
                With FolderBrowserDialog
                    ' Ausgabe der Ordnerstruktur
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Den Pfad in das Textfeld eintragen
                        DirectCast(utmMain.Tools("FolderPath"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text = .SelectedPath
                        ' Verzeichnis in den User-Settings speichern
                        My.Settings.FldDestination = .SelectedPath
                        ' User-Settings speichern
                        My.Settings.Save()
                    End If
                End With

            Case "CheckSet"
                Me.Cursor = Cursors.WaitCursor
                ' Aktivierung sämtliche Anhänge in der Liste
                For intAttachment As Integer = 0 To ulvAttachmentsList.Items.Count - 1
                    ulvAttachmentsList.Items(intAttachment).CheckState = CheckState.Checked
                Next
                Me.Cursor = Cursors.Default

            Case "CheckDelete"
                Me.Cursor = Cursors.WaitCursor
                ' Deaktivierung sämtliche Anhänge in der Liste
                For intAttachment As Integer = 0 To ulvAttachmentsList.Items.Count - 1
                    ulvAttachmentsList.Items(intAttachment).CheckState = CheckState.Unchecked
                Next
                Me.Cursor = Cursors.Default

            Case "reg"
                Try
                    Process.Start("http://www.vendor.example/service/swregotlexatt.html")
                Catch Ex As Exception
                End Try
        End Select
    End Sub

    Private Sub utmMain_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles utmMain.ToolValueChanged
        Select Case e.Tool.Key
            Case "DeleteAttachment"
                ' Warnung bei Bestätigung der Funktion
                If DirectCast(utmMain.Tools("DeleteAttachment"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = True Then
                    Dim strMessage As String = "Mit Aktivierung dieser Funktion wird nach der Speicherung" & vbCrLf & "der betreffende Anhang aus der E-Mail gelöscht." & vbCrLf & "Das Löschen kann nicht rückgängig gemacht werden!"
                    MessageBox.Show(strMessage, "Warnung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' Einstellungen in den User-Settings speichern
                With My.Settings
                    .DeleteAttachment = DirectCast(utmMain.Tools("DeleteAttachment"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
                    ' Einstellungen speichern
                    .Save()
                End With

            Case "SaveType"
                ' Art des Speicherns aktualisieren
                aktSaveType = DirectCast(utmMain.Tools("SaveType"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value
                ' Einstellungen in den User-Settings speichern
                With My.Settings
                    ' Wert der Aufzählung in das Textfeld eintragen
                    .SaveType = aktSaveType
                    ' Einstellungen speichern
                    .Save()
                End With

            Case "SaveBy"
                ' Art des Speicherns nach Kategorie aktualisieren
                aktSaveBy = DirectCast(utmMain.Tools("SaveBy"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value
                ' Einstellungen in den User-Settings speichern
                With My.Settings
                    ' Wert der Aufzählung in das Textfeld eintragen
                    .SaveBy = aktSaveBy
                    ' Einstellungen speichern
                    .Save()
                End With

            Case "GroupBy"
                ' Art der Gruppierung aktualisieren
                aktGroupBy = DirectCast(utmMain.Tools("GroupBy"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value
                ' Einstellungen in den User-Settings speichern
                With My.Settings
                    ' Wert der Aufzählung in das Textfeld eintragen
                    .GroupBy = aktGroupBy
                    ' Einstellungen speichern
                    .Save()
                End With
                ' Sofern bereits Attachments vorhanden sind, sollen diese nach der neuen Gruppierung neu angezeigt werden
                Try
                    GetAttachments(utvOtlFolder.SelectedNodes(0).Key, utvOtlFolder.SelectedNodes(0).Tag)
                Catch ex As Exception
                    ' Da kein Ordner gewählt wurde, muss auch nichts aktualisiert werden
                End Try

        End Select
    End Sub

#Region "Methoden zur Formularanzeige"

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' *** Einstellungen vor der Anzeige treffen ***
        ' SplashScreen schließen
        With My.Forms.frmSplashScreen
            ' Threading-Fehler bei der Abfrage von Properties etc. aus einem anderen Thread verhindern
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            .Close()
        End With

        ' Das Node 'Posteingang' wieder selektieren
        nodePosteingang.Selected = True

        'Lizenz überprüfen
        CheckProductState()

        ' *** Zählstation für die Aufrufe des Programms ***
        With My.Settings
            .UseCount += 1
            .Save()
        End With
        If My.Settings.UseCount = 1 Then
            Try
                Process.Start("http://www.vendor.example/service/swregotlexatt.html")
            Catch Ex As Exception
            End Try
        End If
        '***

    End Sub

#End Region

#Region "Methoden zum Outlook-Ordner"

    Private Sub utvOtlFolder_AfterSelect(sender As Object, e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles utvOtlFolder.AfterSelect
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim aktNode As Infragistics.Win.UltraWinTree.UltraTreeNode = utvOtlFolder.SelectedNodes(0)
            Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem

            ' Aktuellen Ordner sichern
            aktOtlFolder = utvOtlFolder.SelectedNodes(0).ToString
            ' Die im Ordner enthaltene Anzahl an E-Mails abtrennen
            If Not aktOtlFolder.LastIndexOf(" ") = -1 Then
                aktOtlFolder = aktOtlFolder.Substring(0, aktOtlFolder.LastIndexOf(" "))
            End If
            usbMain.Panels.Item("aktOtlFolder").Text = aktOtlFolder
            aktFldKey = aktNode.Key

            ' Anhänge aus dem Ordner holen
            GetAttachments(aktNode.Key, aktNode.Tag)

            ' Alle Anhänge markieren
            For Each item In ulvAttachmentsList.Items
                item.CheckState = CheckState.Checked
            Next

            ' Gruppe ugbAttachmentsList setzen
            ugbAttachmentsList.Text = "Auflistung der E-Mails mit Anhängen aus dem Ordner " & aktOtlFolder & " (" & ulvAttachmentsList.Items.Count.ToString & " Anhänge)"

        Catch Ex As Runtime.InteropServices.COMException

        Catch Ex As ArgumentOutOfRangeException

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ulvAttachmentsList_ItemActivated(sender As Object, e As Infragistics.Win.UltraWinListView.ItemActivatedEventArgs) Handles ulvAttachmentsList.ItemActivated
        ' Die Variable 'aktItem' mit dem aktuellen Item aus der Liste der Anhänge belegen.
        aktItem = e.Item
        ' Den mittels Outlook adressierten Anhang ermitteln.
        Try
            aktMailItem = CType(OtlNs.GetItemFromID(e.Item.Tag), Outlook.MailItem)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ulvAttachmentsList_ItemDoubleClick(sender As Object, e As Infragistics.Win.UltraWinListView.ItemDoubleClickEventArgs) Handles ulvAttachmentsList.ItemDoubleClick
        ' Setzt die Markierung für den Anhang an oder aus.
        If e.Item.CheckState = CheckState.Checked Then
            e.Item.CheckState = CheckState.Unchecked
        Else
            e.Item.CheckState = CheckState.Checked
        End If
    End Sub
#End Region

#Region "Subroutinen"

    ' Überprüft, ob Outlook derzeit schon gestartet wurde
    ' ***************************************************
    Private Function isOutlookRunning() As Boolean
        ' Überprüfung des Prozesses 'Outlook'
        Dim otlProcess As Process() = Process.GetProcessesByName("Outlook")
        If otlProcess.Length > 0 Then
            If isRefresh = True Then
                isOtlRunning = False
                otlProcess(0).Kill()
            Else
                Dim strMessage As String = "Es wurde festgestellt, dass Outlook bereits aktiv ist." & vbCrLf & "Outlook muss für die Fortführung dieses Programms beendet werden." & vbCrLf & vbCrLf & "Kann Outlook beendet werden?"
                If MessageBox.Show(strMessage, "Frage", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    isOtlRunning = True
                    Return True
                Else
                    isOtlRunning = False
                    Try
                        otlProcess(0).Kill()
                    Catch ex As Exception
                        ' Da der Prozess offensichtlich nicht beendet werden kann, soll einfach normal fortgefahren werden.
                    End Try
                End If
            End If
        End If
        ' Erzeuge eine neue Verbindung zu Outlook
        objOutlook = New Outlook.ApplicationClass
        ' Gebe FALSE zurück wenn die Prüfung bestanden wurde
        Return False
    End Function

    ' *** Outlook-Ordner aus Outlook holen ***
    Private Function GetOtlFolder() As Boolean
        ' Überprüfen, ob Outlook derzeit schon gestartet wurde
        If isOutlookRunning() = True Then
            Return False
        End If
        ' Überprüfen, ob eine Outlook-Verbindung hergestellt wurde
        If Not (objOutlook Is Nothing) Then
            OtlNs = objOutlook.Session
            ' Ordnerstruktur abrufen (kann bei großen Outlook-Datenbanken dauern)
            Me.Cursor = Cursors.WaitCursor

            ' Erst mal die alten Einträge versenken
            ulvAttachmentsList.Items.Clear()
            ' TreeView sperren, um ein Flimmern zu vermeiden
            utvOtlFolder.BeginUpdate()
            utvOtlFolder.Nodes.Clear()

            GetOtlFolderSub(OtlNs.Folders.GetFirst, New Infragistics.Win.UltraWinTree.UltraTreeNode)

            ' TeeView wieder freigeben
            utvOtlFolder.EndUpdate()

            Me.Cursor = Cursors.Default

            Return True
        Else
            Return False
        End If
    End Function

    Private Sub GetOtlFolderSub(ByVal fld As Outlook.MAPIFolder, ByVal ParentNode As Infragistics.Win.UltraWinTree.UltraTreeNode)
        Try
            If fld.DefaultItemType = Outlook.OlItemType.olMailItem Then
                ' *** Ordndername ermitteln ***
                ' *****************************
                ' *** Pfad des Ordners, der gelesen werden soll, ermitteln ***
                Dim aktFolder As Outlook.MAPIFolder = OtlNs.GetFolderFromID(fld.EntryID)

                usbMain.Panels.Item("aktOtlFolder").Text = "In Bearbeitung: " & aktFolder.Name
                Dim anzItems As String = " (" & fld.Items.Count & ")"

                ' *** Node erzeugen, wenn sich noch keine Nodes in der TreeView befinden ***
                ' ***************************************************************************
                Dim NewNode As Infragistics.Win.UltraWinTree.UltraTreeNode
                If utvOtlFolder.Nodes.Count = 0 Then
                    NewNode = Me.utvOtlFolder.Nodes.Add(fld.EntryID, fld.Name & anzItems)
                Else
                    NewNode = ParentNode.Nodes.Add(fld.EntryID, fld.Name & anzItems)
                End If
                NewNode.Tag = fld.FolderPath

                ' *** Prüfung, ob ein Posteingangsordner ***
                If Not fld.Name.IndexOf("Posteingang") = -1 Then
                    nodePosteingang = NewNode
                End If

                Dim item As Outlook.MAPIFolder
                For Each item In fld.Folders
                    GetOtlFolderSub(item, NewNode)
                Next
            End If

        Catch ex As System.Runtime.InteropServices.COMException
            ' Kann zur Zeit ignoriert werden
        End Try
        usbMain.Panels.Item("aktOtlFolder").Text = String.Empty
    End Sub

#End Region

#Region "Hilfsroutinen"

    ' *** Ermitteln des Dateityps ***
    ' *******************************
    Private Sub SetFileType(ByVal FileExtension As String, ByRef Item As Infragistics.Win.UltraWinListView.UltraListViewItem, ByRef FileType As String)
        ' Unbekannt, solange die Registry keinen Dateityp nennt
        Item.SubItems(0).Value = "unbekannt"
        FileType = "unbekannt"
        Try
            ' Initialisieren eines Registry-Keys anhand der Dateiendung.
            Dim rk As RegistryKey = Registry.ClassesRoot.OpenSubKey(FileExtension, False)

            If Not IsNothing(rk) Then
                ' Nehmen den Namen des Pfads der Anlage
                Dim strAnlagePfad As String = String.Empty
                Dim Wert As Object = rk.GetValue("")
                rk.Close()
                rk = Registry.ClassesRoot.OpenSubKey(Wert, False)
                Wert = rk.GetValue("")

                If IsNothing(Wert) Then
                    Item.SubItems(0).Value = "unbekannt"
                    FileType = "unbekannt"
                Else
                    Item.SubItems(0).Value = Wert
                    FileType = Wert
                End If

                ' Der Aufruf des Icons erfolgt nach einem anderen Key.
                Dim rkClass As RegistryKey = rk
                rk = rk.OpenSubKey("Shell\Open\Command", False)
                rkClass.Close()
                Wert = rk.GetValue("")
                rk.Close()

                If Not IsNothing(Wert) Then
                    ' Ermitteln des Icons
                    strAnlagePfad = Wert.ToString.ToLower

                    ' Registry-Wert bereinigen
                    If Not Wert.ToString.Substring(0, 1) = "C" Then
                        strAnlagePfad = strAnlagePfad.Remove(0, 1)
                    End If
                    strAnlagePfad = strAnlagePfad.Remove(strAnlagePfad.IndexOf("exe") + 3)
                    If Not String.IsNullOrEmpty(Path.GetFileName(strAnlagePfad)) Then
                        ' Icon ermitteln
                        Dim ico As Icon = Icon.ExtractAssociatedIcon(strAnlagePfad)
                        ' Umwandeln in eine Bitmap
                        Dim btm As Bitmap = ico.ToBitmap
                        ico.Dispose()
                        ' Bitmap dem Eintrag zuweisen
                        Item.Appearance.Image = btm
                    End If
                Else
                    ' Es soll das Icon der Anwendung angezeigt werden.
                    Item.Appearance.Image = SystemIcons.Application.ToBitmap
                End If

            End If
        Catch ex As SystemException

        End Try
    End Sub

#Region "Kompletten Pfad festlegen "

    Private Function GetAttachments(ByVal fldKey As String, ByVal fldFolderPath As String) As Boolean
        ' Posteingang abarbeiten

        ulvAttachmentsList.Items.Clear()

        Try
            ' Gruppen leeren
            ulvAttachmentsList.Groups.Clear()

            Dim FolderToSave As Outlook.MAPIFolder = OtlNs.GetFolderFromID(fldKey)
            Dim item As Object

            For Each item In FolderToSave.Items
                If TypeOf item Is Outlook.MailItem Then
                    Dim MI As Outlook.MailItem = CType(item, Outlook.MailItem)

                    If MI.Attachments.Count > 0 Then
                        ' Anhänge anzeigen
                        Dim Attachment As Outlook.Attachment
                        Dim NewAttachment As Infragistics.Win.UltraWinListView.UltraListViewItem


                        For Each Attachment In MI.Attachments
                            NewAttachment = ulvAttachmentsList.Items.Add(Guid.NewGuid.ToString, Attachment.DisplayName)
                            With NewAttachment
                                .Tag = MI.EntryID
                                .SubItems(1).Value = MI.SenderName
                                .SubItems(2).Value = fldFolderPath
                                Dim fi As New FileInfo(Attachment.FileName)
                                ' Grafik und Dateityp berechnen
                                SetFileType(fi.Extension, NewAttachment, FileType)

                                ' Gruppieren je nach ausgewähltem Kriterium
                                Select Case aktGroupBy
                                    Case GroupBy.FileType
                                        ' Nach Dateiyp

                                        ' *** Gruppe abfragen ***
                                        If Not ulvAttachmentsList.Groups.Exists(FileType) Then
                                            ' Gruppe erzeugen
                                            ulvAttachmentsList.Groups.Add(FileType)
                                        End If
                                        ' Anhang der Gruppe hinzufügen
                                        .Group = ulvAttachmentsList.Groups(FileType)

                                    Case GroupBy.MailSenderName
                                        ' Nach Sendername

                                        ' *** Gruppe abfragen ***
                                        If Not ulvAttachmentsList.Groups.Exists(MI.SenderName) Then
                                            ' Gruppe erzeugen
                                            ulvAttachmentsList.Groups.Add(MI.SenderName)
                                        End If
                                        ' Anhang der Gruppe hinzufügen
                                        .Group = ulvAttachmentsList.Groups(MI.SenderName)
                                End Select


                                .CheckState = CheckState.Checked
                            End With
                        Next
                    End If
                End If
            Next
            Return True
        Catch ex As SystemException
            Return False
        End Try
    End Function

#End Region

    ' *** Sämtliche Ordner und Attachments in Outlook ermitteln
    ' *** Use: Fügt sämtliche vorhandenen Ordner mit den enthaltenen Mails mit Attachments in die TreeView 'utvOtlFolder ein'
    ' *** Return: Wenn TRUE, so wurde eine Verbindung zu Outlook hergestellt und die Daten ermittelt
    Friend Function GetOutlookData() As Boolean
        Dim isConnected As Boolean

        ' Outlook-Ordnerstruktur im LinkTreeView anzeigen
        If GetOtlFolder() = True Then
            ' *** Speicherfunktion aktivieren ***
            DirectCast(utmMain.Tools("SaveAll"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = True
            DirectCast(utmMain.Tools("SaveOne"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = True

            ' *** Check-Funktion aktivieren ***
            DirectCast(utmMain.Tools("CheckSet"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = True
            DirectCast(utmMain.Tools("CheckDelete"), Infragistics.Win.UltraWinToolbars.ButtonTool).SharedProps.Enabled = True
            isConnected = True
        Else
            isConnected = False
        End If

        ' Erstes Unterverzeichnis der Hauptverzeichnisse aufklappen
        utvOtlFolder.Nodes(0).Expanded = True
        nodePosteingang.Expanded = True

        Return isConnected

    End Function

#End Region

#Region "Dateien Exportieren"

    ' *** AllLink (Posteingang und Unterordner abarbeiten) ***
    ' *********************************************************
    Private Sub TraverseNodes(ByVal nodes As Infragistics.Win.UltraWinTree.TreeNodesCollection)
        For Each treenode As Infragistics.Win.UltraWinTree.UltraTreeNode In nodes
            usbMain.Panels.Item("aktOtlFolder").Text = "In Bearbeitung: " & treenode.Tag

            ' Pro Ordner überprüfen, ob zu dem Ordner Attachments vorhanden sind.
            If GetAttachments(treenode.Key, treenode.Tag) Then
                ' Wenn Anhänge vorhanden sind, so sollen diese abgelegt werden.
                SaveByXX(aktSaveBy, False)
            End If
            ' und alle enthaltene Nodes bestimmen
            If Not treenode.Nodes.Count = 0 Then
                TraverseNodes(treenode.Nodes)
            End If
        Next
        usbMain.Panels.Item("aktOtlFolder").Text = String.Empty
    End Sub

    ' *** Speichert Dateien in Unterverzeichnissen mit dem SaveBy, der als Parameter angegeben wird ***
    ' ***************************************************************************************************
    Private Sub SaveByXX(ByVal SaveBy As SaveBy, ByVal ReadyMessage As Boolean)
        Dim intCountSaves As Integer = 0
        ' Eigene Variable, damit die in der Liste markierte Mail (aktMailItem) erhalten bleibt
        Dim aktMailItem As Outlook.MailItem

        Dim item As Infragistics.Win.UltraWinListView.UltraListViewItem
        For Each item In ulvAttachmentsList.CheckedItems
            Try
                aktMailItem = CType(OtlNs.GetItemFromID(item.Tag), Outlook.MailItem)

                Dim DirectoryPath As String = DirectCast(utmMain.Tools("FolderPath"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text & "\"

                Select Case SaveBy
                    Case ExAttachments.frmMain.SaveBy.FileType
                        ' Verzeichnisname = Dateityp
                        DirectoryPath += item.SubItems.Item(0).Value.ToString
                    Case ExAttachments.frmMain.SaveBy.Folder
                        ' Verzeichnisname = Ordner
                        DirectoryPath += item.SubItems.Item(2).Value.ToString
                    Case ExAttachments.frmMain.SaveBy.MailSenderName
                        ' Verzeichnisname = Absender, als ein Ordnername (Pfadzeichen und ".." ersetzt)
                        DirectoryPath += String.Join("_", item.SubItems.Item(1).Value.ToString.Split((New String(Path.GetInvalidFileNameChars) & "\/").ToCharArray)).Replace("..", "_")
                End Select
                ' Leerzeichen entfernen
                DirectoryPath = DirectoryPath.Trim

                ' Prüfung, ob Verzeichnis schon vorhanden ist.
                If Not My.Computer.FileSystem.DirectoryExists(DirectoryPath) Then
                    ' Verzeichnis erzeugen
                    My.Computer.FileSystem.CreateDirectory(DirectoryPath)
                End If

                For intCountAttachments As Integer = 1 To aktMailItem.Attachments.Count Step 1
                    Dim Attachment As Outlook.Attachment
                    Attachment = aktMailItem.Attachments(intCountAttachments)

                    If item.Value = Attachment.DisplayName Then
                        ' Wird der Anhang danach gelöscht, einen im Verzeichnis freien Dateinamen wählen
                        Dim strFileName As String = Attachment.FileName
                        Dim intCopy As Integer = 1
                        Do While DirectCast(utmMain.Tools("DeleteAttachment"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked AndAlso File.Exists(DirectoryPath & "\" & strFileName)
                            intCopy += 1
                            strFileName = Path.GetFileNameWithoutExtension(Attachment.FileName) & " (" & intCopy.ToString & ")" & Path.GetExtension(Attachment.FileName)
                        Loop
                        ' Attachment sichern
                        Attachment.SaveAsFile(DirectoryPath & "\" & strFileName)

                        ' Wenn sichern erfolgreich, dann
                        ' E-Mail überarbeiten (ersetzen von Text bzw. HTML-Code).
                        ' *** Löschen des Anhangs, wenn das entsprechende Token gesetzt ist ***.
                        If DirectCast(utmMain.Tools("DeleteAttachment"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = True Then
                            Dim strAnlagePfad As String = DirectoryPath & "\" & strFileName
                            Dim strAnlagePfadLink As String = DirectoryPath

                            strAnlagePfad = strAnlagePfad.Replace("ä", "%E4")
                            strAnlagePfad = strAnlagePfad.Replace("Ä", "%C4")
                            strAnlagePfad = strAnlagePfad.Replace("ü", "%FC")
                            strAnlagePfad = strAnlagePfad.Replace("Ü", "%DC")
                            strAnlagePfad = strAnlagePfad.Replace("ö", "%F6")
                            strAnlagePfad = strAnlagePfad.Replace("Ö", "%D6")
                            strAnlagePfad = strAnlagePfad.Replace("ß", "%DF")
                            strAnlagePfad = strAnlagePfad.Replace(" ", "%20")

                            strAnlagePfadLink = strAnlagePfadLink.Replace("ä", "%E4")
                            strAnlagePfadLink = strAnlagePfadLink.Replace("Ä", "%C4")
                            strAnlagePfadLink = strAnlagePfadLink.Replace("ü", "%FC")
                            strAnlagePfadLink = strAnlagePfadLink.Replace("Ü", "%DC")
                            strAnlagePfadLink = strAnlagePfadLink.Replace("ö", "%F6")
                            strAnlagePfadLink = strAnlagePfadLink.Replace("Ö", "%D6")
                            strAnlagePfadLink = strAnlagePfadLink.Replace("ß", "%DF")
                            strAnlagePfadLink = strAnlagePfadLink.Replace(" ", "%20")

                            Select Case aktMailItem.BodyFormat
                                Case Outlook.OlBodyFormat.olFormatHTML
                                    ' HTML als Format definiert
                                    Dim strHTMLCode As String = aktMailItem.HTMLBody
                                    Dim strSearchText As String = "<div class=Section1>"
                                    Dim index As Integer
                                    index = strHTMLCode.IndexOf(strSearchText)
                                    If index = -1 Then
                                        ' Ohne diesen Abschnitt den Text direkt hinter dem Body-Tag (oder am Anfang) einfügen
                                        Dim bodyTag As Match = Regex.Match(strHTMLCode, "<body[^>]*>", RegexOptions.IgnoreCase)
                                        index = If(bodyTag.Success, bodyTag.Index + bodyTag.Length, 0)
                                    Else
                                        ' Hier neuen Text einfügen
                                        index += strSearchText.Length + 1
                                    End If

                                    Dim strEinfügeText As String
                                    Dim strAnlagePfadLinkHref As String = "<a href='file:///" & strAnlagePfad & "'>" & Attachment.FileName & "</a>"
                                    Dim strAnlagePfadLinkName As String = "<a href='file:///" & strAnlagePfadLink & "'>" & strAnlagePfadLink & "</a>"

                                    strEinfügeText = "<hr>*** OutlookExAttachments ***<br>" _
                                                       & "Die Datei '" & strAnlagePfadLinkHref & "' " _
                                                       & "wurde im Verzeichnis '" & strAnlagePfadLinkName & "\' gespeichert und aus der E-Mail entfernt." _
                                                       & "<br><hr><br>"

                                    ' Einfügen des Textes in das Feld
                                    strHTMLCode = strHTMLCode.Insert(index, strEinfügeText)
                                    aktMailItem.HTMLBody = strHTMLCode

                                    aktMailItem.Save()
                                Case Outlook.OlBodyFormat.olFormatPlain, Outlook.OlBodyFormat.olFormatRichText, Outlook.OlBodyFormat.olFormatUnspecified
                                    Dim strAnlagePfadLinkName As String = "file:///" & strAnlagePfad
                                    Dim strEinfügeText As String = "--------------------------------------------" & vbNewLine _
                                           & "*** OutlookExAttachments ***" & vbNewLine _
                                           & "Den ausgelagerten Anhang finden Sie hier:  " & strAnlagePfadLinkName & vbCr _
                                           & vbCr & "Den entsprechenden Ordner öffnen Sie hier: file:///" & DirectoryPath & vbCr _
                                           & vbCr & "--------------------------------------------" & vbCr _
                                           & vbCr & vbNewLine

                                    ' Einfügen des Textes in das Feld
                                    aktMailItem.Body = strEinfügeText & aktMailItem.Body

                                    aktMailItem.Save()

                            End Select

                            aktMailItem.Attachments.Item(intCountAttachments).Delete()
                            aktMailItem.Save()
                        End If
                        intCountSaves += 1

                    End If
                Next

            Catch ex As Exception

            End Try
        Next
        If ReadyMessage = True Then
            MessageBox.Show("Es wurden " & intCountSaves.ToString & " Anhänge gespeichert.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

#Region "Von der Listview unterstütze Methoden"

    Private Sub tsmiKacheln_Click(sender As Object, e As System.EventArgs) Handles tsmiKacheln.Click
        ulvAttachmentsList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Tiles
    End Sub

    Private Sub tsmiSymbole_Click(sender As Object, e As System.EventArgs) Handles tsmiSymbole.Click
        ulvAttachmentsList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Icons
    End Sub

    Private Sub tsmiListe_Click(sender As Object, e As System.EventArgs) Handles tsmiListe.Click
        ulvAttachmentsList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List
    End Sub

    Private Sub tsmiDetails_Click(sender As Object, e As System.EventArgs) Handles tsmiDetails.Click
        ulvAttachmentsList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
    End Sub

    Private Sub tsmiGroupeChange_Click(sender As Object, e As System.EventArgs) Handles tsmiGroupeChange.Click
        ' Die Stelle, an der das Kontextmenü geöffnet wurde, in Koordinaten der Liste
        Dim aktPoint As Point = ulvAttachmentsList.PointToClient(cmsListView.Location)
        Dim aktGroup As Infragistics.Win.UltraWinListView.UltraListViewGroup = ulvAttachmentsList.GroupFromPoint(aktPoint)

        If IsNothing(aktGroup) AndAlso Not IsNothing(aktItem) Then
            ' Anderer Variablenbezug
            aktGroup = aktItem.Group
        End If

        If Not IsNothing(aktGroup) Then
            With frmEditor
                .Text = "Geben Sie einen neuen Gruppennamen ein:"
                .uteEditor.Text = String.Empty
                ' Den Dialog aufrufen
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' Auswerten des Editors
                    If String.IsNullOrEmpty(.uteEditor.Text) Then
                        ' Den Text auf Richtigkeit überprüfen
                        MsgBox("Es muss ein Gruppenname angegeben werden!", MsgBoxStyle.Exclamation, "Fehler")
                        Exit Sub
                    End If
                    ' Wenn Text OK, dann die Gruppenbeschriftung austauschen
                    aktGroup.Text = .uteEditor.Text
                    ' Die Anzeige der UltraListView neu aktualisieren
                    ulvAttachmentsList.Invalidate()
                    ulvAttachmentsList.Update()
                End If
            End With
        End If
    End Sub

    Private Sub tsmiGetMail_Click(sender As Object, e As System.EventArgs) Handles tsmiGetMail.Click
        ' Zeigt die momentan markierte Mail an
        If Not IsNothing(aktMailItem) Then aktMailItem.Display()
    End Sub

#End Region

#Region "Produktschlüsselverwaltung"

    Private Sub CheckProductState()
        Dim ProductStatus As ExAttachments.frmMain.ProgramMode
        ProductStatus = GetProductType(GetProductID)
        Select Case ProductStatus
            Case ProgramMode.Demo

                Dim ProductInstallDate As Date = GetProductInstallDate()

                aktProgramMode = ProgramMode.Demo
                If Date.Compare(Date.Now, ProductInstallDate.AddDays(30)) >= 0 Then
                    Dim Message As String = "Der 30-tägigige Testzeitraum ist beendet." & vbCrLf & "Bitte erwerben Sie einen Lizenschlüssel." & vbCrLf & "Den Lizenzschlüssel erhalten Sie unter www.vendor.example"
                    MessageBox.Show(Message, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    aktProgramMode = ProgramMode.ReducedOut

                    Me.Close()

                Else
                    Dim Message As String = "Sie können das Produkt noch " & (30 - Date.Now.Subtract(ProductInstallDate).Days).ToString & " Tage zu Testzwecken benutzen." & vbCrLf & vbCrLf & "Danach müssen Sie einen Lizenschlüssel erwerben."
                    MessageBox.Show(Message, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case ProgramMode.Full
                aktProgramMode = ProgramMode.Full
        End Select

    End Sub

    ' ***************************************************************************************************
    ' *********************************** Registrierung *************************************************
    ' ***************************************************************************************************
#Region "Lizensmanagement"
    ' Die Produkt-ID-Methode gibt die ProduktID zurück, die einmalig als String angelegt wurde
    Friend Function GetProductID() As String
        Try
            Dim strKey As String

            ' *** Produkt-Key aus der Registry holen ***
            Dim regKey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\brivorio\Outlook ExAttachments")
            strKey = regKey.GetValue("ProductID").ToString.ToUpper

            regKey.Close()

            If String.IsNullOrEmpty(strKey) Then
                strKey = "00000-00000-00000-00000-00000"
            End If

            Return strKey

        Catch ex As Exception
            Return "00000-00000-00000-00000-00000"
        End Try
    End Function

    ' Die GetProductType-Methode gibt einen Integer-Wert zurück, um die Funktionsumme zu spezifizieren
    Friend Function GetProductType(ByVal RegKey As String) As ProgramMode
        If String.IsNullOrEmpty(RegKey) Then
            Return ProgramMode.Demo
        End If

        Try
            ' Alle Großbuchstaben
            RegKey = RegKey.ToUpper

            ' Extrahieren der einzelnen Parts
            Dim Reg1 As String = RegKey.Substring(0, 5)
            Dim Reg2 As String = RegKey.Substring(6, 5)
            Dim Reg3 As String = RegKey.Substring(12, 5)
            Dim Reg4 As String = RegKey.Substring(18, 5)
            Dim Reg5 As String = RegKey.Substring(24, 5)

            Dim PKPattStr As String

            ' Erzeugen eines neuen PattKey-Wertes
            PKPattStr = CheckKeyForRegKey(Reg1, Reg2, Reg3, Reg4, Reg5)

            ' Wenn der Wert mit dem errechneten Wert übereinstimmt, so gib Vollversion zurück
            If GetPatternStringHex(CrossKeyExAttachments) = PKPattStr Then
                Return ProgramMode.Full
            End If

            ' Anderer Registrierungscode
            Return ProgramMode.Demo

            ' *** Der PKType konnte nicht bestimmt werden, handelt sich um eine Demoversion ***
        Catch ex As Exception
            Return ProgramMode.Demo
        End Try
    End Function

    Friend Function CheckKeyForRegKey(ByVal Reg1 As String, ByVal Reg2 As String, ByVal Reg3 As String, ByVal Reg4 As String, ByVal Reg5 As String) As String
        Return Hex(RegKeyPartInfo(Reg1)).PadLeft(2, "0"c) & _
               Hex(RegKeyPartInfo(Reg2)).PadLeft(2, "0"c) & _
               Hex(RegKeyPartInfo(Reg3)).PadLeft(2, "0"c) & _
               Hex(RegKeyPartInfo(Reg4)).PadLeft(2, "0"c) & _
               Hex(RegKeyPartInfo(Reg5)).PadLeft(2, "0"c)
    End Function

    Private Function RegKeyPartInfo(ByVal Part As String) As Integer
        Dim strString As String = String.Empty
        Dim strChar As String
        Dim intAdd As Integer

        For i As Integer = 49 To 57
            strString &= Chr(i)
        Next
        For i As Integer = 65 To 90
            strString &= Chr(i)
        Next
        For intCounter As Integer = 1 To Len(Part)
            strChar = Mid$(Part, intCounter, 1)
            intAdd += InStr(strString, strChar, CompareMethod.Binary)
        Next
        Return intAdd
    End Function

    Private Function GetPatternStringHex(ByVal CrossKeyDez As Integer()) As String
        Return Hex(CrossKeyDez(0)).PadLeft(2, "0"c) & _
               Hex(CrossKeyDez(1)).PadLeft(2, "0"c) & _
               Hex(CrossKeyDez(2)).PadLeft(2, "0"c) & _
               Hex(CrossKeyDez(3)).PadLeft(2, "0"c) & _
               Hex(CrossKeyDez(4)).PadLeft(2, "0"c)
    End Function

    Private Function GetProductInstallDate() As Date
        Try
            Dim InstallDate As String
            Dim Stamp0 As String
            Dim Stamp1 As String
            Dim Stamp2 As String
            Dim tempInstallDate As Date

            ' *** Installationsdatum aus der Registry holen ***
            Dim regKey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\brivorio\Outlook ExAttachments", False)
            InstallDate = regKey.GetValue("InstallDate").ToString

            regKey.Close()

            If Not String.IsNullOrEmpty(InstallDate) Then
                Stamp0 = InstallDate.Substring(0, 2)
                Stamp1 = InstallDate.Substring(3, 2)
                Stamp2 = InstallDate.Substring(6, 4)
                tempInstallDate = New Date(Integer.Parse(Stamp2), Integer.Parse(Stamp1), Integer.Parse(Stamp0), 0, 0, 0)

                Return tempInstallDate
            Else
                Return Date.Now.AddDays(-30)
            End If

        Catch ex As Exception
            Return Date.Now.AddDays(-30)
        End Try
    End Function
#End Region

#End Region

#End Region

End Class
