''' <summary>
''' Drives the whitelist window opened through app.OpenWhitelist. A folder row shows its path as the
''' text, a trailing `\` in the path column, its total size (2000 bytes gives 1.95 KB) and
''' GreenYellow. A file row shows its name, path, size (files made without a size show 3 Bytes) and
''' LightSkyBlue. The title counts entries, with singular and plural forms, or says "No
''' Files/Folders" and disables Button4 and Button5. Setting AnotherWhitelist and
''' AnotherWhitelistText, then refreshing, lists the chosen folder instead. Button5 deletes without
''' any message, while the context menu's Delete asks first. MD5 shows the path, a blank line and
''' the hash.
''' </summary>
Public Class WhitelistWindowTests
    Inherits ProgramTest


    <Fact>
    Public Sub ListsTheDefaultOrChosenWhitelistFolder()
        MakeFile("GTA V Mod Remove Tool-Whitelist/scripts/s.lua", 2000)
        MakeFile("GTA V Mod Remove Tool-Whitelist/b.dll")
        MakeFile("chosen/c.ini")
        StartedBefore()
        Using app As New App()
            Dim whitelist = app.OpenWhitelist()
            Assert.Equal({$"{DefaultWhitelist}/scripts | {DefaultWhitelist}/scripts\ | 1.95 KB | GreenYellow", $"b.dll | {DefaultWhitelist}/b.dll | 3 Bytes | LightSkyBlue"}, app.Rows(whitelist.ListView2))
            Assert.Equal("Whitelist ( 2 Files/Folders in Whitelist ) ", app.Read(Function() whitelist.Text))
            Assert.True(app.Read(Function() whitelist.Button4.Enabled AndAlso whitelist.Button5.Enabled))

            MySettings.Default.AnotherWhitelist = True
            MySettings.Default.AnotherWhitelistText = Path.Combine(Root, "chosen")
            app.Act(Sub() whitelist.RefreshListToolStripMenuItem.PerformClick())
            Assert.Equal({$"c.ini | {Root}/chosen/c.ini | 3 Bytes | LightSkyBlue"}, app.Rows(whitelist.ListView2))
            Assert.Equal("Whitelist ( 1 File/Folder in Whitelist ) ", app.Read(Function() whitelist.Text))

            File.Delete(Path.Combine(Root, "chosen", "c.ini"))
            app.Act(Sub() whitelist.RefreshListToolStripMenuItem.PerformClick())
            Assert.Equal("Whitelist ( No Files/Folders in Whitelist )", app.Read(Function() whitelist.Text))
            Assert.False(app.Read(Function() whitelist.Button4.Enabled OrElse whitelist.Button5.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteSelectedDeletesWithoutAsking()
        MakeFile("GTA V Mod Remove Tool-Whitelist/scripts/s.lua")
        MakeFile("GTA V Mod Remove Tool-Whitelist/b.dll")
        StartedBefore()
        Using app As New App()
            Dim whitelist = app.OpenWhitelist()
            app.PutRows(whitelist.ListView2, WindowsRow("scripts", True, DefaultWhitelist), WindowsRow("b.dll", False, DefaultWhitelist))
            app.Act(Sub()
                        whitelist.ListView2.Items(1).Selected = True
                        whitelist.Button5.PerformClick()
                        whitelist.ListView2.Items(0).Selected = True
                        whitelist.Button5.PerformClick()
                    End Sub)
            Assert.Empty(Directory.GetFileSystemEntries(DefaultWhitelist))
            Assert.Empty(app.Rows(whitelist.ListView2))
            Assert.Empty(app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteFromTheContextMenuAsksFirst()
        MakeFile("GTA V Mod Remove Tool-Whitelist/scripts/s.lua")
        StartedBefore()
        Using app As New App()
            Dim whitelist = app.OpenWhitelist()
            app.PutRows(whitelist.ListView2, WindowsRow("scripts", True, DefaultWhitelist))
            Assert.Equal("Delete the folder ""scripts""", app.MenuText(whitelist.ListView2, 0, whitelist.DeleteToolStripMenuItem))
            app.Answer("No")
            app.ClickMenu(whitelist.ListView2, 0, whitelist.DeleteToolStripMenuItem)
            Assert.True(Directory.Exists(Path.Combine(DefaultWhitelist, "scripts")))
            app.Answer("Yes")
            app.ClickMenu(whitelist.ListView2, 0, whitelist.DeleteToolStripMenuItem)
            Assert.False(Directory.Exists(Path.Combine(DefaultWhitelist, "scripts")))
            Assert.Empty(app.Rows(whitelist.ListView2))
        End Using
    End Sub

    <Fact>
    Public Sub CheckMD5HashShowsThePathAndHash()
        Dim file = MakeFile("GTA V Mod Remove Tool-Whitelist/b.dll", 100)
        Dim hash = MD5Of(file)
        StartedBefore()
        Using app As New App()
            Dim whitelist = app.OpenWhitelist()
            app.Answer("OK")
            app.Act(Sub()
                        whitelist.ListView2.Items(0).Selected = True
                        whitelist.CheckMD5HashToolStripMenuItem.PerformClick()
                    End Sub)
            Assert.Equal(file & vbNewLine & vbNewLine & "MD5 Hash: " & hash, app.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub RefreshPicksUpANewEntry()
        StartedBefore()
        Directory.CreateDirectory(DefaultWhitelist)
        Using app As New App()
            Dim whitelist = app.OpenWhitelist()
            Assert.Empty(app.Rows(whitelist.ListView2))
            MakeFile("GTA V Mod Remove Tool-Whitelist/b.dll")
            app.Act(Sub() whitelist.RefreshListToolStripMenuItem.PerformClick())
            Assert.Equal({$"b.dll | {DefaultWhitelist}/b.dll | 3 Bytes | LightSkyBlue"}, app.Rows(whitelist.ListView2))
        End Using
    End Sub
End Class
