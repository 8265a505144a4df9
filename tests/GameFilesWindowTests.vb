''' <summary>
''' Checks the Game files window, which lists the entries of the game folder that the main list
''' leaves out. The constructor adds a file under update and two more files, and OpenGameFiles takes
''' the .exe and update rows out of the main list before opening the window from its filter menu
''' item, so the window should list just those two. Tests then drive its context menu through
''' App.ClickMenu and MenuText and read its rows with App.Rows.
''' </summary>
Public Class GameFilesWindowTests
    Inherits ProgramTest

    Public Sub New()
        ' With the base's 6-byte update.rpf the update folder holds 2006 bytes, shown as 1.96 KB
        ' (2006 / 1024 ≈ 1.959), while x.rpf alone shows 1.95 KB (2000 / 1024 ≈ 1.953).
        MakeFile("game/update/x.rpf", 2000)
        MakeFile("game/b.dll")
        MakeFile("game/c.ini")
        StartedBefore()
    End Sub

    ''' <summary>Leaves in the main list only its rows of the mods, then opens the Game files window.</summary>
    Private Function OpenGameFiles(app As App) As Form3
        Dim main = app.Main
        app.Act(Sub()
                    ' ToList copies the matches first, because removing items while enumerating
                    ' the collection would break the loop; a folder row's text is its path, hence
                    ' EndsWith.
                    For Each row In main.ListView1.Items.Cast(Of ListViewItem).Where(Function(r) r.Text = "GTA5.exe" OrElse r.Text.EndsWith("/update")).ToList()
                        main.ListView1.Items.Remove(row)
                    Next
                    main.FilterListToolStripMenuItem.PerformClick()
                End Sub)
        Return app.GameFiles
    End Function

    <Fact>
    Public Sub ListsTheGameEntriesThatTheMainListLeavesOut()
        Using app As New App()
            Dim gameFiles = OpenGameFiles(app)
            Assert.Equal({$"{Game}/update | {Game}/update\ | 1.96 KB | GreenYellow", $"GTA5.exe | {Game}/GTA5.exe | 4 Bytes | LightSkyBlue"}, app.Rows(gameFiles.ListView1))
            Assert.Equal("", app.Read(Function() gameFiles.ListView1.Items(1).SubItems(3).Text))
            Assert.Equal("Filter list ( 2 Files/Folders )", app.Read(Function() gameFiles.Text))
        End Using
    End Sub

    <Fact>
    Public Sub GoesInsideAFolderAndBack()
        Using app As New App()
            Dim gameFiles = OpenGameFiles(app)
            Dim root = app.Rows(gameFiles.ListView1)
            ' With the selection cleared, MenuText returns Nothing, meaning the menu did not show
            ' or the item was unavailable.
            Assert.Null(app.MenuText(gameFiles.ListView1, -1, gameFiles.GoInsideFolderToolStripMenuItem))
            Assert.Equal("Go inside folder >>", app.MenuText(gameFiles.ListView1, 0, gameFiles.GoInsideFolderToolStripMenuItem))
            app.ClickMenu(gameFiles.ListView1, 0, gameFiles.GoInsideFolderToolStripMenuItem)
            Dim inside = app.Rows(gameFiles.ListView1)
            Assert.Equal("<- go back", app.Read(Function() gameFiles.ListView1.Items(0).Text))
            ' Skip(1) drops the go-back row, and OrderBy leaves the listing order unchecked.
            Assert.Equal({$"update.rpf | {Game}/update/update.rpf | 6 Bytes | LightSkyBlue", $"x.rpf | {Game}/update/x.rpf | 1.95 KB | LightSkyBlue"}, inside.Skip(1).OrderBy(Function(r) r))
            app.Act(Sub()
                        gameFiles.ListView1.Items(0).Selected = True
                        ' Row 0 is the go-back row, so this returns to the top, and the rows must
                        ' equal the earlier ones in order.
                        DoubleClick(gameFiles.ListView1)
                    End Sub)
            Assert.Equal(root, app.Rows(gameFiles.ListView1))
            app.Act(Sub()
                        gameFiles.ListView1.Items(0).Selected = True
                        DoubleClick(gameFiles.ListView1)
                    End Sub)
            Assert.Equal(inside, app.Rows(gameFiles.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub SaysWhenAFolderCannotBeListed()
        Using app As New App()
            Dim gameFiles = OpenGameFiles(app)
            ' Removing the folder after it was listed makes going inside fail, and the queued OK
            ' closes the message that follows.
            Directory.Delete(Path.Combine(Game, "update"), True)
            app.Answer("OK")
            app.ClickMenu(gameFiles.ListView1, 0, gameFiles.GoInsideFolderToolStripMenuItem)
            Directory.Delete(Game, True)
            app.Answer("OK")
            app.Act(Sub() gameFiles.RefreshListToolStripMenuItem.PerformClick())
            Assert.Equal(2, app.Messages.Count)
            ' Both sides go through WindowsForm, so the check ignores which slash the program
            ' writes.
            Assert.All(app.Messages, Sub(m) Assert.Contains(WindowsForm(Game), WindowsForm(m)))
        End Using
    End Sub

    <Fact>
    Public Sub ChecksTheMD5OfTheSelectedOrOfAllFiles()
        Dim hash = MD5Of(Path.Combine(Game, "GTA5.exe"))
        Using app As New App()
            Dim gameFiles = OpenGameFiles(app)
            app.Act(Sub() gameFiles.CheckMD5HashForAllShowedFilesToolStripMenuItem.PerformClick())
            Assert.Equal({"", hash}, app.Read(Function() gameFiles.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(3).Text).ToArray()))

            app.PutRows(gameFiles.ListView1, WindowsRow("update", True), WindowsRow("GTA5.exe"))
            Assert.Null(app.MenuText(gameFiles.ListView1, 0, gameFiles.CheckMD5HashToolStripMenuItem))
            app.ClickMenu(gameFiles.ListView1, 1, gameFiles.CheckMD5HashToolStripMenuItem)
            Assert.Equal({"", hash}, app.Read(Function() gameFiles.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(3).Text).ToArray()))

            ' A file gone since the listing is named in a message, and the others are still hashed.
            app.PutRows(gameFiles.ListView1, WindowsRow("gone.asi"), WindowsRow("GTA5.exe"))
            ' One OK is queued for the single message about the missing file; a second box would
            ' find no answer and leave Act waiting.
            app.Answer("OK")
            app.Act(Sub() gameFiles.CheckMD5HashForAllShowedFilesToolStripMenuItem.PerformClick())
            Assert.Equal({"", hash}, app.Read(Function() gameFiles.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(3).Text).ToArray()))
            Assert.Contains("gone.asi", app.Messages.Single())
        End Using
    End Sub
End Class
