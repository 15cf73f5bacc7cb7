Imports System.Reflection
Imports System.Xml.Linq
Imports Microsoft.Win32
Imports ExAttachments
Imports Infragistics.Win.UltraWinToolbars

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: a fresh copy of the sample mail store (OUTLOOK_STORE), an empty destination folder,
''' the settings at their defaults, an install date 10 days back, the sample's file types in
''' HKEY_CLASSES_ROOT. All is restored after.
''' </summary>
Public MustInherit Class AppTest
    Implements IDisposable

    ''' <summary>
    ''' Backed up and deleted by the constructor, restored by Dispose.
    ''' </summary>
    Protected Const ProductKeyPath As String = "SOFTWARE\BrivoRio\Outlook ExAttachments"
    Protected ReadOnly Store As String
    Protected ReadOnly Dest As String
    Protected Messages As New List(Of String)
    ''' <summary>
    ''' A folder per test holding the store copy and Dest; Dispose deletes it.
    ''' </summary>
    Private ReadOnly temp As String = Path.Combine(Path.GetTempPath(), "exatt-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Nothing when the key was absent; Dispose then leaves it deleted.
    ''' </summary>
    Private ReadOnly savedKey As Dictionary(Of String, Object)
    Private ReadOnly addedClasses As New List(Of String)
    Private ReadOnly pending As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread even inside a modal dialog's message loop, so
    ''' it can answer dialogs that block the program's ShowDialog calls.
    ''' </summary>
    Private WithEvents dialogTimer As New Timer With {.Interval = 30}

    Protected Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Trimming the trailing slash makes GetDirectoryName step up a level instead of only
        ' dropping the slash.
        Do Until Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' The stub reads OUTLOOK_STORE on each access and names the top folder after the root's
        ' last segment, so this must come before any Outlook call.
        Store = Path.Combine(temp, "Persönliche Ordner")
        My.Computer.FileSystem.CopyDirectory(Path.Combine(root, "stubs", "OutlookStore"), Store)
        Environment.SetEnvironmentVariable("OUTLOOK_STORE", Store)
        Dest = Path.Combine(temp, "Ziel")
        Directory.CreateDirectory(Dest)

        ' Saved so every test starts from the same settings, not those an earlier test left.
        With Global.ExAttachments.My.MySettings.Default
            .FldDestination = Dest
            .SaveBy = 0
            .SaveType = 2
            .GroupBy = 0
            .DeleteAttachment = False
            .UseCount = 5
            .Save()
        End With

        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(ProductKeyPath)
        If key IsNot Nothing Then
            savedKey = key.GetValueNames.ToDictionary(Function(n) n, Function(n) key.GetValue(n))
            key.Close()
        End If
        Registry.LocalMachine.DeleteSubKeyTree(ProductKeyPath, False)
        SetInstallDate(Date.Today.AddDays(-10))

        RegisterSampleTypes(Path.Combine(root, "stubs", "ClassesRoot"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops first so no queued answer fires on a form being torn down; ToList copies
        ' OpenForms because disposing a form removes it.
        dialogTimer.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        ' Deleting before restoring drops values the test added.
        Registry.LocalMachine.DeleteSubKeyTree(ProductKeyPath, False)
        If savedKey IsNot Nothing Then
            Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey(ProductKeyPath)
            For Each pair In savedKey
                key.SetValue(pair.Key, pair.Value)
            Next
            key.Close()
        End If
        ' Only keys this test created are removed.
        For Each name As String In addedClasses
            Registry.ClassesRoot.DeleteSubKeyTree(name, False)
        Next
        Directory.Delete(temp, True)
    End Sub

    Protected Shared Sub SetInstallDate(ByVal day As Date)
        Registry.LocalMachine.CreateSubKey(ProductKeyPath).SetValue("InstallDate", day.ToString("dd.MM.yyyy"))
    End Sub

    ''' <summary>Registers the sample's file types (stubs/ClassesRoot), each key unless already there, as the README's start does.</summary>
    Private Sub RegisterSampleTypes(ByVal classesRoot As String)
        For Each top As String In Directory.GetDirectories(classesRoot)
            ' An existing type is skipped whole, so it is neither overwritten nor deleted later.
            If Registry.ClassesRoot.OpenSubKey(Path.GetFileName(top)) IsNot Nothing Then Continue For
            For Each values As String In Directory.GetFiles(top, "values.xml", SearchOption.AllDirectories)
                ' A values.xml in classesRoot\X\shell\open\command yields the key
                ' X\shell\open\command, its default value the text of the value element.
                Dim name As String = Path.GetDirectoryName(values).Substring(classesRoot.Length + 1).Replace("/"c, "\"c)
                Registry.ClassesRoot.CreateSubKey(name).SetValue("", XElement.Load(values).Element("value").Value)
            Next
            addedClasses.Add(Path.GetFileName(top))
        Next
    End Sub

    ''' <summary>Registers an extension, unless already there, as Windows does: extension -> class with the type's name.</summary>
    Protected Sub RegisterType(ByVal ext As String, ByVal cls As String, ByVal name As String)
        ' The extension points to cls; cls gets name as default value when given, and an open
        ' command passing the file as %1.
        If Registry.ClassesRoot.OpenSubKey(ext) IsNot Nothing Then Return
        Registry.ClassesRoot.CreateSubKey(ext).SetValue("", cls)
        Dim clsKey As RegistryKey = Registry.ClassesRoot.CreateSubKey(cls)
        If name IsNot Nothing Then clsKey.SetValue("", name)
        clsKey.CreateSubKey("shell\open\command").SetValue("", """C:\Programme\Test\test.exe"" ""%1""")
        addedClasses.AddRange({ext, cls})
    End Sub

    ''' <summary>The main window, started as the program's Startup and MainForm do it.</summary>
    Protected Function StartMain(ByVal ParamArray answers() As Action(Of Form)) As frmMain
        Dim main As frmMain = Global.ExAttachments.My.MyProject.Forms.frmMain
        ' Queued before StartUp, whose dialogs block until the timer answers them; the extra OK
        ' takes the next modal form after the caller's answers, if one opens.
        Answer(answers)
        Answer(Press(DialogResult.OK))
        main.StartUp()
        main.GetOutlookData()
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ' ---------- dialogs: each answer handles the next modal form that opens ----------

    Protected Sub Answer(ByVal ParamArray answers() As Action(Of Form))
        For Each a In answers
            pending.Enqueue(a)
        Next
        dialogTimer.Start()
    End Sub

    Private Sub dialogTimer_Tick(sender As Object, e As EventArgs) Handles dialogTimer.Tick
        ' The single-line If covers both statements; Answer restarts the timer.
        If pending.Count = 0 Then dialogTimer.Stop() : Return
        For Each f As Form In Application.OpenForms
            ' Tag marks an answered form so a dialog still open at the next tick gets no second
            ' answer; clearing it on VisibleChanged lets the form count as new when shown again. A
            ' form whose Tag the program set is never answered.
            If f.Modal AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                f.Tag = "answered"
                AddHandler f.VisibleChanged, Sub(s, a) DirectCast(s, Form).Tag = Nothing
                ' One answer per tick; returning at once keeps the loop off OpenForms after an
                ' answer may have closed a form.
                pending.Dequeue()(f)
                Return
            End If
        Next
    End Sub

    ''' <summary>Notes a message box's text, then presses the button that gives the result.</summary>
    Protected Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f As Form)
                   ' Forms without this private field add nothing to Messages.
                   Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                   If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
                   ' Matches by DialogResult or by caption without &, so &Yes matches
                   ' DialogResult.Yes; with no match the form's DialogResult is set, which closes
                   ' a modal form.
                   Dim button As Button = AllControls(f).OfType(Of Button).FirstOrDefault(
                       Function(b) b.DialogResult = result OrElse b.Text.Replace("&", "") = result.ToString)
                   If button IsNot Nothing Then button.PerformClick() Else f.DialogResult = result
               End Sub
    End Function

    Protected Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ' ---------- the ribbon as the user reaches it ----------

    Protected Shared Function ToolItem(ByVal main As Form, ByVal key As String) As ToolStripItem
        ' First throws InvalidOperationException when no item, drop-down items included, has that
        ' Name.
        Dim items = AllControls(main).OfType(Of ToolStrip).SelectMany(Function(s) Flatten(s.Items))
        Return items.First(Function(i) i.Name = key)
    End Function

    Private Shared Function Flatten(ByVal items As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        Return items.Cast(Of ToolStripItem).SelectMany(
            Function(i) {i}.Concat(If(TypeOf i Is ToolStripDropDownItem, Flatten(DirectCast(i, ToolStripDropDownItem).DropDownItems), {})))
    End Function

    Protected Shared Sub Click(ByVal main As Form, ByVal key As String)
        ToolItem(main, key).PerformClick()
        Application.DoEvents()
    End Sub

    Protected Shared Sub Pick(ByVal main As Form, ByVal key As String, ByVal index As Integer)
        DirectCast(ToolItem(main, key), ToolStripComboBox).SelectedIndex = index
        Application.DoEvents()
    End Sub

    Protected Shared Sub SelectFolder(ByVal main As frmMain, ByVal name As String)
        ' Selected = True raises AfterSelect; an unknown name makes FindNode return Nothing and
        ' this line throw NullReferenceException.
        FindNode(main.utvOtlFolder.Nodes, name).Selected = True
        Application.DoEvents()
    End Sub

    Protected Shared Function FindNode(ByVal nodes As Infragistics.Win.UltraWinTree.TreeNodesCollection, ByVal name As String) As Infragistics.Win.UltraWinTree.UltraTreeNode
        For Each node As Infragistics.Win.UltraWinTree.UltraTreeNode In nodes
            ' The name must be followed by a space and a parenthesis: Archiv finds Archiv (3), not
            ' Archiv2 (1). The search is depth first, the first match wins, and it gives Nothing
            ' when none matches.
            If node.ToString.StartsWith(name & " (") Then Return node
            Dim found = FindNode(node.Nodes, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Protected Shared Function ListedNames(ByVal main As frmMain) As String()
        Return main.ulvAttachmentsList.Items.Cast(Of Infragistics.Win.UltraWinListView.UltraListViewItem).Select(Function(i) i.Text).OrderBy(Function(n) n).ToArray
    End Function

    Protected Shared Function Listed(ByVal main As frmMain, ByVal name As String) As Infragistics.Win.UltraWinListView.UltraListViewItem
        ' Single throws unless exactly one item has this text.
        Return main.ulvAttachmentsList.Items.Cast(Of Infragistics.Win.UltraWinListView.UltraListViewItem).Single(Function(i) i.Text = name)
    End Function

    ''' <summary>Selects a listed attachment in the list, as a click on it does.</summary>
    Protected Shared Sub Activate(ByVal main As frmMain, ByVal name As String)
        ' Takes the first child as the inner ListView; clearing first leaves only the named item
        ' selected.
        Dim list As ListView = DirectCast(main.ulvAttachmentsList.Controls(0), ListView)
        list.SelectedItems.Clear()
        list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>A double-click on the list, over the selected attachment.</summary>
    Protected Shared Sub DoubleClickList(ByVal main As frmMain)
        Dim list As Control = main.ulvAttachmentsList.Controls(0)
        ' OnDoubleClick is protected, so reflection raises DoubleClick on the inner control; no
        ' DoEvents follows.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    Protected Function SavedFiles() As String()
        ' The + 1 drops the separator after Dest, leaving paths relative to it, subfolders
        ' included.
        Return Directory.GetFiles(Dest, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(Dest.Length + 1)).OrderBy(Function(f) f).ToArray
    End Function

End Class
