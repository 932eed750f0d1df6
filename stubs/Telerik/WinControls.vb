' Stand-in for Telerik RadControls for WinForms (Telerik.WinControls): the base item, shapes and
' enums that the program's designer sets. Styling properties are kept and do nothing.
Imports System.ComponentModel

Namespace Telerik.WinControls

    ''' <summary>
    ''' Only the two styles the designer sets are declared; Telerik's DisplayStyle also has None and
    ''' Text.
    ''' </summary>
    Public Enum DisplayStyle
        Image
        ImageAndText
    End Enum

    Public Enum RadAutoSizeMode
        WrapAroundChildren
    End Enum

    Public Enum RadFitToSizeMode
        FitToParentPadding
    End Enum

    ''' <summary>
    ''' An element of a ribbon: a button, a menu item, a group. Click and PerformClick raise Click;
    ''' Text, Enabled and Visible show on the Windows Forms item that stands for it.
    ''' </summary>
    Public Class RadItem
        Inherits Component

        Private mText As String = ""
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True
        Friend View As Object
        Friend ReadOnly Children As New List(Of RadItem)

        Public Event Click As EventHandler

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                Refresh()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                Refresh()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                Refresh()
            End Set
        End Property

        Public Property ToolTipText As String
        Public Property KeyTip As String
        Public Property [Class] As String
        Public Property CanFocus As Boolean
        Public Property ShowBorder As Boolean
        Public Property ClipDrawing As Boolean
        Public Property DisplayStyle As DisplayStyle = DisplayStyle.ImageAndText
        Public Property ImageAlignment As ContentAlignment
        Public Property TextAlignment As ContentAlignment
        Public Property TextImageRelation As TextImageRelation
        Public Property StringAlignment As StringAlignment
        Public Property Padding As Padding
        Public Property Font As Font
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property ZIndex As Integer
        Public Property Shape As ElementShape
        Public Property AutoSizeMode As RadAutoSizeMode
        Public Property AccessibleDescription As String

        Public Function GetChildAt(ByVal index As Integer) As RadItem
            Return Children(index)
        End Function

        Public Overridable Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Copies Text, Enabled and Visible onto the control or menu entry shown for this item.
        ''' </summary>
        Friend Overridable Sub Refresh()
            If TypeOf View Is Control Then
                Dim Shown As Control = View
                Shown.Text = If(DisplayStyle = DisplayStyle.Image, "", Text)
                Shown.Enabled = Enabled
                Shown.Visible = Visible
            ElseIf TypeOf View Is ToolStripItem Then
                Dim Shown As ToolStripItem = View
                Shown.Text = Text
                Shown.Enabled = Enabled
                Shown.Visible = Visible
            End If
        End Sub
    End Class

    Public Class ElementShape
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class RoundRectShape
        Inherits ElementShape
    End Class

    Public Class CustomShape
        Inherits ElementShape

        Public Property Dimension As Rectangle

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace

Namespace Telerik.WinControls.Enumerations
    ''' <summary>
    ''' Only Off is declared here; Telerik's ToggleState also has On and Indeterminate.
    ''' </summary>
    Public Enum ToggleState
        Off
    End Enum
End Namespace

Namespace Telerik.WinControls.Tests
    Public Class QAShape
        Inherits ElementShape
    End Class

    Public Class MediaShape
        Inherits ElementShape
    End Class
End Namespace
