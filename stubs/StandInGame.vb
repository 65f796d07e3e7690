''' <summary>
''' Stand-in for an installed Championship Manager 01/02, which can't be had here. It writes a game
''' folder in the layouts of ../shared/cm0102-formats.md, holding the cities, clubs and players of
''' the patch files under Yugoslavia (nation 209) beside one of each that is on no list, and sets
''' the registry's Location value to it as the game's installer does.
''' Usage: StandInGame.exe FOLDER PATCHERS_FOLDER
''' </summary>
Public Module StandInGame
    Public Const Yugoslavia As Integer = 209
    Public Const RegistryKey As String = "SOFTWARE\Sports Interactive Ltd\Championship Manager 01-02"

    Sub Main(ByVal args() As String)
        Write(args(0), args(1))
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(RegistryKey).SetValue("Location", args(0))
    End Sub

    ''' <summary>
    ''' Writes the stand-in game folder; the names come from the patch files in patchers.
    ''' </summary>
    Public Sub Write(ByVal folder As String, ByVal patchers As String)
        Dim data As String = Path.Combine(folder, "Data")
        Directory.CreateDirectory(data)
        ' The executable here is 6291456 zero bytes, which is the length the tests expect it to
        ' keep. A real cm0102.exe holds the game's program code, so only the offsets the program
        ' writes and the tests read mean anything in this file.
        File.WriteAllBytes(Path.Combine(folder, "cm0102.exe"), New Byte(6291455) {})
        File.WriteAllBytes(Path.Combine(data, "nat_club.dat"), New Byte(245759) {})

        Dim cities As New List(Of String)(Lines(Path.Combine(patchers, "Montenegrin cities.txt")))
        cities.Add("Beograd")
        Dim cityar(cities.Count * 56 - 1) As Byte
        For i As Integer = 0 To cities.Count - 1
            Record(cityar, i * 56, i, cities(i), 31, Yugoslavia)
        Next
        File.WriteAllBytes(Path.Combine(data, "city.dat"), cityar)

        Dim clubs As New List(Of String)(Lines(Path.Combine(patchers, "Montenegro clubs.txt")))
        clubs.Add("FK Crvena Zvezda")
        Dim clubar((clubs.Count + 3) * 581 - 1) As Byte
        Dim usa() As String = {"Miami Fusion FC", "Tampa Bay Mutiny", "NY/NJ Metrostars"}
        For i As Integer = 0 To clubs.Count + 2
            If i < 3 Then
                Record(clubar, i * 581, i, usa(i), 83, 0)
            Else
                Record(clubar, i * 581, i, clubs(i - 3), 83, Yugoslavia)
            End If
        Next
        File.WriteAllBytes(Path.Combine(data, "club.dat"), clubar)

        Dim players As New List(Of String)(Lines(Path.Combine(patchers, "All Montenegrin.csv")))
        players.Add("Sinisa,Mihajlovic,")
        Dim staffar(players.Count * 110 - 1) As Byte
        Dim names(2) As List(Of String)
        For n As Integer = 0 To 2
            names(n) = New List(Of String)
        Next
        For i As Integer = 0 To players.Count - 1
            Dim parts() As String = players(i).Split(","c)
            Int(staffar, i * 110, i)
            For n As Integer = 0 To 2
                Dim id As Integer = -1
                If parts(n) <> "" Then
                    id = names(n).Count
                    names(n).Add(parts(n))
                End If
                Int(staffar, i * 110 + 4 + n * 4, id)
            Next
            Int(staffar, i * 110 + 26, Yugoslavia)
        Next
        File.WriteAllBytes(Path.Combine(data, "staff.dat"), staffar)
        Dim files() As String = {"first_names.dat", "second_names.dat", "common_names.dat"}
        For n As Integer = 0 To 2
            Dim namear(names(n).Count * 60 - 1) As Byte
            For i As Integer = 0 To names(n).Count - 1
                Text(namear, i * 60, names(n)(i))
                Int(namear, i * 60 + 51, i)
            Next
            File.WriteAllBytes(Path.Combine(data, files(n)), namear)
        Next

        Dim indxar(8 + 12 * 67 - 1) As Byte
        Text(indxar, 8, "club.dat")
        Int(indxar, 63, clubar.Length \ 581)
        Text(indxar, 8 + 7 * 67, "staff.dat")
        Int(indxar, 532, players.Count)
        Text(indxar, 8 + 11 * 67, "city.dat")
        Int(indxar, 800, cities.Count)
        File.WriteAllBytes(Path.Combine(data, "index.dat"), indxar)

        Dim natar(210 * 290 - 1) As Byte
        Record(natar, 11 * 290, 11, "Australia", 113, 4)
        Record(natar, 33 * 290, 33, "Commonwealth of Soviet States", 113, -2)
        Record(natar, Yugoslavia * 290, Yugoslavia, "Yugoslavia", 113, 0)
        Text(natar, Yugoslavia * 290 + 56, "Yugoslavia")
        Int(natar, Yugoslavia * 290 + 134, clubs.Count)
        Int(natar, Yugoslavia * 290 + 136, players.Count)
        File.WriteAllBytes(Path.Combine(data, "nation.dat"), natar)

        Dim ccar(100 * 107 - 1) As Byte
        Record(ccar, 5 * 107, 5, "Scottish Premier Division", 56, 0)
        File.WriteAllBytes(Path.Combine(data, "club_comp.dat"), ccar)

        File.WriteAllText(Path.Combine(data, "euro.cfg"), """Yugoslavia"" 1" & vbCrLf & """Croatia"" 1" & vbCrLf & """Yugoslavia"" 2" & vbCrLf)
    End Sub

    Private Function Lines(ByVal file As String) As String()
        Return Array.FindAll(IO.File.ReadAllLines(file), Function(line) line <> "")
    End Function

    ''' <summary>
    ''' A record of id +0, name text +4 and an Int32 at value_offset.
    ''' </summary>
    Private Sub Record(ByVal array() As Byte, ByVal start As Integer, ByVal id As Integer, ByVal name As String, ByVal value_offset As Integer, ByVal value As Integer)
        Int(array, start, id)
        Text(array, start + 4, name)
        Int(array, start + value_offset, value)
    End Sub

    Private Sub Int(ByVal array() As Byte, ByVal offset As Integer, ByVal value As Integer)
        BitConverter.GetBytes(value).CopyTo(array, offset)
    End Sub

    ''' <summary>
    ''' The game's text is plain Latin-1: letters with marks lose them (Nikšić is Niksic).
    ''' </summary>
    Private Sub Text(ByVal array() As Byte, ByVal offset As Integer, ByVal name As String)
        Dim plain As New StringBuilder
        For Each c As Char In name.Normalize(NormalizationForm.FormD)
            If Globalization.CharUnicodeInfo.GetUnicodeCategory(c) <> Globalization.UnicodeCategory.NonSpacingMark Then
                plain.Append(c)
            End If
        Next
        Encoding.GetEncoding(28591).GetBytes(plain.ToString()).CopyTo(array, offset)
    End Sub
End Module
