''' <summary>
''' Each test gets a stand-in game folder of its own and the settings of a first start.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "gmrt-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Game As String = Path.Combine(Root, "game")
    Protected ReadOnly DefaultWhitelist As String = Path.Combine(Root, "GTA V Mod Remove Tool-Whitelist")

    Protected Sub New()
        Directory.CreateDirectory(Path.Combine(Game, "update"))
        File.WriteAllText(Path.Combine(Game, "GTA5.exe"), "game")
        File.WriteAllText(Path.Combine(Game, "update", "update.rpf"), "update")
        File.WriteAllText(Path.Combine(Game, "a.asi"), "mod")
        With MySettings.Default
            .FirstStart = True
            .AnotherPath = False
            .AnotherPathText = ""
            .AnotherWhitelist = False
            .AnotherWhitelistText = ""
            .HideListHeader = False
            .Save()
        End With
    End Sub

    ''' <summary>A path as Windows writes it: `/tmp/x` as `\tmp\x`.</summary>
    Protected Shared Function WindowsForm(path As String) As String
        Return path.Replace("/", "\")
    End Function

    ''' <summary>The settings as a first start leaves them, with the stand-in game folder confirmed.</summary>
    Protected Sub StartedBefore()
        With MySettings.Default
            .FirstStart = False
            .AnotherPath = True
            .AnotherPathText = WindowsForm(Game)
            .Save()
        End With
    End Sub

    ''' <summary>Writes a file under the root folder and gives back its full path.</summary>
    Protected Function MakeFile(relative As String, Optional size As Integer = 3) As String
        Dim full = Path.Combine(Root, relative)
        Directory.CreateDirectory(Path.GetDirectoryName(full))
        File.WriteAllBytes(full, Enumerable.Repeat(CByte(65), size).ToArray())
        Return full
    End Function

    ''' <summary>A row as the listing makes it on Windows, for an entry of the game folder: a folder's
    ''' path ends in `\`; the folder "mods" is orange.</summary>
    Protected Function WindowsRow(name As String, Optional folder As Boolean = False, Optional parent As String = Nothing) As ListViewItem
        Dim row As New ListViewItem({name, WindowsForm(If(parent, Game)) & "\" & name & If(folder, "\", ""), "", Nothing})
        row.BackColor = If(Not folder, Color.LightSkyBlue, If(name = "mods", Color.Orange, Color.GreenYellow))
        Return row
    End Function

    ''' <summary>Leaves only what a test puts into the game folder.</summary>
    Protected Sub RemoveGameEntries()
        File.Delete(Path.Combine(Game, "GTA5.exe"))
        Directory.Delete(Path.Combine(Game, "update"), True)
    End Sub

    ''' <summary>Double-clicks the list.</summary>
    Protected Shared Sub DoubleClick(list As ListView)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    ''' <summary>The file's MD5 in upper-case hex.</summary>
    Protected Shared Function MD5Of(file As String) As String
        Return String.Concat(Security.Cryptography.MD5.Create().ComputeHash(IO.File.ReadAllBytes(file)).Select(Function(b) b.ToString("X2")))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
