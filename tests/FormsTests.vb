''' <summary>
''' Drives the program's forms end to end on generated game folders. Each test makes a folder with
''' NewGame and opens it through the Open_file window with OpenGame, then ticks boxes on Form1 and
''' presses Save or Uninstall inside Dialogs, which gathers each Dialog1 title and message. It then
''' reopens the folder and reads raw file bytes to check what was written. Offsets follow the fixed
''' record sizes of the generated files: 581 bytes per club, 107 per club competition, 290 per
''' nation, 56 per city and 110 per staff member. Dispose closes every form after each test, so the
''' next test starts with closed windows.
''' </summary>
Public Class FormsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit calls this after each test. The open forms are copied into an ArrayList first, because
    ''' closing a form removes it from Application.OpenForms, and that collection must not change
    ''' while it is being walked.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In New ArrayList(Application.OpenForms)
            form.Close()
        Next
    End Sub

    ''' <summary>
    ''' These are the nine option boxes. Select_all_cbx is left out because the tests check it only
    ''' through its effect on these.
    ''' </summary>
    Private Function Boxes(ByVal form As Form1) As CheckBox()
        Return {form.league_names_cbx, form.foreign_restrictions, form.B_teams, form.MLS_names, form.subs_cbx, form.Montenegro_cbx, form.Australia_cbx, form.Deduction_cbx, form.Fixture_date_cbx}
    End Function

    <Fact>
    Public Sub Start_shows_the_game_folder_from_the_registry()
        Dim folder As String = NewGame()
        ' Main writes the folder again and stores it as the Location registry value, which the
        ' program is expected to read at start.
        StandInGame.StandInGame.Main({folder, Patchers()})
        Using program As Process = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TelvaLor.exe") & """")
            ' WaitForExit returning False after 3 seconds means the program was still running, so
            ' it started without exiting early. It is then killed.
            Assert.False(program.WaitForExit(3000))
            program.Kill()
        End Using
        Forms.Open_file.Show()
        Assert.Equal("quariren Addon v2.17", Forms.Open_file.Text)
        Assert.Equal(folder, Forms.Open_file.Path.Text)
    End Sub

    <Fact>
    Public Sub Set_settings_checks_the_folder()
        ' An empty path is expected to raise Dialog1 and leave it open when SetSettings returns,
        ' so the test closes it itself.
        SetSettings("")
        Assert.Equal("No folder was selected", Forms.Dialog1.error_lbl.Text)
        Assert.True(Forms.Dialog1.Visible)
        Forms.Dialog1.Close()

        Dim folder As String = NewGame()
        ' With euro.cfg removed, the folder counts as incomplete and is rejected.
        IO.File.Delete(Path.Combine(folder, "Data", "euro.cfg"))
        SetSettings(folder)
        Assert.Equal("Wrong folder!" & vbCrLf & "Some files are missing", Forms.Dialog1.error_lbl.Text)
        Forms.Dialog1.Close()

        ' A freshly written folder has nothing applied, so every box is expected clear.
        Dim form As Form1 = OpenGame(NewGame())
        Assert.True(form.Visible)
        Assert.Equal("quariren Addon v2.17", form.Text)
        Assert.All(Boxes(form), Sub(box) Assert.False(box.Checked))
    End Sub

    <Fact>
    Public Sub Apply_then_uninstall_patches_and_restores_the_game()
        Dim folder As String = NewGame()
        ' These bytes are kept so the uninstall at the end can be checked against them byte for
        ' byte.
        Dim clubs() As Byte = Bytes(folder, "Data/club.dat")
        Dim form As Form1 = OpenGame(folder)
        ' Every option except Montenegro_cbx is ticked, so the reopened form is expected to show
        ' exactly these checked.
        Dim ticked() As CheckBox = {form.league_names_cbx, form.foreign_restrictions, form.B_teams, form.MLS_names, form.subs_cbx, form.Australia_cbx, form.Deduction_cbx, form.Fixture_date_cbx}
        For Each box As CheckBox In ticked
            box.Checked = True
        Next
        ' Exactly one dialog is expected; any error message would add an entry and fail the check.
        Assert.Equal({"Done|Changes applied"}, Dialogs(AddressOf form.Save.PerformClick))
        form.Close()

        form = OpenGame(folder)
        Assert.All(Boxes(form), Sub(box) Assert.Equal(box IsNot form.Montenegro_cbx, box.Checked))
        Dim exe() As Byte = Bytes(folder, "cm0102.exe")
        Dim cc() As Byte = Bytes(folder, "Data/club_comp.dat")
        Dim club() As Byte = Bytes(folder, "Data/club.dat")
        ' The club names sit at 4 + 581·i, so 4, 585 and 1166 are clubs 0 to 2, the three US clubs
        ' with nation 0.
        Assert.Equal({"Chivas USA", "Houston Dynamo", "Red Bull New York"}, {Text(club, 4), Text(club, 585), Text(club, 1166)})
        ' "Chivas USA" ends at byte 10 of the name, but the old "Miami Fusion FC" had a space at
        ' position 12. The zero expected here means the leftover tail of the longer old name is
        ' cleared.
        Assert.Equal(0, club(4 + 12))
        ' The same new name is expected both in the executable and in club_comp.dat record 92,
        ' since 9848 = 92·107 + 4.
        Assert.Equal("CONCACAF Cup", Text(exe, 6141916))
        Assert.Equal("CONCACAF Cup", Text(cc, 9848))
        Assert.Equal("Scottish Premier League", Text(exe, &H5DBE30))
        Assert.Equal("Scottish Premier League", Text(cc, 5 * 107 + 4))
        ' "Scottish Premier League" (23 letters) ends with a zero at +23, while the old "Scottish
        ' Premier Division" still had a letter at +24. That byte is expected to be zero too.
        Assert.Equal(0, cc(5 * 107 + 4 + 24))
        ' The executable began as all zero bytes, yet this byte holds &H50 here and &H56 after
        ' uninstall, so both steps write known values.
        Assert.Equal(&H50, exe(&H1542A8))
        ' Nation record 11 was written with 4 at +113 and is expected to hold 1 after
        ' Australia_cbx is applied.
        Assert.Equal(1, Bytes(folder, "Data/nation.dat")(11 * 290 + 113))
        Assert.Equal(6291456, exe.Length)
        Assert.Equal(clubs.Length, club.Length)

        Assert.Equal({"Done|Patch uninstalled"}, Dialogs(AddressOf form.Uninstall.PerformClick))
        form.Close()
        form = OpenGame(folder)
        Assert.All(Boxes(form), Sub(box) Assert.False(box.Checked))
        exe = Bytes(folder, "cm0102.exe")
        cc = Bytes(folder, "Data/club_comp.dat")
        Assert.Equal(clubs, Bytes(folder, "Data/club.dat"))
        ' Uninstall is expected to put "Copa Mercosur" at 9900 = 92·107 + 56, a field that was
        ' empty before. So it writes names itself rather than copying back earlier bytes.
        Assert.Equal("South American Copa Mercosur", Text(exe, 6141916))
        Assert.Equal("Copa Mercosur", Text(cc, 9900))
        Assert.Equal("Scottish Premier Division", Text(cc, 5 * 107 + 4))
        Assert.Equal(&H56, exe(&H1542A8))
    End Sub

    ''' <summary>
    ''' Reads the Int32 at offset in each size-byte record. The record count is data.Length \ size,
    ''' so any trailing partial record is ignored.
    ''' </summary>
    Private Function Nations(ByVal folder As String, ByVal file As String, ByVal size As Integer, ByVal offset As Integer) As Integer()
        Dim data() As Byte = Bytes(folder, "Data/" & file)
        Dim found(data.Length \ size - 1) As Integer
        For i As Integer = 0 To found.Length - 1
            found(i) = BitConverter.ToInt32(data, i * size + offset)
        Next
        Return found
    End Function

    <Fact>
    Public Sub Montenegro_is_added_and_removed()
        Dim folder As String = NewGame()
        Dim euro As String = IO.File.ReadAllText(Path.Combine(folder, "Data", "euro.cfg"))
        Dim form As Form1 = OpenGame(folder)
        form.Montenegro_cbx.Checked = True
        Assert.Equal({"Done|Changes applied"}, Dialogs(AddressOf form.Save.PerformClick))
        form.Close()

        form = OpenGame(folder)
        Assert.True(form.Montenegro_cbx.Checked)
        Dim nat() As Byte = Bytes(folder, "Data/nation.dat")
        Assert.Equal("Montenegro", Text(nat, 33 * 290 + 4))
        Assert.Equal("Serbia", Text(nat, 209 * 290 + 4))
        ' The generated cities are the four listed Montenegrin ones followed by Beograd. Only the
        ' listed ones are expected to move to 33.
        Assert.Equal({33, 33, 33, 33, 209}, Nations(folder, "city.dat", 56, 31))
        ' The three US clubs keep nation 0, the three listed clubs move to 33 and FK Crvena Zvezda
        ' stays 209.
        Assert.Equal({0, 0, 0, 33, 33, 33, 209}, Nations(folder, "club.dat", 581, 83))
        Assert.Equal({33, 33, 33, 33, 209}, Nations(folder, "staff.dat", 110, 26))
        ' The generated file had 4 clubs at +134 and 5 players at +136. Apply splits these into 3
        ' + 1 and 4 + 1; the nation-0 clubs are in neither count.
        Assert.Equal({3, 1}, {BitConverter.ToInt16(nat, 33 * 290 + 134), BitConverter.ToInt16(nat, 209 * 290 + 134)})
        Assert.Equal({4, 1}, {BitConverter.ToInt32(nat, 33 * 290 + 136), BitConverter.ToInt32(nat, 209 * 290 + 136)})
        ' Every "Yugoslavia" line in euro.cfg is expected to read "Serbia", while the Croatia line
        ' stays as it was.
        Assert.Equal(euro.Replace("Yugoslavia", "Serbia"), IO.File.ReadAllText(Path.Combine(folder, "Data", "euro.cfg")))

        Assert.Equal({"Done|Patch uninstalled"}, Dialogs(AddressOf form.Uninstall.PerformClick))
        form.Close()
        form = OpenGame(folder)
        Assert.False(form.Montenegro_cbx.Checked)
        nat = Bytes(folder, "Data/nation.dat")
        Assert.Equal("Commonwealth of Soviet States", Text(nat, 33 * 290 + 4))
        Assert.Equal("Yugoslavia", Text(nat, 209 * 290 + 4))
        Assert.All(Nations(folder, "city.dat", 56, 31), Sub(nation) Assert.Equal(209, nation))
        Assert.Equal({0, 0, 0, 209, 209, 209, 209}, Nations(folder, "club.dat", 581, 83))
        Assert.All(Nations(folder, "staff.dat", 110, 26), Sub(nation) Assert.Equal(209, nation))
        Assert.Equal({0, 4}, {BitConverter.ToInt16(nat, 33 * 290 + 134), BitConverter.ToInt16(nat, 209 * 290 + 134)})
        Assert.Equal({0, 5}, {BitConverter.ToInt32(nat, 33 * 290 + 136), BitConverter.ToInt32(nat, 209 * 290 + 136)})
        Assert.Equal(euro, IO.File.ReadAllText(Path.Combine(folder, "Data", "euro.cfg")))
    End Sub

    <Fact>
    Public Sub Montenegro_needs_the_patch_files()
        ' Without a copied Data/Patchers folder, Montenegro fails with an error dialog. The other
        ' work still reports Done, and nation 33 keeps its old name.
        Dim folder As String = NewGame(False)
        Dim form As Form1 = OpenGame(folder)
        form.Montenegro_cbx.Checked = True
        Assert.Equal({"Error|Can't create Montenegro" & vbCrLf & "Some files are missing", "Done|Changes applied"}, Dialogs(AddressOf form.Save.PerformClick))
        Assert.Equal("Commonwealth of Soviet States", Text(Bytes(folder, "Data/nation.dat"), 33 * 290 + 4))
    End Sub

    <Fact>
    Public Sub A_second_apply_and_an_uninstall_in_one_window_follow_the_files()
        Dim folder As String = NewGame()
        Dim files() As String = {"Data/club.dat", "Data/city.dat", "Data/staff.dat", "Data/euro.cfg"}
        Dim before()() As Byte = Array.ConvertAll(files, Function(file) Bytes(folder, file))
        Dim form As Form1 = OpenGame(folder)
        form.Select_all_cbx.Checked = True
        Assert.Equal({"Done|Changes applied"}, Dialogs(AddressOf form.Save.PerformClick))
        ' A second Save in the same window must not move or count anything twice: the Montenegro
        ' counts stay 3 clubs and 4 players.
        Assert.Equal({"Done|Changes applied"}, Dialogs(AddressOf form.Save.PerformClick))
        Dim nat() As Byte = Bytes(folder, "Data/nation.dat")
        Assert.Equal({3, 4}, {BitConverter.ToInt16(nat, 33 * 290 + 134), BitConverter.ToInt32(nat, 33 * 290 + 136)})

        Assert.Equal({"Done|Patch uninstalled"}, Dialogs(AddressOf form.Uninstall.PerformClick))
        ' Even after two applies, one uninstall is expected to restore all four files byte for
        ' byte.
        Assert.Equal(before, Array.ConvertAll(files, Function(file) Bytes(folder, file)))
        form.Close()
        Assert.All(Boxes(OpenGame(folder)), Sub(box) Assert.False(box.Checked))
    End Sub

    <Fact>
    Public Sub Select_all_ticks_and_clears_every_box()
        Dim form As Form1 = OpenGame(NewGame())
        form.Select_all_cbx.Checked = True
        Assert.All(Boxes(form), Sub(box) Assert.True(box.Checked))
        form.Select_all_cbx.Checked = False
        Assert.All(Boxes(form), Sub(box) Assert.False(box.Checked))
    End Sub
End Class
