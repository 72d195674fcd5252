<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraForm1
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraForm1))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPageProxies = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControlProxies = New DevExpress.XtraEditors.GroupControl()
        Me.CheckEditGoogleTest = New DevExpress.XtraEditors.CheckEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItemLogin = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDordaLioForum = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemHelpAbout = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.BarStaticItemStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItemFreeMemory = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItemResultsRemoveDuplicateURL = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemResultsRemoveDuplicateDomains = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemResultsCheckURLPR = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemResultsCheckDomainPR = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemSaveWithPr = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemSaveWithoutPR = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDeleteSelectedURL = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDeleteAllURL = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemCopyClipPR = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemCopyResultsClipNoPR = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemLoadResultsFromFile = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemAppendResultsFromFile = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemLoadResultsFromClipboard = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemAppendResultsFromClipboard = New DevExpress.XtraBars.BarButtonItem()
        Me.SimpleButtonReloadProxiesAndTest = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonEditProxiesFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButtonProxiesStop = New DevExpress.XtraEditors.SimpleButton()
        Me.MemoEditProxies = New DevExpress.XtraEditors.MemoEdit()
        Me.SimpleButtonScrappeProxiesAndTest = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEditUseProxies = New DevExpress.XtraEditors.CheckEdit()
        Me.XtraTabPageFootprints = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonEditFootprintsFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.MemoEditFootprints = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPageKeywords = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonEditKeywordsFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.MemoEditKeywords = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPageSearchEngines = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ListViewSearchEngines = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.XtraTabPageResults = New DevExpress.XtraTab.XtraTabPage()
        Me.DropDownButtonResultsLoad = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuResultsLoad = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DropDownButtonDeleteResults = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuDeleteResults = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButtonResultsStop = New DevExpress.XtraEditors.SimpleButton()
        Me.DropDownButtonResultsSaveToFile = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuResultsSaveToFile = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DropDownButtonResultsCheckPR = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuCheckPR = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DropDownButtonRemoveDuplicates = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuRemoveDuplicates = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.ListViewResults = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListViewRun = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.SimpleButtonStop = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonStart = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TimerBackup = New System.Windows.Forms.Timer(Me.components)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPageProxies.SuspendLayout()
        CType(Me.GroupControlProxies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlProxies.SuspendLayout()
        CType(Me.CheckEditGoogleTest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEditProxiesFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEditProxies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditUseProxies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageFootprints.SuspendLayout()
        CType(Me.ButtonEditFootprintsFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEditFootprints.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageKeywords.SuspendLayout()
        CType(Me.ButtonEditKeywordsFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEditKeywords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageSearchEngines.SuspendLayout()
        Me.XtraTabPageResults.SuspendLayout()
        CType(Me.PopupMenuResultsLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuDeleteResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuResultsSaveToFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuCheckPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuRemoveDuplicates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Enabled = False
        Me.XtraTabControl1.Location = New System.Drawing.Point(12, 55)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPageProxies
        Me.XtraTabControl1.Size = New System.Drawing.Size(710, 258)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageProxies, Me.XtraTabPageFootprints, Me.XtraTabPageKeywords, Me.XtraTabPageSearchEngines, Me.XtraTabPageResults})
        '
        'XtraTabPageProxies
        '
        Me.XtraTabPageProxies.Controls.Add(Me.LabelControl4)
        Me.XtraTabPageProxies.Controls.Add(Me.GroupControlProxies)
        Me.XtraTabPageProxies.Controls.Add(Me.CheckEditUseProxies)
        Me.XtraTabPageProxies.Name = "XtraTabPageProxies"
        Me.XtraTabPageProxies.Size = New System.Drawing.Size(704, 230)
        Me.XtraTabPageProxies.Text = "Proxies (0)"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl4.Location = New System.Drawing.Point(167, 3)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(375, 13)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Proxies protect outside sites from tracking your specific computers information"
        '
        'GroupControlProxies
        '
        Me.GroupControlProxies.Controls.Add(Me.CheckEditGoogleTest)
        Me.GroupControlProxies.Controls.Add(Me.SimpleButtonReloadProxiesAndTest)
        Me.GroupControlProxies.Controls.Add(Me.ButtonEditProxiesFile)
        Me.GroupControlProxies.Controls.Add(Me.LabelControl5)
        Me.GroupControlProxies.Controls.Add(Me.SimpleButtonProxiesStop)
        Me.GroupControlProxies.Controls.Add(Me.MemoEditProxies)
        Me.GroupControlProxies.Controls.Add(Me.SimpleButtonScrappeProxiesAndTest)
        Me.GroupControlProxies.Location = New System.Drawing.Point(6, 69)
        Me.GroupControlProxies.Margin = New System.Windows.Forms.Padding(10)
        Me.GroupControlProxies.Name = "GroupControlProxies"
        Me.GroupControlProxies.Size = New System.Drawing.Size(688, 151)
        Me.GroupControlProxies.TabIndex = 8
        Me.GroupControlProxies.Text = "Proxies"
        '
        'CheckEditGoogleTest
        '
        Me.CheckEditGoogleTest.Location = New System.Drawing.Point(474, 89)
        Me.CheckEditGoogleTest.MenuManager = Me.BarManager1
        Me.CheckEditGoogleTest.Name = "CheckEditGoogleTest"
        Me.CheckEditGoogleTest.Properties.Caption = "Test Google"
        Me.CheckEditGoogleTest.Size = New System.Drawing.Size(85, 19)
        Me.CheckEditGoogleTest.TabIndex = 5
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItemResultsRemoveDuplicateURL, Me.BarButtonItemResultsRemoveDuplicateDomains, Me.BarButtonItemLogin, Me.BarStaticItemStatus, Me.BarButtonItemResultsCheckURLPR, Me.BarButtonItemResultsCheckDomainPR, Me.BarButtonItemSaveWithPr, Me.BarButtonItemSaveWithoutPR, Me.BarSubItem1, Me.BarButtonItem1, Me.BarButtonItemDordaLioForum, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItemHelpAbout, Me.BarButtonItemDeleteSelectedURL, Me.BarButtonItemDeleteAllURL, Me.BarButtonItemCopyClipPR, Me.BarButtonItemCopyResultsClipNoPR, Me.BarButtonItemLoadResultsFromFile, Me.BarButtonItemAppendResultsFromFile, Me.BarButtonItemLoadResultsFromClipboard, Me.BarButtonItemAppendResultsFromClipboard, Me.BarStaticItemFreeMemory})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 24
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemLogin), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1)})
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'BarButtonItemLogin
        '
        Me.BarButtonItemLogin.Caption = "Login"
        Me.BarButtonItemLogin.Id = 2
        Me.BarButtonItemLogin.Name = "BarButtonItemLogin"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Help"
        Me.BarSubItem1.Id = 8
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemDordaLioForum), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemHelpAbout, True)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "View Help"
        Me.BarButtonItem1.Id = 9
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "SolvaLin F.A.Q"
        Me.BarButtonItem4.Id = 12
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Check for Updates"
        Me.BarButtonItem3.Id = 11
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItemDordaLioForum
        '
        Me.BarButtonItemDordaLioForum.Caption = "DordaLio Forum"
        Me.BarButtonItemDordaLioForum.Id = 10
        Me.BarButtonItemDordaLioForum.Name = "BarButtonItemDordaLioForum"
        '
        'BarButtonItemHelpAbout
        '
        Me.BarButtonItemHelpAbout.Caption = "About SolvaLin"
        Me.BarButtonItemHelpAbout.Id = 13
        Me.BarButtonItemHelpAbout.Name = "BarButtonItemHelpAbout"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItemStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItemFreeMemory)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'BarStaticItemStatus
        '
        Me.BarStaticItemStatus.Caption = "Ready"
        Me.BarStaticItemStatus.Id = 3
        Me.BarStaticItemStatus.Name = "BarStaticItemStatus"
        Me.BarStaticItemStatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemFreeMemory
        '
        Me.BarStaticItemFreeMemory.Caption = "Free Memory:"
        Me.BarStaticItemFreeMemory.Id = 22
        Me.BarStaticItemFreeMemory.Name = "BarStaticItemFreeMemory"
        Me.BarStaticItemFreeMemory.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(734, 22)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 497)
        Me.barDockControlBottom.Size = New System.Drawing.Size(734, 25)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 22)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 475)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(734, 22)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 475)
        '
        'BarButtonItemResultsRemoveDuplicateURL
        '
        Me.BarButtonItemResultsRemoveDuplicateURL.Caption = "Remove Duplicate URL's"
        Me.BarButtonItemResultsRemoveDuplicateURL.Id = 0
        Me.BarButtonItemResultsRemoveDuplicateURL.Name = "BarButtonItemResultsRemoveDuplicateURL"
        '
        'BarButtonItemResultsRemoveDuplicateDomains
        '
        Me.BarButtonItemResultsRemoveDuplicateDomains.Caption = "Remove Duplicate Domains"
        Me.BarButtonItemResultsRemoveDuplicateDomains.Id = 1
        Me.BarButtonItemResultsRemoveDuplicateDomains.Name = "BarButtonItemResultsRemoveDuplicateDomains"
        '
        'BarButtonItemResultsCheckURLPR
        '
        Me.BarButtonItemResultsCheckURLPR.Caption = "Check URL PR"
        Me.BarButtonItemResultsCheckURLPR.Id = 4
        Me.BarButtonItemResultsCheckURLPR.Name = "BarButtonItemResultsCheckURLPR"
        '
        'BarButtonItemResultsCheckDomainPR
        '
        Me.BarButtonItemResultsCheckDomainPR.Caption = "Check Domain PR"
        Me.BarButtonItemResultsCheckDomainPR.Id = 5
        Me.BarButtonItemResultsCheckDomainPR.Name = "BarButtonItemResultsCheckDomainPR"
        '
        'BarButtonItemSaveWithPr
        '
        Me.BarButtonItemSaveWithPr.Caption = "Save with PR"
        Me.BarButtonItemSaveWithPr.Id = 6
        Me.BarButtonItemSaveWithPr.Name = "BarButtonItemSaveWithPr"
        '
        'BarButtonItemSaveWithoutPR
        '
        Me.BarButtonItemSaveWithoutPR.Caption = "Save without PR"
        Me.BarButtonItemSaveWithoutPR.Id = 7
        Me.BarButtonItemSaveWithoutPR.Name = "BarButtonItemSaveWithoutPR"
        '
        'BarButtonItemDeleteSelectedURL
        '
        Me.BarButtonItemDeleteSelectedURL.Caption = "Delete Selected URL(s)"
        Me.BarButtonItemDeleteSelectedURL.Id = 14
        Me.BarButtonItemDeleteSelectedURL.Name = "BarButtonItemDeleteSelectedURL"
        '
        'BarButtonItemDeleteAllURL
        '
        Me.BarButtonItemDeleteAllURL.Caption = "Delete All URL's"
        Me.BarButtonItemDeleteAllURL.Id = 15
        Me.BarButtonItemDeleteAllURL.Name = "BarButtonItemDeleteAllURL"
        '
        'BarButtonItemCopyClipPR
        '
        Me.BarButtonItemCopyClipPR.Caption = "Copy to Clipboard w/ PR"
        Me.BarButtonItemCopyClipPR.Id = 16
        Me.BarButtonItemCopyClipPR.Name = "BarButtonItemCopyClipPR"
        '
        'BarButtonItemCopyResultsClipNoPR
        '
        Me.BarButtonItemCopyResultsClipNoPR.Caption = "Copy to Clipboard w/o PR"
        Me.BarButtonItemCopyResultsClipNoPR.Id = 17
        Me.BarButtonItemCopyResultsClipNoPR.Name = "BarButtonItemCopyResultsClipNoPR"
        '
        'BarButtonItemLoadResultsFromFile
        '
        Me.BarButtonItemLoadResultsFromFile.Caption = "Load Results from File"
        Me.BarButtonItemLoadResultsFromFile.Id = 18
        Me.BarButtonItemLoadResultsFromFile.Name = "BarButtonItemLoadResultsFromFile"
        '
        'BarButtonItemAppendResultsFromFile
        '
        Me.BarButtonItemAppendResultsFromFile.Caption = "Append Results from File"
        Me.BarButtonItemAppendResultsFromFile.Id = 19
        Me.BarButtonItemAppendResultsFromFile.Name = "BarButtonItemAppendResultsFromFile"
        '
        'BarButtonItemLoadResultsFromClipboard
        '
        Me.BarButtonItemLoadResultsFromClipboard.Caption = "Load Results from Clipboard"
        Me.BarButtonItemLoadResultsFromClipboard.Id = 20
        Me.BarButtonItemLoadResultsFromClipboard.Name = "BarButtonItemLoadResultsFromClipboard"
        '
        'BarButtonItemAppendResultsFromClipboard
        '
        Me.BarButtonItemAppendResultsFromClipboard.Caption = "Append Results from Clipboad"
        Me.BarButtonItemAppendResultsFromClipboard.Id = 21
        Me.BarButtonItemAppendResultsFromClipboard.Name = "BarButtonItemAppendResultsFromClipboard"
        '
        'SimpleButtonReloadProxiesAndTest
        '
        Me.SimpleButtonReloadProxiesAndTest.Location = New System.Drawing.Point(476, 31)
        Me.SimpleButtonReloadProxiesAndTest.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.SimpleButtonReloadProxiesAndTest.Name = "SimpleButtonReloadProxiesAndTest"
        Me.SimpleButtonReloadProxiesAndTest.Size = New System.Drawing.Size(200, 23)
        Me.SimpleButtonReloadProxiesAndTest.TabIndex = 3
        Me.SimpleButtonReloadProxiesAndTest.Text = "Reload Proxies and Test"
        '
        'ButtonEditProxiesFile
        '
        Me.ButtonEditProxiesFile.Location = New System.Drawing.Point(83, 28)
        Me.ButtonEditProxiesFile.Name = "ButtonEditProxiesFile"
        Me.ButtonEditProxiesFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Browse...", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.ButtonEditProxiesFile.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.ButtonEditProxiesFile.Size = New System.Drawing.Size(332, 20)
        Me.ButtonEditProxiesFile.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(12, 31)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(10)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(58, 13)
        Me.LabelControl5.TabIndex = 1
        Me.LabelControl5.Text = "Proxies File:"
        '
        'SimpleButtonProxiesStop
        '
        Me.SimpleButtonProxiesStop.Location = New System.Drawing.Point(476, 123)
        Me.SimpleButtonProxiesStop.Name = "SimpleButtonProxiesStop"
        Me.SimpleButtonProxiesStop.Size = New System.Drawing.Size(200, 23)
        Me.SimpleButtonProxiesStop.TabIndex = 6
        Me.SimpleButtonProxiesStop.Text = "Stop"
        '
        'MemoEditProxies
        '
        Me.MemoEditProxies.Location = New System.Drawing.Point(83, 54)
        Me.MemoEditProxies.Name = "MemoEditProxies"
        Me.MemoEditProxies.Size = New System.Drawing.Size(332, 92)
        Me.MemoEditProxies.TabIndex = 2
        '
        'SimpleButtonScrappeProxiesAndTest
        '
        Me.SimpleButtonScrappeProxiesAndTest.Location = New System.Drawing.Point(476, 60)
        Me.SimpleButtonScrappeProxiesAndTest.Name = "SimpleButtonScrappeProxiesAndTest"
        Me.SimpleButtonScrappeProxiesAndTest.Size = New System.Drawing.Size(200, 23)
        Me.SimpleButtonScrappeProxiesAndTest.TabIndex = 4
        Me.SimpleButtonScrappeProxiesAndTest.Text = "Harvest Proxies and Test"
        '
        'CheckEditUseProxies
        '
        Me.CheckEditUseProxies.Location = New System.Drawing.Point(300, 33)
        Me.CheckEditUseProxies.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.CheckEditUseProxies.Name = "CheckEditUseProxies"
        Me.CheckEditUseProxies.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.CheckEditUseProxies.Properties.Appearance.Options.UseFont = True
        Me.CheckEditUseProxies.Properties.Caption = "Use Proxies"
        Me.CheckEditUseProxies.Size = New System.Drawing.Size(103, 23)
        Me.CheckEditUseProxies.TabIndex = 0
        '
        'XtraTabPageFootprints
        '
        Me.XtraTabPageFootprints.Controls.Add(Me.LabelControl3)
        Me.XtraTabPageFootprints.Controls.Add(Me.ButtonEditFootprintsFile)
        Me.XtraTabPageFootprints.Controls.Add(Me.LabelControl2)
        Me.XtraTabPageFootprints.Controls.Add(Me.MemoEditFootprints)
        Me.XtraTabPageFootprints.Name = "XtraTabPageFootprints"
        Me.XtraTabPageFootprints.Size = New System.Drawing.Size(704, 230)
        Me.XtraTabPageFootprints.Text = "Footprints (0)"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl3.Location = New System.Drawing.Point(110, 3)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(489, 13)
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "A Footprint is a search operator and a general term that appears for a type of si" & _
    "te you are looking for"
        '
        'ButtonEditFootprintsFile
        '
        Me.ButtonEditFootprintsFile.Location = New System.Drawing.Point(86, 29)
        Me.ButtonEditFootprintsFile.Name = "ButtonEditFootprintsFile"
        Me.ButtonEditFootprintsFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Browse...", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.ButtonEditFootprintsFile.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.ButtonEditFootprintsFile.Size = New System.Drawing.Size(599, 20)
        Me.ButtonEditFootprintsFile.TabIndex = 10
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(10, 32)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(10)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Footprints File:"
        '
        'MemoEditFootprints
        '
        Me.MemoEditFootprints.Location = New System.Drawing.Point(10, 66)
        Me.MemoEditFootprints.Margin = New System.Windows.Forms.Padding(10)
        Me.MemoEditFootprints.Name = "MemoEditFootprints"
        Me.MemoEditFootprints.Size = New System.Drawing.Size(684, 154)
        Me.MemoEditFootprints.TabIndex = 9
        '
        'XtraTabPageKeywords
        '
        Me.XtraTabPageKeywords.Controls.Add(Me.LabelControl6)
        Me.XtraTabPageKeywords.Controls.Add(Me.ButtonEditKeywordsFile)
        Me.XtraTabPageKeywords.Controls.Add(Me.LabelControl1)
        Me.XtraTabPageKeywords.Controls.Add(Me.MemoEditKeywords)
        Me.XtraTabPageKeywords.Name = "XtraTabPageKeywords"
        Me.XtraTabPageKeywords.Size = New System.Drawing.Size(704, 230)
        Me.XtraTabPageKeywords.Text = "Keywords (0)"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl6.Location = New System.Drawing.Point(118, 3)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(473, 13)
        Me.LabelControl6.TabIndex = 10
        Me.LabelControl6.Text = "Keywords instruct Hunter to restrict the Footprint search to sites that fit into " & _
    "the niche of your site"
        '
        'ButtonEditKeywordsFile
        '
        Me.ButtonEditKeywordsFile.Location = New System.Drawing.Point(93, 30)
        Me.ButtonEditKeywordsFile.Name = "ButtonEditKeywordsFile"
        Me.ButtonEditKeywordsFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Browse...", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.ButtonEditKeywordsFile.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.ButtonEditKeywordsFile.Size = New System.Drawing.Size(601, 20)
        Me.ButtonEditKeywordsFile.TabIndex = 7
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 33)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Keywords File:"
        '
        'MemoEditKeywords
        '
        Me.MemoEditKeywords.Location = New System.Drawing.Point(10, 66)
        Me.MemoEditKeywords.Margin = New System.Windows.Forms.Padding(10)
        Me.MemoEditKeywords.Name = "MemoEditKeywords"
        Me.MemoEditKeywords.Size = New System.Drawing.Size(684, 154)
        Me.MemoEditKeywords.TabIndex = 6
        '
        'XtraTabPageSearchEngines
        '
        Me.XtraTabPageSearchEngines.Controls.Add(Me.LabelControl7)
        Me.XtraTabPageSearchEngines.Controls.Add(Me.ListViewSearchEngines)
        Me.XtraTabPageSearchEngines.Name = "XtraTabPageSearchEngines"
        Me.XtraTabPageSearchEngines.Size = New System.Drawing.Size(704, 230)
        Me.XtraTabPageSearchEngines.Text = "Search Engines (0)"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl7.Location = New System.Drawing.Point(125, 3)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(460, 13)
        Me.LabelControl7.TabIndex = 11
        Me.LabelControl7.Text = "Select which Search Engines would you like Hunter to check using your Footprints" & _
    " and Keywords"
        '
        'ListViewSearchEngines
        '
        Me.ListViewSearchEngines.CheckBoxes = True
        Me.ListViewSearchEngines.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7})
        Me.ListViewSearchEngines.GridLines = True
        Me.ListViewSearchEngines.Location = New System.Drawing.Point(10, 33)
        Me.ListViewSearchEngines.Margin = New System.Windows.Forms.Padding(10)
        Me.ListViewSearchEngines.Name = "ListViewSearchEngines"
        Me.ListViewSearchEngines.Size = New System.Drawing.Size(684, 187)
        Me.ListViewSearchEngines.TabIndex = 5
        Me.ListViewSearchEngines.UseCompatibleStateImageBehavior = False
        Me.ListViewSearchEngines.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Search Engine"
        Me.ColumnHeader6.Width = 200
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Description"
        Me.ColumnHeader7.Width = 400
        '
        'XtraTabPageResults
        '
        Me.XtraTabPageResults.Controls.Add(Me.DropDownButtonResultsLoad)
        Me.XtraTabPageResults.Controls.Add(Me.DropDownButtonDeleteResults)
        Me.XtraTabPageResults.Controls.Add(Me.LabelControl8)
        Me.XtraTabPageResults.Controls.Add(Me.SimpleButtonResultsStop)
        Me.XtraTabPageResults.Controls.Add(Me.DropDownButtonResultsSaveToFile)
        Me.XtraTabPageResults.Controls.Add(Me.DropDownButtonResultsCheckPR)
        Me.XtraTabPageResults.Controls.Add(Me.DropDownButtonRemoveDuplicates)
        Me.XtraTabPageResults.Controls.Add(Me.ListViewResults)
        Me.XtraTabPageResults.Name = "XtraTabPageResults"
        Me.XtraTabPageResults.Size = New System.Drawing.Size(704, 230)
        Me.XtraTabPageResults.Text = "Results (0)"
        '
        'DropDownButtonResultsLoad
        '
        Me.DropDownButtonResultsLoad.DropDownControl = Me.PopupMenuResultsLoad
        Me.DropDownButtonResultsLoad.Location = New System.Drawing.Point(559, 149)
        Me.DropDownButtonResultsLoad.MenuManager = Me.BarManager1
        Me.DropDownButtonResultsLoad.Name = "DropDownButtonResultsLoad"
        Me.DropDownButtonResultsLoad.Size = New System.Drawing.Size(135, 23)
        Me.DropDownButtonResultsLoad.TabIndex = 20
        Me.DropDownButtonResultsLoad.Text = "Load"
        '
        'PopupMenuResultsLoad
        '
        Me.PopupMenuResultsLoad.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemLoadResultsFromFile), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemAppendResultsFromFile), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemLoadResultsFromClipboard), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemAppendResultsFromClipboard)})
        Me.PopupMenuResultsLoad.Manager = Me.BarManager1
        Me.PopupMenuResultsLoad.Name = "PopupMenuResultsLoad"
        '
        'DropDownButtonDeleteResults
        '
        Me.DropDownButtonDeleteResults.DropDownControl = Me.PopupMenuDeleteResults
        Me.DropDownButtonDeleteResults.Location = New System.Drawing.Point(559, 33)
        Me.DropDownButtonDeleteResults.MenuManager = Me.BarManager1
        Me.DropDownButtonDeleteResults.Name = "DropDownButtonDeleteResults"
        Me.DropDownButtonDeleteResults.Size = New System.Drawing.Size(135, 23)
        Me.DropDownButtonDeleteResults.TabIndex = 0
        Me.DropDownButtonDeleteResults.Text = "Delete Results"
        '
        'PopupMenuDeleteResults
        '
        Me.PopupMenuDeleteResults.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemDeleteSelectedURL), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemDeleteAllURL)})
        Me.PopupMenuDeleteResults.Manager = Me.BarManager1
        Me.PopupMenuDeleteResults.Name = "PopupMenuDeleteResults"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl8.Location = New System.Drawing.Point(51, 3)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(608, 13)
        Me.LabelControl8.TabIndex = 19
        Me.LabelControl8.Text = "Displays the site Hunter was able to find through the combination of Footprints, " & _
    "Keywords and Search Engines you have chose"
        '
        'SimpleButtonResultsStop
        '
        Me.SimpleButtonResultsStop.Enabled = False
        Me.SimpleButtonResultsStop.Location = New System.Drawing.Point(559, 197)
        Me.SimpleButtonResultsStop.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.SimpleButtonResultsStop.Name = "SimpleButtonResultsStop"
        Me.SimpleButtonResultsStop.Size = New System.Drawing.Size(135, 23)
        Me.SimpleButtonResultsStop.TabIndex = 4
        Me.SimpleButtonResultsStop.Text = "Stop"
        '
        'DropDownButtonResultsSaveToFile
        '
        Me.DropDownButtonResultsSaveToFile.DropDownControl = Me.PopupMenuResultsSaveToFile
        Me.DropDownButtonResultsSaveToFile.Location = New System.Drawing.Point(559, 120)
        Me.DropDownButtonResultsSaveToFile.MenuManager = Me.BarManager1
        Me.DropDownButtonResultsSaveToFile.Name = "DropDownButtonResultsSaveToFile"
        Me.DropDownButtonResultsSaveToFile.Size = New System.Drawing.Size(135, 23)
        Me.DropDownButtonResultsSaveToFile.TabIndex = 3
        Me.DropDownButtonResultsSaveToFile.Text = "Save"
        '
        'PopupMenuResultsSaveToFile
        '
        Me.PopupMenuResultsSaveToFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemSaveWithPr), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemSaveWithoutPR), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemCopyClipPR), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemCopyResultsClipNoPR)})
        Me.PopupMenuResultsSaveToFile.Manager = Me.BarManager1
        Me.PopupMenuResultsSaveToFile.Name = "PopupMenuResultsSaveToFile"
        '
        'DropDownButtonResultsCheckPR
        '
        Me.DropDownButtonResultsCheckPR.DropDownControl = Me.PopupMenuCheckPR
        Me.DropDownButtonResultsCheckPR.Location = New System.Drawing.Point(559, 91)
        Me.DropDownButtonResultsCheckPR.MenuManager = Me.BarManager1
        Me.DropDownButtonResultsCheckPR.Name = "DropDownButtonResultsCheckPR"
        Me.DropDownButtonResultsCheckPR.Size = New System.Drawing.Size(135, 23)
        Me.DropDownButtonResultsCheckPR.TabIndex = 2
        Me.DropDownButtonResultsCheckPR.Text = "Check PR"
        '
        'PopupMenuCheckPR
        '
        Me.PopupMenuCheckPR.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemResultsCheckURLPR), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemResultsCheckDomainPR)})
        Me.PopupMenuCheckPR.Manager = Me.BarManager1
        Me.PopupMenuCheckPR.Name = "PopupMenuCheckPR"
        '
        'DropDownButtonRemoveDuplicates
        '
        Me.DropDownButtonRemoveDuplicates.DropDownControl = Me.PopupMenuRemoveDuplicates
        Me.DropDownButtonRemoveDuplicates.Location = New System.Drawing.Point(559, 62)
        Me.DropDownButtonRemoveDuplicates.MenuManager = Me.BarManager1
        Me.DropDownButtonRemoveDuplicates.Name = "DropDownButtonRemoveDuplicates"
        Me.DropDownButtonRemoveDuplicates.Size = New System.Drawing.Size(135, 23)
        Me.DropDownButtonRemoveDuplicates.TabIndex = 1
        Me.DropDownButtonRemoveDuplicates.Text = "Remove Duplicates"
        '
        'PopupMenuRemoveDuplicates
        '
        Me.PopupMenuRemoveDuplicates.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemResultsRemoveDuplicateURL), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemResultsRemoveDuplicateDomains)})
        Me.PopupMenuRemoveDuplicates.Manager = Me.BarManager1
        Me.PopupMenuRemoveDuplicates.Name = "PopupMenuRemoveDuplicates"
        '
        'ListViewResults
        '
        Me.ListViewResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListViewResults.GridLines = True
        Me.ListViewResults.Location = New System.Drawing.Point(10, 33)
        Me.ListViewResults.Margin = New System.Windows.Forms.Padding(10)
        Me.ListViewResults.Name = "ListViewResults"
        Me.ListViewResults.Size = New System.Drawing.Size(522, 187)
        Me.ListViewResults.TabIndex = 13
        Me.ListViewResults.UseCompatibleStateImageBehavior = False
        Me.ListViewResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "URL"
        Me.ColumnHeader8.Width = 421
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "PR"
        '
        'ListViewRun
        '
        Me.ListViewRun.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListViewRun.Enabled = False
        Me.ListViewRun.GridLines = True
        Me.ListViewRun.Location = New System.Drawing.Point(12, 319)
        Me.ListViewRun.Name = "ListViewRun"
        Me.ListViewRun.Size = New System.Drawing.Size(710, 143)
        Me.ListViewRun.TabIndex = 4
        Me.ListViewRun.UseCompatibleStateImageBehavior = False
        Me.ListViewRun.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Proxy"
        Me.ColumnHeader1.Width = 130
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "S.E."
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Query"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 300
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Page"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Links"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 100
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Enabled = True
        Me.TimerUpdate.Interval = 1500
        '
        'SimpleButtonStop
        '
        Me.SimpleButtonStop.Enabled = False
        Me.SimpleButtonStop.Location = New System.Drawing.Point(622, 468)
        Me.SimpleButtonStop.Name = "SimpleButtonStop"
        Me.SimpleButtonStop.Size = New System.Drawing.Size(100, 23)
        Me.SimpleButtonStop.TabIndex = 9
        Me.SimpleButtonStop.Text = "Stop Hunting"
        '
        'SimpleButtonStart
        '
        Me.SimpleButtonStart.Enabled = False
        Me.SimpleButtonStart.Location = New System.Drawing.Point(516, 468)
        Me.SimpleButtonStart.Name = "SimpleButtonStart"
        Me.SimpleButtonStart.Size = New System.Drawing.Size(100, 23)
        Me.SimpleButtonStart.TabIndex = 10
        Me.SimpleButtonStart.Text = "Start Hunting"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(534, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(172, 72)
        Me.PictureBox2.TabIndex = 20
        Me.PictureBox2.TabStop = False
        '
        'TimerBackup
        '
        Me.TimerBackup.Interval = 600000
        '
        'XtraForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 522)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.SimpleButtonStart)
        Me.Controls.Add(Me.SimpleButtonStop)
        Me.Controls.Add(Me.ListViewRun)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "XtraForm1"
        Me.Text = "SolvaLin 1.0"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPageProxies.ResumeLayout(False)
        Me.XtraTabPageProxies.PerformLayout()
        CType(Me.GroupControlProxies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlProxies.ResumeLayout(False)
        Me.GroupControlProxies.PerformLayout()
        CType(Me.CheckEditGoogleTest.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEditProxiesFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEditProxies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditUseProxies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageFootprints.ResumeLayout(False)
        Me.XtraTabPageFootprints.PerformLayout()
        CType(Me.ButtonEditFootprintsFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEditFootprints.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageKeywords.ResumeLayout(False)
        Me.XtraTabPageKeywords.PerformLayout()
        CType(Me.ButtonEditKeywordsFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEditKeywords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageSearchEngines.ResumeLayout(False)
        Me.XtraTabPageSearchEngines.PerformLayout()
        Me.XtraTabPageResults.ResumeLayout(False)
        Me.XtraTabPageResults.PerformLayout()
        CType(Me.PopupMenuResultsLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuDeleteResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuResultsSaveToFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuCheckPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuRemoveDuplicates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageProxies As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageKeywords As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ListViewRun As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents XtraTabPageFootprints As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageSearchEngines As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageResults As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SimpleButtonReloadProxiesAndTest As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonEditProxiesFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents MemoEditProxies As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents CheckEditUseProxies As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButtonProxiesStop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonScrappeProxiesAndTest As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GroupControlProxies As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ButtonEditKeywordsFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoEditKeywords As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ButtonEditFootprintsFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoEditFootprints As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ListViewSearchEngines As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DropDownButtonRemoveDuplicates As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents BarButtonItemResultsRemoveDuplicateURL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemResultsRemoveDuplicateDomains As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuRemoveDuplicates As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarButtonItemLogin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItemStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents TimerUpdate As System.Windows.Forms.Timer
    Friend WithEvents SimpleButtonStart As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonStop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DropDownButtonResultsCheckPR As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents BarButtonItemResultsCheckURLPR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemResultsCheckDomainPR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuCheckPR As DevExpress.XtraBars.PopupMenu
    Friend WithEvents DropDownButtonResultsSaveToFile As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents BarButtonItemSaveWithPr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemSaveWithoutPR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuResultsSaveToFile As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemDordaLioForum As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemHelpAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SimpleButtonResultsStop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DropDownButtonDeleteResults As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents BarButtonItemDeleteSelectedURL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemDeleteAllURL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuDeleteResults As DevExpress.XtraBars.PopupMenu
    Friend WithEvents CheckEditGoogleTest As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BarButtonItemCopyClipPR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemCopyResultsClipNoPR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DropDownButtonResultsLoad As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents BarButtonItemLoadResultsFromFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemAppendResultsFromFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemLoadResultsFromClipboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemAppendResultsFromClipboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuResultsLoad As DevExpress.XtraBars.PopupMenu
    Friend WithEvents TimerBackup As System.Windows.Forms.Timer
    Friend WithEvents BarStaticItemFreeMemory As DevExpress.XtraBars.BarStaticItem

End Class
