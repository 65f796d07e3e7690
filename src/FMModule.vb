Partial Module FMModule
    Function create_montenegro(ByVal natar() As Byte, ByVal nat_clubar() As Byte, ByVal exear() As Byte, ByVal flag As Boolean, ByVal loading As Form, ByVal bar As ProgressBar, ByVal path As String, ByVal dialog As Form, ByVal dialog_lbl As Label, ByVal cityar() As Byte, ByVal indxar() As Byte, ByVal clubar() As Byte, ByVal fnamear() As Byte, ByVal snamear() As Byte, ByVal cnamear() As Byte, ByVal staffar() As Byte) As Integer

        Dim player_info As System.IO.FileInfo = New System.IO.FileInfo(path + "\Data\Patchers\All Montenegrin.csv")
        Dim club_info As System.IO.FileInfo = New System.IO.FileInfo(path + "\Data\Patchers\Montenegro clubs.txt")
        Dim city_info As System.IO.FileInfo = New System.IO.FileInfo(path + "\Data\Patchers\Montenegrin cities.txt")

        ' All three patcher files must exist before any array is touched. Otherwise only the error
        ' dialog is shown and nothing changes. The function returns 0 on both paths, so a caller
        ' cannot tell which one ran.
        If city_info.Exists = True And club_info.Exists = True And player_info.Exists = True Then


            Dim cities_array As New ArrayList 'array list of all the cities to find in the data file

            ' The count is read as a little-endian Int32 from a fixed offset in the index data. It
            ' bounds the city pass and also sets the progress bar maximum.
            Dim count As Integer = BitConverter.ToInt32(indxar, 800) 'number of cities in the city file
            Dim new_nat, old_nat As Integer
            ' Creation and removal share one code path. Swapping the old and new nationality codes
            ' makes the same passes move cities, clubs and players back.
            If flag = True Then
                new_nat = &H21
                old_nat = &HD1
            Else
                new_nat = &HD1
                old_nat = &H21
            End If
            insert_text_to_list(path + "\Data\Patchers\Montenegrin cities.txt", cities_array)

            ' The bar is reset before each pass because Maximum changes to that pass's count.
            loading.Text = "Changing cities nationality"
            bar.Minimum = 0
            bar.Maximum = count
            bar.Value = 0
            loading.Show()
            change_cities_nationality(cityar, cities_array, old_nat, new_nat, count, bar)

            ' This is the club count at offset 63. Like the city count, it bounds both the club
            ' pass and the bar.
            count = BitConverter.ToInt32(indxar, 63)
            loading.Text = "Changing clubs nationality"
            bar.Minimum = 0
            bar.Maximum = count
            bar.Value = 0

            Dim tbl_clubs As DataTable = New DataTable
            load_club_csv(path + "\Data\Patchers\Montenegro clubs.txt", tbl_clubs)
            Dim clubs_counter As Integer = 0

            ' clubs_counter starts at 0 and is later written into the nation record as the new
            ' nation's club total. That means the club pass must run before
            ' create_montenegro_nation.
            change_club_nationality(clubar, tbl_clubs, old_nat, new_nat, count, bar, clubs_counter)

            edit_euro(flag, path) 'changes the name in euro.cfg

            loading.Text = "Loading names"
            bar.Minimum = 0
            bar.Maximum = 3
            bar.Value = 0
            Dim fnames, snames, cnames As ArrayList
            fnames = New ArrayList
            snames = New ArrayList
            cnames = New ArrayList

            ' The three name lists are filled before the player pass because
            ' change_player_nationality takes them as arguments.
            insert_names(fnames, fnamear)
            bar.Value = bar.Value + 1
            insert_names(snames, snamear)
            bar.Value = bar.Value + 1
            insert_names(cnames, cnamear)

            count = BitConverter.ToInt32(indxar, 532)
            bar.Minimum = 0
            bar.Maximum = count
            bar.Value = 0

            loading.Text = "Changing players nationality"
            ' The player CSV is loaded into the same tbl_clubs table that the club pass used.
            load_players_csv(path + "\Data\Patchers\All Montenegrin.csv", tbl_clubs)
            Dim players_counter As Integer = 0
            change_player_nationality(staffar, tbl_clubs, old_nat, new_nat, count, bar, players_counter, fnames, snames, cnames)

            loading.Text = "Creating Montenegro"
            bar.Maximum = 2
            bar.Value = 1

            ' This runs last because it needs clubs_counter and players_counter from the earlier
            ' passes.
            create_montenegro_nation(natar, nat_clubar, exear, flag, clubs_counter, players_counter) 'creating the nation

            loading.Close()
        Else
            dialog_lbl.Text = "Can't create Montenegro" + vbCrLf + "Some files are missing"
            dialog.Text = "Error"
            dialog.ShowDialog()
        End If
        Return 0
    End Function

    Function create_montenegro_nation(ByVal natar() As Byte, ByVal nat_clubar() As Byte, ByVal exear() As Byte, ByVal flag As Boolean, ByVal clubs_counter As Integer, ByVal players_counter As Integer) As Integer
        Dim bytes As Byte()
        ' All loc + n writes are relative to this nation record in natar. The name sits at +4 and
        ' the game name 52 bytes later at +56. The same 52-byte gap separates 19177/19229 and
        ' 143511/143563 in nat_clubar, and 9848/9900 in ccar.
        Dim loc As Integer = 9570

        ' Every offset written in this branch is also written in the removal branch, including the
        ' renames. Keep the two branches symmetric, or removal leaves Montenegrin values behind.
        If flag = True Then
            rename(exear, 6131900, "MONTENEGRO") 'not in use
            rename(exear, 6135036, "Montenegro") 'part of text
            rename(natar, loc + 4, "Montenegro") 'nation name
            rename(natar, loc + 56, "Montenegro") 'nation game name
            rename(natar, loc + 83, "MNE") 'nation three letters name
            rename(natar, loc + 87, "Montenegrin") 'nationalty attribute
            rename(nat_clubar, 19177, "Montenegro") 'clubs nation name
            rename(nat_clubar, 19229, "Montenegro") 'clubs nation game name
            rename(nat_clubar, 143511, "Montenegro") 'clubs nation name (for a second part of the clubs)
            rename(nat_clubar, 143563, "Montenegro") 'clubs nation game name (for a second part of the clubs)
            rename(natar, 60614, "Serbia") 'changing Serbia nation game name for aligning 21 nation name
            rename(natar, 60666, "Serbia") 'changing Serbia nation three letters name for aligning 21 nation name
            rename(nat_clubar, 121433, "Serbia") 'changing Serbia clubs nation game name for aligning 21 nation name
            rename(nat_clubar, 121485, "Serbia") 'changing Serbia clubs nation three letters name for aligning 21 nation name
            rename(nat_clubar, 245186, "Serbia") 'changing Serbia clubs nation game name (frype FM) for aligning 21 nation name
            rename(nat_clubar, 245238, "Serbia") 'changing Serbia clubs nation game name (frype FM) for aligning 21 nation name
            rename(exear, 5968548, "Serbia") 'changing for aligning 21 nation name
            rename(exear, 6129984, "SERBIA") 'changing to Serbia
            rename(exear, 5968548, "Serbia") 'changing to Serbia
            natar(loc + 113) = 2
            natar(loc + 114) = 0
            natar(loc + 115) = 0 'setting as the first nation continent EU
            natar(loc + 116) = 0
            natar(loc + 117) = 8 'UDC set to 023608
            natar(loc + 118) = 6
            natar(loc + 119) = 23
            natar(loc + 120) = 0
            natar(loc + 121) = 0 'setting the same language as Bosnia
            natar(loc + 122) = 173 'setting the same UEFA value as Serbia
            natar(loc + 123) = 18
            natar(loc + 124) = 0
            natar(loc + 125) = 0 'setting the same UEFA value as Serbia
            natar(loc + 126) = 2
            natar(loc + 127) = 1 'setting same as place of birth as Serbia
            natar(loc + 128) = 185
            natar(loc + 129) = 23 'setting the same sk photos as Czeck
            natar(loc + 130) = 0
            natar(loc + 131) = 0 'setting the same sk photos as Czeck
            ' nat_clubar holds the nation values in two places, one near 19177 and one near
            ' 143511. Each value written to one place is also written to the other, and both
            ' mirror the matching natar field.
            nat_clubar(19278) = 185
            nat_clubar(19279) = 23 'setting the same club sk photos as Czeck
            nat_clubar(19280) = 0
            nat_clubar(19281) = 0 'setting the same club sk photos as Czeck
            nat_clubar(143031) = 185
            nat_clubar(143032) = 23 'setting the same club sk photos as Czeck
            nat_clubar(143033) = 0
            nat_clubar(143034) = 0 'setting the same club sk photos as Czeck

            natar(loc + 132) = 2 ' setting as the first nat reputation
            natar(loc + 133) = 6
            ' Only the low two bytes of the club count are stored at loc+134, so a count above
            ' 65535 wraps. Players get four bytes just below.
            bytes = BitConverter.GetBytes(clubs_counter)
            natar(loc + 134) = bytes(0)
            natar(loc + 135) = bytes(1) 'setting the number of clubs

            ' The global club total is read as Int16 and written back as two bytes, so it must
            ' stay within 0 to 32767. For example, a total of 1200 minus 40 moved clubs gives
            ' 1160, written as bytes 0x88, 0x04.
            bytes = BitConverter.GetBytes(BitConverter.ToInt16(natar, 60744) - clubs_counter)
            natar(60744) = bytes(0)
            natar(60745) = bytes(1) 'substracting the number of clubs from flobal number of clubs

            bytes = BitConverter.GetBytes(players_counter)
            natar(loc + 136) = bytes(0)
            natar(loc + 137) = bytes(1)
            natar(loc + 138) = bytes(2)
            natar(loc + 139) = bytes(3) 'setting the number of players

            ' The global player total at 60746 is a four-byte Int32. Moved players are taken out
            ' here and added back in the removal branch, so creating and then removing the nation
            ' leaves the total unchanged.
            bytes = BitConverter.GetBytes(BitConverter.ToInt32(natar, 60746) - players_counter)
            natar(60746) = bytes(0)
            natar(60747) = bytes(1)
            natar(60748) = bytes(2)
            natar(60749) = bytes(3) 'substracting the number of players from flobal number of players

            natar(loc + 140) = 0
            natar(loc + 141) = 0 'setting as the first nat reputation
            natar(loc + 142) = 160
            natar(loc + 143) = 15 'setting world reputation
            nat_clubar(19301) = 160
            nat_clubar(19302) = 15 'setting the first club reputation
            nat_clubar(143054) = 160
            nat_clubar(143055) = 15 'setting world reputation
            natar(loc + 144) = 10
            natar(loc + 145) = 0
            natar(loc + 146) = 0
            natar(loc + 147) = 0 'setting the first nat's league
            nat_clubar(19304) = 10
            nat_clubar(19305) = 0
            nat_clubar(19306) = 0
            nat_clubar(19307) = 0 'setting the first nat's league
            natar(loc + 148) = 4
            natar(loc + 149) = 0
            natar(loc + 150) = 0
            natar(loc + 151) = 0 'setting the second nat's league
            nat_clubar(19308) = 4
            nat_clubar(19309) = 0
            nat_clubar(19310) = 0
            nat_clubar(19311) = 0 'setting the second nat's league
            natar(loc + 152) = 4
            natar(loc + 153) = 0
            natar(loc + 154) = 0
            natar(loc + 155) = 0 'setting the third nat's league
            nat_clubar(19312) = 4
            nat_clubar(19313) = 0
            nat_clubar(19314) = 0
            nat_clubar(19315) = 0 'setting the third nat's league
            natar(loc + 156) = 1
            natar(loc + 157) = 0
            natar(loc + 158) = 0
            natar(loc + 159) = 0 'setting the forth nat's league
            nat_clubar(19316) = 1
            nat_clubar(19317) = 0
            nat_clubar(19318) = 0
            nat_clubar(19319) = 0 'setting the forth nat's league
            natar(loc + 160) = 254
            natar(loc + 161) = 255
            natar(loc + 162) = 255
            natar(loc + 163) = 255 'setting the international representation level
            natar(loc + 164) = 254
            natar(loc + 165) = 255
            natar(loc + 166) = 255
            natar(loc + 167) = 255 'setting the world reputation level
            natar(loc + 168) = 0
            natar(loc + 169) = 0
            natar(loc + 170) = 0
            natar(loc + 171) = 0 'setting the home reputation level 0 for first nat
            natar(loc + 172) = 0
            natar(loc + 173) = 160
            natar(loc + 174) = 97
            natar(loc + 175) = 64
            natar(loc + 256) = 225
            natar(loc + 257) = 122
            natar(loc + 258) = 20
            natar(loc + 259) = 174
            natar(loc + 260) = 71
            natar(loc + 261) = 225
            natar(loc + 262) = 250
            natar(loc + 263) = 63
            natar(loc + 264) = 0
            natar(loc + 265) = 0
            natar(loc + 266) = 0
            natar(loc + 267) = 0
            natar(loc + 268) = 0
            natar(loc + 269) = 0
            natar(loc + 270) = 224
            natar(loc + 271) = 63
            natar(loc + 272) = 1
            natar(loc + 273) = 0
            natar(loc + 274) = 0
            natar(loc + 275) = 0
            ' loc+276 receives 209, the same value as the &HD1 code (Yugoslavia) that
            ' create_montenegro passes as the old nationality when flag is True.
            natar(loc + 276) = 209
            natar(loc + 277) = 0
            natar(loc + 278) = 0
            natar(loc + 279) = 0
            natar(loc + 280) = 48 'latin name id 48
            natar(loc + 281) = 0
            natar(loc + 282) = 0
            natar(loc + 283) = 0 'setting
        Else
            ' Removal adds the counts back before the nation record is cleared. The counters must
            ' equal the ones used at creation, or the global club and player totals drift with
            ' every toggle.
            bytes = BitConverter.GetBytes(BitConverter.ToInt16(natar, 60744) + clubs_counter)
            natar(60744) = bytes(0)
            natar(60745) = bytes(1)
            bytes = BitConverter.GetBytes(BitConverter.ToInt32(natar, 60746) + players_counter)
            natar(60746) = bytes(0)
            natar(60747) = bytes(1)
            natar(60748) = bytes(2)
            natar(60749) = bytes(3)
            rename(exear, 6131900, "COMMONWEALTH_OF_SOVIET_STATES")
            rename(exear, 6135036, "Commonwealth of Soviet States")
            rename(natar, loc + 4, "Commonwealth of Soviet States") 'nation name
            rename(natar, loc + 56, "C.I.S") 'nation game name
            rename(natar, loc + 83, "CIS") 'nation three letters name
            rename(natar, loc + 87, "Commonwealth of Soviet St") 'nationality name
            rename(nat_clubar, 19177, "Commonwealth of Soviet States") 'clubs nation name
            rename(nat_clubar, 19229, "C.I.S") 'clubs nation game name
            rename(nat_clubar, 143511, "Commonwealth of Soviet States") 'clubs nation name (for a second part of the clubs)
            rename(nat_clubar, 143563, "C.I.S") 'clubs nation game name (for a second part of the clubs)
            rename(natar, 60614, "Yugoslavia") 'changing Serbia nation game name for aligning 21 nation name
            rename(natar, 60666, "Yugoslavia") 'changing Serbia nation three letters name for aligning 21 nation name
            rename(nat_clubar, 121433, "Yugoslavia") 'changing Serbia clubs nation game name for aligning 21 nation name
            rename(nat_clubar, 121485, "Yugoslavia") 'changing Serbia clubs nation three letters name for aligning 21 nation name
            rename(nat_clubar, 245186, "Yugoslavia") 'changing Serbia clubs nation game name (frype FM) for aligning 21 nation name
            rename(nat_clubar, 245238, "Yugoslavia") 'changing Serbia clubs nation game name (frype FM) for aligning 21 nation name
            rename(exear, 5968548, "Yugoslavia") 'changing for aligning 21 nation name
            rename(exear, 6129984, "YUGOSLAVIA")
            rename(exear, 5968548, "Yugoslavia")
            ' The bytes 254, 255, 255, 255 form the little-endian Int32 -2. Removal writes this
            ' into most four-byte fields where creation wrote small positive values.
            natar(loc + 113) = 254
            natar(loc + 114) = 255
            natar(loc + 115) = 255
            natar(loc + 116) = 255 'setting as the last nation continent EU
            natar(loc + 117) = 8 'setting date
            natar(loc + 118) = 6

            natar(loc + 119) = 0
            natar(loc + 120) = 0 'setting the same language as first nat
            natar(loc + 121) = 0

            natar(loc + 122) = 254
            natar(loc + 123) = 255 'setting the same UEFA value as first nat
            natar(loc + 124) = 255
            natar(loc + 125) = 255 'setting the same UEFA value as first nat

            natar(loc + 126) = 0
            natar(loc + 127) = 1 'setting same as place of birth as first nat

            natar(loc + 128) = 254
            natar(loc + 129) = 255 'setting the same sk photos as first nat
            natar(loc + 130) = 255
            natar(loc + 131) = 255 'setting the same sk photos as first nat

            nat_clubar(19278) = 254
            nat_clubar(19279) = 255 'setting the same sk photos as first nat
            nat_clubar(19280) = 255
            nat_clubar(19281) = 255 'setting the same sk photos as first nat

            nat_clubar(143031) = 254
            nat_clubar(143032) = 255 'setting the same sk photos as first nat
            nat_clubar(143033) = 255
            nat_clubar(143034) = 255 'setting the same sk photos as first nat

            ' The club and player counts are zeroed here. The global totals were already restored
            ' at the top of this branch, so the order of these two steps does not matter.
            natar(loc + 132) = 0
            natar(loc + 133) = 0
            natar(loc + 134) = 0
            natar(loc + 135) = 0 'setting the number of clubs
            natar(loc + 136) = 0
            natar(loc + 137) = 0
            natar(loc + 138) = 0
            natar(loc + 139) = 0 'setting the number of players
            natar(loc + 140) = 0
            natar(loc + 141) = 0 'setting as the first nat reputation
            natar(loc + 142) = 0
            nat_clubar(19301) = 0
            nat_clubar(19302) = 0
            nat_clubar(143054) = 0
            nat_clubar(143055) = 0

            natar(loc + 143) = 0 'setting world reputation
            natar(loc + 144) = 254
            natar(loc + 145) = 255
            natar(loc + 146) = 255
            natar(loc + 147) = 255 'setting the first nat's league
            nat_clubar(19304) = 254
            nat_clubar(19305) = 255
            nat_clubar(19306) = 255
            nat_clubar(19307) = 255 'setting the first nat's league
            natar(loc + 148) = 254
            natar(loc + 149) = 255
            natar(loc + 150) = 255
            natar(loc + 151) = 255 'setting the second nat's league
            nat_clubar(19308) = 254
            nat_clubar(19309) = 255
            nat_clubar(19310) = 255
            nat_clubar(19311) = 255 'setting the second nat's league
            natar(loc + 152) = 254
            natar(loc + 153) = 255
            natar(loc + 154) = 255
            natar(loc + 155) = 255 'setting the third nat's league
            nat_clubar(19312) = 254
            nat_clubar(19313) = 255
            nat_clubar(19314) = 255
            nat_clubar(19315) = 255 'setting the third nat's league
            natar(loc + 156) = 254
            natar(loc + 157) = 255
            natar(loc + 158) = 255
            natar(loc + 159) = 255 'setting the forth nat's league
            nat_clubar(19316) = 254
            nat_clubar(19317) = 255
            nat_clubar(19318) = 255
            nat_clubar(19319) = 255 'setting the forth nat's league
            natar(loc + 160) = 254
            natar(loc + 161) = 255
            natar(loc + 162) = 255
            natar(loc + 163) = 255 'setting the international representation level
            natar(loc + 164) = 254
            natar(loc + 165) = 255
            natar(loc + 166) = 255
            natar(loc + 167) = 255 'setting the world reputation level
            natar(loc + 168) = 0
            natar(loc + 169) = 0
            natar(loc + 170) = 0
            natar(loc + 171) = 0 'setting the home reputation 0 for first nat
            natar(loc + 172) = 0
            natar(loc + 173) = 0
            natar(loc + 174) = 0
            natar(loc + 175) = 0
            natar(loc + 256) = 0 'setting the current reputation 0 for first nat
            natar(loc + 257) = 0
            natar(loc + 258) = 0
            natar(loc + 259) = 0
            natar(loc + 260) = 0
            natar(loc + 261) = 0
            natar(loc + 262) = 0
            natar(loc + 263) = 0
            natar(loc + 264) = 0
            natar(loc + 265) = 0
            natar(loc + 266) = 0
            natar(loc + 267) = 0
            natar(loc + 268) = 0
            natar(loc + 269) = 0
            natar(loc + 270) = 0
            natar(loc + 271) = 0 'latin name id 0
            natar(loc + 272) = 254
            natar(loc + 273) = 255
            natar(loc + 274) = 255
            natar(loc + 275) = 255 'setting
            natar(loc + 276) = 254
            natar(loc + 277) = 255
            natar(loc + 278) = 255
            natar(loc + 279) = 255 'setting
            natar(loc + 280) = 254
            natar(loc + 281) = 255
            natar(loc + 282) = 255
            natar(loc + 283) = 255 'setting
        End If

        Return 0
    End Function
    ''' <summary>
    ''' This toggles one four-byte field at offset +113 in three nation records.
    ''' create_montenegro_nation uses the same offset for the continent value. Each branch writes
    ''' the exact inverse of the other, so repeated toggling returns to the start state.
    ''' </summary>
    Function move_australia(ByVal natar() As Byte, ByVal flag As Boolean) As Integer
        Dim australia_loc As Integer = 3190
        Dim euro_loc As Integer = 54230
        Dim changes_loc As Integer = 35960

        If flag = True Then
            natar(australia_loc + 113) = 1 'sea the first nation strength level
            natar(australia_loc + 114) = 0 'sea 
            natar(australia_loc + 115) = 0 'sea 
            natar(australia_loc + 116) = 0 'sea
            natar(euro_loc + 113) = 4 'setting the second nation star level
            natar(euro_loc + 114) = 0 'setting
            natar(euro_loc + 115) = 0 'setting
            natar(euro_loc + 116) = 0 'setting
            ' This record is set to -2 when Australia is moved and to 1 when it is moved back.
            natar(changes_loc + 113) = 254
            natar(changes_loc + 114) = 255
            natar(changes_loc + 115) = 255
            natar(changes_loc + 116) = 255
        Else
            natar(australia_loc + 113) = 4 'setting the first nation star level
            natar(australia_loc + 114) = 0 'setting
            natar(australia_loc + 115) = 0 'setting
            natar(australia_loc + 116) = 0 'setting
            natar(euro_loc + 113) = 254 'sea the first nation strength level
            natar(euro_loc + 114) = 255 'sea 
            natar(euro_loc + 115) = 255 'sea 
            natar(euro_loc + 116) = 255 'sea
            natar(changes_loc + 113) = 1
            natar(changes_loc + 114) = 0
            natar(changes_loc + 115) = 0
            natar(changes_loc + 116) = 0
        End If
        Return 0
    End Function
    ''' <summary>
    ''' The offsets form two pairs 28 bytes apart, each a B team name followed by its parent name.
    ''' Both pairs must receive the same strings.
    ''' </summary>
    Function B_teams_changes(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        If flag = True Then
            rename(exear, 6101940, "Villarreal C.F. B")
            rename(exear, 6101968, "Villarreal C.F.")
            rename(exear, 6164576, "Villarreal C.F. B")
            rename(exear, 6164604, "Villarreal C.F.")
        Else
            rename(exear, 6101940, "Sport Lisboa e Benfica B")
            rename(exear, 6101968, "Sport Lisboa e Benfica")
            rename(exear, 6164576, "Sport Lisboa e Benfica B")
            rename(exear, 6164604, "Sport Lisboa e Benfica")
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Each offset renamed in this branch is renamed in the else branch. A new club needs an entry
    ''' in both, or removal leaves the new name in place.
    ''' </summary>
    Function Mercosur_Cup(ByVal exear() As Byte, ByVal ccar() As Byte, ByVal flag As Boolean) As Integer
        If flag = True Then
            rename(exear, 6168296, "Saprissa")
            rename(exear, 6168120, "Police FC")
            rename(exear, 6166024, "Transvaal")
            rename(exear, 6168264, "Pumas UNAM")
            rename(exear, 6168028, "Defence Force")
            rename(exear, 6168280, "Piñar del Rio")
            rename(exear, 6165988, "Deportivo Toluca")
            rename(exear, 6165936, "Club Guadalajara")
            rename(exear, 6166432, "Club Deportivo León")
            rename(exear, 6168064, "Club Monarcas Morelia")
            rename(exear, 5809260, "Club Deportivo Necaxa")
            rename(exear, 6166068, "Club Sport Cartaginés")
            rename(exear, 5808868, "Club de Fútbol América")
            rename(exear, 5809392, "Club Deportivo Pachuca")
            rename(exear, 6166332, "Club Deportivo Olimpia")
            rename(exear, 5808808, "Club de Fútbol Atlante")
            rename(exear, 5808900, "Club Deportivo Cruz Azul")
            rename(exear, 6166296, "Club Puebla de la Franja")
            rename(exear, 6166092, "Liga Deportiva Alajuelense")
            rename(exear, 6166168, "Club Social y Deportivo Municipal")
            rename(exear, 6141916, "CONCACAF Cup") 'changing string 
            ' ccar stores a full cup name at 9848 and a short one at 9900. Creation writes the
            ' same text to both, while removal restores two different texts.
            rename(ccar, 9848, "CONCACAF Cup") 'changing string 
            rename(ccar, 9900, "CONCACAF Cup") 'changing string 
        Else
            rename(exear, 6168296, "River Plate")
            rename(exear, 6168120, "Boca Juniors")
            rename(exear, 6166024, "Club Olimpia")
            rename(exear, 6168264, "Independiente")
            rename(exear, 6168028, "Rosario Central")
            rename(exear, 6168280, "Vélez Sarsfield")
            rename(exear, 6165988, "Club Cerro Porteño")
            rename(exear, 6165936, "Club Atlético Peñarol")
            rename(exear, 6166432, "Cruzeiro Esporte Clube")
            rename(exear, 6168064, "San Lorenzo de Almagro")
            rename(exear, 5809260, "São Paulo Futebol Clube")
            rename(exear, 6166068, "Club Nacional de Fútbol")
            rename(exear, 5808868, "Clube de Regatas do Flamengo")
            rename(exear, 5809392, "Sociedade Esportiva Palmeiras")
            rename(exear, 6166332, "Clube de Regatas Vasco da Gama")
            rename(exear, 5808808, "Sport Club Corinthians Paulista")
            rename(exear, 5808900, "Grêmio Foot-Ball Porto-Alegrense")
            rename(exear, 6166296, "Club Social y Deportivo Colo Colo")
            rename(exear, 6166092, "Club Deportivo Universidad Católica")
            rename(exear, 6166168, "Club de Fútbol de la Universidad de Chile")
            rename(exear, 6141916, "South American Copa Mercosur")
            rename(ccar, 9848, "South American Copa Mercosur")
            rename(ccar, 9900, "Copa Mercosur")


        End If
        Return 0
    End Function
    ''' <summary>
    ''' Two patch sites, 10176 bytes apart, receive the same byte pattern. The else branch writes
    ''' its own set to exactly the same offsets, so switching the option back and forth is
    ''' reversible.
    ''' </summary>
    Function danish_leagues_use_same_fixtures(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        If flag = True Then
            overwrite(exear, 1382886, &H61)
            overwrite(exear, 1382887, &H8)
            overwrite(exear, 1383019, &HE9)
            overwrite(exear, 1383020, &H4B)
            overwrite(exear, 1383021, &HF)
            overwrite(exear, 1383022, &H0)
            overwrite(exear, 1383023, &H0)
            overwrite(exear, 1383024, &HC2)
            overwrite(exear, 1383025, &H10)
            overwrite(exear, 1383026, &H0)
            overwrite(exear, 1383027, &H90)
            overwrite(exear, 1393062, &H61)
            overwrite(exear, 1393063, &H8)
            overwrite(exear, 1393195, &HE9)
            overwrite(exear, 1393197, &HE7)
            overwrite(exear, 1393198, &HFF)
            overwrite(exear, 1393199, &HFF)
            overwrite(exear, 1393200, &HC2)
            overwrite(exear, 1393201, &H10)
            overwrite(exear, 1393202, &H0)
            overwrite(exear, 1393203, &H90)
            'changing for the correct display in game
        Else
            overwrite(exear, 1382886, &H9E)
            overwrite(exear, 1382887, &H7)
            overwrite(exear, 1383019, &H66)
            overwrite(exear, 1383020, &H8B)
            overwrite(exear, 1383021, &H47)
            overwrite(exear, 1383022, &H40)
            overwrite(exear, 1383023, &H6A)
            overwrite(exear, 1383024, &H0)
            overwrite(exear, 1383025, &H50)
            overwrite(exear, 1383026, &H6A)
            overwrite(exear, 1383027, &H1)
            overwrite(exear, 1393062, &H9E)
            overwrite(exear, 1393063, &H7)
            overwrite(exear, 1393195, &H66)
            overwrite(exear, 1393197, &H47)
            overwrite(exear, 1393198, &H40)
            overwrite(exear, 1393199, &H6A)
            overwrite(exear, 1393200, &H0)
            overwrite(exear, 1393201, &H50)
            overwrite(exear, 1393202, &H6A)
            overwrite(exear, 1393203, &H1)

        End If
        Return 0
    End Function

    ''' <summary>
    ''' Three values are written at two sites each: 3992093/4000893, 3995670/4003126 and
    ''' 3996051/4003564. Both members of a pair always get the same value. With no Return statement,
    ''' the function yields the Integer default 0.
    ''' </summary>
    Function Portuguese_League_changes(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        If flag = True Then
            overwrite(exear, 3992093, &H1E)
            overwrite(exear, 3995670, &H10)
            overwrite(exear, 4000893, &H1E)
            overwrite(exear, 4003126, &H10)
            overwrite(exear, 3996051, &H96)
            overwrite(exear, 4003564, &H96)
        Else
            overwrite(exear, 3992093, &H22)
            overwrite(exear, 3995670, &H12)
            overwrite(exear, 4000893, &H22)
            overwrite(exear, 4003126, &H12)
            overwrite(exear, 3996051, &H8E)
            overwrite(exear, 4003564, &H8E)

        End If
    End Function

    ''' <summary>
    ''' The character index from clubstr.IndexOf is used as a byte offset into clubar, so clubstr
    ''' must hold exactly one character per byte of clubar.
    ''' </summary>
    Function MLS_teams_names_changes(ByVal exear() As Byte, ByVal clubar() As Byte, ByVal clubstr As String, ByVal flag As Boolean) As Integer
        If flag = True Then
            rename(exear, 6163908, "Chivas USA")
            ' The old name's length tells rename_mls how many bytes the current name covers. For
            ' example, "Miami Fusion FC" covers 15 bytes and its replacement "Chivas USA" has 10.
            rename_mls(clubar, clubstr.IndexOf("Miami Fusion FC"), "Chivas USA", "Miami Fusion FC".Length)
            rename(exear, 6163864, "Houston Dynamo")
            rename_mls(clubar, clubstr.IndexOf("Tampa Bay Mutiny"), "Houston Dynamo", "Tampa Bay Mutiny".Length)
            rename(exear, 6163780, "Red Bull New York")
            ' "Red Bull New York" has 17 characters, one more than the 16 covered by "NY/NJ
            ' Metrostars".
            rename_mls(clubar, clubstr.IndexOf("NY/NJ Metrostars"), "Red Bull New York", "NY/NJ Metrostars".Length)
        Else
            ' IndexOf returns -1 when the old name is absent, such as when the same direction is
            ' applied twice. rename_mls then receives -1 as the position.
            rename(exear, 6163908, "Miami Fusion FC")
            rename_mls(clubar, clubstr.IndexOf("Chivas USA"), "Miami Fusion FC", "Chivas USA".Length)
            rename(exear, 6163864, "Tampa Bay Mutiny")
            rename_mls(clubar, clubstr.IndexOf("Houston Dynamo"), "Tampa Bay Mutiny", "Houston Dynamo".Length)
            rename(exear, 6163780, "NY/NJ Metrostars")
            rename_mls(clubar, clubstr.IndexOf("Red Bull New York"), "NY/NJ Metrostars", "Red Bull New York".Length)
        End If
        Return 0
    End Function

    Function Leagues_names_changes(ByVal exear() As Byte, ByVal ccar() As Byte, ByVal flag As Boolean) As Integer
        Dim ccchar(ccar.Length - 1) As Char
        fill_chars(ccar, ccchar)
        Dim ccstr As String = New String(ccchar)
        If flag = True Then
            rename(exear, &H5DBE30, "Scottish Premier League")
            rename_mls(ccar, ccstr.IndexOf("Scottish Premier Division"), "Scottish Premier League", "Scottish Premier Division".Length)
        Else
            rename(exear, &H5DBE30, "Scottish Premier Division")
            rename_mls(ccar, ccstr.IndexOf("Scottish Premier League"), "Scottish Premier Division", "Scottish Premier League".Length)
        End If
        Return 0
    End Function

    Function points_deduction(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        If flag = True Then
            overwrite(exear, &H1542A8, &H50)
        Else
            overwrite(exear, &H1542A8, &H56)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The bytes this switch changes are not known, so it changes nothing.
    ''' </summary>
    Function brazilian_tv_rights(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' The bytes this switch changes are not known, so it changes nothing.
    ''' </summary>
    Function Argentinian_tv_rights(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' The bytes this switch changes are not known, so it changes nothing.
    ''' </summary>
    Function world_cup_fix(ByVal exear() As Byte, ByVal flag As Boolean) As Integer
        Return 0
    End Function

    Function overwrite(ByVal array() As Byte, ByVal offset As Integer, ByVal value As Byte) As Integer
        array(offset) = value
        Return 0
    End Function

    ''' <summary>
    ''' Text fields are one byte a character (Latin-1), ended by a 0 byte.
    ''' </summary>
    Function rename(ByVal array() As Byte, ByVal offset As Integer, ByVal text As String) As Integer
        For i As Integer = 0 To text.Length - 1
            array(offset + i) = CByte(AscW(text(i)))
        Next
        array(offset + text.Length) = 0
        Return 0
    End Function

    Function retrieve_name(ByVal offset As Integer, ByVal array() As Byte) As String
        Dim name As String = ""
        Do While array(offset) <> 0
            name = name & ChrW(array(offset))
            offset = offset + 1
        Loop
        Return name
    End Function

    ''' <summary>
    ''' A position below 0 means the old name was not found, and nothing changes.
    ''' </summary>
    Function rename_mls(ByVal array() As Byte, ByVal position As Integer, ByVal text As String, ByVal old_length As Integer) As Integer
        If position >= 0 Then
            rename(array, position, text)
            For i As Integer = text.Length + 1 To old_length - 1
                array(position + i) = 0
            Next
        End If
        Return 0
    End Function

    Function fill_array(ByVal file As System.IO.FileInfo, ByVal array() As Byte) As Integer
        Dim bytes() As Byte = System.IO.File.ReadAllBytes(file.FullName)
        System.Array.Copy(bytes, array, bytes.Length)
        Return 0
    End Function

    Function write_array(ByVal file As System.IO.FileInfo, ByVal array() As Byte) As Integer
        Using stream As New System.IO.FileStream(file.FullName, System.IO.FileMode.Open)
            stream.Write(array, 0, file.Length)
        End Using
        Return 0
    End Function

    Function fill_chars(ByVal bytes() As Byte, ByVal chars() As Char) As Integer
        For i As Integer = 0 To bytes.Length - 1
            chars(i) = ChrW(bytes(i))
        Next
        Return 0
    End Function

    Function insert_text_to_list(ByVal path As String, ByVal list As ArrayList) As Integer
        For Each line As String In System.IO.File.ReadAllLines(path)
            If line <> "" Then
                list.Add(line)
            End If
        Next
        Return 0
    End Function

    Function load_club_csv(ByVal path As String, ByVal table As DataTable) As Integer
        table.Reset()
        table.Columns.Add("name")
        Dim lines As New ArrayList
        insert_text_to_list(path, lines)
        For Each line As String In lines
            table.Rows.Add(line)
        Next
        Return 0
    End Function

    Function load_players_csv(ByVal path As String, ByVal table As DataTable) As Integer
        table.Reset()
        table.Columns.Add("first_name")
        table.Columns.Add("second_name")
        table.Columns.Add("common_name")
        Dim lines As New ArrayList
        insert_text_to_list(path, lines)
        For Each line As String In lines
            table.Rows.Add(line.Split(","c))
        Next
        Return 0
    End Function

    ''' <summary>
    ''' A name file holds 60-byte records, the name at +0; a staff name id is the record's number.
    ''' </summary>
    Function insert_names(ByVal list As ArrayList, ByVal names() As Byte) As Integer
        For i As Integer = 0 To names.Length \ 60 - 1
            list.Add(retrieve_name(i * 60, names))
        Next
        Return 0
    End Function

    Function change_cities_nationality(ByVal cityar() As Byte, ByVal cities As ArrayList, ByVal old_nat As Integer, ByVal new_nat As Integer, ByVal count As Integer, ByVal bar As ProgressBar) As Integer
        Dim names As New ArrayList
        For Each name As String In cities
            names.Add(convert_latin_letters(name))
        Next
        For i As Integer = 0 To count - 1
            If BitConverter.ToInt32(cityar, i * 56 + 31) = old_nat AndAlso names.Contains(convert_latin_letters(retrieve_name(i * 56 + 4, cityar))) Then
                System.Array.Copy(BitConverter.GetBytes(new_nat), 0, cityar, i * 56 + 31, 4)
            End If
            bar.Value = i + 1
        Next
        Return 0
    End Function

    Function change_club_nationality(ByVal clubar() As Byte, ByVal table As DataTable, ByVal old_nat As Integer, ByVal new_nat As Integer, ByVal count As Integer, ByVal bar As ProgressBar, ByRef counter As Integer) As Integer
        Dim names As New ArrayList
        For Each row As DataRow In table.Rows
            names.Add(convert_latin_letters(row(0)))
        Next
        For i As Integer = 0 To count - 1
            If BitConverter.ToInt32(clubar, i * 581 + 83) = old_nat AndAlso names.Contains(convert_latin_letters(retrieve_name(i * 581 + 4, clubar))) Then
                System.Array.Copy(BitConverter.GetBytes(new_nat), 0, clubar, i * 581 + 83, 4)
                counter = counter + 1
            End If
            bar.Value = i + 1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' A player matches a row by first and second name, or by a common name that the row has.
    ''' </summary>
    Function change_player_nationality(ByVal staffar() As Byte, ByVal table As DataTable, ByVal old_nat As Integer, ByVal new_nat As Integer, ByVal count As Integer, ByVal bar As ProgressBar, ByRef counter As Integer, ByVal fnames As ArrayList, ByVal snames As ArrayList, ByVal cnames As ArrayList) As Integer
        Dim rows(table.Rows.Count - 1)() As String
        For r As Integer = 0 To rows.Length - 1
            rows(r) = New String() {convert_latin_letters(table.Rows(r)(0)), convert_latin_letters(table.Rows(r)(1)), convert_latin_letters(table.Rows(r)(2))}
        Next
        For i As Integer = 0 To count - 1
            Dim loc As Integer = i * 110
            If BitConverter.ToInt32(staffar, loc + 26) = old_nat Then
                Dim first As String = convert_latin_letters(fnames(BitConverter.ToInt32(staffar, loc + 4)))
                Dim second As String = convert_latin_letters(snames(BitConverter.ToInt32(staffar, loc + 8)))
                Dim common As String = ""
                If BitConverter.ToInt32(staffar, loc + 12) >= 0 Then
                    common = convert_latin_letters(cnames(BitConverter.ToInt32(staffar, loc + 12)))
                End If
                For Each row As String() In rows
                    If (row(0) = first And row(1) = second) Or (row(2) <> "" AndAlso row(2) = common) Then
                        System.Array.Copy(BitConverter.GetBytes(new_nat), 0, staffar, loc + 26, 4)
                        counter = counter + 1
                        Exit For
                    End If
                Next
            End If
            bar.Value = i + 1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' euro.cfg names nations by their names; Yugoslavia becomes Serbia with Montenegro and back.
    ''' </summary>
    Function edit_euro(ByVal flag As Boolean, ByVal path As String) As Integer
        Dim euro As String = path + "\Data\euro.cfg"
        Dim latin As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Dim text As String = System.IO.File.ReadAllText(euro, latin)
        If flag = True Then
            text = text.Replace("Yugoslavia", "Serbia")
        Else
            text = text.Replace("Serbia", "Yugoslavia")
        End If
        System.IO.File.WriteAllText(euro, text, latin)
        Return 0
    End Function
End Module
