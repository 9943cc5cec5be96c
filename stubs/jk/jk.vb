' A plain stand-in for the game's jk.exe, which is not to be had here. It starts no game: it appends
' one line to jk.log in its working directory with the arguments it was given and that directory.
Module Program

    Sub Main(ByVal args As String())
        IO.File.AppendAllText("jk.log", "args: " & String.Join(" ", args) & " | dir: " & Environment.CurrentDirectory & Environment.NewLine)
    End Sub

End Module
