''' <summary>
''' Each test drives the default instance of Form1 that Module1 fills, as the program joins them.
''' One class, so the tests run one at a time over Module1's shared state.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Opens the test log as the Open button does once a file is chosen, with the check boxes and
    ''' the clan tag size as the window starts; map 1 is then shown.
    ''' </summary>
    Private Shared Function OpenLog() As Form1
        Dim main As Form1 = Global.WindowsApplication1.My.MyProject.Forms.Form1
        main.Show()
        main.chkTeamKills.Checked = False
        main.ckbRespawns.Checked = False
        main.cbClanSize.SelectedIndex = 1
        main.OpenFileDialog1.FileName = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "twomaps.log")
        WindowsApplication1.Module1.get_cbMaps()
        Return main
    End Function

    ''' <summary>
    ''' The list's rows, each as its first six columns joined by spaces, rows joined by "|".
    ''' </summary>
    Private Shared Function Shown(ByVal list As ListView) As String
        Dim rows As New List(Of String)
        For Each item As ListViewItem In list.Items
            Dim texts As New List(Of String)
            For idx As Integer = 0 To Math.Min(item.SubItems.Count, 6) - 1
                texts.Add(item.SubItems(idx).Text)
            Next
            rows.Add(String.Join(" ", texts))
        Next
        Return String.Join("|", rows)
    End Function

    Private Shared Function Column(ByVal list As ListView, ByVal index As Integer) As String
        Dim texts As New List(Of String)
        For Each item As ListViewItem In list.Items
            texts.Add(item.SubItems(index).Text)
        Next
        Return String.Join(",", texts)
    End Function

    Private Shared Sub ClickHeader(ByVal list As ListView, ByVal index As Integer)
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, New Object() {New ColumnClickEventArgs(index)})
    End Sub

    Private Shared Sub SelectPlayer(ByVal main As Form1, ByVal name As String)
        For Each item As ListViewItem In main.ListView2.Items
            If item.SubItems(1).Text = name Then item.Selected = True
        Next
    End Sub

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

    <Fact>
    Public Sub OpeningALogShowsEachMapsOwnObituaries()
        Dim main As Form1 = OpenLog()
        Assert.Equal(New Object() {"Map 1 valley", "Map 2 island", "All 2 maps"}, main.cbMaps.Items.Cast(Of Object)().ToArray())

        ' Map 1: the warm-up kill before "All Stats Cleared" and the chat line count nowhere.
        Assert.Equal(8, main.ListView1.Items.Count)
        Assert.Contains("ABC-Joe 03 01 03.00 00", Shown(main.ListView2))
        Assert.Contains("XYZ-Ann 01 03 00.33 00", Shown(main.ListView2))
        Assert.Contains("{TOTAL} 07 100.0|Assault Rifle 02 28.6", Shown(main.ListView3))
        Assert.DoesNotContain("Respawn", Shown(main.ListView3))
        Assert.Contains("ABC 03 02 01.50 00|02 XYZ 01 05 00.20 00|03 TOTAL 04 07 00.57 00", Shown(main.ListView5))
        Assert.Equal(1, main.ListView2.SelectedItems.Count)

        ' Map 2: the kills between the maps and after "Stopped" count nowhere.
        main.cbMaps.SelectedIndex = 1
        Assert.Equal("XYZ-Kim Hyperblaster ABC-Bob ", Shown(main.ListView1))
        Assert.Contains("XYZ-Kim 01 00 01.00 00", Shown(main.ListView2))    'no deaths counts as one

        main.cbMaps.SelectedIndex = 2
        Assert.Equal(9, main.ListView1.Items.Count)
        Assert.Contains("TOTAL 05 08 00.63 00", Shown(main.ListView5))
    End Sub

    <Fact>
    Public Sub TeamKillsAndRespawnsRecountTheShownMap()
        Dim main As Form1 = OpenLog()

        ' ABC-Joe's knife kill of ABC-Bob shares the tag "ABC".
        main.chkTeamKills.Checked = True
        Assert.Contains("ABC-Joe 02 01 02.00 01", Shown(main.ListView2))
        Assert.Contains("ABC 02 02 01.00 01", Shown(main.ListView5))

        main.ckbRespawns.Checked = True
        Assert.Contains("XYZ-Ann 01 04 00.25 00", Shown(main.ListView2))
        Assert.Contains("{TOTAL} 08 100.0|Assault Rifle 02 25.0", Shown(main.ListView3))
        Assert.Contains("Respawn 01 12.5", Shown(main.ListView3))

        main.chkTeamKills.Checked = False
        main.ckbRespawns.Checked = False
        Assert.Contains("ABC-Joe 03 01 03.00 00", Shown(main.ListView2))
        Assert.Contains("XYZ-Ann 01 03 00.33 00", Shown(main.ListView2))
        Assert.DoesNotContain("Respawn", Shown(main.ListView3))
    End Sub

    <Fact>
    Public Sub ClanTagSizeRegroupsClansAndTeamKills()
        Dim main As Form1 = OpenLog()
        main.chkTeamKills.Checked = True

        main.cbClanSize.SelectedIndex = 3               'size 5: "ABC-J" and "ABC-B" differ
        Assert.Equal(5, WindowsApplication1.Module1.ClanTagSize)
        Assert.Contains("ABC-Joe 03 01 03.00 00", Shown(main.ListView2))
        Assert.Equal(5, main.ListView5.Items.Count)     'four one-player clans and TOTAL

        main.cbClanSize.SelectedIndex = 0               'size 2
        Assert.Contains("ABC-Joe 02 01 02.00 01", Shown(main.ListView2))
        Assert.Contains("AB 02 02 01.00 01|02 XY 01 05 00.20 00", Shown(main.ListView5))
    End Sub

    <Fact>
    Public Sub PlayerHeaderClicksSortBothWaysAndKeepTheSelection()
        Dim main As Form1 = OpenLog()
        main.cbMaps.SelectedIndex = 2
        Assert.Equal("ABC-Joe,XYZ-Kim,XYZ-Ann,ABC-Bob", Column(main.ListView2, 1))
        SelectPlayer(main, "XYZ-Ann")

        ClickHeader(main.ListView2, 1)                  'Name: ascending first
        Assert.Equal("ABC-Bob,ABC-Joe,XYZ-Ann,XYZ-Kim", Column(main.ListView2, 1))
        Assert.Equal("01,02,03,04", Column(main.ListView2, 0))
        Assert.Equal("XYZ-Ann", main.ListView2.SelectedItems(0).SubItems(1).Text)
        ClickHeader(main.ListView2, 1)
        Assert.Equal("XYZ-Kim,XYZ-Ann,ABC-Joe,ABC-Bob", Column(main.ListView2, 1))

        ClickHeader(main.ListView2, 4)                  'Ratio: descending first
        Assert.Equal("ABC-Joe,XYZ-Kim,XYZ-Ann,ABC-Bob", Column(main.ListView2, 1))
        ClickHeader(main.ListView2, 4)
        Assert.Equal("ABC-Bob,XYZ-Ann,XYZ-Kim,ABC-Joe", Column(main.ListView2, 1))
        Assert.Equal("XYZ-Ann", main.ListView2.SelectedItems(0).SubItems(1).Text)

        ' A recount keeps the order.
        main.ckbRespawns.Checked = True
        Assert.Equal("ABC-Bob,XYZ-Ann,XYZ-Kim,ABC-Joe", Column(main.ListView2, 1))
        ClickHeader(main.ListView2, 2)                  'Kills: descending first
        Assert.Equal("ABC-Joe,XYZ-Kim,XYZ-Ann,ABC-Bob", Column(main.ListView2, 1))
    End Sub

    <Fact>
    Public Sub ObituaryHeaderClicksSortAscendingThenReverse()
        Dim main As Form1 = OpenLog()
        ClickHeader(main.ListView1, 1)
        Assert.Equal("Assault Rifle,Assault Rifle,Energy Shield,Fall,GPMG,Knife,Respawn,Vehicle Explosion", Column(main.ListView1, 1))
        ClickHeader(main.ListView1, 1)
        Assert.Equal("Vehicle Explosion,Respawn,Knife,GPMG,Fall,Energy Shield,Assault Rifle,Assault Rifle", Column(main.ListView1, 1))
        ClickHeader(main.ListView1, 2)
        Assert.Equal("ABC-Bob,ABC-Joe,XYZ-Ann,XYZ-Ann,XYZ-Ann,XYZ-Ann,XYZ-Kim,XYZ-Kim", Column(main.ListView1, 2))
        ClickHeader(main.ListView1, 1)                  'a column chosen again starts ascending
        Assert.StartsWith("Assault Rifle,", Column(main.ListView1, 1))
    End Sub

    <Fact>
    Public Sub SelectingAPlayerShowsTheirOwnWeapons()
        Dim main As Form1 = OpenLog()
        SelectPlayer(main, "ABC-Joe")
        Assert.Equal("ABC-Joe", main.ListView4.Columns(0).Text)
        Assert.Equal("Assault Rifle 02 00|GPMG 00 01|Knife 01 00", Shown(main.ListView4))

        ' Respawn rows count only when Respawns is ticked.
        SelectPlayer(main, "XYZ-Ann")
        Assert.Equal("Assault Rifle 00 01|GPMG 01 00|Fall 00 01|Vehicle Explosion 00 01", Shown(main.ListView4))
        main.ckbRespawns.Checked = True
        Assert.Contains("Respawn 00 01", Shown(main.ListView4))
    End Sub

    <Fact>
    Public Sub ChatLogShowsOnlyTheChatLines()
        Dim main As Form1 = OpenLog()
        main.btnChatLog.PerformClick()
        Dim chat As Form3 = Global.WindowsApplication1.My.MyProject.Forms.Form3
        Assert.Equal("ABC-Joe: nice one" & vbLf & "XYZ-Ann: gg" & vbLf, chat.rtbChat.Text)

        ' The right-click menu's Delete removes a selection that spans a line break. Display
        ' would hand it the box, but its menu waits for a click, so the box is handed over here.
        Dim menu As Object = WindowsApplication1.Module1.RtbContextMenu1
        menu.GetType().GetField("mBox", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(menu, chat.rtbChat)
        chat.rtbChat.SelectionStart = 0
        chat.rtbChat.SelectionLength = 20
        menu.MenuItems(5).PerformClick()
        Assert.Equal("Z-Ann: gg" & vbLf, chat.rtbChat.Text)
        chat.Close()
    End Sub

    <Fact>
    Public Sub HelpShowsItsTextAndCloses()
        Dim main As Form1 = OpenLog()
        Dim help As Form2 = Global.WindowsApplication1.My.MyProject.Forms.Form2
        Dim text As String = Nothing
        AddHandler help.Shown, Sub()
                                   text = help.rtbHelp.Text
                                   help.btnCLose.PerformClick()
                               End Sub
        main.btnHelp.PerformClick()                     'returns once Close has closed the dialog
        Assert.Contains("opens a console text or log file and analyzes all the obituary information", text)
        Assert.False(help.Visible)
    End Sub
End Class
