Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim RadRibbonBarCommandTab1 As Telerik.WinControls.UI.RadRibbonBarCommandTab = New Telerik.WinControls.UI.RadRibbonBarCommandTab()
        Dim RadRibbonBarCommandTab2 As Telerik.WinControls.UI.RadRibbonBarCommandTab = New Telerik.WinControls.UI.RadRibbonBarCommandTab()
        Dim RadRibbonBarCommandTab3 As Telerik.WinControls.UI.RadRibbonBarCommandTab = New Telerik.WinControls.UI.RadRibbonBarCommandTab()
        Dim RadRibbonBarCommandTab4 As Telerik.WinControls.UI.RadRibbonBarCommandTab = New Telerik.WinControls.UI.RadRibbonBarCommandTab()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lvwPathFiles = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Version = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Publisher = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.lvwPathFiles2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbDisplayName = New System.Windows.Forms.TextBox()
        Me.ListCountText = New System.Windows.Forms.Label()
        Me.lbHelpLink = New System.Windows.Forms.TextBox()
        Me.lbUpdateInfo = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lbPublisher = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.EstimatedSize = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.InstallDate = New System.Windows.Forms.Label()
        Me.UninstallIcon = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadRibbonBar1 = New Telerik.WinControls.UI.RadRibbonBar()
        Me.RadRibbonBarChunk1 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.RadImageButtonElement4 = New Telerik.WinControls.UI.RadImageButtonElement()
        Me.RadRibbonBarButtonGroup4 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.ActionButtonElement2 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.RoundRectShape1 = New Telerik.WinControls.RoundRectShape()
        Me.RadDropDownButtonElement1 = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItem23 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem20 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem21 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarChunk2 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.RadDropDownButtonElement4 = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItem8 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem9 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem10 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem26 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem11 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem12 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem13 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem14 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem25 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem27 = New Telerik.WinControls.UI.RadMenuItem()
        Me.ActionButtonElement3 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.RadDropDownButtonElement2 = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItem5 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem6 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem7 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadImageButtonElement3 = New Telerik.WinControls.UI.RadImageButtonElement()
        Me.RadRibbonBarButtonGroup7 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadRibbonBarButtonGroup6 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadImageButtonElement2 = New Telerik.WinControls.UI.RadImageButtonElement()
        Me.RadRibbonBarButtonGroup9 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadRibbonBarChunk3 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.ActionButtonElement9 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement10 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.RadRibbonBarChunk4 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.ActionButtonElement11 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement26 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement1 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement12 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.TabItem1 = New Telerik.WinControls.UI.TabItem()
        Me.RadRibbonBarChunk5 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.RadRibbonBarButtonGroup1 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadImageButtonElement1 = New Telerik.WinControls.UI.RadImageButtonElement()
        Me.RadRibbonBarButtonGroup3 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadRibbonBarButtonGroup5 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.ActionButtonElement4 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement5 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement18 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement19 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.TabItem2 = New Telerik.WinControls.UI.TabItem()
        Me.RadRibbonBarChunk7 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.ActionButtonElement20 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement21 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement22 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement23 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.RadRibbonBarChunk8 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.ActionButtonElement24 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement25 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.TabItem3 = New Telerik.WinControls.UI.TabItem()
        Me.RadRibbonBarChunk6 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.ActionButtonElement6 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement7 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement8 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.RadRibbonBarChunk9 = New Telerik.WinControls.UI.RadRibbonBarChunk()
        Me.ActionButtonElement27 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement28 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.TabItem4 = New Telerik.WinControls.UI.TabItem()
        Me.RadButtonElement1 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement2 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement3 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadMenuItem15 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem16 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem22 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem24 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem17 = New Telerik.WinControls.UI.RadMenuItem()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.startList = New System.Windows.Forms.ListView()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.SearchtxtBox = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.testiml = New System.Windows.Forms.ImageList(Me.components)
        Me.test2iml = New System.Windows.Forms.ImageList(Me.components)
        Me.imlLargeListView = New System.Windows.Forms.ImageList(Me.components)
        Me.imlSmallListView = New System.Windows.Forms.ImageList(Me.components)
        Me.RegBakupRestore = New System.Windows.Forms.OpenFileDialog()
        Me.RegBackupSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.JunkPanel = New System.Windows.Forms.Panel()
        Me.percentdone = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.Label()
        Me.numfiles = New System.Windows.Forms.Label()
        Me.FilesList = New System.Windows.Forms.ListView()
        Me.FL = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Size = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DirList = New System.Windows.Forms.ListView()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.p7 = New System.Windows.Forms.PictureBox()
        Me.ChkZero = New System.Windows.Forms.CheckBox()
        Me.p6 = New System.Windows.Forms.PictureBox()
        Me.p5 = New System.Windows.Forms.PictureBox()
        Me.CPrefetch = New System.Windows.Forms.CheckBox()
        Me.Cbak = New System.Windows.Forms.CheckBox()
        Me.Ctmp = New System.Windows.Forms.CheckBox()
        Me.ApplyBtn = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.p4 = New System.Windows.Forms.PictureBox()
        Me.p3 = New System.Windows.Forms.PictureBox()
        Me.p2 = New System.Windows.Forms.PictureBox()
        Me.p1 = New System.Windows.Forms.PictureBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DriveLst = New System.Windows.Forms.ListView()
        Me.ilImages = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1Junk = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveEntrieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BurnerPanel = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.BurnFiles = New System.Windows.Forms.ListView()
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.RadRepeatButtonElement1 = New Telerik.WinControls.UI.RadRepeatButtonElement()
        Me.RadRibbonBarButtonGroup2 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.ActionButtonElement15 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement16 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.ActionButtonElement17 = New Telerik.WinControls.UI.ActionButtonElement()
        Me.RadMenuItem1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem3 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem4 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuComboItem1 = New Telerik.WinControls.UI.RadMenuComboItem()
        Me.RadMenuComboItem2 = New Telerik.WinControls.UI.RadMenuComboItem()
        Me.RadMenuComboItem3 = New Telerik.WinControls.UI.RadMenuComboItem()
        Me.RadDropDownButtonElement3 = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadDropDownButtonElement5 = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItem18 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem19 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarButtonGroup8 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadSplitButtonElement1 = New Telerik.WinControls.UI.RadSplitButtonElement()
        Me.HistoryPanel = New System.Windows.Forms.Panel()
        Me.lvClean = New System.Windows.Forms.CheckedListBox()
        Me.QaShape1 = New Telerik.WinControls.Tests.QAShape()
        Me.MediaShape1 = New Telerik.WinControls.Tests.MediaShape()
        Me.TabIEShape1 = New Telerik.WinControls.UI.TabIEShape()
        Me.TabOffice12Shape1 = New Telerik.WinControls.UI.TabOffice12Shape()
        Me.TabVsShape1 = New Telerik.WinControls.UI.TabVsShape()
        Me.TrackBarDThumbShape1 = New Telerik.WinControls.UI.TrackBarDThumbShape()
        Me.CustomShape1 = New Telerik.WinControls.CustomShape(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UninstallIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JunkPanel.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1Junk.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.BurnerPanel.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.HistoryPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.LightBlue
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvwPathFiles)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvwPathFiles2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbDisplayName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListCountText)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbHelpLink)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbUpdateInfo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbPublisher)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.EstimatedSize)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.InstallDate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UninstallIcon)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.ForeColor = System.Drawing.Color.DarkBlue
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.ForeColor = System.Drawing.Color.DarkBlue
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.ForeColor = System.Drawing.Color.DarkBlue
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button4.Name = "Button4"
        Me.Button4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button4, resources.GetString("Button4.ToolTip"))
        Me.Button4.UseVisualStyleBackColor = False
        '
        'lvwPathFiles
        '
        resources.ApplyResources(Me.lvwPathFiles, "lvwPathFiles")
        Me.lvwPathFiles.AutoArrange = False
        Me.lvwPathFiles.BackgroundImageTiled = True
        Me.lvwPathFiles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPathFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.Version, Me.Publisher, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvwPathFiles.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvwPathFiles.FullRowSelect = True
        Me.lvwPathFiles.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {CType(resources.GetObject("lvwPathFiles.Groups"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("lvwPathFiles.Groups1"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("lvwPathFiles.Groups2"), System.Windows.Forms.ListViewGroup)})
        Me.lvwPathFiles.HideSelection = False
        Me.lvwPathFiles.MultiSelect = False
        Me.lvwPathFiles.Name = "lvwPathFiles"
        Me.lvwPathFiles.ShowGroups = False
        Me.lvwPathFiles.ShowItemToolTips = True
        Me.lvwPathFiles.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwPathFiles.UseCompatibleStateImageBehavior = False
        Me.lvwPathFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'Version
        '
        resources.ApplyResources(Me.Version, "Version")
        '
        'Publisher
        '
        resources.ApplyResources(Me.Publisher, "Publisher")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'ColumnHeader9
        '
        resources.ApplyResources(Me.ColumnHeader9, "ColumnHeader9")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.UninstallToolStripMenuItem, Me.RefreshViewToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ToolStripMenuItem2
        '
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'UninstallToolStripMenuItem
        '
        resources.ApplyResources(Me.UninstallToolStripMenuItem, "UninstallToolStripMenuItem")
        Me.UninstallToolStripMenuItem.Name = "UninstallToolStripMenuItem"
        '
        'RefreshViewToolStripMenuItem
        '
        resources.ApplyResources(Me.RefreshViewToolStripMenuItem, "RefreshViewToolStripMenuItem")
        Me.RefreshViewToolStripMenuItem.Name = "RefreshViewToolStripMenuItem"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox2, "ListBox2")
        Me.ListBox2.Name = "ListBox2"
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox3, "ListBox3")
        Me.ListBox3.Name = "ListBox3"
        '
        'lvwPathFiles2
        '
        resources.ApplyResources(Me.lvwPathFiles2, "lvwPathFiles2")
        Me.lvwPathFiles2.AutoArrange = False
        Me.lvwPathFiles2.BackgroundImageTiled = True
        Me.lvwPathFiles2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.lvwPathFiles2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvwPathFiles2.FullRowSelect = True
        Me.lvwPathFiles2.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {CType(resources.GetObject("lvwPathFiles2.Groups"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("lvwPathFiles2.Groups1"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("lvwPathFiles2.Groups2"), System.Windows.Forms.ListViewGroup)})
        Me.lvwPathFiles2.HideSelection = False
        Me.lvwPathFiles2.MultiSelect = False
        Me.lvwPathFiles2.Name = "lvwPathFiles2"
        Me.lvwPathFiles2.ShowGroups = False
        Me.lvwPathFiles2.ShowItemToolTips = True
        Me.lvwPathFiles2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwPathFiles2.UseCompatibleStateImageBehavior = False
        Me.lvwPathFiles2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
        '
        'ColumnHeader11
        '
        resources.ApplyResources(Me.ColumnHeader11, "ColumnHeader11")
        '
        'ColumnHeader12
        '
        resources.ApplyResources(Me.ColumnHeader12, "ColumnHeader12")
        '
        'ColumnHeader13
        '
        resources.ApplyResources(Me.ColumnHeader13, "ColumnHeader13")
        '
        'ColumnHeader14
        '
        resources.ApplyResources(Me.ColumnHeader14, "ColumnHeader14")
        '
        'ColumnHeader15
        '
        resources.ApplyResources(Me.ColumnHeader15, "ColumnHeader15")
        '
        'ColumnHeader16
        '
        resources.ApplyResources(Me.ColumnHeader16, "ColumnHeader16")
        '
        'ColumnHeader17
        '
        resources.ApplyResources(Me.ColumnHeader17, "ColumnHeader17")
        '
        'ColumnHeader18
        '
        resources.ApplyResources(Me.ColumnHeader18, "ColumnHeader18")
        '
        'ColumnHeader19
        '
        resources.ApplyResources(Me.ColumnHeader19, "ColumnHeader19")
        '
        'ColumnHeader20
        '
        resources.ApplyResources(Me.ColumnHeader20, "ColumnHeader20")
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.Label24.Name = "Label24"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'lbDisplayName
        '
        Me.lbDisplayName.BackColor = System.Drawing.Color.White
        Me.lbDisplayName.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lbDisplayName, "lbDisplayName")
        Me.lbDisplayName.Name = "lbDisplayName"
        Me.ToolTip1.SetToolTip(Me.lbDisplayName, resources.GetString("lbDisplayName.ToolTip"))
        '
        'ListCountText
        '
        resources.ApplyResources(Me.ListCountText, "ListCountText")
        Me.ListCountText.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ListCountText.Name = "ListCountText"
        '
        'lbHelpLink
        '
        Me.lbHelpLink.BackColor = System.Drawing.Color.White
        Me.lbHelpLink.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lbHelpLink, "lbHelpLink")
        Me.lbHelpLink.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbHelpLink.Name = "lbHelpLink"
        Me.ToolTip1.SetToolTip(Me.lbHelpLink, resources.GetString("lbHelpLink.ToolTip"))
        '
        'lbUpdateInfo
        '
        Me.lbUpdateInfo.BackColor = System.Drawing.Color.White
        Me.lbUpdateInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lbUpdateInfo, "lbUpdateInfo")
        Me.lbUpdateInfo.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbUpdateInfo.Name = "lbUpdateInfo"
        Me.ToolTip1.SetToolTip(Me.lbUpdateInfo, resources.GetString("lbUpdateInfo.ToolTip"))
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.ToolTip1.SetToolTip(Me.Button3, resources.GetString("Button3.ToolTip"))
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.ToolTip1.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lbPublisher
        '
        Me.lbPublisher.BackColor = System.Drawing.Color.White
        Me.lbPublisher.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lbPublisher, "lbPublisher")
        Me.lbPublisher.Name = "lbPublisher"
        Me.ToolTip1.SetToolTip(Me.lbPublisher, resources.GetString("lbPublisher.ToolTip"))
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        Me.ToolTip1.SetToolTip(Me.TextBox4, resources.GetString("TextBox4.ToolTip"))
        '
        'EstimatedSize
        '
        resources.ApplyResources(Me.EstimatedSize, "EstimatedSize")
        Me.EstimatedSize.BackColor = System.Drawing.Color.White
        Me.EstimatedSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EstimatedSize.Name = "EstimatedSize"
        Me.ToolTip1.SetToolTip(Me.EstimatedSize, resources.GetString("EstimatedSize.ToolTip"))
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.Name = "TextBox3"
        Me.ToolTip1.SetToolTip(Me.TextBox3, resources.GetString("TextBox3.ToolTip"))
        '
        'InstallDate
        '
        resources.ApplyResources(Me.InstallDate, "InstallDate")
        Me.InstallDate.BackColor = System.Drawing.Color.White
        Me.InstallDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.InstallDate.Name = "InstallDate"
        Me.ToolTip1.SetToolTip(Me.InstallDate, resources.GetString("InstallDate.ToolTip"))
        '
        'UninstallIcon
        '
        Me.UninstallIcon.BackColor = System.Drawing.Color.Transparent
        Me.UninstallIcon.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.UninstallIcon, "UninstallIcon")
        Me.UninstallIcon.Name = "UninstallIcon"
        Me.UninstallIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UninstallIcon, resources.GetString("UninstallIcon.ToolTip"))
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'RadRibbonBar1
        '
        resources.ApplyResources(Me.RadRibbonBar1, "RadRibbonBar1")
        Me.RadRibbonBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
        RadRibbonBarCommandTab1.ContextualTabGroup = Nothing
        RadRibbonBarCommandTab1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarChunk1, Me.RadRibbonBarChunk2, Me.RadRibbonBarChunk3, Me.RadRibbonBarChunk4})
        RadRibbonBarCommandTab1.Tab = Me.TabItem1
        RadRibbonBarCommandTab2.ContextualTabGroup = Nothing
        RadRibbonBarCommandTab2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarChunk5})
        RadRibbonBarCommandTab2.Tab = Me.TabItem2
        RadRibbonBarCommandTab3.ContextualTabGroup = Nothing
        RadRibbonBarCommandTab3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarChunk7, Me.RadRibbonBarChunk8})
        RadRibbonBarCommandTab3.Tab = Me.TabItem3
        RadRibbonBarCommandTab4.ContextualTabGroup = Nothing
        RadRibbonBarCommandTab4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarChunk6, Me.RadRibbonBarChunk9})
        RadRibbonBarCommandTab4.Tab = Me.TabItem4
        Me.RadRibbonBar1.CommandTabs.AddRange(New Telerik.WinControls.UI.RadRibbonBarCommandTab() {RadRibbonBarCommandTab1, RadRibbonBarCommandTab2, RadRibbonBarCommandTab3, RadRibbonBarCommandTab4})
        Me.RadRibbonBar1.DisableMouseEvents = False
        Me.RadRibbonBar1.ImageList = Nothing
        Me.RadRibbonBar1.Name = "RadRibbonBar1"
        Me.RadRibbonBar1.QuickAccessToolbarBelowRibbon = False
        Me.RadRibbonBar1.QuickAccessToolBarHeight = 20
        Me.RadRibbonBar1.QuickAccessToolBarItems.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement1, Me.RadButtonElement2, Me.RadButtonElement3})
        resources.ApplyResources(Me.RadRibbonBar1.RootElement, "RadRibbonBar1.RootElement")
        Me.RadRibbonBar1.RootElement.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.WrapAroundChildren
        Me.RadRibbonBar1.RootElement.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.RadRibbonBar1.RootElement.KeyTip = ""
        Me.RadRibbonBar1.RootElement.ToolTipText = Nothing
        Me.RadRibbonBar1.SmallImageList = Nothing
        Me.RadRibbonBar1.StartButtonImage = CType(resources.GetObject("RadRibbonBar1.StartButtonImage"), System.Drawing.Image)
        Me.RadRibbonBar1.StartMenuItems.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItem15, Me.RadMenuItem16, Me.RadMenuItem22, Me.RadMenuItem24, Me.RadMenuItem17})
        Me.RadRibbonBar1.ThemeName = "ControlDefault"
        '
        'RadRibbonBarChunk1
        '
        resources.ApplyResources(Me.RadRibbonBarChunk1, "RadRibbonBarChunk1")
        Me.RadRibbonBarChunk1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadImageButtonElement4, Me.RadRibbonBarButtonGroup4, Me.ActionButtonElement2, Me.RadDropDownButtonElement1})
        Me.RadRibbonBarChunk1.KeyTip = ""
        Me.RadRibbonBarChunk1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk1.Text = "Uninstall Options"
        Me.RadRibbonBarChunk1.ToolTipText = Nothing
        '
        'RadImageButtonElement4
        '
        resources.ApplyResources(Me.RadImageButtonElement4, "RadImageButtonElement4")
        Me.RadImageButtonElement4.CanFocus = True
        Me.RadImageButtonElement4.Class = "RibbonBarButtonElement"
        Me.RadImageButtonElement4.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.RadImageButtonElement4.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadImageButtonElement4.KeyTip = ""
        Me.RadImageButtonElement4.ShowBorder = True
        Me.RadImageButtonElement4.Text = "RadImageButtonElement4"
        Me.RadImageButtonElement4.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup4
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup4, "RadRibbonBarButtonGroup4")
        Me.RadRibbonBarButtonGroup4.KeyTip = ""
        Me.RadRibbonBarButtonGroup4.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup4.ShowBackColor = True
        Me.RadRibbonBarButtonGroup4.ShowBorder = True
        Me.RadRibbonBarButtonGroup4.Text = "RadRibbonBarButtonGroup4"
        Me.RadRibbonBarButtonGroup4.ToolTipText = Nothing
        '
        'ActionButtonElement2
        '
        resources.ApplyResources(Me.ActionButtonElement2, "ActionButtonElement2")
        Me.ActionButtonElement2.CanFocus = True
        Me.ActionButtonElement2.Class = "Ribbon"
        Me.ActionButtonElement2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement2.KeyTip = ""
        Me.ActionButtonElement2.Shape = Me.RoundRectShape1
        Me.ActionButtonElement2.ShowBorder = True
        Me.ActionButtonElement2.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement2.Text = "Uninstall" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Software"
        Me.ActionButtonElement2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement2.ToolTipText = Nothing
        '
        'RadDropDownButtonElement1
        '
        resources.ApplyResources(Me.RadDropDownButtonElement1, "RadDropDownButtonElement1")
        Me.RadDropDownButtonElement1.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadDropDownButtonElement1.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadDropDownButtonElement1.DropDownInheritsThemeClassName = True
        Me.RadDropDownButtonElement1.ExpandArrowButton = False
        Me.RadDropDownButtonElement1.HasTwoColumnDropDown = False
        Me.RadDropDownButtonElement1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadDropDownButtonElement1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItem23, Me.RadMenuItem20, Me.RadMenuItem21})
        Me.RadDropDownButtonElement1.KeyTip = ""
        Me.RadDropDownButtonElement1.Shape = Me.RoundRectShape1
        Me.RadDropDownButtonElement1.StringAlignment = System.Drawing.StringAlignment.Center
        Me.RadDropDownButtonElement1.Text = "Force" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Uninstall"
        Me.RadDropDownButtonElement1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadDropDownButtonElement1.ToolTipText = Nothing
        '
        'RadMenuItem23
        '
        resources.ApplyResources(Me.RadMenuItem23, "RadMenuItem23")
        Me.RadMenuItem23.Class = "RadMenuItem"
        Me.RadMenuItem23.HasTwoColumnDropDown = False
        Me.RadMenuItem23.IsMainMenuItem = False
        Me.RadMenuItem23.KeyTip = ""
        Me.RadMenuItem23.Text = "Force Uninstall Software"
        Me.RadMenuItem23.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem23.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem23.ToolTipText = Nothing
        '
        'RadMenuItem20
        '
        resources.ApplyResources(Me.RadMenuItem20, "RadMenuItem20")
        Me.RadMenuItem20.Class = "RadMenuItem"
        Me.RadMenuItem20.HasTwoColumnDropDown = False
        Me.RadMenuItem20.IsMainMenuItem = False
        Me.RadMenuItem20.KeyTip = ""
        Me.RadMenuItem20.Text = "Force Removal Of Yahoo Tool Bar From Firefox"
        Me.RadMenuItem20.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem20.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem20.ToolTipText = Nothing
        '
        'RadMenuItem21
        '
        resources.ApplyResources(Me.RadMenuItem21, "RadMenuItem21")
        Me.RadMenuItem21.Class = "RadMenuItem"
        Me.RadMenuItem21.HasTwoColumnDropDown = False
        Me.RadMenuItem21.IsMainMenuItem = False
        Me.RadMenuItem21.KeyTip = ""
        Me.RadMenuItem21.Text = "Force Removal Of Google Tool Bar From Firefox"
        Me.RadMenuItem21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem21.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem21.ToolTipText = Nothing
        '
        'RadRibbonBarChunk2
        '
        resources.ApplyResources(Me.RadRibbonBarChunk2, "RadRibbonBarChunk2")
        Me.RadRibbonBarChunk2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadDropDownButtonElement4, Me.ActionButtonElement3, Me.RadDropDownButtonElement2, Me.RadImageButtonElement3, Me.RadRibbonBarButtonGroup7, Me.RadRibbonBarButtonGroup6, Me.RadImageButtonElement2, Me.RadRibbonBarButtonGroup9})
        Me.RadRibbonBarChunk2.KeyTip = ""
        Me.RadRibbonBarChunk2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk2.Text = "List View Options"
        Me.RadRibbonBarChunk2.ToolTipText = Nothing
        '
        'RadDropDownButtonElement4
        '
        resources.ApplyResources(Me.RadDropDownButtonElement4, "RadDropDownButtonElement4")
        Me.RadDropDownButtonElement4.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadDropDownButtonElement4.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadDropDownButtonElement4.ExpandArrowButton = False
        Me.RadDropDownButtonElement4.HasTwoColumnDropDown = False
        Me.RadDropDownButtonElement4.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadDropDownButtonElement4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItem8, Me.RadMenuItem9, Me.RadMenuItem10, Me.RadMenuItem26, Me.RadMenuItem11, Me.RadMenuItem12, Me.RadMenuItem13, Me.RadMenuItem14, Me.RadMenuItem25, Me.RadMenuItem27})
        Me.RadDropDownButtonElement4.KeyTip = ""
        Me.RadDropDownButtonElement4.Shape = Me.RoundRectShape1
        Me.RadDropDownButtonElement4.StringAlignment = System.Drawing.StringAlignment.Center
        Me.RadDropDownButtonElement4.Text = "Select" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Languag"
        Me.RadDropDownButtonElement4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadDropDownButtonElement4.ToolTipText = Nothing
        '
        'RadMenuItem8
        '
        resources.ApplyResources(Me.RadMenuItem8, "RadMenuItem8")
        Me.RadMenuItem8.Class = "RadMenuItem"
        Me.RadMenuItem8.HasTwoColumnDropDown = False
        Me.RadMenuItem8.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadMenuItem8.IsMainMenuItem = False
        Me.RadMenuItem8.KeyTip = ""
        Me.RadMenuItem8.Text = "English"
        Me.RadMenuItem8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem8.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem8.ToolTipText = Nothing
        '
        'RadMenuItem9
        '
        resources.ApplyResources(Me.RadMenuItem9, "RadMenuItem9")
        Me.RadMenuItem9.Class = "RadMenuItem"
        Me.RadMenuItem9.HasTwoColumnDropDown = False
        Me.RadMenuItem9.IsMainMenuItem = False
        Me.RadMenuItem9.KeyTip = ""
        Me.RadMenuItem9.Text = "German"
        Me.RadMenuItem9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem9.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem9.ToolTipText = Nothing
        '
        'RadMenuItem10
        '
        resources.ApplyResources(Me.RadMenuItem10, "RadMenuItem10")
        Me.RadMenuItem10.Class = "RadMenuItem"
        Me.RadMenuItem10.HasTwoColumnDropDown = False
        Me.RadMenuItem10.IsMainMenuItem = False
        Me.RadMenuItem10.KeyTip = ""
        Me.RadMenuItem10.Text = "French"
        Me.RadMenuItem10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem10.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem10.ToolTipText = Nothing
        '
        'RadMenuItem26
        '
        resources.ApplyResources(Me.RadMenuItem26, "RadMenuItem26")
        Me.RadMenuItem26.Class = "RadMenuItem"
        Me.RadMenuItem26.HasTwoColumnDropDown = False
        Me.RadMenuItem26.IsMainMenuItem = False
        Me.RadMenuItem26.KeyTip = ""
        Me.RadMenuItem26.Text = "Itanlian"
        Me.RadMenuItem26.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem26.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem26.ToolTipText = Nothing
        '
        'RadMenuItem11
        '
        resources.ApplyResources(Me.RadMenuItem11, "RadMenuItem11")
        Me.RadMenuItem11.Class = "RadMenuItem"
        Me.RadMenuItem11.HasTwoColumnDropDown = False
        Me.RadMenuItem11.IsMainMenuItem = False
        Me.RadMenuItem11.KeyTip = ""
        Me.RadMenuItem11.Text = "Russian"
        Me.RadMenuItem11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem11.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem11.ToolTipText = Nothing
        '
        'RadMenuItem12
        '
        resources.ApplyResources(Me.RadMenuItem12, "RadMenuItem12")
        Me.RadMenuItem12.Class = "RadMenuItem"
        Me.RadMenuItem12.HasTwoColumnDropDown = False
        Me.RadMenuItem12.IsMainMenuItem = False
        Me.RadMenuItem12.KeyTip = ""
        Me.RadMenuItem12.Text = "Spanish"
        Me.RadMenuItem12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem12.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem12.ToolTipText = Nothing
        '
        'RadMenuItem13
        '
        resources.ApplyResources(Me.RadMenuItem13, "RadMenuItem13")
        Me.RadMenuItem13.Class = "RadMenuItem"
        Me.RadMenuItem13.HasTwoColumnDropDown = False
        Me.RadMenuItem13.IsMainMenuItem = False
        Me.RadMenuItem13.KeyTip = ""
        Me.RadMenuItem13.Text = "Czech"
        Me.RadMenuItem13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem13.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem13.ToolTipText = Nothing
        '
        'RadMenuItem14
        '
        resources.ApplyResources(Me.RadMenuItem14, "RadMenuItem14")
        Me.RadMenuItem14.Class = "RadMenuItem"
        Me.RadMenuItem14.HasTwoColumnDropDown = False
        Me.RadMenuItem14.IsMainMenuItem = False
        Me.RadMenuItem14.KeyTip = ""
        Me.RadMenuItem14.Text = "Hungarian"
        Me.RadMenuItem14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem14.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem14.ToolTipText = Nothing
        '
        'RadMenuItem25
        '
        resources.ApplyResources(Me.RadMenuItem25, "RadMenuItem25")
        Me.RadMenuItem25.Class = "RadMenuItem"
        Me.RadMenuItem25.HasTwoColumnDropDown = False
        Me.RadMenuItem25.IsMainMenuItem = False
        Me.RadMenuItem25.KeyTip = ""
        Me.RadMenuItem25.Text = "Simplified Chinese"
        Me.RadMenuItem25.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem25.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem25.ToolTipText = Nothing
        '
        'RadMenuItem27
        '
        resources.ApplyResources(Me.RadMenuItem27, "RadMenuItem27")
        Me.RadMenuItem27.Class = "RadMenuItem"
        Me.RadMenuItem27.HasTwoColumnDropDown = False
        Me.RadMenuItem27.IsMainMenuItem = False
        Me.RadMenuItem27.KeyTip = ""
        Me.RadMenuItem27.Text = "Portuguese Brazilian"
        Me.RadMenuItem27.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem27.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem27.ToolTipText = Nothing
        '
        'ActionButtonElement3
        '
        resources.ApplyResources(Me.ActionButtonElement3, "ActionButtonElement3")
        Me.ActionButtonElement3.CanFocus = True
        Me.ActionButtonElement3.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement3.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement3.KeyTip = ""
        Me.ActionButtonElement3.ShowBorder = True
        Me.ActionButtonElement3.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement3.Text = "Refresh"
        Me.ActionButtonElement3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement3.ToolTipText = Nothing
        '
        'RadDropDownButtonElement2
        '
        resources.ApplyResources(Me.RadDropDownButtonElement2, "RadDropDownButtonElement2")
        Me.RadDropDownButtonElement2.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadDropDownButtonElement2.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadDropDownButtonElement2.ExpandArrowButton = False
        Me.RadDropDownButtonElement2.HasTwoColumnDropDown = False
        Me.RadDropDownButtonElement2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadDropDownButtonElement2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItem5, Me.RadMenuItem6, Me.RadMenuItem7})
        Me.RadDropDownButtonElement2.KeyTip = ""
        Me.RadDropDownButtonElement2.Shape = Me.RoundRectShape1
        Me.RadDropDownButtonElement2.StringAlignment = System.Drawing.StringAlignment.Center
        Me.RadDropDownButtonElement2.Text = "View"
        Me.RadDropDownButtonElement2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadDropDownButtonElement2.ToolTipText = Nothing
        '
        'RadMenuItem5
        '
        resources.ApplyResources(Me.RadMenuItem5, "RadMenuItem5")
        Me.RadMenuItem5.CheckOnClick = True
        Me.RadMenuItem5.Class = "RadMenuItem"
        Me.RadMenuItem5.HasTwoColumnDropDown = False
        Me.RadMenuItem5.IsMainMenuItem = False
        Me.RadMenuItem5.KeyTip = ""
        Me.RadMenuItem5.Text = "Large Icons"
        Me.RadMenuItem5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem5.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem5.ToolTipText = Nothing
        '
        'RadMenuItem6
        '
        resources.ApplyResources(Me.RadMenuItem6, "RadMenuItem6")
        Me.RadMenuItem6.Class = "RadMenuItem"
        Me.RadMenuItem6.HasTwoColumnDropDown = False
        Me.RadMenuItem6.IsMainMenuItem = False
        Me.RadMenuItem6.KeyTip = ""
        Me.RadMenuItem6.Text = "Details"
        Me.RadMenuItem6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem6.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem6.ToolTipText = Nothing
        '
        'RadMenuItem7
        '
        resources.ApplyResources(Me.RadMenuItem7, "RadMenuItem7")
        Me.RadMenuItem7.Class = "RadMenuItem"
        Me.RadMenuItem7.HasTwoColumnDropDown = False
        Me.RadMenuItem7.IsMainMenuItem = False
        Me.RadMenuItem7.KeyTip = ""
        Me.RadMenuItem7.Text = "Show Information Panel"
        Me.RadMenuItem7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem7.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem7.ToolTipText = Nothing
        '
        'RadImageButtonElement3
        '
        resources.ApplyResources(Me.RadImageButtonElement3, "RadImageButtonElement3")
        Me.RadImageButtonElement3.CanFocus = True
        Me.RadImageButtonElement3.Class = "RibbonBarButtonElement"
        Me.RadImageButtonElement3.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.RadImageButtonElement3.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadImageButtonElement3.KeyTip = ""
        Me.RadImageButtonElement3.ShowBorder = True
        Me.RadImageButtonElement3.Text = "RadImageButtonElement3"
        Me.RadImageButtonElement3.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup7
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup7, "RadRibbonBarButtonGroup7")
        Me.RadRibbonBarButtonGroup7.KeyTip = ""
        Me.RadRibbonBarButtonGroup7.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup7.ShowBackColor = True
        Me.RadRibbonBarButtonGroup7.ShowBorder = True
        Me.RadRibbonBarButtonGroup7.Text = "RadRibbonBarButtonGroup7"
        Me.RadRibbonBarButtonGroup7.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup6
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup6, "RadRibbonBarButtonGroup6")
        Me.RadRibbonBarButtonGroup6.KeyTip = ""
        Me.RadRibbonBarButtonGroup6.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup6.ShowBackColor = True
        Me.RadRibbonBarButtonGroup6.ShowBorder = True
        Me.RadRibbonBarButtonGroup6.Text = "RadRibbonBarButtonGroup6"
        Me.RadRibbonBarButtonGroup6.ToolTipText = Nothing
        '
        'RadImageButtonElement2
        '
        resources.ApplyResources(Me.RadImageButtonElement2, "RadImageButtonElement2")
        Me.RadImageButtonElement2.CanFocus = True
        Me.RadImageButtonElement2.Class = "RibbonBarButtonElement"
        Me.RadImageButtonElement2.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.RadImageButtonElement2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadImageButtonElement2.KeyTip = ""
        Me.RadImageButtonElement2.ShowBorder = True
        Me.RadImageButtonElement2.Text = "RadImageButtonElement2"
        Me.RadImageButtonElement2.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup9
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup9, "RadRibbonBarButtonGroup9")
        Me.RadRibbonBarButtonGroup9.KeyTip = ""
        Me.RadRibbonBarButtonGroup9.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup9.ShowBackColor = True
        Me.RadRibbonBarButtonGroup9.ShowBorder = True
        Me.RadRibbonBarButtonGroup9.Text = "RadRibbonBarButtonGroup9"
        Me.RadRibbonBarButtonGroup9.ToolTipText = Nothing
        '
        'RadRibbonBarChunk3
        '
        resources.ApplyResources(Me.RadRibbonBarChunk3, "RadRibbonBarChunk3")
        Me.RadRibbonBarChunk3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ActionButtonElement9, Me.ActionButtonElement10})
        Me.RadRibbonBarChunk3.KeyTip = ""
        Me.RadRibbonBarChunk3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk3.Text = "List  Options"
        Me.RadRibbonBarChunk3.ToolTipText = Nothing
        '
        'ActionButtonElement9
        '
        resources.ApplyResources(Me.ActionButtonElement9, "ActionButtonElement9")
        Me.ActionButtonElement9.CanFocus = True
        Me.ActionButtonElement9.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement9.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement9.KeyTip = ""
        Me.ActionButtonElement9.ShowBorder = True
        Me.ActionButtonElement9.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement9.Text = "Delete"
        Me.ActionButtonElement9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement9.ToolTipText = Nothing
        '
        'ActionButtonElement10
        '
        resources.ApplyResources(Me.ActionButtonElement10, "ActionButtonElement10")
        Me.ActionButtonElement10.CanFocus = True
        Me.ActionButtonElement10.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement10.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement10.KeyTip = ""
        Me.ActionButtonElement10.ShowBorder = True
        Me.ActionButtonElement10.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement10.Text = "Search" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "list"
        Me.ActionButtonElement10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement10.ToolTipText = Nothing
        '
        'RadRibbonBarChunk4
        '
        resources.ApplyResources(Me.RadRibbonBarChunk4, "RadRibbonBarChunk4")
        Me.RadRibbonBarChunk4.FitToSizeMode = Telerik.WinControls.RadFitToSizeMode.FitToParentPadding
        Me.RadRibbonBarChunk4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ActionButtonElement11, Me.ActionButtonElement26, Me.ActionButtonElement1, Me.ActionButtonElement12})
        Me.RadRibbonBarChunk4.KeyTip = ""
        Me.RadRibbonBarChunk4.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk4.Text = "Backup Options"
        Me.RadRibbonBarChunk4.ToolTipText = Nothing
        '
        'ActionButtonElement11
        '
        resources.ApplyResources(Me.ActionButtonElement11, "ActionButtonElement11")
        Me.ActionButtonElement11.CanFocus = True
        Me.ActionButtonElement11.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement11.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement11.KeyTip = ""
        Me.ActionButtonElement11.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ActionButtonElement11.ShowBorder = True
        Me.ActionButtonElement11.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement11.Text = "Backup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Registry"
        Me.ActionButtonElement11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement11.ToolTipText = Nothing
        '
        'ActionButtonElement26
        '
        resources.ApplyResources(Me.ActionButtonElement26, "ActionButtonElement26")
        Me.ActionButtonElement26.CanFocus = True
        Me.ActionButtonElement26.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement26.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement26.KeyTip = ""
        Me.ActionButtonElement26.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ActionButtonElement26.ShowBorder = True
        Me.ActionButtonElement26.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement26.Text = "Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Registry"
        Me.ActionButtonElement26.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement26.ToolTipText = Nothing
        '
        'ActionButtonElement1
        '
        resources.ApplyResources(Me.ActionButtonElement1, "ActionButtonElement1")
        Me.ActionButtonElement1.CanFocus = True
        Me.ActionButtonElement1.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement1.KeyTip = ""
        Me.ActionButtonElement1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ActionButtonElement1.ShowBorder = True
        Me.ActionButtonElement1.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement1.Text = "Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Backup"
        Me.ActionButtonElement1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement1.ToolTipText = Nothing
        '
        'ActionButtonElement12
        '
        resources.ApplyResources(Me.ActionButtonElement12, "ActionButtonElement12")
        Me.ActionButtonElement12.CanFocus = True
        Me.ActionButtonElement12.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement12.ClipDrawing = True
        Me.ActionButtonElement12.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement12.KeyTip = ""
        Me.ActionButtonElement12.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ActionButtonElement12.ShowBorder = True
        Me.ActionButtonElement12.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement12.Text = "System" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Restore"
        Me.ActionButtonElement12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement12.ToolTipText = Nothing
        '
        'TabItem1
        '
        resources.ApplyResources(Me.TabItem1, "TabItem1")
        Me.TabItem1.CanFocus = True
        Me.TabItem1.Class = "TabItem"
        Me.TabItem1.ContentPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabItem1.ContentPanel.Location = CType(resources.GetObject("TabItem1.ContentPanel.Location"), System.Drawing.Point)
        Me.TabItem1.ContentPanel.Name = ""
        Me.TabItem1.ContentPanel.TabIndex = CType(resources.GetObject("TabItem1.ContentPanel.TabIndex"), Integer)
        Me.TabItem1.IsSelected = True
        Me.TabItem1.KeyTip = ""
        Me.TabItem1.Text = "Uninstaller"
        Me.TabItem1.ToolTipText = Nothing
        '
        'RadRibbonBarChunk5
        '
        resources.ApplyResources(Me.RadRibbonBarChunk5, "RadRibbonBarChunk5")
        Me.RadRibbonBarChunk5.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup1, Me.RadImageButtonElement1, Me.RadRibbonBarButtonGroup3, Me.RadRibbonBarButtonGroup5, Me.ActionButtonElement4, Me.ActionButtonElement5, Me.ActionButtonElement18, Me.ActionButtonElement19})
        Me.RadRibbonBarChunk5.KeyTip = ""
        Me.RadRibbonBarChunk5.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk5.Text = "Startup List Options"
        Me.RadRibbonBarChunk5.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup1
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup1, "RadRibbonBarButtonGroup1")
        Me.RadRibbonBarButtonGroup1.KeyTip = ""
        Me.RadRibbonBarButtonGroup1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup1.ShowBackColor = True
        Me.RadRibbonBarButtonGroup1.ShowBorder = True
        Me.RadRibbonBarButtonGroup1.Text = "RadRibbonBarButtonGroup1"
        Me.RadRibbonBarButtonGroup1.ToolTipText = Nothing
        '
        'RadImageButtonElement1
        '
        resources.ApplyResources(Me.RadImageButtonElement1, "RadImageButtonElement1")
        Me.RadImageButtonElement1.CanFocus = True
        Me.RadImageButtonElement1.Class = "RibbonBarButtonElement"
        Me.RadImageButtonElement1.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.RadImageButtonElement1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadImageButtonElement1.KeyTip = ""
        Me.RadImageButtonElement1.ShowBorder = True
        Me.RadImageButtonElement1.Text = "RadImageButtonElement1"
        Me.RadImageButtonElement1.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup3
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup3, "RadRibbonBarButtonGroup3")
        Me.RadRibbonBarButtonGroup3.KeyTip = ""
        Me.RadRibbonBarButtonGroup3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup3.ShowBackColor = True
        Me.RadRibbonBarButtonGroup3.ShowBorder = True
        Me.RadRibbonBarButtonGroup3.Text = "RadRibbonBarButtonGroup3"
        Me.RadRibbonBarButtonGroup3.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup5
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup5, "RadRibbonBarButtonGroup5")
        Me.RadRibbonBarButtonGroup5.KeyTip = ""
        Me.RadRibbonBarButtonGroup5.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup5.ShowBackColor = True
        Me.RadRibbonBarButtonGroup5.ShowBorder = True
        Me.RadRibbonBarButtonGroup5.Text = "RadRibbonBarButtonGroup5"
        Me.RadRibbonBarButtonGroup5.ToolTipText = Nothing
        '
        'ActionButtonElement4
        '
        resources.ApplyResources(Me.ActionButtonElement4, "ActionButtonElement4")
        Me.ActionButtonElement4.CanFocus = True
        Me.ActionButtonElement4.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement4.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement4.KeyTip = ""
        Me.ActionButtonElement4.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement4.ShowBorder = True
        Me.ActionButtonElement4.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement4.Text = "Refresh" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "List"
        Me.ActionButtonElement4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement4.ToolTipText = Nothing
        '
        'ActionButtonElement5
        '
        resources.ApplyResources(Me.ActionButtonElement5, "ActionButtonElement5")
        Me.ActionButtonElement5.CanFocus = True
        Me.ActionButtonElement5.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement5.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement5.KeyTip = ""
        Me.ActionButtonElement5.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement5.ShowBorder = True
        Me.ActionButtonElement5.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement5.Text = "Google" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It"
        Me.ActionButtonElement5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement5.ToolTipText = Nothing
        '
        'ActionButtonElement18
        '
        resources.ApplyResources(Me.ActionButtonElement18, "ActionButtonElement18")
        Me.ActionButtonElement18.CanFocus = True
        Me.ActionButtonElement18.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement18.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement18.KeyTip = ""
        Me.ActionButtonElement18.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement18.ShowBorder = True
        Me.ActionButtonElement18.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement18.Text = "Run" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Program"
        Me.ActionButtonElement18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement18.ToolTipText = Nothing
        '
        'ActionButtonElement19
        '
        resources.ApplyResources(Me.ActionButtonElement19, "ActionButtonElement19")
        Me.ActionButtonElement19.CanFocus = True
        Me.ActionButtonElement19.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement19.DisplayStyle = Telerik.WinControls.DisplayStyle.ImageAndText
        Me.ActionButtonElement19.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement19.KeyTip = ""
        Me.ActionButtonElement19.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement19.ShowBorder = True
        Me.ActionButtonElement19.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement19.Text = "Delete" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Item"
        Me.ActionButtonElement19.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement19.ToolTipText = Nothing
        '
        'TabItem2
        '
        resources.ApplyResources(Me.TabItem2, "TabItem2")
        Me.TabItem2.CanFocus = True
        Me.TabItem2.Class = "TabItem"
        Me.TabItem2.ContentPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabItem2.ContentPanel.Location = CType(resources.GetObject("TabItem2.ContentPanel.Location"), System.Drawing.Point)
        Me.TabItem2.ContentPanel.Name = ""
        Me.TabItem2.ContentPanel.TabIndex = CType(resources.GetObject("TabItem2.ContentPanel.TabIndex"), Integer)
        Me.TabItem2.KeyTip = ""
        Me.TabItem2.Text = "Startup Manager"
        Me.TabItem2.ToolTipText = Nothing
        '
        'RadRibbonBarChunk7
        '
        resources.ApplyResources(Me.RadRibbonBarChunk7, "RadRibbonBarChunk7")
        Me.RadRibbonBarChunk7.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ActionButtonElement20, Me.ActionButtonElement21, Me.ActionButtonElement22, Me.ActionButtonElement23})
        Me.RadRibbonBarChunk7.KeyTip = ""
        Me.RadRibbonBarChunk7.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk7.Text = "Scanner Options"
        Me.RadRibbonBarChunk7.ToolTipText = Nothing
        '
        'ActionButtonElement20
        '
        resources.ApplyResources(Me.ActionButtonElement20, "ActionButtonElement20")
        Me.ActionButtonElement20.CanFocus = True
        Me.ActionButtonElement20.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement20.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement20.KeyTip = ""
        Me.ActionButtonElement20.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement20.ShowBorder = True
        Me.ActionButtonElement20.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement20.Text = "Scan" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All"
        Me.ActionButtonElement20.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.ActionButtonElement20.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement20.ToolTipText = Nothing
        '
        'ActionButtonElement21
        '
        resources.ApplyResources(Me.ActionButtonElement21, "ActionButtonElement21")
        Me.ActionButtonElement21.CanFocus = True
        Me.ActionButtonElement21.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement21.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement21.KeyTip = ""
        Me.ActionButtonElement21.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement21.ShowBorder = True
        Me.ActionButtonElement21.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement21.Text = "Scan" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selected"
        Me.ActionButtonElement21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement21.ToolTipText = Nothing
        '
        'ActionButtonElement22
        '
        resources.ApplyResources(Me.ActionButtonElement22, "ActionButtonElement22")
        Me.ActionButtonElement22.CanFocus = True
        Me.ActionButtonElement22.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement22.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement22.KeyTip = ""
        Me.ActionButtonElement22.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement22.ShowBorder = True
        Me.ActionButtonElement22.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement22.Text = "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scanning"
        Me.ActionButtonElement22.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement22.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement22.ToolTipText = Nothing
        '
        'ActionButtonElement23
        '
        resources.ApplyResources(Me.ActionButtonElement23, "ActionButtonElement23")
        Me.ActionButtonElement23.CanFocus = True
        Me.ActionButtonElement23.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement23.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement23.KeyTip = ""
        Me.ActionButtonElement23.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement23.ShowBorder = True
        Me.ActionButtonElement23.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement23.Text = "Skip" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Folder"
        Me.ActionButtonElement23.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement23.ToolTipText = Nothing
        '
        'RadRibbonBarChunk8
        '
        resources.ApplyResources(Me.RadRibbonBarChunk8, "RadRibbonBarChunk8")
        Me.RadRibbonBarChunk8.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ActionButtonElement24, Me.ActionButtonElement25})
        Me.RadRibbonBarChunk8.KeyTip = ""
        Me.RadRibbonBarChunk8.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk8.Text = "Cleaner Options"
        Me.RadRibbonBarChunk8.ToolTipText = Nothing
        '
        'ActionButtonElement24
        '
        resources.ApplyResources(Me.ActionButtonElement24, "ActionButtonElement24")
        Me.ActionButtonElement24.CanFocus = True
        Me.ActionButtonElement24.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement24.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement24.KeyTip = ""
        Me.ActionButtonElement24.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement24.ShowBorder = True
        Me.ActionButtonElement24.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement24.Text = "Clean" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selected"
        Me.ActionButtonElement24.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement24.ToolTipText = Nothing
        '
        'ActionButtonElement25
        '
        resources.ApplyResources(Me.ActionButtonElement25, "ActionButtonElement25")
        Me.ActionButtonElement25.CanFocus = True
        Me.ActionButtonElement25.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement25.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement25.KeyTip = ""
        Me.ActionButtonElement25.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement25.ShowBorder = True
        Me.ActionButtonElement25.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement25.Text = "Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "List"
        Me.ActionButtonElement25.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement25.ToolTipText = Nothing
        '
        'TabItem3
        '
        resources.ApplyResources(Me.TabItem3, "TabItem3")
        Me.TabItem3.CanFocus = True
        Me.TabItem3.Class = "TabItem"
        Me.TabItem3.ContentPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabItem3.ContentPanel.Location = CType(resources.GetObject("TabItem3.ContentPanel.Location"), System.Drawing.Point)
        Me.TabItem3.ContentPanel.Name = ""
        Me.TabItem3.ContentPanel.TabIndex = CType(resources.GetObject("TabItem3.ContentPanel.TabIndex"), Integer)
        Me.TabItem3.KeyTip = ""
        Me.TabItem3.Text = "Junk Finder"
        Me.TabItem3.ToolTipText = Nothing
        '
        'RadRibbonBarChunk6
        '
        resources.ApplyResources(Me.RadRibbonBarChunk6, "RadRibbonBarChunk6")
        Me.RadRibbonBarChunk6.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ActionButtonElement6, Me.ActionButtonElement7, Me.ActionButtonElement8})
        Me.RadRibbonBarChunk6.KeyTip = ""
        Me.RadRibbonBarChunk6.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk6.Text = "Add File/Folder To List"
        Me.RadRibbonBarChunk6.ToolTipText = Nothing
        '
        'ActionButtonElement6
        '
        resources.ApplyResources(Me.ActionButtonElement6, "ActionButtonElement6")
        Me.ActionButtonElement6.CanFocus = True
        Me.ActionButtonElement6.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement6.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement6.KeyTip = ""
        Me.ActionButtonElement6.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement6.ShowBorder = True
        Me.ActionButtonElement6.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement6.Text = "Add" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "File(s)"
        Me.ActionButtonElement6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement6.ToolTipText = Nothing
        '
        'ActionButtonElement7
        '
        resources.ApplyResources(Me.ActionButtonElement7, "ActionButtonElement7")
        Me.ActionButtonElement7.CanFocus = True
        Me.ActionButtonElement7.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement7.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement7.KeyTip = ""
        Me.ActionButtonElement7.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement7.ShowBorder = True
        Me.ActionButtonElement7.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement7.Text = "Add" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Folder"
        Me.ActionButtonElement7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement7.ToolTipText = Nothing
        '
        'ActionButtonElement8
        '
        resources.ApplyResources(Me.ActionButtonElement8, "ActionButtonElement8")
        Me.ActionButtonElement8.CanFocus = True
        Me.ActionButtonElement8.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement8.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement8.KeyTip = ""
        Me.ActionButtonElement8.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement8.ShowBorder = True
        Me.ActionButtonElement8.StringAlignment = System.Drawing.StringAlignment.Center
        Me.ActionButtonElement8.Text = "Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "List"
        Me.ActionButtonElement8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement8.ToolTipText = Nothing
        '
        'RadRibbonBarChunk9
        '
        resources.ApplyResources(Me.RadRibbonBarChunk9, "RadRibbonBarChunk9")
        Me.RadRibbonBarChunk9.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ActionButtonElement27, Me.ActionButtonElement28})
        Me.RadRibbonBarChunk9.KeyTip = ""
        Me.RadRibbonBarChunk9.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarChunk9.StringAlignment = System.Drawing.StringAlignment.Center
        Me.RadRibbonBarChunk9.Text = "File Burner Options"
        Me.RadRibbonBarChunk9.ToolTipText = Nothing
        '
        'ActionButtonElement27
        '
        resources.ApplyResources(Me.ActionButtonElement27, "ActionButtonElement27")
        Me.ActionButtonElement27.CanFocus = True
        Me.ActionButtonElement27.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement27.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement27.KeyTip = ""
        Me.ActionButtonElement27.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement27.ShowBorder = True
        Me.ActionButtonElement27.Text = "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delete"
        Me.ActionButtonElement27.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement27.ToolTipText = Nothing
        '
        'ActionButtonElement28
        '
        resources.ApplyResources(Me.ActionButtonElement28, "ActionButtonElement28")
        Me.ActionButtonElement28.CanFocus = True
        Me.ActionButtonElement28.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButtonElement28.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ActionButtonElement28.KeyTip = ""
        Me.ActionButtonElement28.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.ActionButtonElement28.ShowBorder = True
        Me.ActionButtonElement28.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delete"
        Me.ActionButtonElement28.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActionButtonElement28.ToolTipText = Nothing
        '
        'TabItem4
        '
        resources.ApplyResources(Me.TabItem4, "TabItem4")
        Me.TabItem4.CanFocus = True
        Me.TabItem4.Class = "TabItem"
        Me.TabItem4.ContentPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabItem4.ContentPanel.Location = CType(resources.GetObject("TabItem4.ContentPanel.Location"), System.Drawing.Point)
        Me.TabItem4.ContentPanel.Name = ""
        Me.TabItem4.ContentPanel.TabIndex = CType(resources.GetObject("TabItem4.ContentPanel.TabIndex"), Integer)
        Me.TabItem4.KeyTip = ""
        Me.TabItem4.Text = "File Burner"
        Me.TabItem4.ToolTipText = Nothing
        '
        'RadButtonElement1
        '
        resources.ApplyResources(Me.RadButtonElement1, "RadButtonElement1")
        Me.RadButtonElement1.CanFocus = True
        Me.RadButtonElement1.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.RadButtonElement1.KeyTip = ""
        Me.RadButtonElement1.MaxSize = New System.Drawing.Size(0, 18)
        Me.RadButtonElement1.Padding = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.RadButtonElement1.ShowBorder = True
        Me.RadButtonElement1.Text = "Update"
        Me.RadButtonElement1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadButtonElement1.ZIndex = 3
        '
        'RadButtonElement2
        '
        resources.ApplyResources(Me.RadButtonElement2, "RadButtonElement2")
        Me.RadButtonElement2.CanFocus = True
        Me.RadButtonElement2.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.RadButtonElement2.KeyTip = ""
        Me.RadButtonElement2.MaxSize = New System.Drawing.Size(0, 18)
        Me.RadButtonElement2.Padding = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.RadButtonElement2.ShowBorder = True
        Me.RadButtonElement2.Text = "Preferences"
        Me.RadButtonElement2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadButtonElement2.ZIndex = 2
        '
        'RadButtonElement3
        '
        resources.ApplyResources(Me.RadButtonElement3, "RadButtonElement3")
        Me.RadButtonElement3.CanFocus = True
        Me.RadButtonElement3.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.RadButtonElement3.KeyTip = ""
        Me.RadButtonElement3.MaxSize = New System.Drawing.Size(0, 18)
        Me.RadButtonElement3.Padding = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.RadButtonElement3.ShowBorder = True
        Me.RadButtonElement3.Text = "Help"
        Me.RadButtonElement3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadButtonElement3.ZIndex = 1
        '
        'RadMenuItem15
        '
        resources.ApplyResources(Me.RadMenuItem15, "RadMenuItem15")
        Me.RadMenuItem15.Class = "RadMenuItem"
        Me.RadMenuItem15.HasTwoColumnDropDown = False
        Me.RadMenuItem15.IsMainMenuItem = False
        Me.RadMenuItem15.KeyTip = ""
        Me.RadMenuItem15.Text = "Help File"
        Me.RadMenuItem15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem15.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem15.ToolTipText = Nothing
        '
        'RadMenuItem16
        '
        resources.ApplyResources(Me.RadMenuItem16, "RadMenuItem16")
        Me.RadMenuItem16.Class = "RadMenuItem"
        Me.RadMenuItem16.HasTwoColumnDropDown = False
        Me.RadMenuItem16.IsMainMenuItem = False
        Me.RadMenuItem16.KeyTip = ""
        Me.RadMenuItem16.Text = "About"
        Me.RadMenuItem16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem16.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem16.ToolTipText = Nothing
        '
        'RadMenuItem22
        '
        resources.ApplyResources(Me.RadMenuItem22, "RadMenuItem22")
        Me.RadMenuItem22.Class = "RadMenuItem"
        Me.RadMenuItem22.HasTwoColumnDropDown = False
        Me.RadMenuItem22.IsMainMenuItem = False
        Me.RadMenuItem22.KeyTip = ""
        Me.RadMenuItem22.Text = "Register Cleanse Uninstaller Pro"
        Me.RadMenuItem22.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem22.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem22.ToolTipText = Nothing
        '
        'RadMenuItem24
        '
        resources.ApplyResources(Me.RadMenuItem24, "RadMenuItem24")
        Me.RadMenuItem24.Class = "RadMenuItem"
        Me.RadMenuItem24.HasTwoColumnDropDown = False
        Me.RadMenuItem24.IsMainMenuItem = False
        Me.RadMenuItem24.KeyTip = ""
        Me.RadMenuItem24.Text = "Buy Now"
        Me.RadMenuItem24.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem24.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem24.ToolTipText = Nothing
        '
        'RadMenuItem17
        '
        resources.ApplyResources(Me.RadMenuItem17, "RadMenuItem17")
        Me.RadMenuItem17.Class = "RadMenuItem"
        Me.RadMenuItem17.HasTwoColumnDropDown = False
        Me.RadMenuItem17.IsMainMenuItem = False
        Me.RadMenuItem17.KeyTip = ""
        Me.RadMenuItem17.Text = "Exit"
        Me.RadMenuItem17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem17.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem17.ToolTipText = Nothing
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.Name = "ListBox1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.startList)
        Me.Panel1.Controls.Add(Me.ListBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'startList
        '
        Me.startList.CheckBoxes = True
        Me.startList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29})
        Me.startList.ContextMenuStrip = Me.ContextMenuStrip3
        resources.ApplyResources(Me.startList, "startList")
        Me.startList.FullRowSelect = True
        Me.startList.GridLines = True
        Me.startList.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {CType(resources.GetObject("startList.Groups"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("startList.Groups1"), System.Windows.Forms.ListViewGroup), CType(resources.GetObject("startList.Groups2"), System.Windows.Forms.ListViewGroup)})
        Me.startList.MultiSelect = False
        Me.startList.Name = "startList"
        Me.startList.SmallImageList = Me.ImageList2
        Me.startList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.startList.UseCompatibleStateImageBehavior = False
        Me.startList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader26
        '
        resources.ApplyResources(Me.ColumnHeader26, "ColumnHeader26")
        '
        'ColumnHeader27
        '
        resources.ApplyResources(Me.ColumnHeader27, "ColumnHeader27")
        '
        'ColumnHeader28
        '
        resources.ApplyResources(Me.ColumnHeader28, "ColumnHeader28")
        '
        'ColumnHeader29
        '
        resources.ApplyResources(Me.ColumnHeader29, "ColumnHeader29")
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem3, Me.RunProgramToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        resources.ApplyResources(Me.ContextMenuStrip3, "ContextMenuStrip3")
        '
        'ToolStripMenuItem4
        '
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'ToolStripMenuItem3
        '
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'RunProgramToolStripMenuItem
        '
        resources.ApplyResources(Me.RunProgramToolStripMenuItem, "RunProgramToolStripMenuItem")
        Me.RunProgramToolStripMenuItem.Name = "RunProgramToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.ImageList2, "ImageList2")
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'SearchtxtBox
        '
        resources.ApplyResources(Me.SearchtxtBox, "SearchtxtBox")
        Me.SearchtxtBox.Name = "SearchtxtBox"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'testiml
        '
        Me.testiml.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.testiml, "testiml")
        Me.testiml.TransparentColor = System.Drawing.Color.Transparent
        '
        'test2iml
        '
        Me.test2iml.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.test2iml, "test2iml")
        Me.test2iml.TransparentColor = System.Drawing.Color.Transparent
        '
        'imlLargeListView
        '
        Me.imlLargeListView.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.imlLargeListView, "imlLargeListView")
        Me.imlLargeListView.TransparentColor = System.Drawing.Color.Transparent
        '
        'imlSmallListView
        '
        Me.imlSmallListView.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.imlSmallListView, "imlSmallListView")
        Me.imlSmallListView.TransparentColor = System.Drawing.Color.Transparent
        '
        'RegBakupRestore
        '
        Me.RegBakupRestore.DefaultExt = "reg"
        resources.ApplyResources(Me.RegBakupRestore, "RegBakupRestore")
        '
        'RegBackupSave
        '
        Me.RegBackupSave.DefaultExt = "reg"
        resources.ApplyResources(Me.RegBackupSave, "RegBackupSave")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 250
        Me.ToolTip1.AutoPopDelay = 5500
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 50
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'OpenFile
        '
        Me.OpenFile.AddExtension = False
        resources.ApplyResources(Me.OpenFile, "OpenFile")
        Me.OpenFile.ReadOnlyChecked = True
        '
        'ColumnHeader22
        '
        resources.ApplyResources(Me.ColumnHeader22, "ColumnHeader22")
        '
        'ColumnHeader23
        '
        resources.ApplyResources(Me.ColumnHeader23, "ColumnHeader23")
        '
        'ColumnHeader24
        '
        resources.ApplyResources(Me.ColumnHeader24, "ColumnHeader24")
        '
        'ColumnHeader25
        '
        resources.ApplyResources(Me.ColumnHeader25, "ColumnHeader25")
        '
        'PictureBox5
        '
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'JunkPanel
        '
        Me.JunkPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.JunkPanel.Controls.Add(Me.percentdone)
        Me.JunkPanel.Controls.Add(Me.ProgressBar1)
        Me.JunkPanel.Controls.Add(Me.ToolStripStatusLabel2)
        Me.JunkPanel.Controls.Add(Me.numfiles)
        Me.JunkPanel.Controls.Add(Me.FilesList)
        Me.JunkPanel.Controls.Add(Me.GroupBox5)
        Me.JunkPanel.Controls.Add(Me.GroupBox1)
        Me.JunkPanel.Controls.Add(Me.GroupBox2)
        Me.JunkPanel.Controls.Add(Me.PictureBox11)
        resources.ApplyResources(Me.JunkPanel, "JunkPanel")
        Me.JunkPanel.Name = "JunkPanel"
        '
        'percentdone
        '
        resources.ApplyResources(Me.percentdone, "percentdone")
        Me.percentdone.Name = "percentdone"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel2
        '
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        '
        'numfiles
        '
        resources.ApplyResources(Me.numfiles, "numfiles")
        Me.numfiles.Name = "numfiles"
        '
        'FilesList
        '
        resources.ApplyResources(Me.FilesList, "FilesList")
        Me.FilesList.BackColor = System.Drawing.Color.White
        Me.FilesList.CheckBoxes = True
        Me.FilesList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FL, Me.Size})
        Me.FilesList.MultiSelect = False
        Me.FilesList.Name = "FilesList"
        Me.FilesList.UseCompatibleStateImageBehavior = False
        Me.FilesList.View = System.Windows.Forms.View.Details
        '
        'FL
        '
        resources.ApplyResources(Me.FL, "FL")
        '
        'Size
        '
        resources.ApplyResources(Me.Size, "Size")
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.DirList)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'DirList
        '
        resources.ApplyResources(Me.DirList, "DirList")
        Me.DirList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21})
        Me.DirList.ContextMenuStrip = Me.ContextMenuStrip1Junk
        Me.DirList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.DirList.MultiSelect = False
        Me.DirList.Name = "DirList"
        Me.DirList.UseCompatibleStateImageBehavior = False
        Me.DirList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        resources.ApplyResources(Me.ColumnHeader21, "ColumnHeader21")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox11)
        Me.GroupBox1.Controls.Add(Me.p7)
        Me.GroupBox1.Controls.Add(Me.ChkZero)
        Me.GroupBox1.Controls.Add(Me.p6)
        Me.GroupBox1.Controls.Add(Me.p5)
        Me.GroupBox1.Controls.Add(Me.CPrefetch)
        Me.GroupBox1.Controls.Add(Me.Cbak)
        Me.GroupBox1.Controls.Add(Me.Ctmp)
        Me.GroupBox1.Controls.Add(Me.ApplyBtn)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.p4)
        Me.GroupBox1.Controls.Add(Me.p3)
        Me.GroupBox1.Controls.Add(Me.p2)
        Me.GroupBox1.Controls.Add(Me.p1)
        Me.GroupBox1.Controls.Add(Me.CheckBox5)
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'CheckBox11
        '
        resources.ApplyResources(Me.CheckBox11, "CheckBox11")
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'p7
        '
        resources.ApplyResources(Me.p7, "p7")
        Me.p7.Name = "p7"
        Me.p7.TabStop = False
        '
        'ChkZero
        '
        resources.ApplyResources(Me.ChkZero, "ChkZero")
        Me.ChkZero.Name = "ChkZero"
        Me.ChkZero.UseVisualStyleBackColor = True
        '
        'p6
        '
        resources.ApplyResources(Me.p6, "p6")
        Me.p6.Name = "p6"
        Me.p6.TabStop = False
        '
        'p5
        '
        resources.ApplyResources(Me.p5, "p5")
        Me.p5.Name = "p5"
        Me.p5.TabStop = False
        '
        'CPrefetch
        '
        resources.ApplyResources(Me.CPrefetch, "CPrefetch")
        Me.CPrefetch.Name = "CPrefetch"
        Me.CPrefetch.UseVisualStyleBackColor = True
        '
        'Cbak
        '
        resources.ApplyResources(Me.Cbak, "Cbak")
        Me.Cbak.Name = "Cbak"
        Me.Cbak.UseVisualStyleBackColor = True
        '
        'Ctmp
        '
        resources.ApplyResources(Me.Ctmp, "Ctmp")
        Me.Ctmp.Name = "Ctmp"
        Me.Ctmp.UseVisualStyleBackColor = True
        '
        'ApplyBtn
        '
        Me.ApplyBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.ApplyBtn, "ApplyBtn")
        Me.ApplyBtn.Name = "ApplyBtn"
        Me.ApplyBtn.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PictureBox9)
        Me.GroupBox4.Controls.Add(Me.PictureBox7)
        Me.GroupBox4.Controls.Add(Me.PictureBox6)
        Me.GroupBox4.Controls.Add(Me.PictureBox8)
        Me.GroupBox4.Controls.Add(Me.PictureBox10)
        Me.GroupBox4.Controls.Add(Me.CheckBox10)
        Me.GroupBox4.Controls.Add(Me.CheckBox9)
        Me.GroupBox4.Controls.Add(Me.CheckBox8)
        Me.GroupBox4.Controls.Add(Me.CheckBox7)
        Me.GroupBox4.Controls.Add(Me.CheckBox6)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        '
        'CheckBox10
        '
        resources.ApplyResources(Me.CheckBox10, "CheckBox10")
        Me.CheckBox10.Name = "CheckBox10"
        '
        'CheckBox9
        '
        resources.ApplyResources(Me.CheckBox9, "CheckBox9")
        Me.CheckBox9.Name = "CheckBox9"
        '
        'CheckBox8
        '
        resources.ApplyResources(Me.CheckBox8, "CheckBox8")
        Me.CheckBox8.Name = "CheckBox8"
        '
        'CheckBox7
        '
        resources.ApplyResources(Me.CheckBox7, "CheckBox7")
        Me.CheckBox7.Name = "CheckBox7"
        '
        'CheckBox6
        '
        resources.ApplyResources(Me.CheckBox6, "CheckBox6")
        Me.CheckBox6.Name = "CheckBox6"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.ForeColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Name = "CheckBox3"
        '
        'p4
        '
        resources.ApplyResources(Me.p4, "p4")
        Me.p4.Name = "p4"
        Me.p4.TabStop = False
        '
        'p3
        '
        resources.ApplyResources(Me.p3, "p3")
        Me.p3.Name = "p3"
        Me.p3.TabStop = False
        '
        'p2
        '
        resources.ApplyResources(Me.p2, "p2")
        Me.p2.Name = "p2"
        Me.p2.TabStop = False
        '
        'p1
        '
        resources.ApplyResources(Me.p1, "p1")
        Me.p1.Name = "p1"
        Me.p1.TabStop = False
        '
        'CheckBox5
        '
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Name = "CheckBox5"
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Name = "CheckBox4"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.DriveLst)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DriveLst
        '
        Me.DriveLst.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.DriveLst.BackColor = System.Drawing.Color.White
        Me.DriveLst.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DriveLst.CheckBoxes = True
        Me.DriveLst.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.DriveLst.HideSelection = False
        Me.DriveLst.LargeImageList = Me.ilImages
        resources.ApplyResources(Me.DriveLst, "DriveLst")
        Me.DriveLst.MultiSelect = False
        Me.DriveLst.Name = "DriveLst"
        Me.DriveLst.SmallImageList = Me.ilImages
        Me.DriveLst.UseCompatibleStateImageBehavior = False
        Me.DriveLst.View = System.Windows.Forms.View.List
        '
        'ilImages
        '
        Me.ilImages.ImageStream = CType(resources.GetObject("ilImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ilImages.Images.SetKeyName(0, "notcon.png")
        Me.ilImages.Images.SetKeyName(1, "floppy.png")
        Me.ilImages.Images.SetKeyName(2, "hd.png")
        Me.ilImages.Images.SetKeyName(3, "netcon.png")
        Me.ilImages.Images.SetKeyName(4, "cd.png")
        Me.ilImages.Images.SetKeyName(5, "usb.png")
        '
        'PictureBox11
        '
        resources.ApplyResources(Me.PictureBox11, "PictureBox11")
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.TabStop = False
        '
        'ContextMenuStrip1Junk
        '
        Me.ContextMenuStrip1Junk.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveEntrieToolStripMenuItem})
        Me.ContextMenuStrip1Junk.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1Junk, "ContextMenuStrip1Junk")
        '
        'RemoveEntrieToolStripMenuItem
        '
        resources.ApplyResources(Me.RemoveEntrieToolStripMenuItem, "RemoveEntrieToolStripMenuItem")
        Me.RemoveEntrieToolStripMenuItem.Name = "RemoveEntrieToolStripMenuItem"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectAll, Me.mnuUnselectAll})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'mnuSelectAll
        '
        resources.ApplyResources(Me.mnuSelectAll, "mnuSelectAll")
        Me.mnuSelectAll.Name = "mnuSelectAll"
        '
        'mnuUnselectAll
        '
        resources.ApplyResources(Me.mnuUnselectAll, "mnuUnselectAll")
        Me.mnuUnselectAll.Name = "mnuUnselectAll"
        '
        'DirectorySearcher1
        '
        Me.DirectorySearcher1.ClientTimeout = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerPageTimeLimit = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerTimeLimit = System.TimeSpan.Parse("-00:00:01")
        '
        'BurnerPanel
        '
        Me.BurnerPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BurnerPanel.Controls.Add(Me.GroupBox6)
        Me.BurnerPanel.Controls.Add(Me.GroupBox7)
        Me.BurnerPanel.Controls.Add(Me.GroupBox8)
        resources.ApplyResources(Me.BurnerPanel, "BurnerPanel")
        Me.BurnerPanel.Name = "BurnerPanel"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboBox1)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabStop = False
        '
        'GroupBox7
        '
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Controls.Add(Me.ListBox4)
        Me.GroupBox7.Controls.Add(Me.BurnFiles)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox4, "ListBox4")
        Me.ListBox4.Name = "ListBox4"
        '
        'BurnFiles
        '
        Me.BurnFiles.AllowDrop = True
        resources.ApplyResources(Me.BurnFiles, "BurnFiles")
        Me.BurnFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader30})
        Me.BurnFiles.Name = "BurnFiles"
        Me.BurnFiles.UseCompatibleStateImageBehavior = False
        Me.BurnFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader30
        '
        resources.ApplyResources(Me.ColumnHeader30, "ColumnHeader30")
        '
        'GroupBox8
        '
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.ProgressBar3)
        Me.GroupBox8.Controls.Add(Me.ProgressBar2)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'ProgressBar3
        '
        resources.ApplyResources(Me.ProgressBar3, "ProgressBar3")
        Me.ProgressBar3.Name = "ProgressBar3"
        '
        'ProgressBar2
        '
        resources.ApplyResources(Me.ProgressBar2, "ProgressBar2")
        Me.ProgressBar2.Name = "ProgressBar2"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'RadRepeatButtonElement1
        '
        resources.ApplyResources(Me.RadRepeatButtonElement1, "RadRepeatButtonElement1")
        Me.RadRepeatButtonElement1.CanFocus = True
        Me.RadRepeatButtonElement1.Class = "RibbonBarButtonElement"
        Me.RadRepeatButtonElement1.KeyTip = ""
        Me.RadRepeatButtonElement1.ShowBorder = True
        Me.RadRepeatButtonElement1.Text = "RadRepeatButtonElement1"
        Me.RadRepeatButtonElement1.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup2
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup2, "RadRibbonBarButtonGroup2")
        Me.RadRibbonBarButtonGroup2.KeyTip = ""
        Me.RadRibbonBarButtonGroup2.MinSize = New System.Drawing.Size(22, 22)
        Me.RadRibbonBarButtonGroup2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup2.Padding = New System.Windows.Forms.Padding(1)
        Me.RadRibbonBarButtonGroup2.ShowBackColor = False
        Me.RadRibbonBarButtonGroup2.ShowBorder = False
        Me.RadRibbonBarButtonGroup2.Text = "RadRibbonBarButtonGroup2"
        Me.RadRibbonBarButtonGroup2.ToolTipText = Nothing
        '
        'ActionButtonElement15
        '
        resources.ApplyResources(Me.ActionButtonElement15, "ActionButtonElement15")
        Me.ActionButtonElement15.CanFocus = True
        Me.ActionButtonElement15.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement15.KeyTip = ""
        Me.ActionButtonElement15.ShowBorder = True
        Me.ActionButtonElement15.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ActionButtonElement15.ToolTipText = Nothing
        '
        'ActionButtonElement16
        '
        resources.ApplyResources(Me.ActionButtonElement16, "ActionButtonElement16")
        Me.ActionButtonElement16.CanFocus = True
        Me.ActionButtonElement16.Class = "RibbonBarButtonElement"
        Me.ActionButtonElement16.KeyTip = ""
        Me.ActionButtonElement16.ShowBorder = True
        Me.ActionButtonElement16.ToolTipText = Nothing
        '
        'ActionButtonElement17
        '
        resources.ApplyResources(Me.ActionButtonElement17, "ActionButtonElement17")
        Me.ActionButtonElement17.CanFocus = True
        Me.ActionButtonElement17.KeyTip = ""
        Me.ActionButtonElement17.ShowBorder = True
        Me.ActionButtonElement17.Text = "ActionButtonElement17"
        Me.ActionButtonElement17.ToolTipText = Nothing
        '
        'RadMenuItem1
        '
        resources.ApplyResources(Me.RadMenuItem1, "RadMenuItem1")
        Me.RadMenuItem1.Class = "RadMenuItem"
        Me.RadMenuItem1.HasTwoColumnDropDown = False
        Me.RadMenuItem1.IsMainMenuItem = False
        Me.RadMenuItem1.KeyTip = ""
        Me.RadMenuItem1.Text = "RadMenuItem1"
        Me.RadMenuItem1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem1.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem1.ToolTipText = Nothing
        '
        'RadMenuItem2
        '
        resources.ApplyResources(Me.RadMenuItem2, "RadMenuItem2")
        Me.RadMenuItem2.Class = "RadMenuItem"
        Me.RadMenuItem2.HasTwoColumnDropDown = False
        Me.RadMenuItem2.IsMainMenuItem = False
        Me.RadMenuItem2.KeyTip = ""
        Me.RadMenuItem2.Text = "RadMenuItem2"
        Me.RadMenuItem2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem2.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem2.ToolTipText = Nothing
        '
        'RadMenuItem3
        '
        resources.ApplyResources(Me.RadMenuItem3, "RadMenuItem3")
        Me.RadMenuItem3.Class = "RadMenuItem"
        Me.RadMenuItem3.HasTwoColumnDropDown = False
        Me.RadMenuItem3.IsMainMenuItem = False
        Me.RadMenuItem3.KeyTip = ""
        Me.RadMenuItem3.Text = "RadMenuItem3"
        Me.RadMenuItem3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem3.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem3.ToolTipText = Nothing
        '
        'RadMenuItem4
        '
        resources.ApplyResources(Me.RadMenuItem4, "RadMenuItem4")
        Me.RadMenuItem4.Class = "RadMenuItem"
        Me.RadMenuItem4.HasTwoColumnDropDown = False
        Me.RadMenuItem4.IsMainMenuItem = False
        Me.RadMenuItem4.KeyTip = ""
        Me.RadMenuItem4.Text = "RadMenuItem4"
        Me.RadMenuItem4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem4.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem4.ToolTipText = Nothing
        '
        'RadMenuComboItem1
        '
        resources.ApplyResources(Me.RadMenuComboItem1, "RadMenuComboItem1")
        Me.RadMenuComboItem1.Class = "RadMenuItem"
        Me.RadMenuComboItem1.ComboBoxElement.AccessibleDescription = resources.GetString("RadMenuComboItem1.ComboBoxElement.AccessibleDescription")
        Me.RadMenuComboItem1.ComboBoxElement.ArrowButtonMinWidth = 16
        Me.RadMenuComboItem1.ComboBoxElement.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.RadMenuComboItem1.ComboBoxElement.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadMenuComboItem1.ComboBoxElement.FormatString = Nothing
        Me.RadMenuComboItem1.ComboBoxElement.KeyTip = ""
        Me.RadMenuComboItem1.ComboBoxElement.MaxLength = 32767
        Me.RadMenuComboItem1.ComboBoxElement.MaxSize = New System.Drawing.Size(150, 0)
        Me.RadMenuComboItem1.ComboBoxElement.MinSize = New System.Drawing.Size(150, WM_QUERYENDSESSION)
        Me.RadMenuComboItem1.ComboBoxElement.ToolTipText = Nothing
        Me.RadMenuComboItem1.HasTwoColumnDropDown = False
        Me.RadMenuComboItem1.IsMainMenuItem = False
        Me.RadMenuComboItem1.KeyTip = ""
        Me.RadMenuComboItem1.Text = "RadMenuComboItem1"
        Me.RadMenuComboItem1.ToolTipText = Nothing
        CType(Me.RadMenuComboItem1.GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.RadComboBoxElement).MinSize = New System.Drawing.Size(150, WM_QUERYENDSESSION)
        CType(Me.RadMenuComboItem1.GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.RadComboBoxElement).MaxSize = New System.Drawing.Size(150, 0)
        '
        'RadMenuComboItem2
        '
        resources.ApplyResources(Me.RadMenuComboItem2, "RadMenuComboItem2")
        Me.RadMenuComboItem2.Class = "RadMenuItem"
        Me.RadMenuComboItem2.ComboBoxElement.AccessibleDescription = resources.GetString("RadMenuComboItem2.ComboBoxElement.AccessibleDescription")
        Me.RadMenuComboItem2.ComboBoxElement.ArrowButtonMinWidth = 16
        Me.RadMenuComboItem2.ComboBoxElement.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.RadMenuComboItem2.ComboBoxElement.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadMenuComboItem2.ComboBoxElement.FormatString = Nothing
        Me.RadMenuComboItem2.ComboBoxElement.KeyTip = ""
        Me.RadMenuComboItem2.ComboBoxElement.MaxLength = 32767
        Me.RadMenuComboItem2.ComboBoxElement.MaxSize = New System.Drawing.Size(150, 0)
        Me.RadMenuComboItem2.ComboBoxElement.MinSize = New System.Drawing.Size(150, WM_QUERYENDSESSION)
        Me.RadMenuComboItem2.ComboBoxElement.ToolTipText = Nothing
        Me.RadMenuComboItem2.HasTwoColumnDropDown = False
        Me.RadMenuComboItem2.IsMainMenuItem = False
        Me.RadMenuComboItem2.KeyTip = ""
        Me.RadMenuComboItem2.Text = "RadMenuComboItem2"
        Me.RadMenuComboItem2.ToolTipText = Nothing
        CType(Me.RadMenuComboItem2.GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.RadComboBoxElement).MinSize = New System.Drawing.Size(150, WM_QUERYENDSESSION)
        CType(Me.RadMenuComboItem2.GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.RadComboBoxElement).MaxSize = New System.Drawing.Size(150, 0)
        '
        'RadMenuComboItem3
        '
        resources.ApplyResources(Me.RadMenuComboItem3, "RadMenuComboItem3")
        Me.RadMenuComboItem3.Class = "RadMenuItem"
        Me.RadMenuComboItem3.ComboBoxElement.AccessibleDescription = resources.GetString("RadMenuComboItem3.ComboBoxElement.AccessibleDescription")
        Me.RadMenuComboItem3.ComboBoxElement.ArrowButtonMinWidth = 16
        Me.RadMenuComboItem3.ComboBoxElement.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.RadMenuComboItem3.ComboBoxElement.DropDownSizingMode = Telerik.WinControls.UI.SizingMode.UpDownAndRightBottom
        Me.RadMenuComboItem3.ComboBoxElement.FormatString = Nothing
        Me.RadMenuComboItem3.ComboBoxElement.KeyTip = ""
        Me.RadMenuComboItem3.ComboBoxElement.MaxLength = 32767
        Me.RadMenuComboItem3.ComboBoxElement.MaxSize = New System.Drawing.Size(150, 0)
        Me.RadMenuComboItem3.ComboBoxElement.MinSize = New System.Drawing.Size(150, WM_QUERYENDSESSION)
        Me.RadMenuComboItem3.ComboBoxElement.ToolTipText = Nothing
        Me.RadMenuComboItem3.HasTwoColumnDropDown = False
        Me.RadMenuComboItem3.IsMainMenuItem = False
        Me.RadMenuComboItem3.KeyTip = ""
        Me.RadMenuComboItem3.Text = "RadMenuComboItem3"
        Me.RadMenuComboItem3.ToolTipText = Nothing
        CType(Me.RadMenuComboItem3.GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.RadComboBoxElement).MinSize = New System.Drawing.Size(150, WM_QUERYENDSESSION)
        CType(Me.RadMenuComboItem3.GetChildAt(1).GetChildAt(1), Telerik.WinControls.UI.RadComboBoxElement).MaxSize = New System.Drawing.Size(150, 0)
        '
        'RadDropDownButtonElement3
        '
        resources.ApplyResources(Me.RadDropDownButtonElement3, "RadDropDownButtonElement3")
        Me.RadDropDownButtonElement3.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadDropDownButtonElement3.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadDropDownButtonElement3.ExpandArrowButton = False
        Me.RadDropDownButtonElement3.HasTwoColumnDropDown = False
        Me.RadDropDownButtonElement3.KeyTip = ""
        Me.RadDropDownButtonElement3.Text = "RadDropDownButtonElement3"
        Me.RadDropDownButtonElement3.ToolTipText = Nothing
        '
        'RadDropDownButtonElement5
        '
        resources.ApplyResources(Me.RadDropDownButtonElement5, "RadDropDownButtonElement5")
        Me.RadDropDownButtonElement5.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadDropDownButtonElement5.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadDropDownButtonElement5.ExpandArrowButton = False
        Me.RadDropDownButtonElement5.HasTwoColumnDropDown = False
        Me.RadDropDownButtonElement5.KeyTip = ""
        Me.RadDropDownButtonElement5.Text = "RadDropDownButtonElement5"
        Me.RadDropDownButtonElement5.ToolTipText = Nothing
        '
        'RadMenuItem18
        '
        resources.ApplyResources(Me.RadMenuItem18, "RadMenuItem18")
        Me.RadMenuItem18.Class = "RadMenuItem"
        Me.RadMenuItem18.HasTwoColumnDropDown = False
        Me.RadMenuItem18.IsMainMenuItem = False
        Me.RadMenuItem18.KeyTip = ""
        Me.RadMenuItem18.Text = "Force Remove Yahoo Tool Bar"
        Me.RadMenuItem18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem18.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem18.ToolTipText = Nothing
        '
        'RadMenuItem19
        '
        resources.ApplyResources(Me.RadMenuItem19, "RadMenuItem19")
        Me.RadMenuItem19.Class = "RadMenuItem"
        Me.RadMenuItem19.HasTwoColumnDropDown = False
        Me.RadMenuItem19.IsMainMenuItem = False
        Me.RadMenuItem19.KeyTip = ""
        Me.RadMenuItem19.Text = "Force Remove Google Tool Bar"
        Me.RadMenuItem19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadMenuItem19.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.RadMenuItem19.ToolTipText = Nothing
        '
        'RadRibbonBarButtonGroup8
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup8, "RadRibbonBarButtonGroup8")
        Me.RadRibbonBarButtonGroup8.KeyTip = ""
        Me.RadRibbonBarButtonGroup8.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup8.ShowBackColor = True
        Me.RadRibbonBarButtonGroup8.ShowBorder = True
        Me.RadRibbonBarButtonGroup8.ToolTipText = Nothing
        '
        'RadSplitButtonElement1
        '
        resources.ApplyResources(Me.RadSplitButtonElement1, "RadSplitButtonElement1")
        Me.RadSplitButtonElement1.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadSplitButtonElement1.DefaultItem = Nothing
        Me.RadSplitButtonElement1.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadSplitButtonElement1.ExpandArrowButton = False
        Me.RadSplitButtonElement1.HasTwoColumnDropDown = False
        Me.RadSplitButtonElement1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadSplitButtonElement1.KeyTip = ""
        Me.RadSplitButtonElement1.Text = "RadSplitBu"
        Me.RadSplitButtonElement1.TextAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.RadSplitButtonElement1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RadSplitButtonElement1.ToolTipText = Nothing
        '
        'HistoryPanel
        '
        Me.HistoryPanel.Controls.Add(Me.lvClean)
        resources.ApplyResources(Me.HistoryPanel, "HistoryPanel")
        Me.HistoryPanel.Name = "HistoryPanel"
        '
        'lvClean
        '
        Me.lvClean.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lvClean, "lvClean")
        Me.lvClean.Name = "lvClean"
        '
        'CustomShape1
        '
        Me.CustomShape1.Dimension = New System.Drawing.Rectangle(20, 20, 200, 100)
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.HistoryPanel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.SearchtxtBox)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.RadRibbonBar1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.JunkPanel)
        Me.Controls.Add(Me.BurnerPanel)
        Me.DoubleBuffered = True
        Me.Name = "frmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UninstallIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JunkPanel.ResumeLayout(False)
        Me.JunkPanel.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1Junk.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.BurnerPanel.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.HistoryPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
