Module Module1
    Public oldfilename As String
    Public list2sortedcol As Integer
    Public list2_sorting As Boolean
    Public current_list1_sort_column As Integer
    Public clansize_index As Integer
    Public maps_index As Integer

    Public list2defaultsortorder(0 To PLAYERTKS) As Boolean

    Private numberofweapons As Integer
    Private numberofplayers As Integer
    Private numberofclans As Integer
    Public selectedname As String

    ''' <summary>
    ''' Number of leading name characters treated as a clan tag for team kills and clan totals.
    ''' </summary>
    Public ClanTagSize As Integer = 3                '3 by default.

    Public Const NUM_WEAPONS As Integer = 84
    Public Const NUM_PLAYERS As Integer = 192

    Public Const PLAYERRANK As Integer = 0          'these appear in the listview1 (officially listview2) subitems
    Public Const PLAYERNAME As Integer = 1
    Public Const PLAYERKILLS As Integer = 2
    Public Const PLAYERDEATHS As Integer = 3
    Public Const PLAYERRATIO As Integer = 4
    Public Const PLAYERTKS As Integer = 5           'a subitem
    Public Const PLAYERCOLUMNS As Integer = 6       'number of columns in the listview
    ''' <summary>
    ''' Columns 6 and 7 are hidden sort keys past the PLAYERCOLUMNS shown columns.
    ''' </summary>
    Public Const PLAYERKILLSRATIO As Integer = 6
    Public Const PLAYERRATIOKILLS As Integer = 7

    ''' <summary>
    ''' Slot 0 is never set. Each name keeps its brackets and trailing space because KnownWeapon
    ''' matches on them.
    ''' </summary>
    Dim weapon(NUM_WEAPONS) As String
    ''' <summary>
    ''' Sized NUM_WEAPONS + 1, so slots 1 to 85; slot 0 is never used. Besides weapon names,
    ''' "Vehicle Explosion", "Energy Shield" and "Overturned Vehicle" also take slots.
    ''' </summary>
    Dim strWeapons(NUM_WEAPONS + 1) As String           'string array of the names of all the weapons that have been used against this particular player.
    Dim intWeaponKills(NUM_WEAPONS + 1) As Integer      'number of kills for each weapon used against the player

    Dim strPlayer(NUM_PLAYERS) As String                'List of player names.
    Dim intKills(NUM_PLAYERS) As Integer                'number of kills for each player
    Dim intDeaths(NUM_PLAYERS) As Integer               'players deaths
    Dim intTKs(NUM_PLAYERS) As Integer

    Dim strClan(NUM_PLAYERS) As String                  'List of players and clans
    Dim intClanKills(NUM_PLAYERS) As Integer
    Dim intClanDeaths(NUM_PLAYERS) As Integer
    Dim intClanTKs(NUM_PLAYERS) As Integer


    Sub initialize_players_data()
        'Zero everything out.

        Dim i As Integer
        For i = 1 To NUM_PLAYERS
            intKills(i) = 0
            intDeaths(i) = 0
            intTKs(i) = 0
            strPlayer(i) = ""
        Next
        numberofplayers = 0
    End Sub

    Sub initialize_clans_data()
        'Zero everything out.

        Dim i As Integer
        For i = 1 To NUM_PLAYERS
            intClanKills(i) = 0
            intClanDeaths(i) = 0
            intClanTKs(i) = 0
            strClan(i) = ""
        Next
        numberofclans = 0
    End Sub

    Sub initialize_weapons_data()

        Dim i As Integer
        For i = 1 To strWeapons.GetUpperBound(0)
            intWeaponKills(i) = 0
            strWeapons(i) = ""
        Next i
        numberofweapons = 0
    End Sub

    ''' <summary>
    ''' When the sort column changes, columns 1 to 5 other than the new one get their default
    ''' direction back. The chosen column keeps its current Tag.
    ''' </summary>
    Sub update_list2_colindex(ByVal column As Integer)
        If list2sortedcol <> column Then
            'record the new sorting column
            list2sortedcol = column

            'new sort column
            For idx As Integer = PLAYERRANK + 1 To PLAYERTKS
                If idx <> list2sortedcol Then
                    Form1.ListView2.Columns(idx).Tag = list2defaultsortorder(idx)
                End If
            Next
        End If
    End Sub

    Sub initialize_data()
        Dim idx As Integer

        'On loading Form1, initialize the listview2.Tag and get the colheader.Tags and
        'set the default sort order from that (rather than have public array).
        '"Tag" property of each column is set to Boolean data type. True = start with
        'sorting in descending order, False = start with sorting in ascending order.
        For idx = PLAYERRANK + 1 To PLAYERTKS
            ' Must run before the Tags of columns 2 and 6 are overwritten below, so the stored
            ' defaults are the designer values.
            list2defaultsortorder(idx) = Form1.ListView2.Columns(idx).Tag
        Next idx
        ' Start sorted on hidden column 6, whose key leads with kills. Tag 0 converts to False.
        list2sortedcol = PLAYERKILLSRATIO          'sort col2 with highest ratio at start
        Form1.ListView2.Columns(PLAYERKILLSRATIO).Tag = 0
        Form1.ListView2.Columns(PLAYERKILLS).Tag = 0

        weapon(1) = "[Respawn] "
        weapon(2) = "[Assault Rifle] "
        weapon(3) = "[Lacerator] "
        weapon(4) = "[Hyperblaster] "
        weapon(5) = "[Scoped Assault Rifle] "
        weapon(6) = "[Accurized Lacerator] "
        weapon(7) = "[GPMG] "
        weapon(8) = "[Flyer Drone] "
        weapon(9) = "[Frag Grenade] "
        weapon(10) = "[Shrap Grenade] "
        weapon(11) = "[Scrambler Grenade] "
        weapon(12) = "[EMP Grenade] "
        weapon(13) = "[Obliterator] "
        weapon(14) = "[Rocket Launcher] "
        weapon(15) = "[Explosion] "
        weapon(16) = "[Strocket] "
        weapon(17) = "[Stroybomb] "
        weapon(18) = "[Tripmine] "
        weapon(19) = "[Proximity Mine] "
        weapon(20) = "[HE Charge] "
        weapon(21) = "[Fall] "
        weapon(22) = "[Crush] "
        weapon(23) = "[Supply Crate] "
        weapon(24) = "[GDF Base Defense Turret] "
        weapon(25) = "[Mining laser] "
        weapon(26) = "[Violator] "
        weapon(27) = "[Violator Beacon] "
        weapon(28) = "[SSM] "
        weapon(29) = "[Hammer] "
        weapon(30) = "[Dark Matter] "
        weapon(31) = "[Plasma Mortar] "
        weapon(32) = "[Plasma Cannon] "
        weapon(33) = "[AA Missile] "
        weapon(34) = "[Hog] "
        weapon(35) = "[Titan] "
        weapon(36) = "[Armadillo] "
        weapon(37) = "[Tank Gun] "
        weapon(38) = "[Anansi] "
        weapon(39) = "[Tormentor] "
        weapon(40) = "[Plasma Charge] "
        weapon(41) = "[Strogg Base Defense Turret] "
        weapon(42) = "[Vampire] "
        weapon(43) = "[Minigun] "
        weapon(44) = "[Pistol] "
        weapon(45) = "[Machine Pistol] "
        weapon(46) = "[Lightning Pistol] "
        weapon(47) = "[Akimbo Pistols] "
        weapon(48) = "[Sniper Rifle] "
        weapon(49) = "[LAW] "
        weapon(50) = "[Rocket] "
        weapon(51) = "[MG] "
        weapon(52) = "[Artillery] "
        weapon(53) = "[Rocket Artillery] "
        weapon(54) = "[Rail Howitzer] "
        weapon(55) = "[Silenced Machine Pistol] "
        weapon(56) = "[Grenade Launcher] "
        weapon(57) = "[APT] "
        weapon(58) = "[AVT] "
        weapon(59) = "[Knife Backstab] "
        weapon(60) = "[Spikes Backstab] "
        weapon(61) = "[Husky] "
        weapon(62) = "[Blaster] "
        weapon(63) = "[Dark Matter Cannon] "
        weapon(64) = "[Railgun] "
        weapon(65) = "[Shotgun] "
        weapon(66) = "[Airstrike Marker] "
        weapon(67) = "[Knife] "
        weapon(68) = "[Spikes] "
        weapon(69) = "[Plasma Launcher] "
        weapon(70) = "[Desecrator] "
        weapon(71) = "[Stroyent Tool] "
        weapon(72) = "[Trojan] "
        weapon(73) = "[AIT] "
        weapon(74) = "[Nailgun] "
        weapon(75) = "[Silenced Pistol] "
        weapon(76) = "[Platypus] "
        weapon(77) = "[Third Eye Camera] "
        weapon(78) = "[MCP] "
        weapon(79) = "[Defibrillator] "
        weapon(80) = "[Cyclops] "
        weapon(81) = "[Fire] "
        weapon(82) = "[Deployable] "
        weapon(83) = "[Bumblebee] "
        weapon(NUM_WEAPONS) = "[Mining Laser] "
    End Sub
    ''' <summary>
    ''' After the list is rebuilt, the earlier player is found again by name. If gone, the first row
    ''' is selected. An empty list instead clears ListView4 and its header.
    ''' </summary>
    Sub set_list2_selected_name()
        Dim item As Object

        If Form1.ListView2.Items.Count = 0 Then
            Form1.ListView4.Items.Clear()
            Form1.ListView4.Columns(0).Text = ""
        Else
            'find the name of the previously selected player and select this item if it is there
            For Each item In Form1.ListView2.Items
                If selectedname = item.SubItems(PLAYERNAME).Text Then
                    item.selected = True
                    Exit Sub
                End If
            Next

            'the selected player is not in the list, select first item
            Form1.ListView2.Items(0).Selected = True
        End If
    End Sub
    Sub get_list2_selected_name()
        ' With no selection the name stays empty; with several, the last selected wins.
        selectedname = ""
        Dim item As Object
        For Each item In Form1.ListView2.SelectedItems
            selectedname = item.SubItems(PLAYERNAME).Text                 'selected player's name
        Next
    End Sub
    Function file_exists(ByVal filename As String) As Boolean
        On Error GoTo tagerr
        Dim fileinfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(filename)
        ' Returns True only for a file of nonzero length. A missing file jumps to tagerr and an
        ' empty one falls through to it; both show the message and return False.
        If fileinfo.Length Then
            Return True
        End If
