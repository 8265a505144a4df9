''' <summary>
''' Properties and Show in explorer in the three windows, through the stand-ins of the shell, which
''' write what they were asked into the file that STUBS_LOG names.
''' </summary>
Public Class ShellTests
    Inherits ProgramTest

    ''' <summary>
    ''' The constructor passes this path on through STUBS_LOG, and Logged reads it back, one line
    ''' per command.
    ''' </summary>
    Private ReadOnly Log As String = Path.Combine(Root, "stubs.log")

    ''' <summary>
    ''' STUBS_LOG is set before any App is created, so every command launched during a test inherits
    ''' it. b.dll becomes the whitelist window's row 0.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("STUBS_LOG", Log)
        MakeFile("GTA V Mod Remove Tool-Whitelist/b.dll")
        StartedBefore()
    End Sub

    ''' <summary>
    ''' Removes STUBS_LOG from this process's environment, so commands started afterwards no longer
    ''' inherit it. Then waits until the log exists and holds exactly count lines, so a log that is
    ''' still being written is not compared.
    ''' </summary>
    Private Function Logged(count As Integer) As String()
        Environment.SetEnvironmentVariable("STUBS_LOG", Nothing)
        App.WaitFor(Function() File.Exists(Log) AndAlso File.ReadAllLines(Log).Length = count)
        Return File.ReadAllLines(Log)
    End Function

    <Fact>
    Public Sub PropertiesNamesTheItemsFolderAndName()
        Using app As New App()
            Dim main = app.Main
            app.PutRows(main.ListView1, WindowsRow("a.asi"), WindowsRow("scripts", True))
            ' Rows 0 and 1 are a.asi and the scripts folder. Each click adds one log line in click
            ' order, naming Game and then the item.
            app.ClickMenu(main.ListView1, 0, main.ShowFilePropertiesToolStripMenuItem)
            app.ClickMenu(main.ListView1, 1, main.ShowFilePropertiesToolStripMenuItem)
            Dim whitelist = app.OpenWhitelist()
            app.PutRows(whitelist.ListView2, WindowsRow("b.dll", False, DefaultWhitelist), WindowsRow("scripts", True, DefaultWhitelist))
            ' Whitelist rows log DefaultWhitelist as their folder, for the folder row as for the
            ' file.
            app.ClickMenu(whitelist.ListView2, 0, whitelist.ShowFilePropertiesToolStripMenuItem)
            app.ClickMenu(whitelist.ListView2, 1, whitelist.ShowFilePropertiesToolStripMenuItem)
            ' The game files window is reached through the main window's Filter List item.
            app.Act(Sub() main.FilterListToolStripMenuItem.PerformClick())
            Dim gameFiles = app.GameFiles
            app.PutRows(gameFiles.ListView1, WindowsRow("update", True))
            app.ClickMenu(gameFiles.ListView1, 0, gameFiles.ShowFilePropertiesToolStripMenuItem)
        End Using
        Assert.Equal({$"properties stand-in: properties {Game} a.asi", $"properties stand-in: properties {Game} scripts",
                      $"properties stand-in: properties {DefaultWhitelist} b.dll", $"properties stand-in: properties {DefaultWhitelist} scripts",
                      $"properties stand-in: properties {Game} update"}, Logged(5))
    End Sub

    <Fact>
    Public Sub ShowInExplorerSelectsTheItem()
        Using app As New App()
            Dim main = app.Main
            ' The main list is as the program filled it from Game, so a.asi's index is looked up.
            Dim row = app.Read(Function() main.ListView1.FindItemWithText("a.asi").Index)
            app.Act(Sub()
                        main.ListView1.Items(row).Selected = True
                        DoubleClick(main.ListView1)
                    End Sub)
            Dim whitelist = app.OpenWhitelist()
            app.Act(Sub()
                        whitelist.ListView2.Items(0).Selected = True
                        whitelist.ShowThisFileFolderInExplorerToolStripMenuItem.PerformClick()
                    End Sub)
            app.Act(Sub() main.FilterListToolStripMenuItem.PerformClick())
            Dim gameFiles = app.GameFiles
            ' The second column holds the full path that the third logged select is expected to
            ' show.
            app.PutRows(gameFiles.ListView1, New ListViewItem({"GTA5.exe", Path.Combine(Game, "GTA5.exe"), "", Nothing}) With {.BackColor = Color.LightSkyBlue})
            app.Act(Sub()
                        gameFiles.ListView1.Items(0).Selected = True
                        DoubleClick(gameFiles.ListView1)
                    End Sub)
            app.Act(Sub() main.OpenSettingsPathToolStripMenuItem1.PerformClick())
        End Using
        ' Four commands are expected: three selects, with `/` between the folder and the name,
        ' then the settings folder.
        Dim lines = Logged(4)
        Assert.Equal({$"explorer /e,/select,{Game}/a.asi", $"explorer /e,/select,{DefaultWhitelist}/b.dll", $"explorer /e,/select,{Game}/GTA5.exe"}, lines.Take(3))
        ' Show Settings folder: Mono reads the `\` of the settings folder's path as an escape.
        Assert.Equal("explorer " & Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "GTA_V_Mod_Remove_Tool", lines(3))
    End Sub
End Class
