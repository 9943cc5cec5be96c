''' <summary>
''' Empties Mods\UseTheseMods and Resource\Cog under the game folder, refills them with the .gob
''' files of each checked mod folder and the .cog files of each checked cog folder, then starts
''' jk.exe there. It adds -windowgui when CheckBox1 is ticked, and adds -path only when at least one
''' mod is checked.
''' </summary>
Module LaunchJK

    Public Sub LaunchJediKnight()

        DeleteFiles(frmMain.jkPATH.Text & "\Mods\UseTheseMods\")

        For i As Integer = 0 To frmMain.modList.CheckedItems.Count - 1

            CopyFiles(frmMain.jkPATH.Text & "\Mods\" & frmMain.modList.CheckedItems(i).ToString() & "\", frmMain.jkPATH.Text & "\Mods\UseTheseMods\", ".gob")

        Next
        ' Only files are removed, not subfolders, so cogs from folders unchecked since the last
        ' launch do not stay behind.
        DeleteFiles(frmMain.jkPATH.Text & "\Resource\Cog\")


        For i As Integer = 0 To frmMain.cogList.CheckedItems.Count - 1
            CopyFiles(frmMain.jkPATH.Text & "\Cogs\" & frmMain.cogList.CheckedItems(i).ToString() & "\", frmMain.jkPATH.Text & "\Resource\Cog\", ".cog")
        Next


        Dim startInfo As New ProcessStartInfo
        startInfo.FileName = frmMain.jkPATH.Text & "\jk.exe"
        If frmMain.CheckBox1.Checked = True Then
            startInfo.Arguments = " -windowgui"
        End If

        If frmMain.modList.CheckedItems.Count > 0 Then
            startInfo.Arguments += " -path Mods\UseTheseMods"
        End If
        startInfo.WorkingDirectory = frmMain.jkPATH.Text
        startInfo.UseShellExecute = True

        Process.Start(startInfo)

    End Sub


End Module
