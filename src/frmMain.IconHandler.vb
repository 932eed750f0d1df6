' Gives frmMain an icon cache that loads Windows shell icons into ImageLists, a tab handler that
' refills the uninstall list, and a menu handler that deletes one uninstall entry from the
' registry. IconHandler keeps its ExtArray in the same order as the images it appends, so the
' index it returns is the image index, provided nothing else adds images to the small list. The
' tab handler either sets filter flags and calls ReloadList, or clears the list and scans each
' Uninstall key itself, then calls GetMyIcons(1). Every tab case ends by showing the row count in
' Label6.
Imports System.IO
Imports System.Data
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits Form

#Region " Windows API functions "
    ''' <summary>
    ''' Sequential layout keeps the fields in the order of the Win32 SYSTEM_INFO structure, so the
    ''' field order and types must not change.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure SYSTEM_INFO
        Public wProcessorArchitecture As Short
        Public wReserved As Short
        Public dwPageSize As Integer
        Public lpMinimumApplicationAddress As IntPtr
        Public lpMaximumApplicationAddress As IntPtr
        Public dwActiveProcessorMask As IntPtr
        Public dwNumberOfProcessors As Integer
        Public dwProcessorType As Integer
        Public dwAllocationGranularity As Integer
        Public wProcessorLevel As Short
        Public wProcessorRevision As Short
    End Structure

#End Region
#Region " Other enums "

    Public Enum Method
        Sencillo = 0
        British_HMG_IS5_Base_Line = 1
        Russian_GOST = 2
        US_Air_Force = 3
        British_HMG_IS5_Enhanced = 4
        US_DOD = 5
        US_Army = 6
        German_VSITR = 7
        Canadian_RCMP_TSSIT_OPS_II = 8
        USDOD = 9
        Bruce_Schneier = 10
        Peter_Gutmann_Lite = 11
        Peter_Gutmann = 12
        Personalizado = 13
    End Enum
#End Region
#Region " Files and Directories "

    Public Enum DirectoryPathLength
        WindowsXP = 256
    End Enum

#End Region
#Region " Icon Handler "
    Public Class IconHandler
        ''' <summary>
        ''' Holds file names, extensions or "folder", in the order their icons were added. Position
        ''' i is meant to match image i in the small list.
        ''' </summary>
        Public ExtArray As ArrayList
        <DllImport("shell32.dll", EntryPoint:="ExtractIcon", CallingConvention:=CallingConvention.StdCall)> _
        Private Shared Function ExtractIcon(ByVal hIcon As IntPtr, ByVal lpszExeFileName As String, _
                                           ByVal nIconIndex As Integer) As IntPtr
        End Function

        <DllImport("user32", EntryPoint:="DestroyIcon", CallingConvention:=CallingConvention.StdCall)> _
        Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
        End Function

        Public Sub New()
            Me.ExtArray = New ArrayList()
        End Sub

        ''' <summary>
        ''' Returns the small-list image index for the icon at IconIndex inside Filename. A cached
        ''' name returns its stored position without extracting again.
        ''' </summary>
        Public Function AddIconByFile(ByVal Filename As String, ByVal IconIndex As Integer, _
                        ByRef SmallImageList As ImageList, Optional ByVal LargeImageList As ImageList = Nothing, _
                        Optional ByVal Generic As Boolean = False) As Integer
            ' Generic = True skips the cache, so a new image is always appended. The duplicate
            ' name added to ExtArray is harmless, because IndexOf still finds the first one.
            If Generic = False And Me.ExtArray.IndexOf(Filename) >= 0 Then
                'si ya existe el icono solo retornamos el indice del arraylist
                Return Me.ExtArray.IndexOf(Filename)
            End If
            Dim hIcon As IntPtr
            hIcon = ExtractIcon(IntPtr.Zero, Filename, IconIndex)
            ' ExtractIcon returns 0 when the file has no icon at that index and 1 when the file is
            ' not an executable, DLL or icon file. Both cases fall back to Shell32's icon 0.
            If hIcon.ToInt32 <= 1 Then
                hIcon = ExtractIcon(IntPtr.Zero, "Shell32.dll", frmMain.IconIndex.UnKnown)
            End If
            Dim Ico As Icon
            Ico = Icon.FromHandle(hIcon)
            SmallImageList.Images.Add(Ico)
            If Not LargeImageList Is Nothing Then LargeImageList.Images.Add(Ico)
            ' The native handle is released once the lists have been given the icon.
            DestroyIcon(hIcon)
            Me.ExtArray.Add(Filename)
            Return SmallImageList.Images.Count - 1
        End Function

        ''' <summary>
        ''' Finds the icon through two registry hops in HKEY_CLASSES_ROOT: the extension's default
        ''' value names the file type, and that type's DefaultIcon default value holds "path,index".
        ''' </summary>
        Public Function AddIconByExt(ByVal Ext As String, ByRef SmallImageList As ImageList, Optional ByVal LargeImageList As ImageList = Nothing) As Integer
            If Me.ExtArray.IndexOf(Ext) >= 0 Then
                Return Me.ExtArray.IndexOf(Ext)
            End If
            Dim Filename, ValueName As String
            Dim iNum As Integer
            Dim hIcon As IntPtr
            'Ok now the magick begins to work
            Try
                'First we get the id for the extension
                '.ext - > Windows Media Audio File
                ValueName = Registry.ClassesRoot.OpenSubKey(Ext).GetValue("")
                'Now we get the string to the icon
                'word -> C:\Archivos de programa\archivos comunes\microsoft shared\web folders\10\msowc.dll,1
                ValueName = Registry.ClassesRoot.OpenSubKey(ValueName).OpenSubKey("DefaultIcon").GetValue("")
                'Now we get first the index of the icon
                iNum = CInt(ValueName.Split(",")(1))
                'Now we get the filename
                Filename = ValueName.Split(",")(0)
                ' For "...\msowc.dll,1", Filename is "...\msowc.dll" and iNum is 1. A value with
                ' no comma throws at Split(",")(1) and is handled by the Catch.
                hIcon = ExtractIcon(IntPtr.Zero, Filename, iNum)
                'Now create a icon object from the handle
                SmallImageList.Images.Add(Icon.FromHandle(hIcon))
                If Not LargeImageList Is Nothing Then LargeImageList.Images.Add(Icon.FromHandle(hIcon))
            Catch
                'in case of any failure return the generic icon
                Filename = "Shell32.dll"
                ' A missing key or value (a Nothing reference), a missing comma or a non-numeric
                ' index all end here and get Shell32's icon 0.
                iNum = IconIndex.UnKnown
                hIcon = ExtractIcon(IntPtr.Zero, Filename, iNum)
                SmallImageList.Images.Add(Icon.FromHandle(hIcon))
                If Not LargeImageList Is Nothing Then LargeImageList.Images.Add(Icon.FromHandle(hIcon))
            End Try
            DestroyIcon(hIcon)
            ' The extension is cached even when the generic icon was used, so later calls return
            ' that index and do not retry the registry.
            Me.ExtArray.Add(Ext)
            Return SmallImageList.Images.Count - 1
        End Function

        ''' <summary>
        ''' Appends Shell32's icon at index 3 and records "folder". There is no cache check, so
        ''' every call adds another image and another key.
        ''' </summary>
        Public Sub AddFolder(ByRef SmallImageList As ImageList, Optional ByVal LargeImageList As ImageList = Nothing)
            Dim hIcon As IntPtr
            'Now we access to the icon
            hIcon = ExtractIcon(IntPtr.Zero, "Shell32.dll", IconIndex.Remote)
            SmallImageList.Images.Add(Icon.FromHandle(hIcon))
            If Not LargeImageList Is Nothing Then LargeImageList.Images.Add(Icon.FromHandle(hIcon))
            DestroyIcon(hIcon)
            Me.ExtArray.Add("folder")
        End Sub

    End Class

    ''' <summary>
    ''' Icon positions inside Shell32.dll passed to ExtractIcon. This code uses only UnKnown and
    ''' Remote.
    ''' </summary>
    Private Enum IconIndex
        UnKnown = 0
        Removable = 1
        FixedDrive = 2
        Remote = 3
        CDRom = 4
        RamDisk = 5
    End Enum

#End Region


    'Filtro updates / hotfixes
    'Broken entries

    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                ' FilterHotFix and FilterSysCom are set to 1 only while ReloadList runs and are
                ' reset right after, so they act as one-shot arguments for that call.
                FilterHotFix = 1
                FilterSysCom = 1
                ShowBrokenEntriesOn = 0
                ReloadList()
                Label6.Text = lvwPathFiles.Items.Count
                FilterHotFix = 0
                FilterSysCom = 0
            Case 1
                ShowBrokenEntriesOn = 0
                ' Both display flags are turned off before reloading, so this tab lists entries
                ' without hotfixes or hidden system components.
                ShowHotUpdate = False
                ShowSysHid = False
                ReloadList()
                Label6.Text = lvwPathFiles.Items.Count
            Case 2
                lvwPathFiles.Items.Clear()

                ' On 64-bit Windows the Wow6432Node Uninstall keys are scanned first, then the
                ' native keys. All four results accumulate in the cleared list.
                If IsPlatformX64() = True Then
                    ShowHotfixUpdates("My Computer\HKEY_CURRENT_USER\Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\")
                    ShowHotfixUpdates("My Computer\HKEY_LOCAL_MACHINE\Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\")
                End If
                ShowHotfixUpdates("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Uninstall\")
                ShowHotfixUpdates("My Computer\HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\")
                GetMyIcons(1)
                Label6.Text = lvwPathFiles.Items.Count
            Case 3
                ' ShowBrokenEntriesOn = 1 makes ReloadList list the broken entries. Tabs 0 and 1
                ' set it back to 0.
                ShowBrokenEntriesOn = 1
                ShowHotUpdate = False
                ShowSysHid = False
                ReloadList()
                Label6.Text = lvwPathFiles.Items.Count
            Case 4
                lvwPathFiles.Items.Clear()
                ' Same scan order as tab 2, but through ShowSysHidden.
                If IsPlatformX64() = True Then
                    ShowSysHidden("My Computer\HKEY_CURRENT_USER\Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\")
                    ShowSysHidden("My Computer\HKEY_LOCAL_MACHINE\Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\")
                End If
                ShowSysHidden("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Uninstall\")
                ShowSysHidden("My Computer\HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\")
                GetMyIcons(1)
                Label6.Text = lvwPathFiles.Items.Count
        End Select

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        Dim aux
        ' A blank detail label means no entry is selected, so nothing is deleted.
        If Trim(lbDisplayName.Text) = "" Then
            Exit Sub
        End If
        If MsgBox(lvwPathFiles.Items(SelIndex).SubItems(0).Text & " will be removed from the registry  are you sure ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' SelIndex must still point at the row shown in lbDisplayName. Column 2 supplies the
            ' key path, which is deleted under the entry's hive (column 10).
            ModReg.DeleteKey(If(lvwPathFiles.Items(SelIndex).SubItems(10).Text = "My Computer\HKEY_CURRENT_USER\", Registry.CurrentUser, Registry.LocalMachine), lvwPathFiles.Items(SelIndex).SubItems(2).Text)

            ' The row is removed only after DeleteKey returns. If DeleteKey throws, the list still
            ' shows the entry.
            lvwPathFiles.Items(SelIndex).Remove()
        Else
            aux = lvwPathFiles.Items.Find("dd", True)
        End If

    End Sub
End Class
