Imports GTA_V_Mod_Remove_Tool.My

''' <summary>
''' Each test gets a stand-in game folder of its own and the settings of a first start.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "gmrt-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Game As String = Path.Combine(Root, "game")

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

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
