''' <summary>
''' Main window. Module1 fills its lists through this form's default instance.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Runs after the designer has set the column Tags, which initialize_data copies as the
    ''' default sort directions.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initialize_data()
        Call clear_everything()
    End Sub

    ''' <summary>
    ''' Holds a row of a ListView and the column that sortlistview orders it by.
    ''' </summary>
    Public Class SortWrapper
        Friend sortItem As ListViewItem
        Friend sortColumn As Integer

        Public Sub New(ByVal item As ListViewItem, ByVal column As Integer)
            sortItem = item
            sortColumn = column
        End Sub

        ''' <summary>
        ''' Orders two SortWrappers by the text of their column. Every number the lists show is
        ''' zero-padded text, so a text compare orders them.
        ''' </summary>
        Public Class SortComparer
            Implements IComparer

            Private ascending As Boolean

            Public Sub New(ByVal asc As Boolean)
                ascending = asc
            End Sub

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim xItem As SortWrapper = CType(x, SortWrapper)
                Dim yItem As SortWrapper = CType(y, SortWrapper)
                Dim result As Integer = String.Compare(xItem.sortItem.SubItems(xItem.sortColumn).Text, yItem.sortItem.SubItems(yItem.sortColumn).Text)
                If ascending Then
                    Return result
                Else
                    Return -result
                End If
            End Function
        End Class
    End Class
End Class
