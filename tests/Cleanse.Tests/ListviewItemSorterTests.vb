''' <summary>
''' Checks column type detection and sorting in ListviewItemSorterClass. Sorted puts each text in
''' column 1 of a details list, sets the detected type, calls InvertSortOrder Times times and sorts
''' with Compare. One inversion gives ascending order and two give descending, and numeric sorting
''' puts "2" before "10". Dates are read day first, so 31/01/2020 comes before 01/02/2020. An empty
''' cell or NOT AVAILABLE does not stop a column from being detected as numeric or as a date.
''' </summary>
Public Class ListviewItemSorterTests
    Private Function Sorted(ByVal Texts As String(), ByVal Times As Integer) As String()
        Dim List As New ListView With {.View = View.Details}
        For Each Value In Texts
            List.Items.Add(New ListViewItem({"row", Value}))
        Next
        Dim Sorter As New ListviewItemSorterClass With {.Column = 1, .CultureInfoName = "iv"}
        Sorter.ColumnType = Sorter.DetectColumnType(List, 1)
        For i = 1 To Times
            Sorter.InvertSortOrder()
        Next
        Dim Items = List.Items.Cast(Of ListViewItem).ToList()
        Items.Sort(AddressOf Sorter.Compare)
        Return Items.Select(Function(I) I.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub ColumnTypeIsDetectedFromTheTexts()
        Dim List As New ListView
        List.Items.Add(New ListViewItem({"b", "10", "25/12/2020"}))
        List.Items.Add(New ListViewItem({"a", "9.5", "01/02/2021"}))
        List.Items.Add(New ListViewItem({"c", "", "NOT AVAILABLE"}))
        Dim Sorter As New ListviewItemSorterClass
        Assert.Equal(ListViewColumnType.Text, Sorter.DetectColumnType(List, 0))
        Assert.Equal(ListViewColumnType.Numeric, Sorter.DetectColumnType(List, 1))
        Assert.Equal(ListViewColumnType.Date, Sorter.DetectColumnType(List, 2))
    End Sub

    <Fact>
    Public Sub NumbersDatesAndTextsSortAsSuchAndInvert()
        Assert.Equal({"2", "10", "100"}, Sorted({"10", "100", "2"}, 1))
        Assert.Equal({"100", "10", "2"}, Sorted({"10", "100", "2"}, 2))
        Assert.Equal({"31/01/2020", "01/02/2020", "05/01/2021"}, Sorted({"05/01/2021", "01/02/2020", "31/01/2020"}, 1))
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Sorted({"Gamma", "Alpha", "Beta"}, 1))
    End Sub
End Class