tagerr:
        file_exists = False
        MsgBox(filename, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Cannot Open File")
    End Function
    Sub get_cbMaps()
        ' set maps list from the game log.
        Dim fileReader As System.IO.StreamReader
        Dim mapstart As Long
        Dim counter As Integer
        Dim maptext As String
        Dim linetext As String
        Form1.cbMaps.Items.Clear()
        maps_index = 0
        If Not file_exists(Form1.OpenFileDialog1.FileName) Then Exit Sub

        fileReader = My.Computer.FileSystem.OpenTextFileReader(Form1.OpenFileDialog1.FileName)
        counter = 0
        maptext = ""

        Do While Not (fileReader.EndOfStream = True)
            linetext = fileReader.ReadLine()

            ' Same 22-character prefix removal as in analyzecondumpfile, so map lines are matched
            ' against the same text.
            If Mid$(linetext, 20, 3) = " : " Then
                linetext = Microsoft.VisualBasic.Right$(linetext, Len(linetext) - 22)   ' strip off first 22 chars
            End If

            ' Map lines match case-insensitively; Mid from 11 skips the 10-character "Map: maps/".
            If InStr(1, linetext, "Map: maps/", CompareMethod.Text) = 1 Then
                maptext = Mid$(linetext, 11)                'strip off first 10 characters "Map: maps/"    
            Else
                ' A map is listed when its "All Stats Cleared" line is seen, named after the
                ' latest "Map:" line. Everything from the first "." on is dropped, so "island.map"
                ' becomes "island".
                If InStr(1, linetext, "All Stats Cleared", CompareMethod.Text) = 1 Then
                    'strip any file extension 
                    mapstart = InStr(maptext, ".", CompareMethod.Binary)
                    If mapstart <> 0 Then maptext = Microsoft.VisualBasic.Left$(maptext, mapstart - 1)
                    counter = counter + 1
                    ' One drop-down slot is held back for the "All N maps" entry. counter keeps
                    ' counting past the limit, so with more maps than fit, no "All" entry is
                    ' added.
                    If counter <= Form1.cbMaps.MaxDropDownItems - 1 Then Form1.cbMaps.Items.Add("Map " & counter & " " & maptext)
                End If
            End If

        Loop
        fileReader.Close()

        ' The "All" entry is added only when more than one map was listed; it shows counter - 1,
        ' the number of maps read.
        If Form1.cbMaps.Items.Count > 1 Then
            'add index for all maps
            counter = counter + 1
            If counter <= Form1.cbMaps.MaxDropDownItems Then Form1.cbMaps.Items.Add("All " & counter - 1 & " maps")
        End If
        If Form1.cbMaps.Items.Count Then Form1.cbMaps.Text = Form1.cbMaps.Items(0)

    End Sub
    Sub clear_everything()
        Call initialize_players_data()
        Call initialize_weapons_data()

        Form1.ListView1.Items.Clear()

        current_list1_sort_column = -1
        Form1.ListView1.Columns(0).Tag = 0                      'set default sort order to ascending when switch cols
        Form1.ListView1.Columns(1).Tag = 0                      'set default sort order to ascending when switch cols
        Form1.ListView1.Columns(2).Tag = 0                      'set default sort order to ascending when switch cols
    End Sub
    Function analyzecondumpfile(ByRef fileReader As System.IO.StreamReader) As Boolean
        Dim inputtext As String
        Dim enddelim As String
        Dim foundendofline As Boolean
        Dim obit As String = ""
        Dim txt As String = ""
        Dim pos As Long
        Dim idx1 As Integer
        Dim allstatscleared As Boolean
        Dim death_reason As String = ""
        Dim jcount As Integer = 0                   'the number of times a line containing "joined" has been read

        ' Reading stops on a closing marker and leaves the reader just after that line, so the
        ' next call carries on from there. Returns True only when the stop was "All Stats
        ' Cleared". End of file, a run of joins or a "Too Many Players" stop returns False.
        Do While (fileReader.EndOfStream = False)       ' read until end of file
            inputtext = fileReader.ReadLine()

            ' A line whose characters 20 to 22 are " : " carries a 19-character prefix. The prefix
            ' and the separator, 22 characters in all, are removed before any matching.
            If Mid$(inputtext, 20, 3) = " : " Then
                inputtext = Microsoft.VisualBasic.Right$(inputtext, Len(inputtext) - 22)   ' strip off first 22 chars
            End If

            'skip this junk
            If InStr(1, inputtext, " joined the ", CompareMethod.Text) Then
                jcount = jcount + 1
                If jcount <= 3 Then
                    Continue Do
                Else
                    analyzecondumpfile = allstatscleared
                    Exit Do
                End If
            Else
                jcount = 0
            End If

            ' These closing markers compare case-sensitively and only at the very start of the
            ' line.
            If StrComp(Microsoft.VisualBasic.Left$(inputtext, 17), "All Stats Cleared", CompareMethod.Binary) = 0 Then
                allstatscleared = True
                analyzecondumpfile = allstatscleared
                Exit Do
            ElseIf StrComp(Microsoft.VisualBasic.Left$(inputtext, 7), "Stopped", CompareMethod.Binary) = 0 Or _
            StrComp(Microsoft.VisualBasic.Left$(inputtext, 27), "--------- Game Map Shutdown", CompareMethod.Binary) = 0 Or _
            StrComp(Microsoft.VisualBasic.Left$(inputtext, 13), "Wrote reviews", CompareMethod.Binary) = 0 Then
                analyzecondumpfile = allstatscleared
                Exit Do
            End If

            If (InStr(1, inputtext, "is now known as", CompareMethod.Text) Or InStr(1, inputtext, "entered the game", CompareMethod.Text) Or InStr(1, inputtext, "Respawning", CompareMethod.Text)) Then
                ' Renames, arrivals and respawn notices set pos to 0 so the tally step below skips
                ' them.
                pos = 0

            ElseIf StrComp(Microsoft.VisualBasic.Left$(inputtext, 17), "Vehicle Explosion", CompareMethod.Text) = 0 Then
                'special case where vehicles explode

                obit = "Suicide"
                ' Each of the three special cases adds its own row and death, then clears pos so
                ' the shared tally step does not count the line again.
                death_reason = "Vehicle Explosion"
                ' "Vehicle Explosion" is 17 characters; starting at 19 also skips the separator
                ' after it.
                txt = Mid$(inputtext, 19)
                Form1.ListView1.Items.Add(New ListViewItem(New String() {obit, death_reason, txt, ""}))
                idx1 = getnameindex(txt, strPlayer, numberofplayers)
                If idx1 Then
                    intDeaths(idx1) = intDeaths(idx1) + 1
                    pos = 0
                Else
                    MsgBox("ERROR - array out of bounds.", MsgBoxStyle.Critical, "Too Many Players")
                End If
                increment_weapon_death_count(death_reason)

            ElseIf InStr(1, inputtext, "got fried by the Strogg Energy Shield", CompareMethod.Text) Then
                obit = "Suicide"
                death_reason = "Energy Shield"
                ' Cuts off the phrase and the space before it, leaving the player's name.
                txt = Microsoft.VisualBasic.Left$(inputtext, InStr(1, inputtext, "got fried by the Strogg Energy Shield", CompareMethod.Text) - 2)
                Form1.ListView1.Items.Add(New ListViewItem(New String() {obit, death_reason, txt, ""}))
                idx1 = getnameindex(txt, strPlayer, numberofplayers)
                If idx1 Then
                    intDeaths(idx1) = intDeaths(idx1) + 1
                    pos = 0
                Else
                    MsgBox("ERROR - array out of bounds.", MsgBoxStyle.Critical, "Too Many Players")
                End If
                increment_weapon_death_count(death_reason)


            ElseIf InStr(1, inputtext, "killed by overturned vehicle", CompareMethod.Text) Then
                obit = "Suicide"
                death_reason = "Overturned Vehicle"
                txt = Microsoft.VisualBasic.Left$(inputtext, InStr(1, inputtext, "killed by overturned vehicle", CompareMethod.Text) - 2)
                Form1.ListView1.Items.Add(New ListViewItem(New String() {obit, death_reason, txt, ""}))
                idx1 = getnameindex(txt, strPlayer, numberofplayers)
                If idx1 Then
                    intDeaths(idx1) = intDeaths(idx1) + 1
                    pos = 0
                Else
                    MsgBox("ERROR - array out of bounds.", MsgBoxStyle.Critical, "Too Many Players")
                End If
                increment_weapon_death_count(death_reason)

            Else

                foundendofline = False
                pos = 1
                enddelim = "["
                death_reason = ""               'contains weapon description
                Do

                    ' the function Instr returns the position or zero if the next parameter is not found from the offset position of the previous string search
                    pos = InStr(pos, inputtext, enddelim, CompareMethod.Text)

                    If pos Then
                        'additional check to confirm it is the weapon
                        Dim inputtext2 As String = Microsoft.VisualBasic.Right$(inputtext, Len(inputtext) - pos + 1)
                        If KnownWeapon(inputtext2, death_reason) Then
                            'only assign the killed person once we've definitively identified the exact pos.
                            txt = Mid$(inputtext, (pos + Len(death_reason) + 3))        'killed person. Skip deliminator
                            foundendofline = True
                        Else
                            pos = pos + 1
                        End If
                    Else                                'could not find any more "["
                        foundendofline = True
                    End If
                Loop Until foundendofline = True

            End If

            If pos Then
                If pos = 1 Then
                    'Console message
                    obit = "Suicide"
                Else
                    ' Drops the space before "[". pos = 1 means the line opens with the weapon and
                    ' names no killer, so it is booked as "Suicide".
                    obit = Microsoft.VisualBasic.Left$(inputtext, pos - 2)
                End If

                'neatly handles instances of "X crushed Y (2 vehicles)".
                'In this case only subtract one death
                If StrComp(obit, "Suicide") = 0 Then
                    ' With no killer, a leading "crushed " is dropped so the rest is stored as the
                    ' victim's name.
                    If StrComp(Microsoft.VisualBasic.Left(txt, 8), "crushed ", CompareMethod.Text) = 0 Then
                        txt = Microsoft.VisualBasic.Mid(txt, 9)
                    End If
                End If

                Form1.ListView1.Items.Add(New ListViewItem(New String() {obit, death_reason, txt, ""}))

                If StrComp(obit, "Suicide") <> 0 Then         'add kill to killer
                    idx1 = getnameindex(obit, strPlayer, numberofplayers)
                    ' 0 here means the player table is full.
                    If idx1 = 0 Then
                        'too many players
                        numberofplayers = 0
                        Form1.ListView1.Items.Clear()
                        MsgBox("ERROR - array out of bounds.", MsgBoxStyle.Critical, "Too Many Players")
                        Exit Do                         'bomb out of do loop and exit sub
                    End If

                    If Form1.chkTeamKills.Checked = True Then
                        ' Team kill test: the first ClanTagSize characters of killer and victim,
                        ' compared case-insensitively. With ClanTagSize 3, "ABC-Joe" killing
                        ' "abc-Ann" counts as a team kill, not a kill.
                        If StrComp(Microsoft.VisualBasic.Left(obit, ClanTagSize), Microsoft.VisualBasic.Left(txt, ClanTagSize), CompareMethod.Text) = 0 Then
                            intTKs(idx1) = intTKs(idx1) + 1
                        Else
                            intKills(idx1) = intKills(idx1) + 1
                        End If
                    Else
                        intKills(idx1) = intKills(idx1) + 1
                    End If
                End If


                '###########################################
                If Form1.ckbRespawns.Checked = False And death_reason = "Respawn" Then
                Else                            ' add death for person that has been killed
                    idx1 = getnameindex(txt, strPlayer, numberofplayers)
                    If idx1 Then
                        intDeaths(idx1) = intDeaths(idx1) + 1
                    Else
                        'too many players
                        numberofplayers = 0
                        Form1.ListView1.Items.Clear()
                        MsgBox("ERROR - array out of bounds.", MsgBoxStyle.Critical, "Too Many Players")
                        Exit Do                         'bomb out of do loop and exit sub
                    End If
                End If
                increment_weapon_death_count(death_reason)
            End If

            If fileReader.EndOfStream = True Then
                Exit Do
            End If

        Loop
    End Function

    'finds the requested weapon in the list of all weapons and adds 1 to the number of kills.
    Private Sub increment_weapon_death_count(ByVal strWeapon As String)

        Dim idxWeapon As Integer
        idxWeapon = getnameindex(strWeapon, strWeapons, numberofweapons)
        If idxWeapon Then
            intWeaponKills(idxWeapon) = intWeaponKills(idxWeapon) + 1
        Else
            MsgBox("ERROR - array out of bounds", MsgBoxStyle.Critical, "Too Many Weapons")
        End If

    End Sub

    ''' <summary>
    ''' Recounts every player from the ListView1 rows alone. The respawn and team-kill checkboxes
    ''' can then be applied again without rereading the log.
    ''' </summary>
    Sub update_playerlist_from_obituarylist()
        'Process this list (ListView1) to produce an array of names and kills and deaths.
        'assume ListView1 has already been set.

        Call initialize_players_data()

        If Form1.ListView1.Items.Count = 0 Then
            Exit Sub
        End If

        Dim item As Object
        Dim idxName As Integer
        Dim victim As String, killer As String, obit_reason As String

        For Each item In Form1.ListView1.Items

            killer = item.SubItems(0).Text      'killer or "Suicide"
            obit_reason = item.SubItems(1).Text 'obituary reason
            victim = item.SubItems(2).Text      'Victim

            If Form1.ckbRespawns.Checked = False And obit_reason = "Respawn" Then
            Else
                If StrComp(killer, "Suicide") <> 0 Then          ' add kill to killer
                    idxName = getnameindex(killer, strPlayer, numberofplayers)
                    If Form1.chkTeamKills.Checked = True Then
                        If StrComp(Microsoft.VisualBasic.Left(killer, ClanTagSize), Microsoft.VisualBasic.Left(victim, ClanTagSize), CompareMethod.Text) = 0 Then
                            intTKs(idxName) = intTKs(idxName) + 1
                        Else
                            intKills(idxName) = intKills(idxName) + 1
                        End If
                    Else
                        intKills(idxName) = intKills(idxName) + 1
                    End If
                End If

                ' add death for person that has been killed
                idxName = getnameindex(victim, strPlayer, numberofplayers)
                intDeaths(idxName) = intDeaths(idxName) + 1
            End If

        Next

        Call update_playerlist()           ' update the kills and deaths list display

    End Sub
    Sub update_playerlist()
        Dim colt As String
        Dim colr As String
        Dim idx1 As Integer
        Dim newratio As Double
        Dim maxv, maxr As Long

        Form1.ListView2.BeginUpdate()
        Form1.ListView2.Items.Clear()

        maxv = 0                                            'to get overall width
        maxr = 0

        For idx1 = 1 To numberofplayers
            If intKills(idx1) > maxv Then maxv = intKills(idx1)
            If intDeaths(idx1) > maxr Then maxr = intDeaths(idx1)
        Next
        ' "00" pads to two digits; "#000" gives at least three. The largest kill count and the
        ' largest death count each set their own column's width.
        If maxv > 99 Then
            colt = "#000"
        Else
            colt = "00"
        End If
        If maxr > 99 Then
            colr = "#000"
        Else
            colr = "00"
        End If

        ' Each row gets two hidden sort keys past the six shown columns. Column 6 joins kills,
        ' ratio and 99 minus TKs; column 7 puts the ratio first. Take 12 kills, ratio 1.5 and 2
        ' TKs with colt "00". Column 6 then reads "12" & "001.500" & "97" = "1200150097". A
        ' descending sort puts more kills first, then the higher ratio, then fewer TKs.
        For idx1 = 1 To numberofplayers
            newratio = intKills(idx1) / Math.Max(intDeaths(idx1), 1) 'use ratio of kills to deaths; no deaths counts as one.
            '          strplayer, intkills, intdeaths, ratio, intTKs, sort keys
            Form1.ListView2.Items.Add(New ListViewItem(New String() {"", _
                                                                      strPlayer(idx1), _
                                                                      Format(intKills(idx1), colt), _
                                                                      Format(intDeaths(idx1), colr), _
                                                                       Format(newratio, "#00.00"), _
                                                                        Format(intTKs(idx1), "#00"), _
                                                                        Format(intKills(idx1), colt) & Format(newratio, "000.000") & Format(99 - intTKs(idx1), "00"), _
                                                                        Format(newratio, "000.00") & Format(intKills(idx1), colt) & Format(99 - intTKs(idx1), "00")}))

        Next

        If Form1.ListView2.Items.Count Then
            ' The column's Tag is passed as the ascending flag, so each column keeps its own
            ' direction.
            Call sortlistview(list2sortedcol, Form1.ListView2, Form1.ListView2.Columns(list2sortedcol).Tag)
            Call rank_listview2()
        End If

        Form1.cbMaps.Focus()
        Call update_clanlist()
        Form1.ListView2.EndUpdate()
    End Sub

    Sub update_clanlist()

        Dim colt As String
        Dim colr As String
        Dim idxClan As Integer
        Dim idx1 As Integer
        Dim newratio As Double
        Dim maxv, maxr As Long
        Dim sumK As Integer, sumD As Integer, sumT As Integer

        Form1.ListView5.BeginUpdate()                       'Clan listview
        Form1.ListView5.Items.Clear()

        If Form1.ListView2.Items.Count = 0 Then
            Form1.ListView5.EndUpdate()
            Exit Sub
        End If

        initialize_clans_data()                             'zero everything

        'compile the clan data. Assume first m letters of name specifies the clan.
        For idx1 = 1 To numberofplayers
            ' The clan is the first ClanTagSize characters of the name; a shorter name is its own
            ' clan. Tags compare case-insensitively here too.
            idxClan = getnameindex(Microsoft.VisualBasic.Left(strPlayer(idx1), ClanTagSize), strClan, numberofclans)
            intClanKills(idxClan) = intClanKills(idxClan) + intKills(idx1)            'add the kills and deaths to the players clan
            intClanDeaths(idxClan) = intClanDeaths(idxClan) + intDeaths(idx1)
            intClanTKs(idxClan) = intClanTKs(idxClan) + intTKs(idx1)
            sumK = sumK + intKills(idx1)
            sumD = sumD + intDeaths(idx1)
            sumT = sumT + intTKs(idx1)
        Next
        ' "TOTAL" is looked up after every clan, so as a new entry it lands at numberofclans. The
        ' loops below stop at numberofclans - 1 to leave it out.
        idxClan = getnameindex("TOTAL", strClan, numberofclans)     'the total for last line in ListView5
        intClanKills(idxClan) = sumK
        intClanDeaths(idxClan) = sumD
        intClanTKs(idxClan) = sumT

        For idx1 = 1 To numberofclans - 1
            If intClanKills(idx1) > maxv Then maxv = intClanKills(idx1)
            If intClanDeaths(idx1) > maxr Then maxr = intClanDeaths(idx1)
        Next
        ' "#00", "#000" and "#0000" pad to two, three and four digits according to the largest
        ' value.
        If maxv > 999 Then
            colt = "#0000"
        ElseIf maxv > 99 Then
            colt = "#000"
        Else
            colt = "#00"            ' set to a string of two #s.
        End If
        If maxr > 999 Then
            colr = "#0000"
        ElseIf maxr > 99 Then
            colr = "#000"
        Else
            colr = "#00"            ' set to a string of two #s.
        End If


        For idx1 = 1 To numberofclans - 1
            newratio = intClanKills(idx1) / Math.Max(intClanDeaths(idx1), 1)
            Form1.ListView5.Items.Add(New ListViewItem(New String() {"", _
                                                                      strClan(idx1), _
                                                                      Format(intClanKills(idx1), colt), _
                                                                      Format(intClanDeaths(idx1), colr), _
                                                                       Format(newratio, "#00.00"), _
                                                                        Format(intClanTKs(idx1), "#00")}))
        Next

        If Form1.ListView5.Items.Count Then
            Call sortlistview(2, Form1.ListView5, False)
            If sumK > 999 Then
                colt = "#0000"
            ElseIf sumK > 99 Then
                colt = "#000"
            Else
                colt = "#00"            ' set to a string of two #s.
            End If
            If sumD > 999 Then
                colr = "#0000"
            ElseIf sumD > 99 Then
                colr = "#000"
            Else
                colr = "#00"            ' set to a string of two #s.
            End If

            'calculate the total here
            idx1 = numberofclans
            newratio = intClanKills(idx1) / Math.Max(intClanDeaths(idx1), 1)
            ' The total row is added after sorting so it stays at the bottom. It is then ranked
            ' with the rest and selected by index numberofclans - 1, which is the last row.
            Form1.ListView5.Items.Add(New ListViewItem(New String() {"", strClan(idx1), _
                                                                      Format(intClanKills(idx1), colt), _
                                                                      Format(intClanDeaths(idx1), colr), _
                                                                       Format(newratio, "#00.00"), _
                                                                        Format(intClanTKs(idx1), "#00")}))


            Call rank_listview5()
            Form1.ListView5.Items(numberofclans - 1).Selected = True

        End If
        Form1.ListView5.EndUpdate()

    End Sub
    Sub update_weaponlist()

        Form1.ListView3.BeginUpdate()
        Form1.ListView3.Items.Clear()
        If numberofweapons = 0 Then
            Form1.ListView3.EndUpdate()
            Exit Sub
        End If

        Dim sum As Integer
        Dim idx As Integer
        Dim col As String                                   'size of the number 's string: "00 - ##0", "000-#000", etc.
        Dim ratio As Double

        For idx = 1 To numberofweapons
            ' When respawns are hidden, "Respawn" is left out of both the total and the rows, so
            ' the shown shares add up to 100.
            If Form1.ckbRespawns.Checked = False And strWeapons(idx) = "Respawn" Then
            Else
                sum = sum + intWeaponKills(idx)
            End If
        Next
        If sum > 999 Then                                   'for displaying totals in right format
            col = "#0000"
        ElseIf sum > 99 Then
            col = "#000"
        Else
            col = "#00"
        End If

        For idx = 1 To numberofweapons
            If Form1.ckbRespawns.Checked = False And strWeapons(idx) = "Respawn" Then
            Else
                ' Each weapon's share of the shown total in percent: 30 kills out of 120 gives
                ' 25.0.
                ratio = (intWeaponKills(idx) / sum) * 100
                Form1.ListView3.Items.Add(New ListViewItem(New String() {strWeapons(idx), Format(intWeaponKills(idx), col), Format(ratio, "###.0")}))
            End If
        Next

        ' The total row is always 100.0 and is sorted along with the weapons on column 1.
        Form1.ListView3.Items.Add(New ListViewItem(New String() {"{TOTAL}", Format(sum, col), Format(100, "##0.0")}))
        Call sortlistview(1, Form1.ListView3, False)
        Form1.ListView3.EndUpdate()
    End Sub

    Function KnownWeapon(ByRef lineread As String, ByRef WeaponFound As String) As Boolean
        Dim i As Integer
        For i = 1 To NUM_WEAPONS
            ' The compare is case-sensitive and includes the closing bracket and trailing space.
            ' So "[Rocket] " never matches a "[Rocket Launcher] " line, and both "[Mining laser] "
            ' and "[Mining Laser] " entries are needed to catch either spelling. The first match
            ' in table order wins. With no match the function returns False and WeaponFound is
            ' left as it was.
            If StrComp(weapon(i), Mid$(lineread, 1, Len(weapon(i))), CompareMethod.Binary) = 0 Then
                KnownWeapon = True
                'strip off the brackets and the trailing space.
                WeaponFound = Mid$(weapon(i), 2, Len(weapon(i)) - 3)

                Exit For
            End If
        Next i
    End Function

    'A "getnameindex" function will go through the list of names using a linear through the
    'array of name strings to find the particular name specified, Returns
    'an index into the name array. 0 = not found. Adds the name if it is new.
    Function getnameindex(ByRef name As String, ByRef oldnames() As String, ByRef numberof As Integer) As Integer

        Dim i As Integer
        For i = 1 To numberof
            If StrComp(name, oldnames(i), CompareMethod.Text) = 0 Then
                'we found the same one as already exists
                getnameindex = i
                Exit Function
            End If
        Next i

        numberof = numberof + 1
        If numberof > oldnames.GetUpperBound(0) Then
            numberof = numberof - 1
            getnameindex = 0            'we ran out of space allocated to the array
        Else
            oldnames(numberof) = name
            getnameindex = numberof
        End If
    End Function

    Sub rank_listview2()
        Dim objItem As Object
        Dim iCount As Integer
        iCount = 0                      'rank 1st, not 0th
        For Each objItem In Form1.ListView2.Items
            iCount = iCount + 1
            objItem.SubItems(PLAYERRANK).Text = Format(iCount, "00")
        Next
    End Sub

    Sub rank_listview5()
        Dim objItem As Object
        Dim iCount As Integer
        iCount = 0
        For Each objItem In Form1.ListView5.Items
            iCount = iCount + 1
            objItem.SubItems(0).Text = Format(iCount, "00")
        Next
    End Sub
    Sub sortlistview(ByVal column As Integer, ByRef alistview As ListView, ByVal ascending As Boolean)
        'Sort the listview by the column requested.
        'relies on the wrapper class sortwrapper.

        'Create the ArrayList that will be used to sort the values, so we don't modify text
        'directly. This is because sorts are based on value not text.
        'Add the ListViewItem to the ArrayList as a SortWrapper.
        'This allows sorting of subitems as well as regular items

        Dim idx As Integer
        Dim idx1 As Integer

        'sort the list based on the column requested.
        Dim numberOfItems As Integer = alistview.Items.Count
        Dim sortArray As New ArrayList
        For idx = 0 To numberOfItems - 1
            sortArray.Add(New Form1.SortWrapper(alistview.Items(idx), column))
        Next

        'sort the ArrayList
        'Use the IComparer interface to perform the comparison since we aren't
        'just directly comparing values that use the IComparable interface, such as string.
        sortArray.Sort(0, sortArray.Count, New Form1.SortWrapper.SortComparer(ascending))

        'Clear the listview control
        alistview.Items.Clear()

        'Loop through all the sorted items
        For idx1 = 0 To numberOfItems - 1
            'Use ctype to make typing easier since sortArray(i) is an object
            alistview.Items.Add(CType(sortArray(idx1), Form1.SortWrapper).sortItem)
        Next

    End Sub

    Public Sub display_website(ByVal help_file As String)
        ' Launches the web browser on help file.

        Dim reg_value As String
        Dim pos As Long
        Dim app_path As String
        Dim prog_id As Long
        Dim app_start_folder As String

        ' Read the Registry to find the web browser program.

        reg_value = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\HTTP\shell\open\command", "", Nothing)

        pos = Microsoft.VisualBasic.InStrRev(reg_value, ".exe", -1, CompareMethod.Text)

        If pos Then
            ' Keeps the text up to and including the last ".exe" (pos + 3 ends on the "e"),
            ' dropping any arguments after it.
            reg_value = Microsoft.VisualBasic.Left$(reg_value, pos + 3)
        End If

        app_start_folder = ""

        ' A missing or empty registry value ends here with a message.
        If Len(reg_value) <= 1 Then
            reg_value = "ERROR - " & prog_id & vbCr
            reg_value = reg_value & "The HTM extension is not associated" & vbCr & "with an application in the Registry."
            MsgBox(reg_value, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Cannot Launch " & help_file)
            Exit Sub
        End If

        pos = InStr(1, reg_value, ".exe", CompareMethod.Text)
        If pos Then
            ' The path is cut again before the first ".exe" and a leading quote removed. The
            ' command becomes that path followed by the quoted help file.
            reg_value = Microsoft.VisualBasic.Left$(reg_value, pos - 1)
        End If

        If Microsoft.VisualBasic.Left$(reg_value, 1) = Microsoft.VisualBasic.Chr(34) Then
            reg_value = Microsoft.VisualBasic.Right$(reg_value, Len(reg_value) - 1)
        End If

        app_path = reg_value & " """ & app_start_folder & help_file & """"

        ' A failed launch is ignored with no message.
        On Error Resume Next
        prog_id = Microsoft.VisualBasic.Shell(app_path, AppWinStyle.NormalFocus)

    End Sub

    Public Class RtbContextMenu
        Inherits ContextMenu

        Private mBox As System.Windows.Forms.TextBoxBase

        Sub New()
            MyBase.New()
            Me.MenuItems.Add("Undo", AddressOf Undo)
            Me.MenuItems.Add("-")
            Me.MenuItems.Add("Cut", AddressOf Cut)
            Me.MenuItems.Add("Copy", AddressOf Copy)
            Me.MenuItems.Add("Paste", AddressOf Paste)
            Me.MenuItems.Add("Delete", AddressOf [Delete])
            Me.MenuItems.Add("-")
            Me.MenuItems.Add("Select all", AddressOf SelectAll)
        End Sub
        ''' <summary>
        ''' Only a right click opens the menu; the box is kept for the handlers. The Enabled
        ''' settings rely on menu positions: 0 Undo, 2 Cut, 3 Copy, 4 Paste, 5 Delete, 7 Select all,
        ''' with separators at 1 and 6.
        ''' </summary>
        Public Sub Display(ByVal box As System.Windows.Forms.TextBoxBase, ByVal e As MouseEventArgs)
            If (e.Button And MouseButtons.Right) = MouseButtons.Right Then
                mBox = box
                MenuItems(0).Enabled = mBox.CanUndo
                MenuItems(2).Enabled = (mBox.SelectedText.Length > 0)
                MenuItems(3).Enabled = (mBox.SelectedText.Length > 0)
                MenuItems(4).Enabled = Clipboard.ContainsText
                MenuItems(5).Enabled = (mBox.SelectedText.Length > 0)
                MenuItems(7).Enabled = (mBox.Text.Length > 0)
                Show(mBox, e.Location)
            End If
        End Sub
        Private Sub Undo(ByVal sender As Object, ByVal e As EventArgs)
            mBox.Undo()
        End Sub
        Private Sub Cut(ByVal sender As Object, ByVal e As EventArgs)
            mBox.Cut()
        End Sub
        Private Sub Copy(ByVal sender As Object, ByVal e As EventArgs)
            mBox.Copy()
        End Sub
        Private Sub Paste(ByVal sender As Object, ByVal e As EventArgs)
            mBox.Paste()
        End Sub
        Private Sub Delete(ByVal sender As Object, ByVal e As EventArgs)
            ' Removes the selection by rebuilding Text, then puts the caret back where the
            ' selection began. Its length is read from SelectedText: under Mono, SelectionLength
            ' counts each line break in the selection twice.
            Dim start As Integer = mBox.SelectionStart
            mBox.Text = mBox.Text.Substring(0, start) & mBox.Text.Substring(start + mBox.SelectedText.Length)
            mBox.SelectionStart = start
            mBox.SelectionLength = 0
        End Sub
        Private Sub SelectAll(ByVal sender As Object, ByVal e As EventArgs)
            mBox.SelectionStart = 0
            mBox.SelectionLength = mBox.Text.Length
        End Sub
    End Class
    Public RtbContextMenu1 As Object = New RtbContextMenu
End Module
