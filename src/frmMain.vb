' Declares the state and control references of the main window, a Windows Forms form that mixes
' Telerik ribbon, menu and button elements with standard WinForms controls. Class-level Dim fields
' are private working values, while Public fields expose state to other types, including the
' registry location, scan options, removal counters and the details of the selected entry. Control
' fields are declared WithEvents so that Handles clauses can attach handlers to them. Two Thread
' fields hold background work, and a Windows Forms Timer raises its events on the UI thread.
Imports Microsoft.Win32
Imports System.Threading
Imports System.Text
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Principal
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.AccessControl
Imports CleanseSetup.ApplicationManager
Imports System.DirectoryServices
Imports CleanseCore
Imports Telerik.WinControls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' Public and typed String, so any type holding a reference to this form can read or replace
    ''' the value directly; until it is assigned it is Nothing.
    ''' </summary>
    Public Lang As String
    ''' <summary>
    ''' Dim at class level makes a field Private, so this field and the other Dim fields below are
    ''' reachable only from code inside frmMain.
    ''' </summary>
    Dim PubTemp As String
    Dim UpTemp As String
    Dim HelpTemp As String
    Dim DateTemp As String
    Dim SizeTemp As String
    Public SearchRow As Integer
    Public SearchStartRow As Integer
    Public IconFile As String
    Private imageList5 As ImageList
    Public CurrentUser As Boolean
    Public RegLoc As String
    Public StopSearch As Boolean
    ''' <summary>
    ''' With no As clause the field is typed Object, so member access on it is late bound and
    ''' resolved only at run time.
    ''' </summary>
    Public objType
    Public ScanTmp As Boolean
    Public ScanBak As Boolean
    Public ScanZero As Boolean
    ''' <summary>
    ''' Long is a 64-bit integer, so a running total past Integer.MaxValue (2,147,483,647) still
    ''' fits; TotalToRemove and Removed use the same type for the same reason.
    ''' </summary>
    Public SizeCount As Long
    Public SysDrive As String
    Public TotalToRemove As Long
    Public Removed As Long
    Dim SelectedEntry As Integer
    ''' <summary>
    ''' Double keeps fractional values, so a size divided down to larger units, for example 1536
    ''' bytes becoming 1.5 KB, is not truncated.
    ''' </summary>
    Public drivesize As Double
    Dim SelIndexJunk As Integer
    Public ShredDoneMessage As String
    Public ShredErrorMessage As String
    Public ShredStoppedMessage As String
    ''' <summary>
    ''' These values match the Windows SYSTEM_INFO processor architecture codes: 0 for x86, 6 for
    ''' Itanium and 9 for x64.
    ''' </summary>
    Private Const PROCESSOR_ARCHITECTURE_INTEL As Integer = 0
    Private Const PROCESSOR_ARCHITECTURE_IA64 As Integer = 6
    Private Const PROCESSOR_ARCHITECTURE_AMD64 As Integer = 9
    ''' <summary>
    ''' The hex literal is an Integer, so &amp;HFFFF equals 65535 rather than -1; a comparison
    ''' against -1 would not match it.
    ''' </summary>
    Private Const PROCESSOR_ARCHITECTURE_UNKNOWN As Integer = &HFFFF
    Public Metodos As Method
    Private Metodo As Method
    Dim Borrar As FreeDelete
    Dim BurnFileCount As Integer
    Private StopDelete As Boolean

    ''' <summary>
    ''' A RegistryKey wraps an open registry handle, so whichever code assigns this field also owns
    ''' closing that key.
    ''' </summary>
    Dim RootKey2 As RegistryKey
    Dim strPath2 As String
    Public SelIndex2 As Integer
    Public LanLoaded As Boolean
    Public regback As String
    ''' <summary>
    ''' In VB.NET the trailing As Boolean applies to every name in the list, so Loading,
    ''' ShowHotUpdate and ShowSysHid are all Boolean and start as False.
    ''' </summary>
    Public Loading, ShowHotUpdate, ShowSysHid As Boolean
    Public MouseClicked As Boolean
    Public ImageCount As Integer
    Public Searching As Boolean
    Public NewEntryCount As Integer
    Public NewC As String
    Public DisplayNameTmp As String
    Public temp As String
    Public ForceUninstall As Boolean
    Public DisPlayName As String
    Public DisplayIcon As String
    Public UninstallString As String
    Public URLUpdateInfo As String
    Public PublisherInfo As String
    Public HelpLink As String
    Public InstallLocation As String
    Public InstalledDate As String
    Public AppPath As String
    Public RefreshListing As Integer
    Public mySearchText As String
    Public FilterHotFix As Integer
    Public DirectorySize As String
    Public FolderLocation As String
    Public LMorCU As String
    Public EditInfo As Boolean
    Public ListPos As Integer
    Public DisplayVersion As String
    Public HideUpdate As Boolean
    Public ManualCheck As Boolean
    Public numberofentries As Integer
    Public ShowBrokenEntriesOn As String
    ''' <summary>
    ''' This is the Win32 window message that tells a window to cancel modes such as mouse capture.
    ''' Because the constant has no As clause, its type is taken from the literal, which makes it
    ''' Integer.
    ''' </summary>
    Private Const WM_CANCELMODE = &H1F
    Public NeedRestart As Integer

#End Region

#Region "Initialisation"
    ''' <summary>
    ''' Each name takes the type written after it: RootKey is a RegistryKey, strPath and ViewType
    ''' are Strings, SelIndex is an Integer and Registered is a Boolean.
    ''' </summary>
    Public RootKey As RegistryKey, strPath As String, ViewType As String, SelIndex As Integer, Registered As Boolean
    Public BrokenEntries As Integer
    ''' <summary>
    ''' Code that runs on these threads must not touch WinForms controls directly, because controls
    ''' may only be used from the thread that created them. Updates from these threads have to be
    ''' marshalled back to the UI thread, for example through Invoke.
    ''' </summary>
    Dim Thread As Thread
    Dim LoadList As Thread
    Public SystemComponent As Integer
    Public FilterSysCom As Integer
    Public Windows64 As Boolean
    ''' <summary>
    ''' WithEvents allows methods with Handles clauses to bind to these elements. Assigning a new
    ''' object to one of these fields moves those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents TabItem2 As Telerik.WinControls.UI.TabItem
    Friend WithEvents TabItem3 As Telerik.WinControls.UI.TabItem
    Friend WithEvents TabItem4 As Telerik.WinControls.UI.TabItem
    Friend WithEvents ActionButtonElement3 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents RadRibbonBarChunk6 As Telerik.WinControls.UI.RadRibbonBarChunk
    Friend WithEvents ActionButtonElement6 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement7 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement8 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement9 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement10 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents RadButtonElement1 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk5 As Telerik.WinControls.UI.RadRibbonBarChunk
    Friend WithEvents RadRibbonBarButtonGroup1 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadRepeatButtonElement1 As Telerik.WinControls.UI.RadRepeatButtonElement
    Friend WithEvents RadRibbonBarButtonGroup2 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents ActionButtonElement15 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement16 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement17 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents RadImageButtonElement1 As Telerik.WinControls.UI.RadImageButtonElement
    Friend WithEvents RadRibbonBarButtonGroup3 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadMenuItem1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem2 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem3 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem4 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuComboItem1 As Telerik.WinControls.UI.RadMenuComboItem
    Friend WithEvents RadMenuComboItem2 As Telerik.WinControls.UI.RadMenuComboItem
    Friend WithEvents RadMenuComboItem3 As Telerik.WinControls.UI.RadMenuComboItem
    Friend WithEvents RadRibbonBarButtonGroup6 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadDropDownButtonElement2 As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadMenuItem5 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem6 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem7 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarButtonGroup5 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadImageButtonElement3 As Telerik.WinControls.UI.RadImageButtonElement
    Friend WithEvents RadDropDownButtonElement5 As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadImageButtonElement2 As Telerik.WinControls.UI.RadImageButtonElement
    Friend WithEvents RadDropDownButtonElement3 As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadRibbonBarButtonGroup7 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadDropDownButtonElement4 As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadMenuItem8 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem9 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem10 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem11 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem12 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem13 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem14 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents ActionButtonElement4 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement5 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement18 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents ActionButtonElement19 As Telerik.WinControls.UI.ActionButtonElement
    Friend WithEvents RadRibbonBarChunk7 As Telerik.WinControls.UI.RadRibbonBarChunk


    ''' <summary>
    ''' These are standard System.Windows.Forms controls, unlike the Telerik elements above. Their
    ''' events and properties follow the ordinary WinForms model rather than the Telerik element
    ''' model.
    ''' </summary>
    Friend WithEvents HistoryPanel As System.Windows.Forms.Panel
    Friend WithEvents lvClean As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents RoundRectShape1 As Telerik.WinControls.RoundRectShape
    Friend WithEvents TabIEShape1 As Telerik.WinControls.UI.TabIEShape
    Friend WithEvents QaShape1 As Telerik.WinControls.Tests.QAShape
    Friend WithEvents MediaShape1 As Telerik.WinControls.Tests.MediaShape
    Friend WithEvents TabOffice12Shape1 As Telerik.WinControls.UI.TabOffice12Shape
    Friend WithEvents TabVsShape1 As Telerik.WinControls.UI.TabVsShape
    Friend WithEvents TrackBarDThumbShape1 As Telerik.WinControls.UI.TrackBarDThumbShape
    Friend WithEvents CustomShape1 As Telerik.WinControls.CustomShape
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents RadMenuItem24 As Telerik.WinControls.UI.RadMenuItem
    ''' <summary>
    ''' In the designer pattern this container tracks non-visual components such as the timer,
    ''' tooltip and image lists, so they can be disposed along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An ImageList keeps its images at one fixed size and colour depth, which is why the large and
    ''' small list views each have their own list.
    ''' </summary>
    Friend WithEvents testiml As System.Windows.Forms.ImageList
    Friend WithEvents test2iml As System.Windows.Forms.ImageList
    Friend WithEvents imlLargeListView As System.Windows.Forms.ImageList
    Friend WithEvents imlSmallListView As System.Windows.Forms.ImageList
    ''' <summary>
    ''' RegBakupRestore picks an existing file to read, while RegBackupSave picks a target path and
    ''' can prompt before an existing file is overwritten.
    ''' </summary>
    Friend WithEvents RegBakupRestore As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RegBackupSave As System.Windows.Forms.SaveFileDialog

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip


    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread through the message loop. Its
    ''' handler can therefore update controls directly, but it will not fire while that thread is
    ''' blocked.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' OpenFile is a separate OpenFileDialog from RegBakupRestore, so its filter, title and last
    ''' chosen path are kept apart from the registry backup dialog's settings.
    ''' </summary>
    Friend WithEvents OpenFile As OpenFileDialog
#End Region

End Class
