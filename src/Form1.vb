' Lists the top-level entries of the game's install folder, strips out the game's own files, and
' lets the user delete the rest or move it into a whitelist folder. The install path comes from
' saved settings or the registry at load. TextBox1 and ToolStripTextBox1 hold it, and every
' listing, delete and move reads it from there. A row's kind is carried by its back colour:
' GreenYellow for a folder, Orange for a folder named "mods", LightSkyBlue for a file. Column 1
' holds the full path, with a trailing backslash for folders. Moves go through shell
' SHFileOperation wrappers, and a refresh re-selects the ComboBox index so its change handler
' rebuilds the list. attrib runs on separate threads to set or clear read-only attributes.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Public Class Form1


    ''' <summary>
    ''' Read once when the form instance is constructed, from the 32-bit registry view under
    ''' Wow6432Node. The value is Nothing when the key or value is absent. LoadRegistry copies it
    ''' into the text boxes on 64-bit systems.
    ''' </summary>
    Private readValue64 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Rockstar Games\Grand Theft Auto V", "InstallFolder", Nothing)
    ''' <summary>
    ''' Same value read from the native key, used by LoadRegistry only when the operating system is
    ''' 32-bit.
    ''' </summary>
    Private readValue32 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Rockstar Games\Grand Theft Auto V", "InstallFolder", Nothing)
    ''' <summary>
    ''' A double-quote character, used to wrap names in status texts and dialog captions and to
    ''' quote the path passed to attrib, so that paths with spaces stay one argument.
    ''' </summary>
    Private quote As String = Chr(34)

    ''' <summary>
    ''' Managed image of the native shell execute block, passed ByRef to ShellExecuteEx. Field order
    ''' must follow the native layout, because the call reads it by position. cbSize is filled from
    ''' Marshal.SizeOf before each call.
    ''' </summary>
    Public Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As UInt32
        Public hwnd As IntPtr
        Public lpVerb As String
        Public lpFile As String
        Public lpParameters As String
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As Integer
        Public lpIDList As Integer
        Public lpClass As String
        Public hkeyClass As Integer
        Public dwHotKey As UInteger
        Public hIcon As Integer
        Public hProcess As Integer
    End Structure

    ''' <summary>
    ''' A Declare without a charset modifier marshals its strings as ANSI, like the explicit
    ''' SHFileOperationA alias below. Only ShowProperties calls it, and the result is not inspected.
    ''' </summary>
    Private Declare Function ShellExecuteEx Lib "shell32.dll" (ByRef SEI As SHELLEXECUTEINFO) As Long
    ''' <summary>
    ''' The shell returns 0 on success and nonzero on failure or cancel. Both wrappers turn that
    ''' into a Boolean by comparing with zero.
    ''' </summary>
    Private Declare Function SHFileOperation Lib "shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    '#####################################
    Private Structure SHFILEOPSTRUCT
        ''' <summary>
        ''' pFrom and pTo are read by the shell as lists of paths, each ending in a null, with the
        ''' whole list ended by an extra null. The wrappers add those nulls before the call.
        ''' </summary>
        Public hwnd As IntPtr
        Public wFunc As Integer
        Public pFrom As String
        Public pTo As String
        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As Integer
        Public lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' These are the shell's operation codes: move 1, copy 2, delete 3, rename 4. The FOF_ values
    ''' are flags: 1 allows multiple destinations, 8 renames on a clash, and &amp;H80 limits the
    ''' operation to files.
    ''' </summary>
    Private Const FO_MOVE = &H1
    Private Const FO_COPY = &H2
    Private Const FO_DELETE = &H3
    Private Const FO_RENAME = &H4
    Private Const FOF_RENAMEONCOLLISION = &H8
    Private Const FOF_MULTIDESTFILES = &H1
    Private Const FOF_FILESONLY = &H80
    ''' <summary>
    ''' Sends FO_COPY, so the source stays in its old place.
    ''' </summary>
    Public Function CopyFileShell(ByVal SourceFile As String,
                                  ByVal DestPath As String,
                                  ByVal Overwrite As Boolean) As Boolean
        ' b gathers the FOF_ flags as a Short so that it can be stored straight into fFlags.
        Dim b As Short = 0
        Dim fileop As New SHFILEOPSTRUCT
        ' Overwrite = True asks the shell to give the copied item a new name when a name clash
        ' occurs. It does not replace the existing entry.
        If Overwrite Then b = b Or FOF_RENAMEONCOLLISION
        ' An embedded double null means the caller passed several sources. The flag then tells the
        ' shell to read pTo as a matching list of destinations, one per source.
        If SourceFile.Contains(vbNullChar & vbNullChar) Then b = b Or FOF_MULTIDESTFILES
        ' With a wildcard in the source, FOF_FILESONLY makes the shell match the pattern against
        ' files only, so folders that fit the pattern are left alone.
        If SourceFile.Contains("*") Then b = b Or FOF_FILESONLY
        With fileop
            .wFunc = FO_COPY
            ' TrimEnd drops any nulls the caller already added, so the list ends in exactly two.
            ' For example, "D:\Game\a.asi" becomes "D:\Game\a.asi" followed by two nulls.
            .pFrom = SourceFile.TrimEnd(vbNullChar) & vbNullChar & vbNullChar
            ' The destination gets the same double-null ending. The shell decides whether pTo is a
            ' folder to copy into or the full new name; callers in this form pass both forms.
            .pTo = DestPath & vbNullChar & vbNullChar
            .fFlags = b
        End With
        ' Any nonzero shell result, including the user cancelling a shell prompt, becomes False.
        Return SHFileOperation(fileop) = 0
    End Function


    ''' <summary>
    ''' Builds the flags and the double-null buffers exactly as CopyFileShell does, but sends
    ''' FO_MOVE, so on success the source no longer exists at its old place. Every call in this form
    ''' passes Overwrite False, so the only flags that can be set come from wildcards or embedded
    ''' double nulls in the source.
    ''' </summary>
    Public Function MoveFileShell(ByVal SourceFile As String,
                                  ByVal DestPath As String,
                                  ByVal Overwrite As Boolean) As Boolean
        Dim b As Short = 0
        Dim fileop As New SHFILEOPSTRUCT
        If Overwrite Then b = b Or FOF_RENAMEONCOLLISION
        If SourceFile.Contains(vbNullChar & vbNullChar) Then b = b Or FOF_MULTIDESTFILES
        If SourceFile.Contains("*") Then b = b Or FOF_FILESONLY
        With fileop
            .wFunc = FO_MOVE
            .pFrom = SourceFile.TrimEnd(vbNullChar) & vbNullChar & vbNullChar
            .pTo = DestPath & vbNullChar & vbNullChar
            .fFlags = b
        End With
        Return SHFileOperation(fileop) = 0
    End Function


    '#####################################
    Private Const SW_SHOW As Integer = 5
    ''' <summary>
    ''' The value 12 (hex C) tells ShellExecuteEx to resolve the verb through the item's shell
    ''' context menu, which is how the "properties" verb is found for both files and folders.
    ''' </summary>
    Private Const SEE_MASK_INVOKEIDLIST As UInteger = 12
    ''' <summary>
    ''' Opens the shell Properties dialog for one file or folder and returns without waiting. The
    ''' dialog belongs to the shell, not to this form. Being Shared, it needs only the path.
    ''' </summary>
    Public Shared Sub ShowProperties(ByVal path As String)
        ' FileInfo is used only to split the path into a name and a parent directory. It does not
        ' require the path to be a file, so folder rows work too once the trailing backslash is
        ' gone.
        Dim fi As New FileInfo(path.TrimEnd("\"c))

        Dim Info As New SHELLEXECUTEINFO
        ' The shell checks cbSize against the size it expects, so it must be set before the call.
        Info.cbSize = Marshal.SizeOf(Info)
        Info.lpVerb = "properties"
        ' For a folder row the path ends with "\", which is trimmed first. For example,
        ' "D:\Game\mods\" gives Name "mods" and DirectoryName "D:\Game".
        Info.lpFile = fi.Name
        ' lpFile holds only the name, and lpDirectory supplies the folder it is resolved against.
        Info.lpDirectory = fi.DirectoryName
        Info.nShow = SW_SHOW
        Info.fMask = SEE_MASK_INVOKEIDLIST

        ' On failure nothing is shown to the user, because the return value is not examined.
        ShellExecuteEx(Info)
    End Sub

    '==============================================================================

    ' Make a folder writable 
    Private Sub MakeFolderWritable(ByVal Folder As String)
        ' The attribute is changed only when it is actually set, so calling this on an already
        ' writable folder does nothing.
        If IsFolderReadOnly(Folder) Then
            Dim fso_folder As New DirectoryInfo(Folder)
            ' And Not clears only the ReadOnly bit and keeps the others, such as Hidden or System,
            ' as they were.
            fso_folder.Attributes = fso_folder.Attributes And Not FileAttributes.ReadOnly
        End If
    End Sub

    ' Return True if the folder's attributes are read-only.
    Private Function IsFolderReadOnly(ByVal Folder As String) _
        As Boolean

        ' The And expression yields the ReadOnly flag value or zero. The Boolean return turns any
        ' nonzero value into True.
        Return New DirectoryInfo(Folder).
            Attributes And FileAttributes.ReadOnly
    End Function

    ''' <summary>
    ''' Waits about the given number of seconds without freezing the window. The loop runs
    ''' seconds*100+1 times with 10 ms sleeps, so wait(2) sleeps 201 times, about 2.01 s, plus the
    ''' time spent handling messages. DoEvents lets other handlers run during the wait, so clicks
    ''' are processed while it is running.
    ''' </summary>
    Private Sub wait(ByVal seconds As Integer)
        For i As Integer = 0 To seconds * 100
            Thread.Sleep(10)
            Application.DoEvents()
        Next
    End Sub
    '==============================================================================


    Public Sub LoadRegistry()
        ' The key is chosen by operating-system bitness. The registry is read again only to test
        ' that the value exists; the text boxes then get the value cached in the field at
        ' construction. When the value is missing, both boxes keep their previous text, which is
        ' empty at first start and leads Form1_Load into the folder-picker path.
        If (Environment.Is64BitOperatingSystem) Then
            If (Not My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Rockstar Games\Grand Theft Auto V", "InstallFolder", Nothing) Is Nothing) Then
                TextBox1.Text = readValue64
                ToolStripTextBox1.Text = readValue64
            End If
        Else
            If (Not My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Rockstar Games\Grand Theft Auto V", "InstallFolder", Nothing) Is Nothing) Then
                TextBox1.Text = readValue32
                ToolStripTextBox1.Text = readValue32
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the game's stock files and folders from ListView1 so that only added content
    ''' remains. Each branch compares column 1 with the install path plus a fixed name.
    ''' String.Equals is ordinal and case-sensitive, so a differently cased name stays listed.
    ''' Folder names carry a trailing backslash because the listing stores folder paths that way.
    ''' For example, with TextBox1 "D:\Game", the row "D:\Game\x64\" is removed, but "D:\Game\x64"
    ''' would not match.
    ''' </summary>
    Public Sub Whitelist()
        ' The loop walks a copy made by ToList. Removing items from ListView1.Items while
        ' enumerating the collection itself would throw.
        For Each item As ListViewItem In ListView1.Items.Cast(Of ListViewItem).ToList()
            If item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\ReadMe\") Then
                If item.SubItems(1).Text = TextBox1.Text + "\ReadMe\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\Redistributables\") Then
                If item.SubItems(1).Text = TextBox1.Text + "\Redistributables\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\update\") Then
                If item.SubItems(1).Text = TextBox1.Text + "\update\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64\") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GTA V Mod Remove Tool-Whitelist\") Then
                ' The tool's own whitelist folder is hidden too, in case it was created inside the
                ' install folder.
                If item.SubItems(1).Text = TextBox1.Text + "\GTA V Mod Remove Tool-Whitelist\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\bink2w64.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\bink2w64.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\commandline.txt") Then
                If item.SubItems(1).Text = TextBox1.Text + "\commandline.txt" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\common.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\common.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\d3dcompiler_46.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\d3dcompiler_46.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\d3dcsx_46.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\d3dcsx_46.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\fvad.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\fvad.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GFSDK_ShadowLib.win64.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\GFSDK_ShadowLib.win64.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GFSDK_TXAA.win64.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\GFSDK_TXAA.win64.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GFSDK_TXAA_AlphaResolve.win64.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\GFSDK_TXAA_AlphaResolve.win64.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GPUPerfAPIDX11-x64.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\GPUPerfAPIDX11-x64.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GTA5.exe") Then
                If item.SubItems(1).Text = TextBox1.Text + "\GTA5.exe" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GTAVLanguageSelect.exe") Then
                If item.SubItems(1).Text = TextBox1.Text + "\GTAVLanguageSelect.exe" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\GTAVLauncher.exe") Then
                If item.SubItems(1).Text = TextBox1.Text + "\GTAVLauncher.exe" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\index.bin") Then
                If item.SubItems(1).Text = TextBox1.Text + "\index.bin" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\libcurl.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\libcurl.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\NvPmApi.Core.win64.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\NvPmApi.Core.win64.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\opus.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\opus.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\opusenc.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\opusenc.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\PlayGTAV.exe") Then
                If item.SubItems(1).Text = TextBox1.Text + "\PlayGTAV.exe" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\toxmod.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\toxmod.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\uninstall.exe") Then
                If item.SubItems(1).Text = TextBox1.Text + "\uninstall.exe" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\version.txt") Then
                If item.SubItems(1).Text = TextBox1.Text + "\version.txt" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64a.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64a.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64b.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64b.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64c.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64c.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64d.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64d.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64e.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64e.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64f.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64f.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64g.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64g.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64h.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64h.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64i.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64i.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64j.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64j.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64k.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64k.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64l.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64l.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64m.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64m.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64n.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64n.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64o.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64o.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64p.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64p.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64q.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64q.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64r.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64r.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64s.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64s.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64t.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64t.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64u.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64u.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64v.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64v.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\x64w.rpf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\x64w.rpf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\zlib1.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\zlib1.dll" Then
                    ListView1.Items.Remove(item)
                End If
                Exit For

            End If
        Next

    End Sub

    ''' <summary>
    ''' Same comparison pattern as Whitelist, for the entries one store edition places in the
    ''' install folder. It runs after every listing whether or not that edition is installed; absent
    ''' names simply never match.
    ''' </summary>
    Public Sub WhitelistEpic()
        For Each item As ListViewItem In ListView1.Items.Cast(Of ListViewItem).ToList()
            If item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\.egstore\") Then
                If item.SubItems(1).Text = TextBox1.Text + "\.egstore\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\EOSSDK-Win64-Shipping.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\EOSSDK-Win64-Shipping.dll" Then
                    ListView1.Items.Remove(item)
                End If
                Exit For

            End If
        Next

    End Sub

    ''' <summary>
    ''' Same pattern again, for another store edition's extra folders and files. Trailing
    ''' backslashes mark the two folder names.
    ''' </summary>
    Public Sub WhitelistSteam()
        For Each item As ListViewItem In ListView1.Items.Cast(Of ListViewItem).ToList()
            If item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\_CommonRedist\") Then
                If item.SubItems(1).Text = TextBox1.Text + "\_CommonRedist\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\Installers\") Then
                If item.SubItems(1).Text = TextBox1.Text + "\Installers\" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\installscript.vdf") Then
                If item.SubItems(1).Text = TextBox1.Text + "\installscript.vdf" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\steam_api64.dll") Then
                If item.SubItems(1).Text = TextBox1.Text + "\steam_api64.dll" Then
                    ListView1.Items.Remove(item)

                End If

            ElseIf item.SubItems(1).Text.ToString.Equals(TextBox1.Text + "\steam_appid.txt") Then
                If item.SubItems(1).Text = TextBox1.Text + "\steam_appid.txt" Then
                    ListView1.Items.Remove(item)
                End If
                Exit For

            End If
        Next

    End Sub

    ''' <summary>
    ''' Makes sure the default whitelist folder exists beside the install folder, not inside it. For
    ''' example, "D:\Games\Game" gives "D:\Games\GTA V Mod Remove Tool-Whitelist". For a drive root
    ''' such as "D:\", GetParent returns Nothing and the FullName access throws, so callers need a
    ''' non-root install path.
    ''' </summary>
    Public Sub createdir()

        Dim Parent As String
        Parent = IO.Directory.GetParent(TextBox1.Text).FullName
        ' DirectoryInfo only describes the path. Nothing is created until Create is called, and
        ' Create on an existing folder would not fail anyway.
        Dim info As IO.DirectoryInfo = New IO.DirectoryInfo(Parent + "\GTA V Mod Remove Tool-Whitelist")

        If Not info.Exists Then

            info.Create()

        End If

    End Sub

    ''' <summary>
    ''' Formats a byte count with the largest binary unit (1024 based) that is not larger than the
    ''' value, to two decimals. For example, 1536 gives "1.50 KB", 5242880 gives "5.00 MB" and 900
    ''' gives "900 Bytes". The parameter is untyped, so the comparisons and divisions are resolved
    ''' at run time on whatever numeric value is passed.
    ''' </summary>
    Public Function SetBytes(ByVal Bytes) As String
        ' 1125899906842624 is 1024 to the fifth power, and the following thresholds are the
        ' fourth, third, second and first powers of 1024.
        If Bytes >= 1125899906842624 Then
            SetBytes = Format(Bytes / 1024 / 1024 / 1024 / 1024 / 1024, "#0.00") & " PB"
            Return SetBytes
        ElseIf Bytes >= 1099511627776 Then
            SetBytes = Format(Bytes / 1024 / 1024 / 1024 / 1024, "#0.00") & " TB"
            Return SetBytes
        ElseIf Bytes >= 1073741824 Then
            SetBytes = Format(Bytes / 1024 / 1024 / 1024, "#0.00") & " GB"
            Return SetBytes
        ElseIf Bytes >= 1048576 Then
            SetBytes = Format(Bytes / 1024 / 1024, "#0.00") & " MB"
            Return SetBytes
        ElseIf Bytes >= 1024 Then
            SetBytes = Format(Bytes / 1024, "#0.00") & " KB"
            Return SetBytes
        ElseIf Bytes < 1024 Then
            ' Fix drops any fraction, so a count below 1024 prints as a whole number.
            SetBytes = Fix(Bytes) & " Bytes"
            Return SetBytes
        Else
            SetBytes = 0
        End If
    End Function

    ''' <summary>
    ''' Totals the lengths of all files under d by recursing into every subfolder. Any folder that
    ''' cannot be read throws out of the whole call. In the listing handler that exception ends the
    ''' listing, and only the rows added before it stay.
    ''' </summary>
    Public Shared Function DirSize(ByVal d As DirectoryInfo) As Long
        Dim Size As Long = 0
        Dim fis() As FileInfo = d.GetFiles()
        Dim fi As FileInfo

        ' Only file lengths are added. Folders themselves contribute nothing, so an empty folder
        ' tree totals 0.
        For Each fi In fis
            Size += fi.Length
        Next

        Dim dis() As DirectoryInfo = d.GetDirectories()
        Dim di As DirectoryInfo

        For Each di In dis
            Size += DirSize(di)
        Next

        Return Size
    End Function
    ''' <summary>
    ''' Puts the current row count into the window title and enables Button2, the move-all button,
    ''' only when at least one row is listed. Because a count cannot be negative, the two branches
    ''' cover every case.
    ''' </summary>
    Public Sub checklistitemcount()
        Me.Text = "GTA V Mod Remove Tool ( " & ListView1.Items.Count & " Files/Folders ) - " & Application.ProductVersion
        If ListView1.Items.Count >= 1 Then
            Button2.Enabled = True

        ElseIf ListView1.Items.Count <= 0 Then
            Button2.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list by changing the ComboBox selection. Setting the same index again would
    ''' raise no event, so the index first goes to -1 and then back. That raises
    ''' SelectedIndexChanged twice: the pass at -1 matches no filter and only clears the list, and
    ''' the second pass lists again with the original filter.
    ''' </summary>
    Public Sub refreshlists()

        ' Any exception, for example GetParent on a drive-root path, is swallowed, so a failed
        ' refresh leaves the list as the handlers left it.
        Try

            Dim iselectedIndex = ComboBox1.SelectedIndex
            ComboBox1.SelectedIndex = -1
            ComboBox1.SelectedIndex = iselectedIndex

            Dim Parent As String
            Parent = IO.Directory.GetParent(TextBox1.Text).FullName
        Catch ex As Exception


        End Try

    End Sub


    ''' <summary>
    ''' Startup order: load the install path, list it through the ComboBox, apply the header
    ''' setting, run the first-start prompts, work out the whitelist path, then clear read-only
    ''' attributes in the background. The listing, the whitelist path and the attrib call all read
    ''' the path set in the first step.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Load main game file path
        If My.Settings.AnotherPath = True Then
            TextBox1.Text = My.Settings.AnotherPathText
            ToolStripTextBox1.Text = My.Settings.AnotherPathText
        Else
            LoadRegistry()
        End If

        ' ToolStripTextBox2 is set again by the whitelist block further down in either of its
        ' branches, so this value holds only until then.
        If My.Settings.AnotherPath = True Then
            ToolStripTextBox2.Text = My.Settings.AnotherWhitelistText
        End If

        ' Selecting index 0 raises SelectedIndexChanged, which produces the first listing for the
        ' path loaded above.
        ComboBox1.SelectedIndex = 0

        If My.Settings.HideListHeader = True Then
            Me.HideListHeaderToolStripMenuItem.Checked = True
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.None
        End If


        ' refreshlists lists the folder again and checklistitemcount updates the title and Button2
        ' to match.
        refreshlists()
        checklistitemcount()

        '##############################################################################################################################################################
        '#### This is still some stupid implementation but it works. (The software need a inital setting with a game and whitelist directory for the first start. ####
        '##############################################################################################################################################################
        'First start (the path file should be not empty when program was used before!)
        If My.Settings.FirstStart = True Then
            MsgBox("It seams that this is your first start of this tool. This tool works only when a installation / path was selected." & vbNewLine & vbNewLine & "Please select your GTA V installation (folder) in the next window...", MsgBoxStyle.Information)
            ' An empty path means neither settings nor registry supplied one, so the user must
            ' pick a folder. Otherwise the found path is offered for confirmation.
            If TextBox1.Text = "" Then
Resl1:
                ' The dialog is reopened through GoTo Resl1 after every invalid pick, so it
                ' repeats until a valid folder is chosen or the dialog is cancelled.
                FolderBrowserDialog1.SelectedPath = TextBox1.Text
                FolderBrowserDialog1.Description = vbNewLine & vbNewLine & "Select a valid GTA V path:"
                If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                    'If folder contains the GTA5.exe then it's GTA V folder...
                    If My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath + "\GTA5.exe") Or My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath + "\update\update.rpf") Then
                        TextBox1.Text = FolderBrowserDialog1.SelectedPath
                        ToolStripTextBox1.Text = FolderBrowserDialog1.SelectedPath
                        ' The list is refreshed for the new path before the settings are written.
                        RefreshListToolStripMenuItem.PerformClick()

                        My.Settings.AnotherPath = True
                        My.Settings.FirstStart = False
                        My.Settings.AnotherPathText = FolderBrowserDialog1.SelectedPath
                        ' Save writes the chosen path and clears FirstStart, so the next start
                        ' skips these prompts and the registry lookup. Reload then reads the
                        ' stored values back.
                        My.Settings.Save()
                        My.Settings.Reload()
                    Else
                        MsgBox("Invalid GTA V path!", MsgBoxStyle.Critical)
                        GoTo Resl1
                    End If
                Else
                    ' Application.Exit returns to this method, so Load ends here.
                    Application.Exit()
                    Exit Sub
                End If
            Else
                ' A path was found, so the user only confirms it. Yes stores it as the chosen
                ' path, and No opens the same validating folder picker loop as above.
                Select Case MessageBox.Show("Is this your GTA 5 Installation directory?" & vbNewLine & TextBox1.Text, "Right directory?", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    Case Windows.Forms.DialogResult.Yes
                        My.Settings.AnotherPath = True
                        My.Settings.FirstStart = False
                        My.Settings.AnotherPathText = TextBox1.Text
                        My.Settings.Save()
                        My.Settings.Reload()

                    Case Windows.Forms.DialogResult.No
Resl2:
                        FolderBrowserDialog1.SelectedPath = TextBox1.Text
                        FolderBrowserDialog1.Description = "Current Path: " & quote & TextBox1.Text & quote & vbNewLine & vbNewLine & "select your alternative path:"
                        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                            'If folder contains the GTA5.exe then it's GTA V folder...
                            If My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath + "\GTA5.exe") Or My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath + "\update\update.rpf") Then
                                TextBox1.Text = FolderBrowserDialog1.SelectedPath
                                ToolStripTextBox1.Text = FolderBrowserDialog1.SelectedPath
                                RefreshListToolStripMenuItem.PerformClick()

                                My.Settings.AnotherPath = True
                                My.Settings.FirstStart = False
                                My.Settings.AnotherPathText = FolderBrowserDialog1.SelectedPath
                                My.Settings.Save()
                                My.Settings.Reload()

                            Else
                                MsgBox("Invalid GTA V path!", MsgBoxStyle.Critical)
                                GoTo Resl2
                            End If
                        Else
                            Application.Exit()
                            Exit Sub
                        End If
                End Select

            End If

        End If

        ' With a custom whitelist the stored folder is shown as is. Otherwise the default location
        ' beside the install folder is derived from TextBox1.
        If My.Settings.AnotherWhitelist = True Then
            ToolStripTextBox2.Text = My.Settings.AnotherWhitelistText
        Else

            Dim t As String = TextBox1.Text
            ' ttt takes the second-to-last segment of the install path. The split needs at least
            ' one backslash in TextBox1; with an empty path the index would be -1 and would throw
            ' here.
            Dim tt As String() = t.Split("\")
            Dim ttt As String = tt(tt.Length - 2)

            Dim Parent As String

            ' GetParent gives the folder that contains the install folder, where the default
            ' whitelist folder lives.
            Parent = IO.Directory.GetParent(TextBox1.Text).FullName
            Dim directory As String = "GTA V Mod Remove Tool-Whitelist\"

            TextBox3.Text = Parent
            ' A parent of length 3 is a drive root such as "D:\", which already ends in a
            ' backslash, so the folder name is appended directly and gives "D:\GTA V Mod Remove
            ' Tool-Whitelist\". Any other parent, such as "D:\Games", gets a separator first.
            If TextBox3.Text.Length = 3 Then
                TextBox3.Text.Remove(2, 1)
                TextBox3.Text = Parent + directory
                ToolStripTextBox2.Text = Parent + directory
            Else
                TextBox3.Text = Parent + "\" + directory
                ToolStripTextBox2.Text = Parent + "\" + directory
            End If

        End If

        ' attrib -r runs on its own thread so Load does not wait for it. It reads
        ' ToolStripTextBox1, which was filled in above.
        Dim Runnable As New Thread(AddressOf UnSetReadOnlyCMDAutomate)
        Runnable.Start()

    End Sub


    Private Sub DeleteSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSettingsToolStripMenuItem.Click
        Dim result As DialogResult = Nothing
        ' The Yes choice both deletes the folder and closes the program. A deletion failure only
        ' shows its message, and the program still exits.
        result = MessageBox.Show("Are you sure to delete the Settings?" & vbNewLine & "(This close the Tool!)", "Delete Settings?", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

        If result = Windows.Forms.DialogResult.Yes Then
            Try
                'delete the dir and all sub-dir and files in it, set to false if you don't want this
                IO.Directory.Delete(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\GTA_V_Mod_Remove_Tool", True)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            Application.Exit()
        End If
    End Sub

    Private Sub OpenSettingsPathToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OpenSettingsPathToolStripMenuItem1.Click
        ' explorer is given the folder path as its argument and opens a window on that folder.
        System.Diagnostics.Process.Start("explorer", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\GTA_V_Mod_Remove_Tool")
        Exit Sub
    End Sub


    ''' <summary>
    ''' Deletes every listed row after one confirmation, choosing the action by row colour. Folder
    ''' rows are removed recursively, file rows are deleted, and the Orange "mods" row gets a second
    ''' prompt of its own. A row's subitem 0 colour is the colour set on the item when it was
    ''' listed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not ListView1.Items.Count = 0 Then
            Dim result As DialogResult = Nothing
            result = MessageBox.Show("Are you sure to delete all mods?", "Delete?", MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                Try
                    ' The loop walks a copy because rows are removed from ListView1 as their
                    ' targets are deleted.
                    For Each item As ListViewItem In ListView1.Items.Cast(Of ListViewItem).ToList()
                        If item.SubItems(0).BackColor = Color.GreenYellow Then
                            IO.Directory.Delete(item.SubItems(1).Text, True)
                            ListView1.Items.Remove(item)
                        ElseIf item.SubItems(0).BackColor = Color.Orange Then
                            Dim result1 As DialogResult = Nothing
                            result1 = MessageBox.Show("Are you really sure you want to delete the " & quote & "mods" & quote & " folder as well?", "Delete " & quote & "mods" & quote & " folder?", MessageBoxButtons.YesNo)
                            If result1 = Windows.Forms.DialogResult.Yes Then
                                ' The extra name check means only a row whose text is exactly
                                ' "mods" is deleted after the second Yes.
                                If item.Text = "mods" Then
                                    IO.Directory.Delete(item.SubItems(1).Text, True)
                                    ListView1.Items.Remove(item)
                                End If
                            ElseIf result1 = Windows.Forms.DialogResult.No Then
                            End If
                        ElseIf item.SubItems(0).BackColor = Color.LightSkyBlue Then
                            My.Computer.FileSystem.DeleteFile(item.SubItems(1).Text)
                            ListView1.Items.Remove(item)
                        End If
                    Next
                    ' The success message appears only when every row was deleted. Declining the
                    ' "mods" prompt leaves that row, so the message is skipped.
                    If ListView1.Items.Count = 0 Then
                        MsgBox("Your GTA V folder is now clear :)")
                        ToolStripStatusLabel1.Text = "Status: Ready"
                    End If
                Catch ex As Exception
                    ' Any exception ends the loop at that row. Rows whose targets were already
                    ' deleted stay removed, and the rest stay listed.
                    MsgBox("Please wait 1-2 seconds and try again." & vbNewLine & vbNewLine & "If this error occurs multiple times admin!", MsgBoxStyle.Information)
                End Try
            ElseIf result = Windows.Forms.DialogResult.No Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 for the filter shown in ComboBox1, listing only the top level of the
    ''' install folder. Clear removes the columns as well as the items, so the three columns are
    ''' added again first. When no entry is selected, as during the -1 step of refreshlists, no
    ''' branch matches and the list stays empty apart from the whitelist pass at the end.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ListView1.Clear()
        ListView1.View = View.Details
        ListView1.Columns.Add("Name", 160, HorizontalAlignment.Left)
        ListView1.Columns.Add("Path", 280, HorizontalAlignment.Left)
        ListView1.Columns.Add("Size", 70, HorizontalAlignment.Left)

        ' SelectedItem is compared as text with each filter caption, so a change to a caption in
        ' the ComboBox items must be made here too.
        If ComboBox1.SelectedItem = "All files / folders" Then

            Try
                ' Each branch has its own Try with an empty Catch. A missing path or a folder that
                ' cannot be read stops that listing silently, and the rows added so far remain.
                For Each dir As String In My.Computer.FileSystem.GetDirectories(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)

                    '## Create directory info 
                    Dim tt As String() = dir.Split("\")
                    ' The last segment of the folder path is its name, for example "mods" from
                    ' "D:\Game\mods".
                    Dim ttt As String = tt(tt.Length - 1)

                    Dim orig As Long = DirSize(New IO.DirectoryInfo(dir))

                    Dim row(3) As String
                    row(0) = ttt
                    ' Folder paths get a trailing backslash, which the whitelist comparisons,
                    ' ShowProperties and the move code all rely on. Splitting "D:\Game\mods\" on
                    ' "\" gives an empty last segment, so index Length-2 yields "mods".
                    row(1) = dir + "\"
                    row(2) = SetBytes(orig)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ' Add returns the new item, so its colour is set in the same statement.
                    ' GreenYellow marks the row as a folder for every later action.
                    ListView1.Items.Add(listItem).BackColor = Color.GreenYellow

                    ' After each folder is added, all rows are scanned again and any named "mods"
                    ' is turned Orange, which gives it the extra delete prompt in Button1_Click.
                    For Each item As ListViewItem In ListView1.Items
                        If item.Text = "mods" Then
                            item.BackColor = Color.Orange

                        End If
                    Next

                Next

                ' Files come after folders and are coloured LightSkyBlue. Their paths have no
                ' trailing backslash, so code that needs a file's name uses GetFileName rather
                ' than the split.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = "Only Folders" Then
            Try

                For Each dir As String In My.Computer.FileSystem.GetDirectories(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)

                    '## Create directory info 
                    Dim tt As String() = dir.Split("\")
                    Dim ttt As String = tt(tt.Length - 1)

                    Dim orig As Long = DirSize(New IO.DirectoryInfo(dir))

                    Dim row(3) As String
                    row(0) = ttt
                    row(1) = dir + "\"
                    row(2) = SetBytes(orig)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.GreenYellow

                    For Each item As ListViewItem In ListView1.Items
                        If item.Text = "mods" Then
                            item.BackColor = Color.Orange

                        End If
                    Next

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = "Only Files" Then
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = ".asi" Then
            Try

                ' The pattern overload lists only matching names in the top level, for example
                ' "*.asi" for script plugin files. The other extension filters repeat this branch
                ' with their own pattern.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.asi")

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = ".dll" Then
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.dll")

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = ".xml" Then
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.xml")

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = ".ini" Then
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.ini")

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = ".log" Then
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.log")

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = ".txt" Then
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.txt")

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        ElseIf ComboBox1.SelectedItem = ".exe" Then
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.exe")

                    Dim FileName = IO.Path.GetFileName(foundFile)
                    Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)

                    Dim row(3) As String
                    row(0) = FileName
                    row(1) = foundFile
                    row(2) = SetBytes(info.Length)

                    Dim listItem As ListViewItem = New ListViewItem(row)

                    ListView1.Items.Add(listItem).BackColor = Color.LightSkyBlue

                Next
            Catch ex As Exception
            End Try

        End If
        ' The whitelist passes run after every listing, whatever the filter. They remove stock
        ' entries by exact path, so a filtered list loses only the stock names that were actually
        ' listed.
        Whitelist()
        WhitelistSteam()
        WhitelistEpic()
    End Sub

    ''' <summary>
    ''' Opens Explorer with the selected entry highlighted in its parent folder. It needs at least
    ''' one selected row; with none, SelectedItems(0) throws. Double-clicking a row also leads here.
    ''' </summary>
    Private Sub ShowThisFileFolderInExplorerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowThisFileFolderInExplorerToolStripMenuItem.Click
        Dim x = ListView1.SelectedItems(0).SubItems(1).Text

        ' The "/e,/select," prefix and the path form a single argument string, so a path
        ' containing a comma would be split by Explorer.
        Process.Start("explorer.exe", "/e,/select," & x)

    End Sub

    ''' <summary>
    ''' Retitles the context menu for the row under selection before it opens, and hides the row
    ''' actions when nothing is selected. strupper is the folder name for folder rows. For file rows
    ''' it would be the parent folder's name, so file rows use FileName instead.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Enabled = True

            Dim t As String = ListView1.SelectedItems(0).SubItems(1).Text
            Dim FileName = IO.Path.GetFileName(t)

            '## Some strings to filter for folders
            Dim str As String() = t.Split("\")
            Dim strupper = str(str.Length - 2)

            If ListView1.SelectedItems(0).BackColor = Color.GreenYellow Then
                Me.MovefileFolderToWhitelistToolStripMenuItem.Text = "Move " & quote & strupper & quote & " to whitelist"
                Me.ShowThisFileFolderInExplorerToolStripMenuItem.Text = "Show " & quote & strupper & quote & " in explorer"
                Me.ShowFilePropertiesToolStripMenuItem.Text = "Show Windows Folder Properties for " & quote & strupper & quote
                Me.DeleteToolStripMenuItem.Text = "Delete the folder " & quote & strupper & quote
                ' The hash entry and its separator are shown only for file rows, because the hash
                ' is computed from a file's contents.
                Me.CheckMD5HashToolStripMenuItem.Visible = False
                Me.ToolStripSeparator8.Visible = False

            ElseIf ListView1.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                Me.MovefileFolderToWhitelistToolStripMenuItem.Text = "Move " & quote & FileName & quote & " to whitelist"
                Me.ShowThisFileFolderInExplorerToolStripMenuItem.Text = "Show " & quote & FileName & quote & " in explorer"
                Me.ShowFilePropertiesToolStripMenuItem.Text = "Show Windows File Properties for " & quote & FileName & quote
                Me.DeleteToolStripMenuItem.Text = "Delete " & quote & FileName & quote
                Me.CheckMD5HashToolStripMenuItem.Visible = True
                Me.ToolStripSeparator8.Visible = True

            End If

        End If

        ' With no selection only the refresh entry stays visible, so no row action can run against
        ' an empty SelectedItems collection from this menu.
        If ListView1.SelectedItems.Count = 0 Then

            Me.MovefileFolderToWhitelistToolStripMenuItem.Visible = False
            Me.ToolStripSeparator6.Visible = False
            Me.ShowThisFileFolderInExplorerToolStripMenuItem.Visible = False
            Me.ShowFilePropertiesToolStripMenuItem.Visible = False
            Me.ToolStripSeparator3.Visible = False
            Me.DeleteToolStripMenuItem.Visible = False

            Me.RefreshListToolStripMenuItem1.Visible = True
        Else

            Me.MovefileFolderToWhitelistToolStripMenuItem.Visible = True
            Me.ToolStripSeparator6.Visible = True
            Me.ShowThisFileFolderInExplorerToolStripMenuItem.Visible = True
            Me.ShowFilePropertiesToolStripMenuItem.Visible = True
            Me.ToolStripSeparator3.Visible = True
            Me.DeleteToolStripMenuItem.Visible = True

            Me.RefreshListToolStripMenuItem1.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Moves every listed row into the whitelist folder. With a custom whitelist, each row's path
    ''' is passed with the whitelist folder as the destination, so the shell places the item inside
    ''' it. Otherwise the default whitelist path is built and the item's own name is appended,
    ''' giving the shell the full new name. Moves never remove rows during the loop, so the
    ''' index-based loop stays valid and the list is rebuilt once at the end.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Button1 is disabled while moves run and enabled again after the refresh below, so
        ' delete-all cannot start in between.
        Me.Button1.Enabled = False

        If My.Settings.AnotherWhitelist = True Then
            For i As Integer = 0 To ListView1.Items.Count - 1 'counts 0,1,2
                Dim x As ListViewItem = ListView1.Items.Item(i)
                '## Whitelist
                Dim c1 As String = My.Settings.AnotherWhitelistText + "\"
                Dim c3 = x.SubItems(1).Text
                Dim FileNameE = IO.Path.GetFileName(c3)

                '## Some strings to filter for folders
                Dim tt As String() = c3.Split("\")
                ' For a folder row, index Length-2 is the folder's own name. For a file row it is
                ' the parent folder's name and is only used in folder branches.
                Dim ttt As String = tt(tt.Length - 2)

                Dim c2 As String = IO.Directory.GetParent(TextBox1.Text).FullName

                If x.BackColor = Color.GreenYellow Then
                    ToolStripStatusLabel1.Text = "Status: Moving folder " & quote & ttt & quote & "..."
                    Me.Button2.Enabled = False
                    MoveFileShell(c3, c1, False)

                    ToolStripStatusLabel1.Text = "Status: Ready"
                ElseIf x.SubItems(0).BackColor = Color.Orange Then
                    ToolStripStatusLabel1.Text = "Status: Moving folder " & quote & ttt & quote & "..."
                    Me.Button2.Enabled = False
                    MoveFileShell(c3, c1, False)
                    ToolStripStatusLabel1.Text = "Status: Ready"
                ElseIf x.BackColor = Color.LightSkyBlue Then
                    ToolStripStatusLabel1.Text = "Status: Moving " & quote & FileNameE & quote & "..."
                    MoveFileShell(c3, c1, False)
                    ToolStripStatusLabel1.Text = "Status: Ready"
                End If
            Next
        Else
            'Create whitelist dir
            createdir()

            'If Settings whitelist path is empty then use the following command to set the new whitelist path
            Try

                For i As Integer = 0 To ListView1.Items.Count - 1 'counts 0,1,2
                    Dim x As ListViewItem = ListView1.Items.Item(i)

                    '## Whitelist

                    Dim c3 = x.SubItems(1).Text
                    Dim FileNameE = IO.Path.GetFileName(c3)

                    '## Some strings to filter for folders
                    Dim tt As String() = c3.Split("\")
                    Dim ttt As String = tt(tt.Length - 2)

                    Dim c2 As String = IO.Directory.GetParent(TextBox1.Text).FullName
                    Dim directory As String = "GTA V Mod Remove Tool-Whitelist\"

                    TextBox2.Text = c2
                    ' Same root handling as in Form1_Load: a three-character parent such as "D:\"
                    ' already ends in a separator.
                    If TextBox2.Text.Length = 3 Then
                        TextBox2.Text.Remove(2, 1)
                        TextBox2.Text = c2 + directory
                    Else
                        TextBox2.Text = c2 + "\" + directory
                    End If

                    If x.BackColor = Color.GreenYellow Then

                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & ttt & quote & "..."
                        Me.Button2.Enabled = False
                        ' For example, "D:\Games\Game\mods\" is moved to "D:\Games\GTA V Mod
                        ' Remove Tool-Whitelist\mods".
                        MoveFileShell(c3, TextBox2.Text & ttt, False)

                        ToolStripStatusLabel1.Text = "Status: Ready"

                    ElseIf x.SubItems(0).BackColor = Color.Orange Then
                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & ttt & quote & "..."
                        Me.Button2.Enabled = False
                        MoveFileShell(c3, TextBox2.Text & ttt, False)
                        ToolStripStatusLabel1.Text = "Status: Ready"

                    ElseIf x.BackColor = Color.LightSkyBlue Then
                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & FileNameE & quote & "..."
                        ' Files keep their own names: "D:\Games\Game\a.asi" becomes "...\GTA V Mod
                        ' Remove Tool-Whitelist\a.asi".
                        MoveFileShell(c3, TextBox2.Text & FileNameE, False)
                        ToolStripStatusLabel1.Text = "Status: Ready"

                    End If

                Next
            Catch ex As Exception
                MessageBox.Show("An error occurred while moving all files! Error code: 2" & vbNewLine & vbNewLine & ex.Message)
            End Try
        End If

        Me.ShowWhitelistToolStripMenuItem.Visible = True

        Me.Button1.Enabled = True
        ' Both lists are rebuilt after the moves. Form2 is reached through VB's default form
        ' instance, which is created on first use if it does not exist yet.
        Me.RefreshListToolStripMenuItem.PerformClick()
        Form2.RefreshListToolStripMenuItem.PerformClick()

        ' An empty list after the refresh means every listed entry was moved out of the install
        ' folder.
        If ListView1.Items.Count = 0 Then

            MsgBox("Your GTA V folder is now clear :)")
            ToolStripStatusLabel1.Text = "Status: Ready"

        End If
    End Sub

    ''' <summary>
    ''' Shows the shell Properties dialog for the selected folder or file row. Only the GreenYellow
    ''' and LightSkyBlue colours are matched, so nothing opens for an Orange row.
    ''' </summary>
    Private Sub ShowFilePropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowFilePropertiesToolStripMenuItem.Click
        If ListView1.SelectedItems.Count > 0 Then
            Dim t As String = ListView1.SelectedItems(0).SubItems(1).Text

            If ListView1.SelectedItems(0).BackColor = Color.GreenYellow Then
                ShowProperties(t)
            ElseIf ListView1.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                ShowProperties(t)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the menu item's Checked state after the click, applies the matching header style to
    ''' both lists and stores it, so Form1_Load can restore it at the next start.
    ''' </summary>
    Private Sub HideListHeaderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideListHeaderToolStripMenuItem.Click
        If Me.HideListHeaderToolStripMenuItem.Checked = True Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.None
            Form2.ListView2.HeaderStyle = ColumnHeaderStyle.None
            My.Settings.HideListHeader = True
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Form2.ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
            My.Settings.HideListHeader = False
        End If

        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Lets the user pick a different install folder. An invalid folder reopens the dialog through
    ''' GoTo Resl, and Cancel keeps the current path unchanged. FirstStart is not touched here, only
    ''' the stored path.
    ''' </summary>
    Private Sub SelectAPathToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAPathToolStripMenuItem.Click

Resl:
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        FolderBrowserDialog1.Description = "Current Path: " & quote & TextBox1.Text & quote & vbNewLine & vbNewLine & "Select the new GTA V Path..."
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            'If folder contains the GTA5.exe then it's GTA V folder...
            If My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath + "\GTA5.exe") Or My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath + "\update\update.rpf") Then
                TextBox1.Text = FolderBrowserDialog1.SelectedPath
                ToolStripTextBox1.Text = FolderBrowserDialog1.SelectedPath
                ' The list is rebuilt for the new path before the choice is saved, matching the
                ' first-start flow in Form1_Load.
                RefreshListToolStripMenuItem.PerformClick()

                My.Settings.AnotherPath = True
                My.Settings.AnotherPathText = FolderBrowserDialog1.SelectedPath
                My.Settings.Save()
                My.Settings.Reload()
            Else
                MsgBox("Invalid GTA V path!", MsgBoxStyle.Critical)
                GoTo Resl
            End If
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' One information box built from the application's product name and version plus fixed
        ' text; it has no effect on state.
        MsgBox(Application.ProductName + " - " + Application.ProductVersion + vbNewLine + "Developer: Melmenex" & vbNewLine & vbNewLine + Application.ProductName + " is an Software that help you to clear your GTA V folder from mods." + vbNewLine + vbNewLine + "Grand Theft Auto V are trademarks of Rockstar Games." & vbNewLine & Application.ProductName & " is not affiliated with Rockstar Games." + vbNewLine & vbNewLine & "Info:" & vbNewLine & "- This Tool works on Social Club / Retail, steam and Epic Version of the Game." & vbNewLine & "- Official support only on gta5-mods.com & zennenix.example by the Tool developer.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Deletes the single selected folder or file after a confirmation that states it cannot be
    ''' undone. The progress bar is only set to 50 and then 100 as markers; it does not track the
    ''' deletion. Exceptions from the delete calls are not caught here.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If ListView1.SelectedItems.Count > 0 Then

            Dim x = ListView1.SelectedItems(0).SubItems(1).Text

            Dim FileName = IO.Path.GetFileName(x)

            If ListView1.SelectedItems(0).BackColor = Color.GreenYellow Then
                Dim result As DialogResult = Nothing
                result = MessageBox.Show("Are you sure to delete the" & quote & x & quote & "?" & vbNewLine & "(Will be irrevocably deleted!)", "Delete " & quote & x & quote & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.Yes Then
                    ToolStripProgressBar1.Visible = True
                    ToolStripProgressBar1.Value = 50

                    ToolStripStatusLabel1.Text = "Status: Deleting folder (" + quote + FileName + quote + ")..."
                    ' DeleteAllContents removes the folder together with everything below it, in
                    ' one call.
                    My.Computer.FileSystem.DeleteDirectory(x, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    ' The refresh runs before the status text changes, so the list already
                    ' reflects the deletion when success is reported.
                    RefreshListToolStripMenuItem.PerformClick()
                    ToolStripProgressBar1.Value = 100
                    ToolStripStatusLabel1.Text = "Status: Folder " + quote + FileName + quote + " successful deleted!"

                ElseIf result = Windows.Forms.DialogResult.No Then
                End If
            ElseIf ListView1.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                Dim result As DialogResult = Nothing
                result = MessageBox.Show("Are you sure to delete the" & quote & FileName & quote & "?" & vbNewLine & "(Will be irrevocably deleted!)", "Delete " & quote & FileName & quote & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.Yes Then
                    ToolStripProgressBar1.Visible = True
                    ToolStripProgressBar1.Value = 50
                    ToolStripStatusLabel1.Text = "Status: Deleting file (" + quote + FileName + quote + ")..."
                    My.Computer.FileSystem.DeleteFile(x)
                    RefreshListToolStripMenuItem.PerformClick()
                    ToolStripProgressBar1.Value = 100
                    ToolStripStatusLabel1.Text = "Status: File " + quote + FileName + quote + " successful deleted!"
                ElseIf result = Windows.Forms.DialogResult.No Then
                End If
            End If
            ' These lines run whether or not anything was deleted. wait(2) keeps the last status
            ' text visible for about two seconds before it goes back to "Ready".
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
            wait(2)

            ToolStripStatusLabel1.Text = "Status: Ready"
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected row's path and an MD5 hash computed by Form2.MD5FileHash. Any error, such
    ''' as no selection or a folder row, is swallowed and nothing is shown.
    ''' </summary>
    Private Sub CheckMD5HashToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckMD5HashToolStripMenuItem.Click
        Try
            MsgBox(ListView1.SelectedItems(0).SubItems(1).Text & vbNewLine & vbNewLine & "MD5 Hash: " & Form2.MD5FileHash(ListView1.SelectedItems(0).SubItems(1).Text))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Other handlers trigger a refresh with PerformClick on this menu item, so rebuilding the list
    ''' and updating the count always happen together.
    ''' </summary>
    Private Sub RefreshListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshListToolStripMenuItem.Click
        refreshlists()
        checklistitemcount()
    End Sub

    Private Sub ShowWhitelistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowWhitelistToolStripMenuItem.Click
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Moves the selected rows into the whitelist. With a custom whitelist, folders get the
    ''' whitelist folder as destination and files get the folder plus their name. Otherwise the
    ''' default whitelist path is derived as in Button2_Click and each item's name is appended.
    ''' Orange rows match neither colour test here. Both branches swallow exceptions, and both lists
    ''' are refreshed afterwards.
    ''' </summary>
    Private Sub MovefileFolderToWhitelistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovefileFolderToWhitelistToolStripMenuItem.Click

        If My.Settings.AnotherWhitelist = True Then

            ' The stored custom folder has no trailing backslash, so one is added to form the
            ' destination folder.
            Dim cc1 As String = My.Settings.AnotherWhitelistText + "\"

            '## Whitelist
            Dim c3 = ListView1.SelectedItems(0).SubItems(1).Text
            Dim FileNameE = IO.Path.GetFileName(c3)

            Try

                For Each x As ListViewItem In ListView1.SelectedItems 'counts 0,1,2

                    If x.SubItems(0).BackColor = Color.GreenYellow Then
                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & cc1 & quote & "..."
                        Me.Button2.Enabled = False
                        MoveFileShell(c3, cc1, False)
                        ToolStripStatusLabel1.Text = "Status: Ready"

                    ElseIf x.SubItems(0).BackColor = Color.LightSkyBlue Then

                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & FileNameE & quote & "..."
                        MoveFileShell(c3, cc1 & FileNameE, False)
                        ToolStripStatusLabel1.Text = "Status: Ready"
                    End If

                Next
            Catch ex As Exception

            End Try

        Else

            ' The default whitelist folder is created first so that moves into paths under it can
            ' succeed.
            createdir()

            Dim t As String = ListView1.SelectedItems(0).SubItems(1).Text
            Dim FileName = IO.Path.GetFileName(t)

            '## Some strings to filter for folders
            Dim str As String() = t.Split("\")
            ' strupper is the folder's own name for a folder row, because of the trailing
            ' backslash; file rows use FileName instead.
            Dim strupper = str(str.Length - 2)

            Dim Parent As String
            Dim directory As String
            Parent = IO.Directory.GetParent(TextBox1.Text).FullName
            directory = "GTA V Mod Remove Tool-Whitelist\"

            TextBox2.Text = Parent
            ' A drive-root parent of length 3 already ends with a backslash, so the whitelist name
            ' is appended without a separator.
            If TextBox2.Text.Length = 3 Then
                TextBox2.Text.Remove(2, 1)
                TextBox2.Text = Parent + directory
            Else
                TextBox2.Text = Parent + "\" + directory
            End If

            Try

                For Each x As ListViewItem In ListView1.SelectedItems 'counts 0,1,2

                    If x.SubItems(0).BackColor = Color.GreenYellow Then
                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & strupper & quote & "..."
                        Me.Button2.Enabled = False
                        MoveFileShell(t, TextBox2.Text & strupper, False)
                        ToolStripStatusLabel1.Text = "Status: Ready"
                    ElseIf x.SubItems(0).BackColor = Color.LightSkyBlue Then
                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & FileName & quote & "..."
                        MoveFileShell(t, TextBox2.Text & FileName, False)
                        ToolStripStatusLabel1.Text = "Status: Ready"
                    End If

                Next
            Catch ex As Exception
            End Try
        End If
        ' Form2 is refreshed first and then this list. Button1 stays disabled until then if an
        ' earlier move-all disabled it.
        Form2.RefreshListToolStripMenuItem.PerformClick()
        Me.RefreshListToolStripMenuItem.PerformClick()
        Me.Button1.Enabled = True
        If ListView1.Items.Count = 0 Then
            MsgBox("Your GTA V folder is now clear :-)")
        End If
    End Sub

    ''' <summary>
    ''' Selects a custom whitelist folder, stores it, updates Form2's path box and refreshes both
    ''' lists. The first switch away from the default whitelist asks first, because nothing already
    ''' in the old whitelist folder is moved to the new one. Cancelling either dialog leaves the
    ''' settings unchanged.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        If My.Settings.AnotherWhitelist = True Then
            FolderBrowserDialog2.Description = vbNewLine & "Select whitelist a folder:"
            If FolderBrowserDialog2.ShowDialog = DialogResult.OK Then
                ToolStripTextBox2.Text = FolderBrowserDialog2.SelectedPath

                ' Setting AnotherWhitelist makes the move handlers and Form1_Load use the stored
                ' folder instead of deriving the default location.
                My.Settings.AnotherWhitelist = True
                My.Settings.AnotherWhitelistText = FolderBrowserDialog2.SelectedPath
                Form2.TextBox1.Text = My.Settings.AnotherWhitelistText

                My.Settings.Save()
                My.Settings.Reload()
                RefreshListToolStripMenuItem.PerformClick()
                Form2.RefreshListToolStripMenuItem.PerformClick()

            Else
                Exit Sub
            End If
        Else
            Dim result As DialogResult = Nothing
            result = MessageBox.Show("Files and folders inside the actual whitelist folder will not moved to the new whitelist directory!" & vbNewLine & "Do you want to continue?", "Delete ?", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If result = Windows.Forms.DialogResult.Yes Then
                FolderBrowserDialog2.Description = vbNewLine & "Select whitelist a folder:"
                If FolderBrowserDialog2.ShowDialog = DialogResult.OK Then
                    ToolStripTextBox2.Text = FolderBrowserDialog2.SelectedPath

                    My.Settings.AnotherWhitelist = True
                    My.Settings.AnotherWhitelistText = FolderBrowserDialog2.SelectedPath
                    Form2.TextBox1.Text = My.Settings.AnotherWhitelistText

                    My.Settings.Save()
                    My.Settings.Reload()


                    RefreshListToolStripMenuItem.PerformClick()
                    Form2.RefreshListToolStripMenuItem.PerformClick()

                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ToolStripTextBox1_Click(sender As Object, e As EventArgs) Handles ToolStripTextBox1.Click
        ' Hands the install path shown in the box to the shell, which opens it as a folder.
        System.Diagnostics.Process.Start(ToolStripTextBox1.Text)
    End Sub

    Private Sub ToolStripTextBox2_Click(sender As Object, e As EventArgs) Handles ToolStripTextBox2.Click
        ' The default whitelist folder may not exist yet, so it is created before the shell is
        ' asked to open it.
        If My.Settings.AnotherWhitelist = False Then
            'Create whitelist dir
            createdir()
        End If
        System.Diagnostics.Process.Start(ToolStripTextBox2.Text)
    End Sub

    Private Sub RefreshListToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RefreshListToolStripMenuItem1.Click
        ' Both refresh menu entries share the same rebuild path through PerformClick.
        Me.RefreshListToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row does the same as the "show in explorer" menu entry, including its
        ' need for a selected row.
        Me.ShowThisFileFolderInExplorerToolStripMenuItem.PerformClick()

    End Sub
    ''' <summary>
    ''' Runs attrib +r on everything under the install folder, with "\*" plus /s /d covering files
    ''' and subfolders at every depth. The process is started and its handles released without
    ''' WaitForExit, so the method returns while attrib may still be working, and its exit code is
    ''' never read.
    ''' </summary>
    Private Sub SetReadOnlyCMDAutomate()
        Dim myProcess As New Process()
        'The attrib tool is started directly with its arguments
        Dim cmdsi As New ProcessStartInfo()
        cmdsi.FileName = "attrib"
        '# Command attrib
        '# Syntax attrib [+r|-r] [+a|-a] [+s|-s] [+h|-h] [[drive:][path] filename] [/s [/d]]
        '# Parameters
        '#  +   Sets an attribute.
        '#  -   Clears an attribute.
        '#  r   Read-only file attribute. (Renders file read only)
        '#  a   Archive file attribute. (Like a file backup for exact moment changes are made)
        '#  s   System file attribute.
        '#  h   Hidden file attribute.
        '#  [drive:][path][filename]   Specifies a directory, file, or group of files for attributes to be displayed or changed.
        '#  /s   Processes files in all directories in the specified path, including all its subdirectories.
        '#  /d   Processes Directories as well.
        cmdsi.Arguments = "+r " + quote + ToolStripTextBox1.Text + "\*" + quote + " /s /d"
        'Set the ProcessStartInfo properties
        cmdsi.RedirectStandardInput = True
        ' Redirecting streams requires UseShellExecute False, set below; CreateNoWindow keeps the
        ' console window from appearing.
        cmdsi.RedirectStandardOutput = True
        cmdsi.CreateNoWindow = True
        cmdsi.UseShellExecute = False
        'Sets the StartInfo property of myProcess
        myProcess.StartInfo = cmdsi
        ' Start throws if attrib cannot be found or started. That exception is raised on the
        ' thread running this method and is not caught here.
        myProcess.Start()
        'Set a StreamReader for reading the output
        Dim sor As IO.StreamReader = myProcess.StandardOutput
        'Set a StreamWriter for the input
        Dim soi As IO.StreamWriter = myProcess.StandardInput
        'Then Close the stream
        soi.Close()
        ' Closing the reader and writer only closes this side of the pipes; attrib is not stopped.
        ' Dispose then frees the Process object's handle.
        sor.Close()
        myProcess.Dispose()
    End Sub

    ''' <summary>
    ''' Same as SetReadOnlyCMDAutomate but with -r, clearing the read-only attribute everywhere
    ''' under the install folder. Form1_Load runs it at every start, so read-only entries do not
    ''' make the later deletes and moves fail.
    ''' </summary>
    Private Sub UnSetReadOnlyCMDAutomate()
        Dim myProcess As New Process()
        'The attrib tool is started directly with its arguments
        Dim cmdsi As New ProcessStartInfo()
        cmdsi.FileName = "attrib"
        ' For example, with "D:\Game" the arguments are -r "D:\Game\*" /s /d, quoted so that
        ' spaces in the path stay inside one argument.
        cmdsi.Arguments = "-r " + quote + ToolStripTextBox1.Text + "\*" + quote + " /s /d"
        'Set the ProcessStartInfo properties
        cmdsi.RedirectStandardInput = True
        cmdsi.RedirectStandardOutput = True
        cmdsi.CreateNoWindow = True
        cmdsi.UseShellExecute = False
        'Sets the StartInfo property of myProcess
        myProcess.StartInfo = cmdsi
        myProcess.Start()
        'Set a StreamReader for reading the output
        Dim sor As IO.StreamReader = myProcess.StandardOutput
        'Set a StreamWriter for the input
        Dim soi As IO.StreamWriter = myProcess.StandardInput
        'Then Close the stream
        soi.Close()
        sor.Close()
        myProcess.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Each click starts a new thread. Threads created this way are foreground threads, so the
        ' process stays alive until attrib's launch sequence here has finished even if the window
        ' closes.
        Dim Runnable As New Thread(AddressOf SetReadOnlyCMDAutomate)
        Runnable.Start()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Same threading as Button3, running the clearing variant. Clicking both buttons quickly
        ' starts two attrib runs that can overlap.
        Dim Runnable As New Thread(AddressOf UnSetReadOnlyCMDAutomate)
        Runnable.Start()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    Private Sub FilterListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FilterListToolStripMenuItem.Click
        ' Opens Form3 through its VB default instance; if it is already open, Show brings up the
        ' same instance rather than a new one.
        Form3.Show()
    End Sub

    Private Sub Gta5modscomSupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Gta5modscomSupportToolStripMenuItem.Click
        ' Passes a web address to the shell, which opens it in the default browser. The next two
        ' handlers do the same with their own addresses.
        System.Diagnostics.Process.Start("https://de.gta5-mods.com/tools/gta-v-mod-remove-tool")
        Exit Sub
    End Sub

    Private Sub ZennenixdeSupportLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZennenixdeSupportLinkToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://zennenix.example/filebase/index.php?file/5-gta-v-mod-remove-tool/")
        Exit Sub
    End Sub

    Private Sub DiscordSupportServerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiscordSupportServerToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://discord.quote/example")
        Exit Sub
    End Sub

End Class
