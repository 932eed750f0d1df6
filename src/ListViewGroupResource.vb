Imports System.Runtime.Serialization

''' <summary>
''' A ListView group as the form resources hold it. Mono reads a serialized ListViewGroup back
''' without its item list, and such a group cannot be added to a ListView; this type reads back as
''' a new ListViewGroup with the stored header.
''' </summary>
<Serializable>
Public Class ListViewGroupResource
    Implements IObjectReference

    Public Header As String

    Public Function GetRealObject(ByVal context As StreamingContext) As Object Implements IObjectReference.GetRealObject
        Return New ListViewGroup(Header, HorizontalAlignment.Left)
    End Function
End Class
