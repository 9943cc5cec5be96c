Imports System.IO

Module LoadJKShit

    Public Sub LoadMods(ByVal path As String)
        frmMain.modList.Items.Clear()

        Dim pieces() As String
        ' GetDirectories gives full paths, and the last piece after splitting on "\" and "/" is the
        ' folder name, e.g. "C:\JK\Mods\Foo" and Mono's "/jk\Mods\/Foo" both give "Foo".
        For Each folder In Directory.GetDirectories(path)
            'Loop through the found files and display
            pieces = folder.Split("\"c, "/"c)
            ' The staging folder is filled at launch, so it is kept out of the choices.
            If pieces(UBound(pieces)) <> "UseTheseMods" Then
                frmMain.modList.Items.Add(pieces(UBound(pieces)))
            End If


        Next

    End Sub

    Public Sub LoadCogs(ByVal path As String)
        frmMain.cogList.Items.Clear()

        Dim pieces() As String
        For Each folder In Directory.GetDirectories(path)
            'Loop through the found files and display
            pieces = folder.Split("\"c, "/"c)
            frmMain.cogList.Items.Add(pieces(UBound(pieces)))
        Next

    End Sub

    Public Sub DeleteFiles(ByVal FolderPath As String)

        Dim srcFolder As New System.IO.DirectoryInfo(FolderPath)
        Dim fiArr As System.IO.FileInfo() = srcFolder.GetFiles("*.*")
        Dim Srcfile As System.IO.FileInfo

        For Each Srcfile In fiArr
            System.IO.File.Delete(Srcfile.FullName)
        Next

    End Sub


    Public Sub CopyFiles(ByVal FolderPath As String, ByVal DestinationFolder As String, ByVal FileTypes As String)
        Dim srcFolder As New System.IO.DirectoryInfo(FolderPath)

        'Select the files inside a folder
        Dim fiArr As System.IO.FileInfo() = srcFolder.GetFiles("*" & FileTypes)
        Dim Srcfile As System.IO.FileInfo
        'copy the files one by one to the new location.
        For Each Srcfile In fiArr
            ' DestinationFolder must end with "\". Copy overwrites, so where two checked folders hold
            ' the same file name the later folder's file is kept.
            System.IO.File.Copy(Srcfile.FullName, DestinationFolder & Srcfile.Name, True)


        Next

    End Sub

End Module
