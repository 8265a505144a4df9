Imports System.Reflection

''' <summary>
''' Each test writes its files and calls StartedBefore before creating App, since the program lists
''' the game folder as it starts; answers are queued before the action that shows a box, because Act
''' waits for the click handler while App's timer answers the box.
''' </summary>
Public Class MainWindowTests
    Inherits ProgramTest

    ''' <summary>The program's version, as its assembly names it.</summary>
    Private Shared ReadOnly Version As String = GetType(Form1).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion

    <Fact>
    Public Sub ListsTheGameFolderWithSizesAndColours()
        MakeFile("game/scripts/s.lua", 2000)
        ' 1572864 bytes is 1.5 × 1048576, shown as 1.50 MB; the 2000-byte scripts folder shows as
        ' 1.95 KB.
        MakeFile("game/big.rpf", 1572864)
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            Dim rows = app.Rows(main.ListView1)
            Assert.Contains($"{Game}/scripts | {Game}/scripts\ | 1.95 KB | GreenYellow", rows)
            Assert.Contains($"big.rpf | {Game}/big.rpf | 1.50 MB | LightSkyBlue", rows)
            Assert.Contains($"a.asi | {Game}/a.asi | 3 Bytes | LightSkyBlue", rows)
            ' Five rows: the base's .exe, update folder and a.asi, plus scripts and big.rpf; the
            ' title repeats the count and the assembly's version.
            Assert.Equal(5, rows.Count)
            Assert.Equal("GTA V Mod Remove Tool ( 5 Files/Folders ) - " & Version, app.Read(Function() main.Text))
            Assert.True(app.Read(Function() main.Button2.Enabled))

            app.Act(Sub()
                        ' No .xml file exists, so after the refresh the list is empty and Button2
                        ' is disabled.
                        main.ComboBox1.SelectedItem = ".xml"
                        main.RefreshListToolStripMenuItem.PerformClick()
                    End Sub)
            Assert.Empty(app.Rows(main.ListView1))
            Assert.False(app.Read(Function() main.Button2.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub LeavesOutTheGameEntries()
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            app.PutRows(main.ListView1, WindowsRow(".egstore", True), WindowsRow("_CommonRedist", True), WindowsRow("mods", True), WindowsRow("ReadMe", True), WindowsRow("update", True), WindowsRow("x64", True),
                        WindowsRow("a.asi"), WindowsRow("bink2w64.dll"), WindowsRow("commandLine.txt"), WindowsRow("EOSSDK-Win64-Shipping.dll"), WindowsRow("GTA5.exe"), WindowsRow("installscript.vdf"), WindowsRow("PlayGTAV.exe"), WindowsRow("steam_api64.dll"), WindowsRow("x64a.rpf"), WindowsRow("zlib1.dll"))
            app.Act(Sub()
                        ' The three filters run straight on the program's thread against the
                        ' sixteen rows just put in; the three rows left keep their original order.
                        main.Whitelist()
                        main.WhitelistSteam()
                        main.WhitelistEpic()
                    End Sub)
            Assert.Equal({"mods", "a.asi", "commandLine.txt"}, app.Read(Function() main.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub TheFilterBoxShowsOneKind()
        MakeFile("game/scripts/s.lua")
        MakeFile("game/trainer.ini")
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            ' Choosing the combo item alone relists, with no refresh click; the two folders are
            ' the base's update and scripts, sorted because their order is not checked.
            app.Act(Sub() main.ComboBox1.SelectedItem = "Only Folders")
            Assert.Equal({$"{Game}/scripts\", $"{Game}/update\"}, app.Read(Function() main.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text).OrderBy(Function(p) p).ToArray()))
            app.Act(Sub() main.ComboBox1.SelectedItem = ".ini")
            Assert.Equal({$"trainer.ini | {Game}/trainer.ini | 3 Bytes | LightSkyBlue"}, app.Rows(main.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub RefreshPicksUpANewEntry()
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            MakeFile("game/new.dll")
            ' A file made after the start is absent until the refresh lists the folder again.
            Assert.DoesNotContain(app.Rows(main.ListView1), Function(r) r.StartsWith("new.dll"))
            app.Act(Sub() main.RefreshListToolStripMenuItem.PerformClick())
            Assert.Contains(app.Rows(main.ListView1), Function(r) r.StartsWith("new.dll"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllAsksFirstAndAgainForTheModsFolder()
        ' Without the .exe and update entries, the game folder holds a.asi, mods, scripts, b.dll
        ' and c.ini: five entries.
        RemoveGameEntries()
        MakeFile("game/mods/update.rpf")
        MakeFile("game/scripts/s.lua")
        MakeFile("game/b.dll")
        MakeFile("game/c.ini")
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            ' No declines the confirmation, so all five entries stay.
            app.Answer("No")
            app.Act(Sub() main.Button1.PerformClick())
            Assert.Equal(5, Directory.GetFileSystemEntries(Game).Length)

            app.PutRows(main.ListView1, WindowsRow("mods", True), WindowsRow("a.asi"))
            ' Yes confirms and No answers the second question, about the mods folder, so a.asi
            ' goes while mods stays on disk and in the list.
            app.Answer("Yes", "No")
            app.Act(Sub() main.Button1.PerformClick())
            Assert.True(Directory.Exists(Path.Combine(Game, "mods")))
            Assert.False(File.Exists(Path.Combine(Game, "a.asi")))
            Assert.Equal({"mods"}, app.Read(Function() main.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray()))

            app.Act(Sub() main.RefreshListToolStripMenuItem.PerformClick())
            ' After the refresh every remaining entry is listed; exactly two boxes come up here,
            ' the confirmation and the closing message that Messages.Last reads, since a box
            ' without a queued answer would leave Act waiting.
            app.Answer("Yes", "OK")
            app.Act(Sub() main.Button1.PerformClick())
            Assert.Empty(Directory.GetFileSystemEntries(Game))
            Assert.Empty(app.Rows(main.ListView1))
            Assert.Equal("Your GTA V folder is now clear :)", app.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteFromTheContextMenuAsksFirst()
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            app.PutRows(main.ListView1, WindowsRow("update", True), WindowsRow("a.asi"))
            ' The label names the row and says whether it is a folder.
            Assert.Equal("Delete the folder ""update""", app.MenuText(main.ListView1, 0, main.DeleteToolStripMenuItem))
            Assert.Equal("Delete ""a.asi""", app.MenuText(main.ListView1, 1, main.DeleteToolStripMenuItem))
            app.Answer("No")
            ' No leaves the file in place; the Yes below deletes it and drops its row.
            app.ClickMenu(main.ListView1, 1, main.DeleteToolStripMenuItem)
            Assert.True(File.Exists(Path.Combine(Game, "a.asi")))
            app.Answer("Yes")
            app.ClickMenu(main.ListView1, 1, main.DeleteToolStripMenuItem)
            Assert.False(File.Exists(Path.Combine(Game, "a.asi")))
            Assert.DoesNotContain(app.Rows(main.ListView1), Function(r) r.StartsWith("a.asi"))
        End Using
    End Sub

    <Fact>
    Public Sub CheckMD5HashShowsTheFilesHash()
        StartedBefore()
        Dim hash = MD5Of(Path.Combine(Game, "a.asi"))
        Using app As New App()
            Dim main = app.Main
            app.PutRows(main.ListView1, WindowsRow("update", True), WindowsRow("a.asi"))
            Assert.Null(app.MenuText(main.ListView1, 0, main.CheckMD5HashToolStripMenuItem))
            Assert.Equal("Check MD5 Hash", app.MenuText(main.ListView1, 1, main.CheckMD5HashToolStripMenuItem))
            app.Answer("OK")
            app.ClickMenu(main.ListView1, 1, main.CheckMD5HashToolStripMenuItem)
            ' The message shows the backslash path, a blank line and then the hash in MD5Of's
            ' upper-case hex.
            Assert.Equal(WindowsForm(Game) & "\a.asi" & vbNewLine & vbNewLine & "MD5 Hash: " & hash, app.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub HideListHeaderIsSavedAndAppliedToTheWhitelist()
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            app.Act(Sub() main.HideListHeaderToolStripMenuItem.PerformClick())
            ' The setting is saved as soon as the item is clicked, and is read here from the
            ' test's thread.
            Assert.True(MySettings.Default.HideListHeader)
            Assert.Equal(ColumnHeaderStyle.None, app.Read(Function() main.ListView1.HeaderStyle))
            ' app.Whitelist works inside Read because Read calls its function directly when
            ' already on the program's thread; the Whitelist list takes the style without that
            ' window being opened here.
            Assert.Equal(ColumnHeaderStyle.None, app.Read(Function() app.Whitelist.ListView2.HeaderStyle))
            app.Act(Sub() main.HideListHeaderToolStripMenuItem.PerformClick())
            Assert.False(MySettings.Default.HideListHeader)
            ' Showing the header again sets Nonclickable on the Whitelist list.
            Assert.Equal(ColumnHeaderStyle.Nonclickable, app.Read(Function() app.Whitelist.ListView2.HeaderStyle))
        End Using
    End Sub

    <Fact>
    Public Sub SelectNewPathTakesOnlyAGameFolder()
        Dim other = Path.Combine(Root, "other")
        MakeFile("other/GTA5.exe")
        MakeFile("other/other.asi")
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            ' Root, which holds no .exe of its own, is refused with a message that OK closes; the
            ' second folder dialog gets other, which holds one. Folder dialogs are not added to
            ' Messages, so Single sees the one box.
            app.Answer(Root, "OK", other)
            app.Act(Sub() main.SelectAPathToolStripMenuItem.PerformClick())
            Assert.Equal("Invalid GTA V path!", app.Messages.Single())
            ' The setting and the text box take the path as the dialog gave it.
            Assert.Equal(other, MySettings.Default.AnotherPathText)
            Assert.Equal(other, app.Read(Function() main.TextBox1.Text))
            Assert.Contains(app.Rows(main.ListView1), Function(r) r.StartsWith("other.asi"))
        End Using
    End Sub

    <Fact>
    Public Sub SelectNewWhitelistPathWarnsFirst()
        Dim chosen = Path.Combine(Root, "chosen")
        Directory.CreateDirectory(chosen)
        StartedBefore()
        Using app As New App()
            Dim main = app.Main
            ' No at the warning means no folder dialog opens, and the settings stay as the base
            ' constructor left them.
            app.Answer("No")
            app.Act(Sub() main.ToolStripMenuItem5.PerformClick())
            Assert.False(MySettings.Default.AnotherWhitelist)
            Assert.Equal("", MySettings.Default.AnotherWhitelistText)
            ' Yes answers the warning, then the chosen folder answers the dialog that follows.
            app.Answer("Yes", chosen)
            app.Act(Sub() main.ToolStripMenuItem5.PerformClick())
            Assert.True(MySettings.Default.AnotherWhitelist)
            Assert.Equal(chosen, MySettings.Default.AnotherWhitelistText)
            Assert.Equal(chosen, app.Read(Function() main.ToolStripTextBox2.Text))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteSettingsDeletesTheSettingsFolderAndCloses()
        ' The folder that the program names, %LOCALAPPDATA%\GTA_V_Mod_Remove_Tool.
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "GTA_V_Mod_Remove_Tool")
        Directory.CreateDirectory(folder)
        StartedBefore()
        Using app As New App()
            app.Answer("No")
            app.Act(Sub() app.Main.DeleteSettingsToolStripMenuItem.PerformClick())
            Assert.True(Directory.Exists(folder))
            app.Answer("Yes")
            app.Act(Sub() app.Main.DeleteSettingsToolStripMenuItem.PerformClick())
            Assert.False(Directory.Exists(folder))
            ' Deleting the settings also ends the program; Failure stays null only if nothing
            ' threw on the way out.
            App.WaitFor(Function() app.Ended)
            Assert.Null(app.Failure)
        End Using
    End Sub

    <Fact>
    Public Sub AboutNamesTheProductAndVersion()
        StartedBefore()
        Using app As New App()
            app.Answer("OK")
            app.Act(Sub() app.Main.AboutToolStripMenuItem.PerformClick())
            ' Only the first line of the About message is checked.
            Assert.StartsWith("GTA V Mod Remove Tool - " & Version & vbNewLine, app.Messages.Single())
        End Using
    End Sub
End Class
