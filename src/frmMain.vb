''' <summary>
''' Stores the game folder and the window-mode choice under HKCU\Software\JKModCommander and
''' restores them on load. Once a folder holding jk.exe is chosen or restored, it creates the Mods,
''' Mods\UseTheseMods and Cogs folders as needed and fills the two checked lists from their
''' subfolders. Launch hands off to LaunchJediKnight, which reads this form's path box, lists and
''' checkbox.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.BackColor = Color.Transparent
        Label2.BackColor = Color.Transparent

        Dim storedPath As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\JKModCommander", "JKPATH", Nothing)
        ' A missing value comes back as Nothing, which VB compares as equal to "", so the first
        ' run takes this branch and leaves the path box and both lists empty.
        If storedPath = "" Then
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\JKModCommander").Close()
            ' Window mode defaults to on, so the next start after a folder is picked ticks
            ' CheckBox1.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\JKModCommander", "WINDOWGUI", "1")
            MsgBox("Need to select folder containing jk.exe")

        Else
            storedPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\JKModCommander", "JKPATH", Nothing)
            jkPATH.Text = storedPath.ToString

            Dim windowGUI As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\JKModCommander", "WINDOWGUI", Nothing)

            If windowGUI.ToString = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If

            If IO.File.Exists(jkPATH.Text & "\jk.exe") = True Then

                ' UseTheseMods is made together with Mods because LaunchJediKnight empties and
                ' fills it, and LoadMods keeps it out of the mod list.
                If My.Computer.FileSystem.DirectoryExists(jkPATH.Text & "\Mods\") = False Then
                    MkDir(jkPATH.Text & "\Mods\")
                    MkDir(jkPATH.Text & "\Mods\UseTheseMods\")
                End If
                If My.Computer.FileSystem.DirectoryExists(jkPATH.Text & "\Cogs\") = False Then
                    MkDir(jkPATH.Text & "\Cogs\")

                End If

                ' Both loaders clear their list first, so any check marks set before this are
                ' lost.
                LoadJKShit.LoadMods(jkPATH.Text & "\Mods\")
                LoadJKShit.LoadCogs(jkPATH.Text & "\Cogs\")

            Else
                ' The stored path is still shown in the box even though jk.exe is not found there.
                MsgBox("JK.EXE is not here", MsgBoxStyle.Exclamation, "Warning")
            End If


        End If
    End Sub


    Private Sub btnPathSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathSelect.Click
        ' After Cancel the shown and stored path stay as they are.
        If fileBrowser.ShowDialog() <> DialogResult.OK Then Exit Sub
        jkPATH.Text = fileBrowser.SelectedPath

        ' The path is saved before jk.exe is checked, so a folder without it is stored anyway and
        ' brings up this same warning on the next start.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\JKModCommander", "JKPATH", fileBrowser.SelectedPath)

        If IO.File.Exists(jkPATH.Text & "\jk.exe") = True Then
            If My.Computer.FileSystem.DirectoryExists(jkPATH.Text & "\Mods\") = False Then
                MkDir(jkPATH.Text & "\Mods\")
                MkDir(jkPATH.Text & "\Mods\UseTheseMods\")
            End If
            If My.Computer.FileSystem.DirectoryExists(jkPATH.Text & "\Cogs\") = False Then

                MkDir(jkPATH.Text & "\Cogs\")

            End If

            LoadJKShit.LoadMods(jkPATH.Text & "\Mods\")
            LoadJKShit.LoadCogs(jkPATH.Text & "\Cogs\")

        Else
            MsgBox("JK.EXE is not here", MsgBoxStyle.Exclamation, "Warning")
        End If

    End Sub

    Private Sub btnLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunch.Click
        LaunchJK.LaunchJediKnight()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' On load, ticking the box fires this handler, which writes "1" back. An untick on load
        ' fires nothing, because the box starts unticked.
        If CheckBox1.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\JKModCommander", "WINDOWGUI", "1")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\JKModCommander", "WINDOWGUI", "0")
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        frmHelp.Show()
    End Sub

    Private Sub btnCredit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCredit.Click
        frmCredit.Show()
    End Sub


End Class
