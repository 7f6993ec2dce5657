''' <summary>
''' Each test drives the default instance of Form1 that Module1 fills, as the program joins them.
''' One class, so the tests run one at a time over Module1's shared state.
''' </summary>
Public Class Form1Tests

    Private Shared Function Column(ByVal list As ListView, ByVal index As Integer) As String
        Dim texts As New List(Of String)
        For Each item As ListViewItem In list.Items
            texts.Add(item.SubItems(index).Text)
        Next
        Return String.Join(",", texts)
    End Function

    <Fact>
    Public Sub SortListViewOrdersRowsByOneColumnBothWays()
        Dim list As New ListView
        For Each row As String() In {New String() {"b", "02"}, New String() {"c", "10"}, New String() {"a", "01"}}
            list.Items.Add(New ListViewItem(row))
        Next
        WindowsApplication1.Module1.sortlistview(1, list, True)
        Assert.Equal("a,b,c", Column(list, 0))
        WindowsApplication1.Module1.sortlistview(1, list, False)
        Assert.Equal("c,b,a", Column(list, 0))
    End Sub
End Class
