' Picks a game installation folder before the main editor opens. On load the path box is filled
' from the game's registry entry, and Browse can replace it. Go requires the executable and eleven
' data files in that folder, clears read-only on eight of the twelve, passes the folder to Form1
' through its Save control's Tag, then closes; failures appear in Dialog1's error label.
Imports Microsoft.Win32
Imports System.IO

Public Class Open_file
    ''' <summary>
    ''' Used as the window caption when the form loads.
    ''' </summary>
    Public prg_title As String = "quariren Addon v2.17"
    Private Sub go_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles go.Click
        ' An empty box gets its own message and no file checks.
        If Path.Text = "" Then

            Dialog1.error_lbl.Text = "No folder was selected"
            Dialog1.Show()
        Else
            Dim club As FileInfo = New FileInfo(Path.Text + "\Data\club.dat")
            Dim cm0102 As FileInfo = New FileInfo(Path.Text + "\cm0102.exe")
            Dim club_comp As FileInfo = New FileInfo(Path.Text + "\Data\club_comp.dat")
            Dim nation As FileInfo = New FileInfo(Path.Text + "\Data\nation.dat")
            Dim nat_club As FileInfo = New FileInfo(Path.Text + "\Data\nat_club.dat")
            Dim city As FileInfo = New FileInfo(Path.Text + "\Data\city.dat")
            Dim index As FileInfo = New FileInfo(Path.Text + "\Data\index.dat")
            Dim euro As FileInfo = New FileInfo(Path.Text + "\Data\euro.cfg")
            Dim staff As FileInfo = New FileInfo(Path.Text + "\Data\staff.dat")
            Dim first_names As FileInfo = New FileInfo(Path.Text + "\Data\first_names.dat")
            Dim second_names As FileInfo = New FileInfo(Path.Text + "\Data\second_names.dat")
            Dim common_names As FileInfo = New FileInfo(Path.Text + "\Data\common_names.dat")

            ' VB's And does not short-circuit, so every Exists runs; any one missing file takes
            ' the error branch.
            If staff.Exists = True And first_names.Exists = True And second_names.Exists = True And common_names.Exists = True And cm0102.Exists And club_comp.Exists And club.Exists And nation.Exists And nat_club.Exists And city.Exists = True And index.Exists = True And euro.Exists = True Then
                ' index.dat and the three name files are only checked for presence, never made
                ' writable.
                cm0102.IsReadOnly = False
                club_comp.IsReadOnly = False
                club.IsReadOnly = False
                nation.IsReadOnly = False
                nat_club.IsReadOnly = False
                city.IsReadOnly = False
                euro.IsReadOnly = False
                staff.IsReadOnly = False

                ' Set before Form1 is shown so the folder is already there.
                Form1.Save.Tag = Path.Text
                Form1.Show()
                Me.Close()
            Else
                Dialog1.error_lbl.Text = "Wrong folder!" + vbCrLf + "Some files are missing"
                Dialog1.Show()
            End If
        End If
    End Sub

    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click

        ' Only a folder the user confirms replaces the box; Cancel keeps what it holds.
        If Open_folder.ShowDialog() = DialogResult.OK Then
            Path.Text = Open_folder.SelectedPath
        End If
    End Sub

    Private Sub Open_file_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim root As String
        Dim keyName As RegistryKey
        Dim readValue As String

        Me.Text = prg_title

        '*** open game location from registry 
        root = "SOFTWARE\Sports Interactive Ltd\Championship Manager 01-02\"

        ' OpenSubKey returns Nothing when the key is absent, leaving the box as it was.
        keyName = Registry.LocalMachine.OpenSubKey(root, False)
        readValue = ""

        ' *** Read the location from the subkey.
        If Not keyName Is Nothing Then
            ' A missing Location value yields the empty default, which clears the box.
            readValue = keyName.GetValue("Location", "")
            keyName.Close()
            Path.Text = readValue
        End If
    End Sub
End Class
