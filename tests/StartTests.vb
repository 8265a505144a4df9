''' <summary>
''' Checks the first start, when the program looks up the game folder. Each test writes or removes
''' the InstallFolder value under InstallKey in HKEY_LOCAL_MACHINE, then starts App with a list of
''' dialog answers (OK, Yes, No, a folder, Cancel). It then checks the messages, the saved settings
''' and the main list. If the registry folder is confirmed, AnotherPath and AnotherPathText hold
''' that folder and FirstStart becomes false. The listing includes a.asi, the whitelist box shows
''' Root's default whitelist folder, and a.asi's read-only attribute ends as Normal. Refusing, then
''' picking Root (which lacks the game), reports "Invalid GTA V path!". Having no value and
''' cancelling both end without failure, with FirstStart still true.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    ' The program reads the 32-bit registry view's key on a 64-bit system.
    Private ReadOnly InstallKey As String = If(Environment.Is64BitOperatingSystem, "SOFTWARE\Wow6432Node\Rockstar Games\Grand Theft Auto V", "SOFTWARE\Rockstar Games\Grand Theft Auto V")

    <Fact>
    Public Sub FirstStartConfirmsTheFolderFromTheRegistry()
        Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\" & InstallKey, "InstallFolder", WindowsForm(Game))
        File.SetAttributes(Path.Combine(Game, "a.asi"), FileAttributes.ReadOnly)
        Using app As New App("OK", "Yes")
            Assert.Contains("Is this your GTA 5 Installation directory?" & vbNewLine & WindowsForm(Game), app.Messages)
            Assert.True(MySettings.Default.AnotherPath)
            Assert.Equal(WindowsForm(Game), MySettings.Default.AnotherPathText)
            Assert.False(MySettings.Default.FirstStart)
            Dim names = app.Read(Function() MyProject.Forms.Form1.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToList())
            Assert.Contains("a.asi", names)
            Assert.Equal(Root & "\GTA V Mod Remove Tool-Whitelist\", app.Read(Function() MyProject.Forms.Form1.ToolStripTextBox2.Text))
            App.WaitFor(Function() File.GetAttributes(Path.Combine(Game, "a.asi")) = FileAttributes.Normal)
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartRefusesAFolderWithoutTheGame()
        Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\" & InstallKey, "InstallFolder", WindowsForm(Game))
        Using app As New App("OK", "No", Root, "OK", "Cancel")
            App.WaitFor(Function() app.Ended)
            Assert.Null(app.Failure)
            Assert.Contains("Invalid GTA V path!", app.Messages)
            Assert.True(MySettings.Default.FirstStart)
            Assert.False(MySettings.Default.AnotherPath)
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartWithoutTheRegistryValueEndsWhenNoFolderIsPicked()
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(InstallKey).DeleteValue("InstallFolder", False)
        Using app As New App("OK", "Cancel")
            App.WaitFor(Function() app.Ended)
            Assert.Null(app.Failure)
            Assert.True(MySettings.Default.FirstStart)
        End Using
    End Sub
End Class
