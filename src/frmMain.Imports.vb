#Region "Imports"
Imports System.Security.Principal
Imports System.Threading.Thread
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.IO.Compression
Imports Cleanse.clsWSH
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

End Class
