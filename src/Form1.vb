' Patches a game executable and its data files from a form. When the form loads, each file is read
' whole into a byte array, and each checkbox is set by testing a name or a byte at a fixed offset
' in those arrays. The Save and Uninstall buttons pass the arrays to FMModule routines, which edit
' them in memory, and then write_array stores them back. Save applies some edits unconditionally
' and others per checkbox, while Uninstall passes False to the same routines. A field tracks the
' Montenegro state so its add or remove step runs only when the files must change.
Imports TelvaLor.FMModule
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Field initializers run when the form is constructed, so Open_file.Path.Text must already
    ''' hold the game folder by then; each FileInfo is paired with a byte array sized from its
    ''' Length at that moment.
    ''' </summary>
    Public exe As New FileInfo(Open_file.Path.Text & "\cm0102.exe")
    Public exear(exe.Length) As Byte
    Public club As New FileInfo(Open_file.Path.Text & "\Data\club.dat")
    Public clubar(club.Length) As Byte
    Public cc As New FileInfo(Open_file.Path.Text & "\Data\club_comp.dat")
    Public ccar(cc.Length) As Byte

    Public nat As New FileInfo(Open_file.Path.Text & "\Data\nation.dat")
    Public natar(nat.Length) As Byte
    Public nat_club As New FileInfo(Open_file.Path.Text & "\Data\nat_club.dat")
    Public nat_clubar(nat_club.Length) As Byte
    Public city As New FileInfo(Open_file.Path.Text & "\Data\city.dat")
    Public cityar(city.Length) As Byte
    Public index As New FileInfo(Open_file.Path.Text & "\Data\index.dat")
    Public indxar(index.Length) As Byte
    Public staff As New FileInfo(Open_file.Path.Text & "\Data\staff.dat")
    Public staffar(staff.Length) As Byte

    Public fname As New FileInfo(Open_file.Path.Text & "\Data\first_names.dat")
    Public fnamear(fname.Length) As Byte
    Public sname As New FileInfo(Open_file.Path.Text & "\Data\second_names.dat")
    Public snamear(sname.Length) As Byte
    Public cname As New FileInfo(Open_file.Path.Text & "\Data\common_names.dat")
    Public cnamear(cname.Length) As Byte
    ''' <summary>
    ''' Character copy of the club data, filled from clubar by fill_chars, so clubstr can be rebuilt
    ''' as a String whenever clubar changes.
    ''' </summary>
    Public clubchar(club.Length) As Char
    Public clubstr As String
    ''' <summary>
    ''' True when the exe, as loaded or as last written, holds Montenegro at the checked name
    ''' offset; compared with the checkbox to decide whether create_montenegro must run.
    ''' </summary>
    Public montenegro_was_checked As Boolean = False
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        'filling and changing exe array 
        sweden_league(exear, True)
        norwey_league(exear, True)
        danish_leagues_use_same_fixtures(exear, True)
        Portuguese_League_changes(exear, True)
        Mercosur_Cup(exear, ccar, True)
        brazilian_tv_rights(exear, True)
        Argentinian_tv_rights(exear, True)
        spl_loans(exear, True)

        'calling functions
        Leagues_names_changes(exear, ccar, league_names_cbx.Checked)
        B_teams_changes(exear, B_teams.Checked)
        MLS_teams_names_changes(exear, clubar, clubstr, MLS_names.Checked)
        ' MLS_teams_names_changes receives clubar, so the char copy and clubstr are rebuilt right
        ' after it to stay in step with the array for later use.
        fill_chars(clubar, clubchar)
        clubstr = New String(clubchar)
        player_restrictions_changes(exear, foreign_restrictions.Checked)

        subs_changes(exear, subs_cbx.Checked)
        points_deduction(exear, Deduction_cbx.Checked)
        fixture_dates(exear, Fixture_date_cbx.Checked)

        ' Montenegro is only added or removed when the box differs from the state the files hold.
        ' This avoids adding it twice or removing it when absent.
        If montenegro_was_checked <> Montenegro_cbx.Checked Then
            create_montenegro(natar, nat_clubar, exear, Montenegro_cbx.Checked, Loading, Loading.ProgressBar, Save.Tag, Dialog1, Dialog1.error_lbl, cityar, indxar, clubar, fnamear, snamear, cnamear, staffar)
        End If
        ' Re-read from the exe array rather than copied from the checkbox, so the field reflects
        ' what create_montenegro actually left in memory.
        montenegro_was_checked = (retrieve_name(&H5D9CFC, exear) = "Montenegro")
        move_australia(natar, Australia_cbx.Checked)

        world_cup_fix(exear, True)
        'write changes
        write_array(exe, exear)
        write_array(cc, ccar)
        write_array(club, clubar)
        write_array(nat, natar)
        write_array(nat_club, nat_clubar)
        write_array(city, cityar)
        write_array(staff, staffar)

        Dialog1.Text = "Done"
        Dialog1.error_lbl.Text = "Changes applied"
        Dialog1.ShowDialog()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Open_file.prg_title
        ' Cleared before the detection below, so anything its CheckedChanged handler sets is
        ' overwritten by the per-option checks.
        Select_all_cbx.Checked = False
        fill_array(exe, exear)
        fill_array(club, clubar)
        fill_array(cc, ccar)
        ' clubchar can only be filled once clubar is loaded; clubstr is built from it after all
        ' files are read.
        fill_chars(clubar, clubchar)

        fill_array(nat, natar)
        fill_array(nat_club, nat_clubar)
        fill_array(city, cityar)
        fill_array(index, indxar)
        fill_array(staff, staffar)

        fill_array(fname, fnamear)
        fill_array(sname, snamear)
        fill_array(cname, cnamear)
        clubstr = New String(clubchar)

        'checking filled checkboxes
        If retrieve_name(&H5DBE30, exear) = "Scottish Premier League" Then 'checking league names arrangement
            league_names_cbx.Checked = True
        Else
            league_names_cbx.Checked = False
        End If

        If retrieve_name(&H5D1BB4, exear) = "Villarreal C.F. B" Then 'checking whether B-teams added
            B_teams.Checked = True
        Else
            B_teams.Checked = False
        End If

        If retrieve_name(&H5E0DC4, exear) = "Chivas USA" Then 'checking whether MLS names changed
            MLS_names.Checked = True
        Else
            MLS_names.Checked = False
        End If

        If retrieve_name(&H5D9CFC, exear) = "Montenegro" Then ' checking Montenegro
            Montenegro_cbx.Checked = True
            ' The field is set only in this branch; otherwise it keeps its False initializer.
            montenegro_was_checked = True
        Else
            Montenegro_cbx.Checked = False
        End If


        ' Byte-valued options: each box is checked when one byte at a fixed offset holds a given
        ' value, for example subs_cbx when exear(&H1C07B4) is 5, and unchecked for any other
        ' value.
        If exear(&H179C66) = 18 Then ' checking player restrictions
            foreign_restrictions.Checked = True
        Else
            foreign_restrictions.Checked = False
        End If

        If exear(&H1C07B4) = 5 Then 'checking subs
            subs_cbx.Checked = True
        Else
            subs_cbx.Checked = False
        End If

        ' Inverted test: Australia_cbx ends up checked for any byte other than 4 at index 3303 of
        ' the nation array.
        If natar(3303) = 4 Then 'checking Australia
            Australia_cbx.Checked = False
        Else
            Australia_cbx.Checked = True
        End If

        If exear(&H1542A8) = &H50 Then 'checking points deduction
            Deduction_cbx.Checked = True
        Else
            Deduction_cbx.Checked = False
        End If

        If exear(&H3EAF40) = 6 Then 'checking fixture dates
            Fixture_date_cbx.Checked = True
        Else
            Fixture_date_cbx.Checked = False
        End If

        ' Clears the read-only attribute on these three files only, so later writes to them are
        ' not blocked by it; the other data files are left as found.
        exe.IsReadOnly = False
        club.IsReadOnly = False
        cc.IsReadOnly = False
    End Sub

    ''' <summary>
    ''' Mirrors Save but passes False for every option, ignoring the checkboxes, and leaves the
    ''' checkbox states unchanged afterwards.
    ''' </summary>
    Private Sub Uninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Uninstall.Click
        sweden_league(exear, False)
        norwey_league(exear, False)
        danish_leagues_use_same_fixtures(exear, False)
        Portuguese_League_changes(exear, False)
        Mercosur_Cup(exear, ccar, False)
        brazilian_tv_rights(exear, False)
        Argentinian_tv_rights(exear, False)
        spl_loans(exear, False)

        'calling functions
        Leagues_names_changes(exear, ccar, False)
        B_teams_changes(exear, False)
        MLS_teams_names_changes(exear, clubar, clubstr, False)
        fill_chars(clubar, clubchar)
        clubstr = New String(clubchar)
        player_restrictions_changes(exear, False)

        subs_changes(exear, False)
        points_deduction(exear, False)
        fixture_dates(exear, False)

        ' Removal runs only if the files hold Montenegro.
        If montenegro_was_checked = True Then
            create_montenegro(natar, nat_clubar, exear, False, Loading, Loading.ProgressBar, Save.Tag, Dialog1, Dialog1.error_lbl, cityar, indxar, clubar, fnamear, snamear, cnamear, staffar)
        End If
        montenegro_was_checked = (retrieve_name(&H5D9CFC, exear) = "Montenegro")
        ' Unlike Save, which follows Australia_cbx, the Australia step is always reverted here.
        move_australia(natar, False)
        world_cup_fix(exear, False)
        'write changes
        write_array(exe, exear)
        write_array(cc, ccar)
        write_array(club, clubar)
        write_array(nat, natar)
        write_array(nat_club, nat_clubar)
        write_array(city, cityar)
        write_array(staff, staffar)

        Dialog1.Text = "Done"
        Dialog1.error_lbl.Text = "Patch uninstalled"
        Dialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets all nine option boxes to match, so turning it off clears every box; nothing is patched
    ''' until Save is clicked.
    ''' </summary>
    Private Sub Select_all_cbx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_all_cbx.CheckedChanged
        league_names_cbx.Checked = Select_all_cbx.Checked
        foreign_restrictions.Checked = Select_all_cbx.Checked
        B_teams.Checked = Select_all_cbx.Checked
        MLS_names.Checked = Select_all_cbx.Checked
        subs_cbx.Checked = Select_all_cbx.Checked
        Montenegro_cbx.Checked = Select_all_cbx.Checked
        Australia_cbx.Checked = Select_all_cbx.Checked
        Deduction_cbx.Checked = Select_all_cbx.Checked
        Fixture_date_cbx.Checked = Select_all_cbx.Checked
    End Sub
End Class
