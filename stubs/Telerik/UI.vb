' Stand-in for Telerik RadControls for WinForms (Telerik.WinControls.UI): a ribbon drawn with plain
' Windows Forms controls. A row holds the start button, the quick-access buttons and one button per
' command tab; below it the active tab's chunks are captioned groups of buttons. Each row keeps to one
' line and scrolls when too long. Drop-down buttons open their items as a menu. Styling properties
' are kept and do nothing.
Imports System.ComponentModel
Imports Telerik.WinControls

Namespace Telerik.WinControls.UI

    Public Enum RadDirection
        Down
    End Enum

    Public Enum SizingMode
        UpDownAndRightBottom
    End Enum

    Public Class RadButtonElement
        Inherits RadItem
    End Class

    Public Class ActionButtonElement
        Inherits RadButtonElement
    End Class

    Public Class RadImageButtonElement
        Inherits RadButtonElement
    End Class

    Public Class RadRepeatButtonElement
        Inherits RadButtonElement
    End Class

    Public Class RadMenuItem
        Inherits RadItem

        Private mIsChecked As Boolean

        Public Property HasTwoColumnDropDown As Boolean
        Public Property IsMainMenuItem As Boolean
        Public Property CheckOnClick As Boolean
        ''' <summary>
        ''' IsChecked is kept apart from ToggleState in this stub, so setting one leaves the other
        ''' unchanged; in Telerik, IsChecked reads and writes ToggleState.
        ''' </summary>
        Public Property ToggleState As Enumerations.ToggleState

        Public Property IsChecked As Boolean
            Get
                Return mIsChecked
            End Get
            Set(ByVal value As Boolean)
                mIsChecked = value
                Refresh()
            End Set
        End Property

        Public Overrides Sub PerformClick()
            If CheckOnClick Then IsChecked = Not IsChecked
            MyBase.PerformClick()
        End Sub

        ''' <summary>
        ''' The menu entry that shows this item; made once, kept in step with the item.
        ''' </summary>
        Friend Function MenuEntry() As ToolStripMenuItem
            If View Is Nothing Then
                Dim Entry As New ToolStripMenuItem
                AddHandler Entry.Click, Sub() PerformClick()
                View = Entry
                Refresh()
            End If
            Return View
        End Function

        Friend Overrides Sub Refresh()
            MyBase.Refresh()
            If View IsNot Nothing Then CType(View, ToolStripMenuItem).Checked = IsChecked
        End Sub
    End Class

    Public Class RadComboBoxElement
        Inherits RadItem

        Public Property ArrowButtonMinWidth As Integer
        Public Property AutoCompleteMode As AutoCompleteMode
        Public Property DropDownSizingMode As SizingMode
        Public Property FormatString As String
        Public Property MaxLength As Integer
    End Class

    Public Class RadMenuComboItem
        Inherits RadMenuItem

        Public ReadOnly Property ComboBoxElement As New RadComboBoxElement

        Public Sub New()
            Dim Host As New RadItem
            Host.Children.AddRange({New RadItem, ComboBoxElement})
            Children.AddRange({New RadItem, Host})
        End Sub
    End Class

    ''' <summary>
    ''' A button whose click raises Click and then opens its items as a menu.
    ''' </summary>
    Public Class RadDropDownButtonElement
        Inherits RadButtonElement

        Public ReadOnly Property Items As New List(Of RadItem)
        Public Property ArrowButtonMinSize As Size
        Public Property DropDownDirection As RadDirection
        Public Property DropDownInheritsThemeClassName As Boolean
        Public Property ExpandArrowButton As Boolean
        Public Property HasTwoColumnDropDown As Boolean
    End Class

    Public Class RadSplitButtonElement
        Inherits RadDropDownButtonElement

        ''' <summary>
        ''' DefaultItem is only stored here. A click on a split button raises its own Click and
        ''' opens the menu, while in Telerik a click on the action part runs the default item.
        ''' </summary>
        Public Property DefaultItem As RadItem
    End Class

    Public Class RadRibbonBarButtonGroup
        Inherits RadItem

        Public Property Orientation As Orientation
        Public Property ShowBackColor As Boolean
    End Class

    Public Class RadRibbonBarChunk
        Inherits RadItem

        Public ReadOnly Property Items As New List(Of RadItem)
        Public Property Orientation As Orientation
        Public Property FitToSizeMode As RadFitToSizeMode
    End Class

    Public Class TabItem
        Inherits RadItem

        Public ReadOnly Property ContentPanel As New Panel
        Public Property IsSelected As Boolean
    End Class

    Public Class RadRibbonBarCommandTab
        Inherits RadItem

        Public ReadOnly Property Items As New List(Of RadItem)
        Public Property Tab As TabItem
        Public Property ContextualTabGroup As Object
    End Class

    Public Class TabIEShape
        Inherits ElementShape
    End Class

    Public Class TabOffice12Shape
        Inherits ElementShape
    End Class

    Public Class TabVsShape
        Inherits ElementShape
    End Class

    Public Class TrackBarDThumbShape
        Inherits ElementShape
    End Class

    Public Class RadRibbonBar
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly TopRow As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30 + SystemInformation.HorizontalScrollBarHeight, .WrapContents = False, .AutoScroll = True}
        Private ReadOnly ChunkRow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
        Private ReadOnly Tips As New ToolTip

        Public ReadOnly Property CommandTabs As New List(Of RadRibbonBarCommandTab)
        Public ReadOnly Property QuickAccessToolBarItems As New List(Of RadItem)
        Public ReadOnly Property StartMenuItems As New List(Of RadItem)
        Public ReadOnly Property RootElement As New RadItem
        Public Property StartButtonImage As Image
        Public Property DisableMouseEvents As Boolean
        Public Property ImageList As ImageList
        Public Property SmallImageList As ImageList
        Public Property QuickAccessToolbarBelowRibbon As Boolean
        Public Property QuickAccessToolBarHeight As Integer
        Public Property ThemeName As String

        Public Sub New()
            Controls.Add(ChunkRow)
            Controls.Add(TopRow)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Builds the top row once every item has been added; the first command tab is shown.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim Start As New Button With {.Text = "Start", .AutoSize = True}
            Dim StartMenu As New ContextMenuStrip
            For Each Item As RadItem In StartMenuItems
                StartMenu.Items.Add(CType(Item, RadMenuItem).MenuEntry())
            Next
            AddHandler Start.Click, Sub() StartMenu.Show(Start, 0, Start.Height)
            TopRow.Controls.Add(Start)
            For Each Item As RadItem In QuickAccessToolBarItems
                TopRow.Controls.Add(NewButton(Item, True))
            Next
            For Each CommandTab As RadRibbonBarCommandTab In CommandTabs
                Dim Shown As RadRibbonBarCommandTab = CommandTab
                TopRow.Controls.Add(NewButton(CommandTab.Tab, True))
                AddHandler CommandTab.Tab.Click, Sub() ShowCommandTab(Shown)
            Next
            If CommandTabs.Count > 0 Then ShowCommandTab(CommandTabs(0))
        End Sub

        Private Sub ShowCommandTab(ByVal CommandTab As RadRibbonBarCommandTab)
            ChunkRow.Controls.Clear()
            For Each Chunk As RadItem In CommandTab.Items
                Dim Group As New GroupBox With {.Text = Chunk.Text}
                Chunk.View = Group
                Dim Buttons As New FlowLayoutPanel With {.AutoSize = True, .Location = New Point(3, 18), .WrapContents = False}
                For Each Item As RadItem In CType(Chunk, RadRibbonBarChunk).Items
                    ' Only button elements become controls in this stub, so a button group or
                    ' other element placed in a chunk is not drawn at all, unlike Telerik, which
                    ' lays out such elements inside the chunk.
                    If TypeOf Item Is RadButtonElement Then Buttons.Controls.Add(NewButton(Item, False))
                Next
                Group.Controls.Add(Buttons)
                Group.Size = New Size(Math.Max(Buttons.PreferredSize.Width, TextRenderer.MeasureText(Chunk.Text, Group.Font).Width) + 12, Buttons.PreferredSize.Height + 24)
                ChunkRow.Controls.Add(Group)
            Next
        End Sub

        ''' <summary>
        ''' The button that shows an item: its text (none for an image-only item, whose text is then
        ''' its tooltip), its click raising the item's Click and, for a drop-down, opening its menu.
        ''' </summary>
        Private Function NewButton(ByVal Item As RadItem, ByVal ShowText As Boolean) As Button
            Dim Shown As New Button With {.AutoSize = True, .MinimumSize = New Size(24, 24)}
            Item.View = Shown
            If ShowText Then Item.DisplayStyle = DisplayStyle.ImageAndText
            Item.Refresh()
            Tips.SetToolTip(Shown, Item.Text)
            If TypeOf Item Is RadDropDownButtonElement Then
                Dim Menu As New ContextMenuStrip
                For Each Entry As RadItem In CType(Item, RadDropDownButtonElement).Items
                    Menu.Items.Add(CType(Entry, RadMenuItem).MenuEntry())
                Next
                AddHandler Shown.Click, Sub()
                                            Item.PerformClick()
                                            Menu.Show(Shown, 0, Shown.Height)
                                        End Sub
            Else
                AddHandler Shown.Click, Sub() Item.PerformClick()
            End If
            Return Shown
        End Function
    End Class
End Namespace
