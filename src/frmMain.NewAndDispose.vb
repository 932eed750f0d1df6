' Builds the main form, which holds a public string array and an ExtractIcons instance, and frees
' designer components on disposal.
Option Explicit On

Imports Microsoft.Win32
Imports System
Imports System.Drawing.Icon
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.DirectoryServices
Imports Cleanse.CShell

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The bound 2 * 128 gives indices 0 through 256, so the array holds 257 entries.
    ''' </summary>
    Public KeysPath(2 * 128) As String

    'Required by the Windows Form Designer

    Dim Icons As New ExtractIcons

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal; the base call still runs every time.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
