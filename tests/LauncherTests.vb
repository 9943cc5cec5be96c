Imports System.Reflection
Imports JKModLauncher

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the program's own default frmMain instance, as the program does, against a temporary
' game folder and HKCU\Software\JKModCommander.
Public Class LauncherTests
    Implements IDisposable

    Private Const Key As String = "HKEY_CURRENT_USER\Software\JKModCommander"
    ''' <summary>
    ''' Every game folder made by NewGame, deleted with its contents in Dispose.
    ''' </summary>
    Private ReadOnly games As New List(Of String)

    Public Sub New()
        ' xUnit makes a new instance for each test, so this wipe runs before every test; False
        ' keeps it from throwing when the key is absent.
        Registry.CurrentUser.DeleteSubKeyTree("Software\JKModCommander", False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the default instances makes the next read of My.Forms build fresh forms, so no
        ' window or its state carries over to the next test.
        Global.JKModLauncher.My.MyProject.Forms.frmMain = Nothing
        Global.JKModLauncher.My.MyProject.Forms.frmHelp = Nothing
        Global.JKModLauncher.My.MyProject.Forms.frmCredit = Nothing
        For Each game In games
            Directory.Delete(game, True)
        Next
    End Sub

    ' A game folder with the stand-in as jk.exe (when asked for) and the given folders and files.
    Private Function NewGame(ByVal withJk As Boolean, ByVal ParamArray paths() As String) As String
        ' A GUID in the name keeps folders apart across tests and runs.
        Dim game = Path.Combine(Path.GetTempPath(), "jkgame-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(game)
        games.Add(game)
        If withJk Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "jk.exe"), Path.Combine(game, "jk.exe"))
        ' Paths ending in / become empty folders, others files whose text is their own relative
        ' path, parents created first; e.g. Mods/ModA/a1.gob creates Mods\ModA and a1.gob
        ' containing that string.
        For Each p In paths
            If p.EndsWith("/") Then
                Directory.CreateDirectory(Path.Combine(game, p))
            Else
                Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(game, p)))
                File.WriteAllText(Path.Combine(game, p), p)
            End If
        Next
        Return game
    End Function

    ' Runs the action while a timer accepts (or closes) each modal dialog it opens; returns their text.
    Private Function Modal(ByVal action As Action, Optional ByVal accept As Boolean = True) As String
        Dim seen As String = ""
        ' A Windows Forms timer ticks through the message loop, so it keeps firing while a dialog
        ' opened by action runs its own modal loop and blocks the call below.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Only the first modal form found is handled per tick, so a chain of dialogs is
                ' answered one every 200 ms.
                For Each f As Form In Application.OpenForms
                    If f.Modal Then
                        ' Reading private String fields is how the dialog's message text is
                        ' captured; a field holding Nothing adds just a line break.
                        For Each field In f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                            If field.FieldType Is GetType(String) Then seen &= field.GetValue(f) & vbLf
                        Next
                        ' With accept, the dialog's AcceptButton is clicked; otherwise, or when it
                        ' has none, the form is closed, which cancels it.
                        If accept AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        ' Runs on the test thread; a dialog it opens keeps this call from returning until the
        ' timer answers it.
        action()
        ' Disposing stops the timer so it answers no dialogs raised by later code.
        timer.Dispose()
        Return seen
    End Function

    ''' <summary>
    ''' Registry values are written only when a folder is given; with none, the registry stays as
    ''' the constructor left it, so frmMain sees a first start.
    ''' </summary>
    Private Function Start(Optional ByVal game As String = Nothing, Optional ByVal windowGui As String = "1") As frmMain
        If game IsNot Nothing Then
            Registry.SetValue(Key, "JKPATH", game)
            Registry.SetValue(Key, "WINDOWGUI", windowGui)
        End If
        Global.JKModLauncher.My.MyProject.Forms.frmMain = Nothing
        ' Reading the property right after clearing it yields a new frmMain, so its Load reads the
        ' values just stored.
        Dim main = Global.JKModLauncher.My.MyProject.Forms.frmMain
        Modal(AddressOf main.Show)
        Return main
    End Function

    Private Shared Function Names(ByVal list As CheckedListBox) As String()
        ' Sorted so assertions do not depend on the order the list was filled.
        Return list.Items.Cast(Of String)().OrderBy(Function(n) n).ToArray()
    End Function

    Private Shared Function Files(ByVal folder As String) As String()
        ' Bare file names, sorted, so comparisons ignore enumeration order.
        Return Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub FirstStartAsksForTheFolderAndStoresWindowGui()
        ' No Start call: the registry is empty after the constructor, so this is the program's
        ' first start.
        Dim main = Global.JKModLauncher.My.MyProject.Forms.frmMain
        Dim message = Modal(AddressOf main.Show)
        Assert.Contains("Need to select folder containing jk.exe", message)
        ' Even on first start the window flag is written, defaulting to 1.
        Assert.Equal("1", Registry.GetValue(Key, "WINDOWGUI", Nothing))
    End Sub

    <Fact>
    Public Sub StartWithStoredPathMakesFoldersAndListsModsAndCogs()
        Dim game = NewGame(True)
        ' Start on a stored path creates Mods\UseTheseMods and Cogs; folders added after that show
        ' up only in the second, fresh frmMain.
        Start(game)
        Assert.True(Directory.Exists(Path.Combine(game, "Mods", "UseTheseMods")))
        Assert.True(Directory.Exists(Path.Combine(game, "Cogs")))

        Directory.CreateDirectory(Path.Combine(game, "Mods", "ModA"))
        Directory.CreateDirectory(Path.Combine(game, "Mods", "ModB"))
        Directory.CreateDirectory(Path.Combine(game, "Cogs", "CogX"))
        Dim main = Start(game)
        Assert.Equal(game, main.jkPATH.Text)
        ' UseTheseMods lies in Mods yet is not expected, so the staging folder is left out of the
        ' mod list.
        Assert.Equal({"ModA", "ModB"}, Names(main.modList))
        Assert.Equal({"CogX"}, Names(main.cogList))
    End Sub

    <Fact>
    Public Sub StoredPathWithoutJkExeWarnsAndListsNothing()
        ' Folders exist but jk.exe does not, so nothing is listed until jk.exe is found.
        Dim game = NewGame(False, "Mods/ModA/", "Cogs/CogX/")
        Registry.SetValue(Key, "JKPATH", game)
        Registry.SetValue(Key, "WINDOWGUI", "1")
        Dim main = Global.JKModLauncher.My.MyProject.Forms.frmMain
        Assert.Contains("JK.EXE is not here", Modal(AddressOf main.Show))
        Assert.Empty(main.modList.Items)
        Assert.Empty(main.cogList.Items)
    End Sub

    <Fact>
    Public Sub ChoosingTheFolderShowsStoresAndListsIt()
        Dim game = NewGame(True, "Mods/ModA/", "Mods/UseTheseMods/", "Cogs/CogX/")
        Dim main = Start()
        main.fileBrowser.SelectedPath = game
        ' Modal accepts the folder dialog, so the path preset in fileBrowser.SelectedPath is
        ' taken.
        Modal(AddressOf main.btnPathSelect.PerformClick)
        Assert.Equal(game, main.jkPATH.Text)
        Assert.Equal(game, Registry.GetValue(Key, "JKPATH", Nothing))
        Assert.Equal({"ModA"}, Names(main.modList))
        Assert.Equal({"CogX"}, Names(main.cogList))

        Dim noGame = NewGame(False)
        main.fileBrowser.SelectedPath = noGame
        ' A folder without jk.exe is still stored, but raises the warning.
        Assert.Contains("JK.EXE is not here", Modal(AddressOf main.btnPathSelect.PerformClick))
        Assert.Equal(noGame, Registry.GetValue(Key, "JKPATH", Nothing))

        main = Start(game)
        ' Cancelling the folder dialog leaves both the text box and the stored path unchanged.
        Modal(AddressOf main.btnPathSelect.PerformClick, False)
        Assert.Equal(game, main.jkPATH.Text)
        Assert.Equal(game, Registry.GetValue(Key, "JKPATH", Nothing))
    End Sub

    <Fact>
    Public Sub WindowGuiBoxStoresItsState()
        ' A stored 0 leaves the box unticked; each change of Checked then writes 1 or 0 at once.
        Dim main = Start(NewGame(True), "0")
        Assert.False(main.CheckBox1.Checked)
        main.CheckBox1.Checked = True
        Assert.Equal("1", Registry.GetValue(Key, "WINDOWGUI", Nothing))
        main.CheckBox1.Checked = False
        Assert.Equal("0", Registry.GetValue(Key, "WINDOWGUI", Nothing))
    End Sub

    Private Shared Function LaunchLog(ByVal main As frmMain, ByVal game As String) As String
        main.btnLaunch.PerformClick()
        Dim log = Path.Combine(game, "jk.log")
        Dim until = Now.AddSeconds(30)
        Do Until File.Exists(log) OrElse Now > until
            Threading.Thread.Sleep(100)
        Loop
        ' A short extra wait lets the append finish; if the log never appeared, ReadAllText throws
        ' and fails the test.
        Threading.Thread.Sleep(200)
        Return File.ReadAllText(log)
    End Function

    <Fact>
    Public Sub LaunchStagesTickedModsAndCogsAndStartsJk()
        ' Staging must hold just the ticked mods' .gob files and the ticked cogs: read.txt, ModB's
        ' file and both old files are gone, and ModC's a1.gob shares its name with ModA's, so one
        ' copy remains.
        Dim game = NewGame(True, "Mods/ModA/a1.gob", "Mods/ModA/a2.gob", "Mods/ModA/read.txt", "Mods/ModB/b.gob", "Mods/ModC/a1.gob",
                           "Cogs/CogX/x1.cog", "Cogs/CogX/x2.cog", "Mods/UseTheseMods/old.gob", "Resource/Cog/old.cog")
        Dim main = Start(game)
        main.modList.SetItemChecked(main.modList.Items.IndexOf("ModA"), True)
        main.modList.SetItemChecked(main.modList.Items.IndexOf("ModC"), True)
        main.cogList.SetItemChecked(main.cogList.Items.IndexOf("CogX"), True)
        Dim log = LaunchLog(main, game)
        Assert.Equal({"a1.gob", "a2.gob"}, Files(Path.Combine(game, "Mods", "UseTheseMods")))
        Assert.Equal({"x1.cog", "x2.cog"}, Files(Path.Combine(game, "Resource", "Cog")))
        ' Mono reads the arguments shell-style and drops the backslash of Mods\UseTheseMods.
        Assert.Contains("args: -windowgui -path ModsUseTheseMods | dir: " & game, log)
    End Sub

    <Fact>
    Public Sub LaunchWithNothingTickedEmptiesStagingAndPassesNoArguments()
        ' Resource/Cog/old.txt shows that files of any extension are cleared from Resource\Cog.
        Dim game = NewGame(True, "Mods/ModA/a1.gob", "Cogs/CogX/x1.cog", "Mods/UseTheseMods/old.gob", "Resource/Cog/old.txt")
        Dim main = Start(game, "0")
        Dim log = LaunchLog(main, game)
        Assert.Empty(Files(Path.Combine(game, "Mods", "UseTheseMods")))
        Assert.Empty(Files(Path.Combine(game, "Resource", "Cog")))
        ' Equal rather than Contains also proves jk ran just once, leaving one log line.
        Assert.Equal("args:  | dir: " & game & Environment.NewLine, log)
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpWindow()
        Dim main = Start()
        ' btnHelp shows the default frmHelp instance, the one Dispose clears.
        main.btnHelp.PerformClick()
        Dim help = Global.JKModLauncher.My.MyProject.Forms.frmHelp
        Assert.True(help.Visible)
        Assert.Contains("Mods\UseTheseMods", help.txtHelp.Text)
    End Sub

    <Fact>
    Public Sub CreditOpensTheCreditWindowWithTheVersion()
        Dim main = Start()
        main.btnCredit.PerformClick()
        Dim credit = Global.JKModLauncher.My.MyProject.Forms.frmCredit
        Assert.True(credit.Visible)
        ' Expects the assembly title JKModLauncher, as frmCredit's Load joins title and version.
        Assert.Equal("JKModLauncher " & GetType(frmMain).Assembly.GetName().Version.ToString(), credit.lblCredit.Text)
    End Sub
End Class
