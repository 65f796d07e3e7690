''' <summary>
''' Checks change_player_nationality on a hand-made staff.dat image. Staff packs each row's
''' first-name, second-name and common-name ids and its nation into a 110-byte record at offsets 4,
''' 8, 12 and 26. The table's names keep their marks (Savićević, Ţomić) while the name lists hold
''' plain spellings, and matches are still expected.
''' </summary>
Public Class FMModuleTests
    Private Function Staff(ByVal ParamArray players()() As Integer) As Byte()
        Dim offsets() As Integer = {4, 8, 12, 26}
        Dim staffar(players.Length * 110) As Byte
        For i As Integer = 0 To players.Length - 1
            For n As Integer = 0 To 3
                BitConverter.GetBytes(players(i)(n)).CopyTo(staffar, i * 110 + offsets(n))
            Next
        Next
        Return staffar
    End Function

    <Fact>
    Public Sub A_player_moves_by_both_names_or_by_a_listed_common_name()
        Dim table As New DataTable
        table.Columns.Add("first_name")
        table.Columns.Add("second_name")
        table.Columns.Add("common_name")
        table.Rows.Add("Dejan", "Savićević", "")
        table.Rows.Add("Stevan", "Jovetić", "Jovetić")
        table.Rows.Add("Marko", "Ţomić", "")
        Dim fnames As New ArrayList({"Dejan", "Stefan", "Dejan", "Marko"})
        Dim snames As New ArrayList({"Savicevic", "Jovetic", "Stankovic", "Tomic"})
        Dim cnames As New ArrayList({"Jovetic"})
        ' first name id, second name id, common name id, nation
        Dim staffar() As Byte = Staff({0, 0, -1, 209}, {1, 1, 0, 209}, {2, 2, -1, 209}, {0, 0, -1, 11}, {3, 3, -1, 209})
        Dim counter As Integer = 0
        change_player_nationality(staffar, table, 209, 33, 5, New ProgressBar With {.Maximum = 5}, counter, fnames, snames, cnames)
        Assert.Equal(3, counter)
        ' Nations are read at 26 + 110·i. Savicevic, the common name Jovetic and Tomic move to 33.
        ' Dejan Stankovic, whose second name is in no row, stays 209. Record 3 keeps 11 although
        ' its names match row one, so the counter ends at 3.
        Assert.Equal({33, 33, 209, 11, 33}, {BitConverter.ToInt32(staffar, 26), BitConverter.ToInt32(staffar, 136), BitConverter.ToInt32(staffar, 246), BitConverter.ToInt32(staffar, 356), BitConverter.ToInt32(staffar, 466)})
    End Sub
End Class
