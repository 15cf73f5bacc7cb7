<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AppClose")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Properties")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ShowInfo")
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("start")
        Dim RibbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroupAction")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SaveAll")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ShowMail")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RefreshOutlook")
        Dim RibbonGroup2 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroupFolderSave")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FolderOpen")
        Dim TextBoxTool1 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("FolderPath")
        Dim RibbonGroup3 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroupSaveType")
        Dim StateButtonTool2 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("DeleteAttachment", "")
        Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("SaveBy")
        Dim ComboBoxTool3 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("SaveType")
        Dim RibbonGroup4 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroupGroupBy")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelGroupBy")
        Dim ComboBoxTool5 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("GroupBy")
        Dim RibbonGroup5 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroupCheck")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CheckDelete")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CheckSet")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Properties")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NewProductKey")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("reg")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ShowInfo")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NewProductKey")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AppClose")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SaveOne")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SaveAll")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RefreshOutlook")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelFolderPath")
        Dim TextBoxTool2 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("FolderPath")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FolderOpen")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("SaveBy")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CheckSet")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CheckDelete")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("DeleteAttachment", "")
        Dim ComboBoxTool4 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("SaveType")
        Dim ValueList2 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelGroupBy")
        Dim ComboBoxTool6 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("GroupBy")
        Dim ValueList3 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ShowMail")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("reg")
        Me.cmsListView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiKacheln = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSymbole = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiListe = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiGroupeChange = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiGetMail = New System.Windows.Forms.ToolStripMenuItem
        Me._frmMain_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.ImageList32 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me._frmMain_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMain_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMain_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.usbMain = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.utvOtlFolder = New Infragistics.Win.UltraWinTree.UltraTree
        Me.ulvAttachmentsList = New Infragistics.Win.UltraWinListView.UltraListView
        Me.ugbOtlFolder = New Infragistics.Win.Misc.UltraGroupBox
        Me.ugbAttachmentsList = New Infragistics.Win.Misc.UltraGroupBox
        Me.frmMain_Fill_Panel = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.cmsListView.SuspendLayout()
        CType(Me.utvOtlFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ulvAttachmentsList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbOtlFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbOtlFolder.SuspendLayout()
        CType(Me.ugbAttachmentsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAttachmentsList.SuspendLayout()
        Me.frmMain_Fill_Panel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmsListView
        '
        Me.cmsListView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiKacheln, Me.tsmiSymbole, Me.tsmiListe, Me.tsmiDetails, Me.ToolStripSeparator1, Me.tsmiGroupeChange, Me.ToolStripSeparator2, Me.tsmiGetMail})
        Me.cmsListView.Name = "cmsListView"
        Me.cmsListView.Size = New System.Drawing.Size(188, 148)
        '
        'tsmiKacheln
        '
        Me.tsmiKacheln.Name = "tsmiKacheln"
        Me.tsmiKacheln.Size = New System.Drawing.Size(187, 22)
        Me.tsmiKacheln.Text = "Kacheln"
        '
        'tsmiSymbole
        '
        Me.tsmiSymbole.Name = "tsmiSymbole"
        Me.tsmiSymbole.Size = New System.Drawing.Size(187, 22)
        Me.tsmiSymbole.Text = "Symbole"
        '
        'tsmiListe
        '
        Me.tsmiListe.Name = "tsmiListe"
        Me.tsmiListe.Size = New System.Drawing.Size(187, 22)
        Me.tsmiListe.Text = "Liste"
        '
        'tsmiDetails
        '
        Me.tsmiDetails.Name = "tsmiDetails"
        Me.tsmiDetails.Size = New System.Drawing.Size(187, 22)
        Me.tsmiDetails.Text = "Details"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'tsmiGroupeChange
        '
        Me.tsmiGroupeChange.Name = "tsmiGroupeChange"
        Me.tsmiGroupeChange.Size = New System.Drawing.Size(187, 22)
        Me.tsmiGroupeChange.Text = "Gruppe umbenennen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(184, 6)
        '
        'tsmiGetMail
        '
        Me.tsmiGetMail.Name = "tsmiGetMail"
        Me.tsmiGetMail.Size = New System.Drawing.Size(187, 22)
        Me.tsmiGetMail.Text = "E-Mail anzeigen"
        '
        '_frmMain_Toolbars_Dock_Area_Left
        '
        Me._frmMain_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmMain_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._frmMain_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 158)
        Me._frmMain_Toolbars_Dock_Area_Left.Name = "_frmMain_Toolbars_Dock_Area_Left"
        Me._frmMain_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(4, 638)
        Me._frmMain_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'ImageList32
        '
        Me.ImageList32.ImageStream = CType(resources.GetObject("ImageList32.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList32.TransparentColor = System.Drawing.Color.Black
        Me.ImageList32.Images.SetKeyName(0, "SaveAll_32ht.bmp")
        Me.ImageList32.Images.SetKeyName(1, "CheckboxChecked_32ht.bmp")
        Me.ImageList32.Images.SetKeyName(2, "CheckboxUnchecked_32ht.bmp")
        '
        'ImageList16
        '
        Me.ImageList16.ImageStream = CType(resources.GetObject("ImageList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList16.TransparentColor = System.Drawing.Color.Black
        Me.ImageList16.Images.SetKeyName(0, "FolderClosedFlat_16ht.bmp")
        Me.ImageList16.Images.SetKeyName(1, "FolderOpenFlat_16nt.bmp")
        Me.ImageList16.Images.SetKeyName(2, "Refresh_16ht.bmp")
        Me.ImageList16.Images.SetKeyName(3, "MailOpened_16ht.bmp")
        '
        '_frmMain_Toolbars_Dock_Area_Right
        '
        Me._frmMain_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmMain_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._frmMain_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1166, 158)
        Me._frmMain_Toolbars_Dock_Area_Right.Name = "_frmMain_Toolbars_Dock_Area_Right"
        Me._frmMain_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(4, 638)
        Me._frmMain_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmMain_Toolbars_Dock_Area_Top
        '
        Me._frmMain_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmMain_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmMain_Toolbars_Dock_Area_Top.Name = "_frmMain_Toolbars_Dock_Area_Top"
        Me._frmMain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1170, 158)
        Me._frmMain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmMain_Toolbars_Dock_Area_Bottom
        '
        Me._frmMain_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmMain_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 4
        Me._frmMain_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 796)
        Me._frmMain_Toolbars_Dock_Area_Bottom.Name = "_frmMain_Toolbars_Dock_Area_Bottom"
        Me._frmMain_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1170, 4)
        Me._frmMain_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'usbMain
        '
        Me.usbMain.Location = New System.Drawing.Point(0, 615)
        Me.usbMain.Name = "usbMain"
        UltraStatusPanel1.Key = "aktOtlFolder"
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        UltraStatusPanel1.Width = 600
        UltraStatusPanel1.WrapText = Infragistics.Win.DefaultableBoolean.[False]
        UltraStatusPanel2.Key = "AutoStatus"
        UltraStatusPanel2.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.AutoStatusText
        UltraStatusPanel2.Width = 400
        Me.usbMain.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2})
        Me.usbMain.Size = New System.Drawing.Size(1162, 23)
        Me.usbMain.TabIndex = 0
        Me.usbMain.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'utvOtlFolder
        '
        Me.utvOtlFolder.DisplayStyle = Infragistics.Win.UltraWinTree.UltraTreeDisplayStyle.Office2007
        Me.utvOtlFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utvOtlFolder.HideSelection = False
        Me.utvOtlFolder.ImageList = Me.ImageList16
        Me.utvOtlFolder.ImageTransparentColor = System.Drawing.Color.Black
        Me.utvOtlFolder.Location = New System.Drawing.Point(3, 16)
        Me.utvOtlFolder.Name = "utvOtlFolder"
        Me.utvOtlFolder.NodeConnectorStyle = Infragistics.Win.UltraWinTree.NodeConnectorStyle.None
        Appearance6.Image = "FolderOpenFlat_16nt.bmp"
        Override1.ExpandedNodeAppearance = Appearance6
        Appearance7.Image = "FolderClosedFlat_16ht.bmp"
        Override1.NodeAppearance = Appearance7
        Me.utvOtlFolder.Override = Override1
        Me.utvOtlFolder.Size = New System.Drawing.Size(244, 590)
        Me.usbMain.SetStatusBarText(Me.utvOtlFolder, "Markieren Sie den Ordner, aus dem die Anhänge gesichert werden sollen.")
        Me.utvOtlFolder.TabIndex = 1
        '
        'ulvAttachmentsList
        '
        Me.ulvAttachmentsList.ContextMenuStrip = Me.cmsListView
        Me.ulvAttachmentsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ulvAttachmentsList.GroupHeaderMargins.Bottom = 5
        Me.ulvAttachmentsList.GroupHeaderMargins.Top = 15
        Me.ulvAttachmentsList.ImageTransparentColor = System.Drawing.Color.Black
        Me.ulvAttachmentsList.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.ulvAttachmentsList.ItemSettings.HideSelection = False
        Me.ulvAttachmentsList.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.[Single]
        Me.ulvAttachmentsList.ItemSettings.SubItemsVisibleInToolTipByDefault = True
        Me.ulvAttachmentsList.Location = New System.Drawing.Point(3, 16)
        Me.ulvAttachmentsList.MainColumn.Key = "otlAttachment"
        Me.ulvAttachmentsList.MainColumn.Sorting = Infragistics.Win.UltraWinListView.Sorting.Ascending
        Me.ulvAttachmentsList.MainColumn.Text = "Dateiname"
        Me.ulvAttachmentsList.Name = "ulvAttachmentsList"
        Me.ulvAttachmentsList.Size = New System.Drawing.Size(896, 590)
        Me.usbMain.SetStatusBarText(Me.ulvAttachmentsList, "Klicken Sie mit der rechten Maustaste, um weitere Vorgänge zu starten.")
        Me.ulvAttachmentsList.TabIndex = 0
        Me.ulvAttachmentsList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.ulvAttachmentsList.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox
        '
        'ugbOtlFolder
        '
        Me.ugbOtlFolder.Controls.Add(Me.utvOtlFolder)
        Me.ugbOtlFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbOtlFolder.Location = New System.Drawing.Point(0, 0)
        Me.ugbOtlFolder.Name = "ugbOtlFolder"
        Me.ugbOtlFolder.Size = New System.Drawing.Size(250, 609)
        Me.ugbOtlFolder.TabIndex = 3
        Me.ugbOtlFolder.Text = "Outlook-Ordner auswählen"
        Me.ugbOtlFolder.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ugbAttachmentsList
        '
        Me.ugbAttachmentsList.Controls.Add(Me.ulvAttachmentsList)
        Me.ugbAttachmentsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbAttachmentsList.Location = New System.Drawing.Point(0, 0)
        Me.ugbAttachmentsList.Name = "ugbAttachmentsList"
        Me.ugbAttachmentsList.Size = New System.Drawing.Size(902, 609)
        Me.ugbAttachmentsList.TabIndex = 5
        Me.ugbAttachmentsList.Text = "Auflistung der E-Mails mit Anhängen"
        Me.ugbAttachmentsList.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'frmMain_Fill_Panel
        '
        Me.frmMain_Fill_Panel.Controls.Add(Me.TableLayoutPanel1)
        Me.frmMain_Fill_Panel.Controls.Add(Me.usbMain)
        Me.frmMain_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmMain_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmMain_Fill_Panel.Location = New System.Drawing.Point(4, 158)
        Me.frmMain_Fill_Panel.Name = "frmMain_Fill_Panel"
        Me.frmMain_Fill_Panel.Size = New System.Drawing.Size(1162, 638)
        Me.frmMain_Fill_Panel.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.9375!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.9375!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.625!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.625!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.48352!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.65201!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.625!))
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.037901!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.9621!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1162, 615)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'SplitContainer1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.SplitContainer1, 7)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ugbOtlFolder)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ugbAttachmentsList)
        Me.TableLayoutPanel1.SetRowSpan(Me.SplitContainer1, 4)
        Me.SplitContainer1.Size = New System.Drawing.Size(1156, 609)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.TabIndex = 6
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.ImageListLarge = Me.ImageList32
        Me.utmMain.ImageListSmall = Me.ImageList16
        Me.utmMain.ImageTransparentColor = System.Drawing.Color.Black
        Appearance1.Image = My.Resources.Resources.cdtlogo
        Me.utmMain.MenuSettings.Appearance = Appearance1
        Me.utmMain.Ribbon.ApplicationMenu.FooterToolbar.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7})
        Me.utmMain.Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool2, ButtonTool3})
        Me.utmMain.Ribbon.Caption = ""
        RibbonTab1.Caption = "Start"
        RibbonGroup1.Caption = "Aktionen"
        ButtonTool2.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool1, ButtonTool17})
        RibbonGroup2.Caption = "Speicherort für E-Mail-Anhänge"
        RibbonGroup2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool19, TextBoxTool1})
        RibbonGroup3.Caption = "Speicherart"
        StateButtonTool2.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        StateButtonTool2.ToolbarDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonToolbarDisplayStyle.Glyph
        RibbonGroup3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool2, ComboBoxTool1, ComboBoxTool3})
        RibbonGroup4.Caption = "Ansicht"
        RibbonGroup4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool1, ComboBoxTool5})
        RibbonGroup5.Caption = "Liste"
        ButtonTool11.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool13.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool11, ButtonTool13})
        RibbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup1, RibbonGroup2, RibbonGroup3, RibbonGroup4, RibbonGroup5})
        Me.utmMain.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab1})
        Me.utmMain.Ribbon.Visible = True
        Me.utmMain.SettingsKey = "frmMain.utmMain"
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.ShowQuickCustomizeButton = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        Appearance15.Image = CType(resources.GetObject("Appearance36.Image"), Object)
        PopupMenuTool1.SharedProps.AppearancesLarge.Appearance = Appearance15
        PopupMenuTool1.SharedProps.Caption = "Einstellungen"
        PopupMenuTool1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool5, ButtonTool12})
        Appearance16.Image = My.Resources.Resources.InfoRoundGreen_32
        ButtonTool4.SharedProps.AppearancesLarge.Appearance = Appearance16
        ButtonTool4.SharedProps.Caption = "Info"
        Appearance17.Image = CType(resources.GetObject("Appearance38.Image"), Object)
        ButtonTool6.SharedProps.AppearancesLarge.Appearance = Appearance17
        ButtonTool6.SharedProps.Caption = "Lizenzschlüssel eingeben"
        Appearance14.Image = CType(resources.GetObject("Appearance35.Image"), Object)
        ButtonTool8.SharedProps.AppearancesSmall.Appearance = Appearance14
        ButtonTool8.SharedProps.Caption = "Beenden"
        ButtonTool8.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance8.Image = "Save Blue 16 h m.bmp"
        ButtonTool15.SharedProps.AppearancesSmall.Appearance = Appearance8
        ButtonTool15.SharedProps.Caption = "Anhang einzeln speichern"
        Appearance3.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        ButtonTool16.SharedProps.AppearancesLarge.Appearance = Appearance3
        Appearance9.Image = "Save All 16 h m.bmp"
        ButtonTool16.SharedProps.AppearancesSmall.Appearance = Appearance9
        ButtonTool16.SharedProps.Caption = "Anhänge speichern"
        Appearance10.Image = My.Resources.Resources.Refresh_16ht
        ButtonTool18.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool18.SharedProps.Caption = "Outlook neu einlesen"
        LabelTool2.SharedProps.Caption = "Zielordner für die Anhänge"
        TextBoxTool2.MaxLength = 300
        TextBoxTool2.SharedProps.Width = 380
        Appearance11.Image = My.Resources.Resources.FileAndFolder2_16ht
        ButtonTool20.SharedProps.AppearancesSmall.Appearance = Appearance11
        ButtonTool20.SharedProps.Caption = "Zielordner für die Anhänge auswählen"
        ComboBoxTool2.DropDownStyle = Infragistics.Win.DropDownStyle.[Default]
        ComboBoxTool2.SharedProps.Width = 280
        ValueList1.DisplayStyle = Infragistics.Win.ValueListDisplayStyle.DisplayTextAndPicture
        ValueListItem1.DataValue = 0
        ValueListItem1.DisplayText = "Speichern nach Dateityp"
        ValueListItem2.DataValue = 1
        ValueListItem2.DisplayText = "Speichern nach Absender"
        ValueListItem3.DataValue = 2
        ValueListItem3.DisplayText = "Speichern nach Ordnerstruktur"
        ValueList1.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        ComboBoxTool2.ValueList = ValueList1
        Appearance5.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        ButtonTool9.SharedProps.AppearancesLarge.Appearance = Appearance5
        Appearance12.Image = "Checkbox Checked 16 h m.bmp"
        ButtonTool9.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool9.SharedProps.Caption = "Alle wählen"
        Appearance4.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        ButtonTool10.SharedProps.AppearancesLarge.Appearance = Appearance4
        Appearance13.Image = "Checkbox Unchecked 16 h m.bmp"
        ButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance13
        ButtonTool10.SharedProps.Caption = "Alle abwählen"
        StateButtonTool1.MenuDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonMenuDisplayStyle.DisplayToolImage
        StateButtonTool1.SharedProps.Caption = "Anhänge aus Outlook entfernen"
        StateButtonTool1.ToolbarDisplayStyle = Infragistics.Win.UltraWinToolbars.StateButtonToolbarDisplayStyle.Glyph
        ComboBoxTool4.DropDownStyle = Infragistics.Win.DropDownStyle.[Default]
        ComboBoxTool4.SharedProps.Width = 280
        ValueListItem4.DataValue = 0
        ValueListItem4.DisplayText = "gesamte Ordnerstruktur speichern"
        ValueListItem5.DataValue = 1
        ValueListItem5.DisplayText = "markierten Ordner mit Unterordnern speichern"
        ValueListItem6.DataValue = 2
        ValueListItem6.DisplayText = "nur markierten Ordner speichern"
        ValueList2.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5, ValueListItem6})
        ComboBoxTool4.ValueList = ValueList2
        LabelTool3.SharedProps.Caption = "Gruppieren:"
        ComboBoxTool6.SharedProps.Width = 100
        ValueList3.DisplayStyle = Infragistics.Win.ValueListDisplayStyle.DisplayTextAndPicture
        ValueListItem7.DataValue = 0
        ValueListItem7.DisplayText = "Dateityp"
        ValueListItem8.DataValue = 1
        ValueListItem8.DisplayText = "Absender"
        ValueList3.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8})
        ComboBoxTool6.ValueList = ValueList3
        Appearance2.Image = My.Resources.Resources.MailOpened_16ht
        ButtonTool21.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool21.SharedProps.Caption = "E-Mail anzeigen"
        ButtonTool14.SharedProps.Caption = "Software registrieren"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, ButtonTool4, ButtonTool6, ButtonTool8, ButtonTool15, ButtonTool16, ButtonTool18, LabelTool2, TextBoxTool2, ButtonTool20, ComboBoxTool2, ButtonTool9, ButtonTool10, StateButtonTool1, ComboBoxTool4, LabelTool3, ComboBoxTool6, ButtonTool21, ButtonTool14})
        Me.utmMain.UseLargeImagesOnMenu = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 800)
        Me.Controls.Add(Me.frmMain_Fill_Panel)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Outlook ExAttachments - E-Mail-Anhänge speichern"
        Me.cmsListView.ResumeLayout(False)
        CType(Me.utvOtlFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ulvAttachmentsList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbOtlFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbOtlFolder.ResumeLayout(False)
        CType(Me.ugbAttachmentsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAttachmentsList.ResumeLayout(False)
        Me.frmMain_Fill_Panel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents cmsListView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiKacheln As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSymbole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiListe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiGroupeChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiGetMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents frmMain_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents usbMain As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents ugbAttachmentsList As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ulvAttachmentsList As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents ugbOtlFolder As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents utvOtlFolder As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ImageList16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList32 As System.Windows.Forms.ImageList

End Class
