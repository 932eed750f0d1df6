Imports System.Runtime.InteropServices

''' <summary>
''' Makes a Windows restore point through srclient: StartRestore begins a system change and
''' EndRestore ends it, so the restore point holds what happened in between.
''' </summary>
Public Class RestorePoint

    Public Enum RestoreType
        ApplicationUninstall = 1
        Checkpoint = 7
    End Enum

    ''' <summary>
    ''' A change begins with BEGIN_SYSTEM_CHANGE and is closed by END_SYSTEM_CHANGE carrying the
    ''' sequence number the begin call returned.
    ''' </summary>
    Private Const BEGIN_SYSTEM_CHANGE As Integer = 100
    Private Const END_SYSTEM_CHANGE As Integer = 101

    ''' <summary>
    ''' Pack:=1 puts the Long straight after the two Integers, and the description is an inline
    ''' buffer of 256 characters.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode, Pack:=1)>
    Private Structure RESTOREPOINTINFO
        Public dwEventType As Integer
        Public dwRestorePtType As Integer
        Public llSequenceNumber As Long
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> Public szDescription As String
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure STATEMGRSTATUS
        Public nStatus As Integer
        Public llSequenceNumber As Long
    End Structure

    <DllImport("srclient.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function SRSetRestorePointW(ByRef pRestorePtSpec As RESTOREPOINTINFO, ByRef pSMgrStatus As STATEMGRSTATUS) As Boolean
    End Function

    ''' <summary>
    ''' Set by StartRestore whenever the call returns True and read by EndRestore, so one instance
    ''' tracks one change at a time.
    ''' </summary>
    Private SequenceNumber As Long

    ''' <summary>
    ''' True when the system restore service can be called.
    ''' </summary>
    Public ReadOnly Property RestoreAvailable As Boolean
        Get
            Try
                ' Prelink loads the import without calling it; a missing DLL or entry point throws
                ' and gives False.
                Marshal.Prelink(GetType(RestorePoint).GetMethod("SRSetRestorePointW", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Public Function StartRestore(ByVal Description As String, ByVal [Type] As RestoreType) As Boolean
        Dim Status As STATEMGRSTATUS
        Dim Point As New RESTOREPOINTINFO With {.dwEventType = BEGIN_SYSTEM_CHANGE, .dwRestorePtType = [Type], .szDescription = Description}
        Try
            ' A False return or a failed load gives False before SequenceNumber is touched.
            If Not SRSetRestorePointW(Point, Status) Then Return False
        Catch ex As Exception
            Return False
        End Try
        SequenceNumber = Status.llSequenceNumber
        ' The call can return True with a nonzero status, which counts as failure although the
        ' sequence number is still kept.
        Return Status.nStatus = 0
    End Function

    Public Sub EndRestore()
        Dim Status As STATEMGRSTATUS
        ' If StartRestore never got a True return, the number sent is 0.
        Dim Point As New RESTOREPOINTINFO With {.dwEventType = END_SYSTEM_CHANGE, .llSequenceNumber = SequenceNumber, .szDescription = ""}
        Try
            ' The result and any exception are ignored, so EndRestore gives no sign of failure.
            SRSetRestorePointW(Point, Status)
        Catch ex As Exception
        End Try
    End Sub
End Class
