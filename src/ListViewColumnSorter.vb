Imports System.Windows.Forms

''' <summary>
''' Values follow the IComparer sign convention of negative, zero and positive.
''' </summary>
Public Enum CompareResult
    FirstIsSmallerThanSecond = -1
    FirstIsEqualToSecond = 0
    FirstIsBiggerThanSecond = 1
End Enum


Public Enum ListViewColumnType
    Text = 1
    Numeric = 2
    [Date] = 3
    AutoDetect = 4
End Enum


''' <summary>
''' Orders ListView rows by one column, as text, number or date, ascending or descending.
''' </summary>
Public Class ListviewItemSorterClass
    Implements IComparer

    Public Column As Integer
    Public ColumnType As ListViewColumnType = ListViewColumnType.AutoDetect
    Public CompareMethod As CompareMethod = CompareMethod.Binary
    ''' <summary>
    ''' True compares two texts only as far as the shorter one goes, so "ab" equals "abc".
    ''' </summary>
    Public CompareFromLeftToDiff As Boolean
    ''' <summary>
    ''' The culture that orders texts; "iv" or "" is the invariant culture.
    ''' </summary>
    Public CultureInfoName As String = ""
    Private Order As SortOrder = SortOrder.None

    Public Sub InvertSortOrder()
        Order = If(Order = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
    End Sub

    ''' <summary>
    ''' Numeric when every text of the column that holds a digit is a number, Date when every one
    ''' is a date, else Text. Texts without a digit, such as "" or "NOT AVAILABLE", do not count.
    ''' </summary>
    Public Function DetectColumnType(ByVal List As ListView, ByVal ColumnIndex As Integer) As ListViewColumnType
        Dim AllNumeric As Boolean = True, AllDates As Boolean = True, Counted As Boolean = False
        For Each Item As ListViewItem In List.Items
            If ColumnIndex >= Item.SubItems.Count Then Continue For
            Dim Text As String = Trim(Item.SubItems(ColumnIndex).Text)
            If Not Text.Any(AddressOf Char.IsDigit) Then Continue For
            Counted = True
            If Not IsNumeric(Text) Then AllNumeric = False
            If ToDate(Text) = Date.MinValue Then AllDates = False
        Next
        If Counted And AllNumeric Then Return ListViewColumnType.Numeric
        If Counted And AllDates Then Return ListViewColumnType.Date
        Return ListViewColumnType.Text
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim First As String = CellText(x), Second As String = CellText(y)
        Dim Result As CompareResult
        Select Case ColumnType
            Case ListViewColumnType.Numeric
                Result = Math.Sign(Val(First).CompareTo(Val(Second)))
            Case ListViewColumnType.Date
                Result = Math.Sign(ToDate(First).CompareTo(ToDate(Second)))
            Case Else
                If CompareFromLeftToDiff Then
                    Dim Length As Integer = Math.Min(First.Length, Second.Length)
                    First = Left(First, Length) : Second = Left(Second, Length)
                End If
                Dim Culture = If(CultureInfoName = "" Or CultureInfoName = "iv", Globalization.CultureInfo.InvariantCulture, New Globalization.CultureInfo(CultureInfoName))
                Result = Math.Sign(String.Compare(First, Second, Culture, If(CompareMethod = CompareMethod.Text, Globalization.CompareOptions.IgnoreCase, Globalization.CompareOptions.Ordinal)))
        End Select
        Return If(Order = SortOrder.Descending, -Result, Result)
    End Function

    ''' <summary>
    ''' The list shows dates as dd/MM/yyyy (ChangeDate); other dates in the current culture's form.
    ''' Date.MinValue when the text is no date.
    ''' </summary>
    Private Function ToDate(ByVal Text As String) As Date
        Dim Result As Date
        If Date.TryParseExact(Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Result) Then Return Result
        If IsDate(Text) Then Return CDate(Text)
        Return Date.MinValue
    End Function

    Private Function CellText(ByVal Row As Object) As String
        Dim Item As ListViewItem = Row
        Return If(Column < Item.SubItems.Count, Item.SubItems(Column).Text, "")
    End Function
End Class
