''' <summary>
''' Moves entries between the game folder and a whitelist folder and checks the disk: the main
''' window's Button2 and context menu item move into the default whitelist beside the game folder,
''' or into a folder chosen through Settings, and the Whitelist window's Button4 and menu item move
''' entries back. Each test writes its files under Root and calls StartedBefore before App starts,
''' then places known rows with PutRows so each action works on a fixed list. Message boxes and
''' folder dialogs are answered by strings queued with App.Answer ahead of the action.
''' </summary>
Public Class MoveTests
    Inherits ProgramTest

    ''' <summary>
    ''' Chosen lies under Root, so the base's Dispose removes it with the rest.
    ''' </summary>
    Private ReadOnly Chosen As String = Path.Combine(Root, "chosen")

    ''' <summary>Chooses the whitelist folder through Settings, as a user does in the running program.</summary>
    Private Sub ChooseWhitelist(app As App)
        Directory.CreateDirectory(Chosen)
        ' Yes answers the warning and Chosen the folder dialog; the folder is made first so that
        ' the dialog's tree can reach it.
        app.Answer("Yes", Chosen)
        app.Act(Sub() app.Main.ToolStripMenuItem5.PerformClick())
    End Sub

    <Fact>
    Public Sub MoveAllGoesToTheWhitelistBesideTheGameFolder()
        ' With the .exe and update gone, moving the three listed rows must leave the game folder
        ' empty.
        RemoveGameEntries()
        MakeFile("game/mods/update.rpf")
        MakeFile("game/scripts/s.lua")
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            app.PutRows(main.ListView1, WindowsRow("mods", True), WindowsRow("scripts", True), WindowsRow("a.asi"))
            ' OK closes the message that the folder is clear.
            app.Answer("OK")
            app.Act(Sub() main.Button2.PerformClick())
            Assert.Empty(Directory.GetFileSystemEntries(Game))
            Assert.True(File.Exists(Path.Combine(DefaultWhitelist, "mods", "update.rpf")))
            Assert.True(File.Exists(Path.Combine(DefaultWhitelist, "scripts", "s.lua")))
            Assert.True(File.Exists(Path.Combine(DefaultWhitelist, "a.asi")))
            Assert.Equal("Your GTA V folder is now clear :)", app.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub MoveAllGoesToTheChosenWhitelist()
        MakeFile("game/mods/update.rpf")
        MakeFile("game/b.dll")
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            ' First a move to the default whitelist, in the same session.
            app.PutRows(main.ListView1, WindowsRow("b.dll"))
            ' No answer is queued, so this move must finish without a message box; one would leave
            ' Act waiting until its timeout.
            app.Act(Sub() main.Button2.PerformClick())
            Assert.True(File.Exists(Path.Combine(DefaultWhitelist, "b.dll")))
            ChooseWhitelist(app)
            app.PutRows(main.ListView1, WindowsRow("mods", True), WindowsRow("a.asi"))
            app.Act(Sub() main.Button2.PerformClick())
            Assert.True(File.Exists(Path.Combine(Chosen, "mods", "update.rpf")))
            Assert.True(File.Exists(Path.Combine(Chosen, "a.asi")))
            ' Once a whitelist is chosen, moves go there rather than to the default one, even
            ' after an earlier default move in the same session.
            Assert.False(File.Exists(Path.Combine(Game, "a.asi")))
        End Using
    End Sub

    <Fact>
    Public Sub MoveTheSelectedEntryToTheWhitelist()
        MakeFile("game/scripts/s.lua")
        MakeFile("game/b.dll")
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            app.PutRows(main.ListView1, WindowsRow("scripts", True), WindowsRow("a.asi"))
            Assert.Equal("Move ""a.asi"" to whitelist", app.MenuText(main.ListView1, 1, main.MovefileFolderToWhitelistToolStripMenuItem))
            app.ClickMenu(main.ListView1, 1, main.MovefileFolderToWhitelistToolStripMenuItem)
            ' Only a.asi moved; the scripts folder stays in the game folder.
            Assert.Equal({"a.asi"}, Directory.GetFileSystemEntries(DefaultWhitelist).Select(AddressOf Path.GetFileName))
            Assert.True(Directory.Exists(Path.Combine(Game, "scripts")))
            Assert.Null(app.MenuText(main.ListView1, -1, main.MovefileFolderToWhitelistToolStripMenuItem))

            ' A whitelist chosen after a move to the default one, in the same session.
            ChooseWhitelist(app)
            app.PutRows(main.ListView1, WindowsRow("scripts", True), WindowsRow("b.dll"))
            Assert.Equal("Move ""scripts"" to whitelist", app.MenuText(main.ListView1, 0, main.MovefileFolderToWhitelistToolStripMenuItem))
            app.ClickMenu(main.ListView1, 0, main.MovefileFolderToWhitelistToolStripMenuItem)
            ' Once scripts has moved, b.dll is put in alone so that it is row 0.
            app.PutRows(main.ListView1, WindowsRow("b.dll"))
            app.ClickMenu(main.ListView1, 0, main.MovefileFolderToWhitelistToolStripMenuItem)
            Assert.Equal({"b.dll", "scripts"}, Directory.GetFileSystemEntries(Chosen).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        End Using
    End Sub

    <Fact>
    Public Sub MoveAllBackRenamesOnAClashAndRemovesTheEmptyWhitelist()
        MakeFile("GTA V Mod Remove Tool-Whitelist/scripts/s.lua")
        ' The base already wrote a 3-byte a.asi into the game folder, so this 5-byte one clashes
        ' with it.
        MakeFile("GTA V Mod Remove Tool-Whitelist/a.asi", 5)
        StartedBefore()
        Using app As New App()
            Dim whitelist = app.OpenWhitelist()
            ' The parent argument points the rows into the default whitelist.
            app.PutRows(whitelist.ListView2, WindowsRow("scripts", True, DefaultWhitelist), WindowsRow("a.asi", False, DefaultWhitelist))
            app.Act(Sub() whitelist.Button4.PerformClick())
            Assert.True(File.Exists(Path.Combine(Game, "scripts", "s.lua")))
            ' The game's own a.asi keeps its 3 bytes, the moved one arrives renamed as a (2).asi
            ' with 5, and the emptied whitelist folder is removed.
            Assert.Equal(3, New FileInfo(Path.Combine(Game, "a.asi")).Length)
            Assert.Equal(5, New FileInfo(Path.Combine(Game, "a (2).asi")).Length)
            Assert.False(Directory.Exists(DefaultWhitelist))
        End Using
    End Sub

    <Fact>
    Public Sub MoveTheSelectedEntryBack()
        MakeFile("GTA V Mod Remove Tool-Whitelist/b.dll")
        MakeFile("GTA V Mod Remove Tool-Whitelist/c.ini")
        StartedBefore()
        Using app As New App()
            Dim whitelist = app.OpenWhitelist()
            app.PutRows(whitelist.ListView2, WindowsRow("b.dll", False, DefaultWhitelist), WindowsRow("c.ini", False, DefaultWhitelist))
            ' The Whitelist window's item of the same name is labelled for moving back into the
            ' game folder.
            Assert.Equal("Move ""b.dll"" to GTA V", app.MenuText(whitelist.ListView2, 0, whitelist.MovefileFolderToWhitelistToolStripMenuItem))
            app.ClickMenu(whitelist.ListView2, 0, whitelist.MovefileFolderToWhitelistToolStripMenuItem)
            Assert.True(File.Exists(Path.Combine(Game, "b.dll")))
            ' Only the selected b.dll moved; c.ini stays in the whitelist.
            Assert.Equal({"c.ini"}, Directory.GetFileSystemEntries(DefaultWhitelist).Select(AddressOf Path.GetFileName))
        End Using
    End Sub
End Class
