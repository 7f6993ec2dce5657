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
        cbClanSize.SelectedIndex = ClanTagSize - 2
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then Call get_cbMaps()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Form2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Form3 reads the chat of the open file as it loads, so a window left open is closed first.
    ''' </summary>
    Private Sub btnChatLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChatLog.Click
        If Not file_exists(OpenFileDialog1.FileName) Then Exit Sub
        Form3.Close()
        Form3.Show()
    End Sub

    ''' <summary>
    ''' Map k is what analyzecondumpfile reads right after the k-th "All Stats Cleared" line, up to
    ''' the next closing line. What comes before each "All Stats Cleared" is skipped unread.
    ''' </summary>
    Private Sub cbMaps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMaps.SelectedIndexChanged
        Dim fileReader As System.IO.StreamReader
        Dim allmaps As Boolean
        Dim mapnumber As Integer
        Dim atmap As Boolean

        If cbMaps.SelectedIndex < 0 Then Exit Sub
        maps_index = cbMaps.SelectedIndex
        allmaps = Microsoft.VisualBasic.Left$(cbMaps.Items(maps_index), 4) = "All "
        Call clear_everything()

        fileReader = My.Computer.FileSystem.OpenTextFileReader(OpenFileDialog1.FileName)
        atmap = skip_to_map(fileReader)
        Do While atmap
            mapnumber = mapnumber + 1
            If allmaps Or mapnumber = maps_index + 1 Then
                ' True: the map closed on the next "All Stats Cleared", so the next map starts here.
                atmap = analyzecondumpfile(fileReader) OrElse skip_to_map(fileReader)
            Else
                atmap = skip_to_map(fileReader)
            End If
        Loop
        fileReader.Close()

        Call show_lists(False)
    End Sub

    ''' <summary>
    ''' Team kills, respawns and the clan tag size recount the shown map from the obituary rows,
    ''' without rereading the log.
    ''' </summary>
    Private Sub recount_lists(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTeamKills.CheckedChanged, ckbRespawns.CheckedChanged, cbClanSize.SelectedIndexChanged
        clansize_index = cbClanSize.SelectedIndex
        ClanTagSize = clansize_index + 2                'the choices start at 2
        Call show_lists(True)
    End Sub

    ''' <summary>
    ''' Columns 1 to 5 sort; clicking the sorted column again reverses it. Each column's Tag holds
    ''' its current direction (True = ascending), so update_playerlist sorts a recount the same
    ''' way. Kills and Ratio sort on their hidden key columns, so ties fall to the next figure.
    ''' </summary>
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        Dim column As Integer = e.Column

        If column < PLAYERNAME Or column > PLAYERTKS Then Exit Sub
        If column = PLAYERKILLS Then column = PLAYERKILLSRATIO
        If column = PLAYERRATIO Then column = PLAYERRATIOKILLS

        Call update_list2_colindex(column)
        ListView2.Columns(e.Column).Tag = Not CBool(ListView2.Columns(e.Column).Tag)
        ListView2.Columns(column).Tag = ListView2.Columns(e.Column).Tag

        Call get_list2_selected_name()
        list2_sorting = True
        Call sortlistview(column, ListView2, ListView2.Columns(column).Tag)
        Call rank_listview2()
        list2_sorting = False
        Call set_list2_selected_name()
    End Sub

    ''' <summary>
    ''' Ascending on the first click of a column, reversed on each further click of it.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        If current_list1_sort_column <> e.Column Then
            current_list1_sort_column = e.Column
            ListView1.Columns(e.Column).Tag = 0
        End If
        ListView1.Columns(e.Column).Tag = Not CBool(ListView1.Columns(e.Column).Tag)
        Call sortlistview(e.Column, ListView1, ListView1.Columns(e.Column).Tag)
    End Sub

    ''' <summary>
    ''' Lists the selected player's weapons with the kills made and the deaths suffered by each,
    ''' counting the obituary rows as update_playerlist_from_obituarylist does.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        Dim strWeapon(NUM_WEAPONS + 1) As String
        Dim intKills(NUM_WEAPONS + 1) As Integer
        Dim intDeaths(NUM_WEAPONS + 1) As Integer
        Dim numberofweapons As Integer
        Dim idx As Integer
        Dim killer As String, victim As String

        If list2_sorting Then Exit Sub
        Call get_list2_selected_name()

        For Each item As ListViewItem In ListView1.Items
            killer = item.SubItems(0).Text
            victim = item.SubItems(2).Text
            If ckbRespawns.Checked = False And item.SubItems(1).Text = "Respawn" Then Continue For
            ' With team kills on, a kill of a player with the same clan tag is a TK, not a kill.
            If StrComp(killer, selectedname, CompareMethod.Text) = 0 And Not (chkTeamKills.Checked And StrComp(Microsoft.VisualBasic.Left(killer, ClanTagSize), Microsoft.VisualBasic.Left(victim, ClanTagSize), CompareMethod.Text) = 0) Then
                idx = getnameindex(item.SubItems(1).Text, strWeapon, numberofweapons)
                intKills(idx) = intKills(idx) + 1
            End If
            If StrComp(victim, selectedname, CompareMethod.Text) = 0 Then
                idx = getnameindex(item.SubItems(1).Text, strWeapon, numberofweapons)
                intDeaths(idx) = intDeaths(idx) + 1
            End If
        Next

        ListView4.BeginUpdate()
        ListView4.Items.Clear()
        ListView4.Columns(0).Text = selectedname
        For idx = 1 To numberofweapons
            ListView4.Items.Add(New ListViewItem(New String() {strWeapon(idx), Format(intKills(idx), "00"), Format(intDeaths(idx), "00")}))
        Next
        ListView4.EndUpdate()
    End Sub

    ''' <summary>
    ''' Reads up to and including the next "All Stats Cleared" line, matched as analyzecondumpfile
    ''' matches it. False at the end of the file.
    ''' </summary>
    Private Function skip_to_map(ByVal fileReader As System.IO.StreamReader) As Boolean
        Dim linetext As String
        Do While Not fileReader.EndOfStream
            linetext = fileReader.ReadLine()
            If Mid$(linetext, 20, 3) = " : " Then linetext = Mid$(linetext, 23)
            If StrComp(Microsoft.VisualBasic.Left$(linetext, 17), "All Stats Cleared", CompareMethod.Binary) = 0 Then Return True
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Fills the player, clan and weapon lists from what was read, or with recount from the
    ''' obituary rows alone, then selects the earlier player again.
    ''' </summary>
    Private Sub show_lists(ByVal recount As Boolean)
        list2_sorting = True
        If recount Then
            Call update_playerlist_from_obituarylist()
        Else
            Call update_playerlist()
        End If
        Call update_weaponlist()
        list2_sorting = False
        Call set_list2_selected_name()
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
