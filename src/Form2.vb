' Lists the contents of a whitelist folder in ListView2 and lets the user move those items back
' into the folder named in Form1.TextBox1, delete them, open them in Explorer, show their shell
' properties or check a file's MD5. The folder listed is either My.Settings.AnotherWhitelistText
' or a fixed subfolder beside the parent of Form1.TextBox1's path. Every action goes through the
' refresh handler, which calls refreshlists and then checklistitemcount. Each row's BackColor
' marks its kind (GreenYellow for a folder, LightSkyBlue for a file), and SubItems(1) holds its
' full path. Every handler reads those two values to decide what to do.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Threading
Imports System.Text
Imports System.Security.Cryptography

Public Class Form2
    ''' <summary>
    ''' A double-quote character, used to wrap file and folder names in status text, dialog text and
    ''' menu captions.
    ''' </summary>
    Dim quote As String = Chr(34)

    'Folder and file moving
    Const SW_SHOW = 5
    ''' <summary>
    ''' Lets ShellExecuteEx run a verb such as "properties" that is offered through the item's
    ''' context-menu handlers.
    ''' </summary>
    Const SEE_MASK_INVOKEIDLIST As UInteger = &HC

    ''' <summary>
    ''' Managed layout of the shell's execute-info record, passed ByRef to ShellExecuteEx; the field
    ''' order must match the native structure, and cbSize must be filled in before the call.
    ''' </summary>
    Public Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As UInteger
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

    Private Declare Function ShellExecuteEx Lib "shell32.dll" (ByRef SEI As SHELLEXECUTEINFO) As Long

    ''' <summary>
    ''' Operation codes for SHFileOperation's wFunc field; only FO_COPY and FO_MOVE are set in this
    ''' class.
    ''' </summary>
    Const FO_MOVE As Integer = 1
    Const FO_COPY As Integer = 2
    Const FO_DELETE As Integer = 3
    Const FO_RENAME As Integer = 4
    ''' <summary>
    ''' When a target name already exists, the shell gives the new item a different name instead of
    ''' replacing it.
    ''' </summary>
    Const FOF_RENAMEONCOLLISION As Integer = &H8
    ''' <summary>
    ''' Tells the shell that pTo lists one destination for each source, rather than a single folder
    ''' for all of them.
    ''' </summary>
    Const FOF_MULTIDESTFILES As Integer = &H1
    ''' <summary>
    ''' Restricts a wildcard source to files, so folders matching the pattern are skipped.
    ''' </summary>
    Const FOF_FILESONLY As Integer = &H80

    ''' <summary>
    ''' Argument record for SHFileOperation. pFrom and pTo are lists of paths, each ended by a null,
    ''' with the whole list ended by a second null.
    ''' </summary>
    Private Structure SHFILEOPSTRUCT
        Dim hwnd As IntPtr
        Dim wFunc As Int32
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Short
        Dim fAnyOperationsAborted As Boolean
        Dim hNameMappings As Int32
        Dim lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' The ANSI entry point is used, so the strings in the record are marshalled as ANSI text.
    ''' </summary>
    Private Declare Function SHFileOperation Lib "shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Int32

    ''' <summary>
    ''' Copies the SourceFile path or path list into DestPath with a single shell call and returns
    ''' True only when the shell reports code 0.
    ''' </summary>
    Public Function CopyFileShell(ByVal SourceFile As String, ByVal DestPath As String, ByVal Overwrite As Boolean) As Boolean
        Dim x As SHFILEOPSTRUCT
        Dim Flags As Short

        If Overwrite = True Then Flags = Flags Or FOF_RENAMEONCOLLISION
        ' Two nulls in a row can only occur when the caller passed several null-separated sources,
        ' so the destination is then read as one target per source.
        If SourceFile.Contains(vbNullChar & vbNullChar) Then Flags = Flags Or FOF_MULTIDESTFILES
        If SourceFile.Contains("*") Then Flags = Flags Or FOF_FILESONLY

        With x
            .wFunc = FO_COPY
            ' Trailing nulls are stripped first, then exactly two are appended, so "a.txt" and
            ' "a.txt" & vbNullChar both become "a.txt" followed by two nulls.
            .pFrom = SourceFile.TrimEnd(vbNullChar) & vbNullChar & vbNullChar
            .pTo = DestPath & vbNullChar & vbNullChar
            .fFlags = Flags
        End With

        ' Zero means success, and any other value is an error code.
        If SHFileOperation(x) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Works like CopyFileShell but moves. Every caller in this form passes Overwrite = True, so a
    ''' name clash in the target folder leaves a renamed item.
    ''' </summary>
    Public Function MoveFileShell(ByVal SourceFile As String, ByVal DestPath As String, ByVal Overwrite As Boolean) As Boolean
        Dim x As SHFILEOPSTRUCT
        Dim Flags As Short

        If Overwrite = True Then Flags = Flags Or FOF_RENAMEONCOLLISION
        If SourceFile.Contains(vbNullChar & vbNullChar) Then Flags = Flags Or FOF_MULTIDESTFILES
        If SourceFile.Contains("*") Then Flags = Flags Or FOF_FILESONLY

        With x
            .wFunc = FO_MOVE
            .pFrom = SourceFile.TrimEnd(vbNullChar) & vbNullChar & vbNullChar
            .pTo = DestPath & vbNullChar & vbNullChar
            .fFlags = Flags
        End With

        ' Callers in this form ignore this result, so a failed move shows up only in the next list
        ' refresh.
        If SHFileOperation(x) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Show properties
    Public Shared Sub ShowProperties(ByVal path As String)
        ' Folder rows end in "\". Trimming it makes "C:\w\mods\" give Name "mods" and
        ' DirectoryName "C:\w", so the verb targets the folder itself. The dialog is shown by the
        ' shell and its result is not checked.
        Dim fi As FileInfo = New FileInfo(path.TrimEnd("\"c))
        Dim info As New SHELLEXECUTEINFO()
        ' The shell reads cbSize to check the record layout, so it is taken from the marshalled
        ' size of the structure.
        info.cbSize = Marshal.SizeOf(info)
        info.lpVerb = "properties"
        info.lpFile = fi.Name
        info.lpDirectory = fi.DirectoryName
        info.nShow = SW_SHOW
        info.fMask = SEE_MASK_INVOKEIDLIST
        ShellExecuteEx(info)
    End Sub

    ''' <summary>
    '''  'Must be after startup programm (MS Sleep Problem)
    ''' </summary>
    ''' <param name="seconds"></param>
    ''' <remarks></remarks>
    Private Sub wait(ByVal seconds As Integer)
        ' The loop runs seconds*100+1 times at 10 ms each, so wait(1) takes about 1.01 s. Between
        ' sleeps DoEvents pumps messages, so the form keeps repainting and handling input during
        ' the pause.
        For i As Integer = 0 To seconds * 100 '1 seconds = 100
            Thread.Sleep(10) 'MS Sleep = Makes Whole program Lock up
            Application.DoEvents() ' OK Solution 
        Next
    End Sub

    ''' <summary>
    ''' Returns the file's MD5 as 32 uppercase hex characters. A missing or unreadable path throws
    ''' to the caller.
    ''' </summary>
    Function MD5FileHash(ByVal sFile As String) As String
        Dim md5 As New MD5CryptoServiceProvider
        ' Opened read-only with FileShare.Read, so other readers can still use the file while it
        ' is hashed. The 8192 is the stream buffer size in bytes.
        Using fs As System.IO.FileStream = New System.IO.FileStream(sFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)
            md5.ComputeHash(fs)
        End Using
        ' Hash keeps the result of ComputeHash after the stream has been closed.
        Dim hash() As Byte = md5.Hash
        Dim Result As New StringBuilder
        Dim tmp As String = ""
        For i = 0 To hash.Length - 1
            ' Hex drops leading zeros, for example 10 becomes "A". Padding to "0A" keeps every
            ' byte at two characters.
            tmp = Hex(hash(i))
            If Len(tmp) = 1 Then tmp = "0" & tmp
            Result.Append(tmp)
        Next
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Turns a byte count into text using powers of 1024 with two decimals. For example, 1536 gives
    ''' "1.50 KB", 3221225472 gives "3.00 GB" and 500 gives "500 Bytes". The parameter is untyped,
    ''' so the comparisons are late-bound.
    ''' </summary>
    Function SetBytes(ByVal Bytes) As String
        ' The thresholds are 1024^5, 1024^4, 1024^3, 1024^2 and 1024. Checking the largest first
        ' picks the biggest unit that keeps the value at 1 or more.
        If Bytes >= 1125899906842624 Then
            SetBytes = Format((((((Bytes / 1024) / 1024) / 1024) / 1024) / 1024), "#0.00") & " PB"
            Return SetBytes
        ElseIf Bytes >= 1099511627776 Then
            SetBytes = Format(((((Bytes / 1024) / 1024) / 1024) / 1024), "#0.00") & " TB"
            Return SetBytes
        ElseIf Bytes >= 1073741824 Then
            SetBytes = Format(((Bytes / 1024) / 1024) / 1024, "#0.00") & " GB"
            Return SetBytes
        ElseIf Bytes >= 1048576 Then
            SetBytes = Format((Bytes / 1024) / 1024, "#0.00") & " MB"
            Return SetBytes
        ElseIf Bytes >= 1024 Then
            SetBytes = Format(Bytes / 1024, "#0.00") & " KB"
            Return SetBytes
        ElseIf Bytes < 1024 Then
            ' Fix drops any fraction, so values below 1024 always show as a whole number of bytes.
            SetBytes = Fix(Bytes) & " Bytes"
            Return SetBytes
        Else
            SetBytes = 0
        End If
    End Function

    ''' <summary>
    ''' Recursively adds the lengths of all files under d. An access error in any subfolder
    ''' propagates to the caller instead of being skipped.
    ''' </summary>
    Public Shared Function DirSize(ByVal d As DirectoryInfo) As Long
        Dim Size As Long = 0
        ' Add file sizes.
        Dim fis As FileInfo() = d.GetFiles()
        Dim fi As FileInfo
        For Each fi In fis
            Size += fi.Length
        Next fi
        ' Add subdirectory sizes.
        Dim dis As DirectoryInfo() = d.GetDirectories()
        Dim di As DirectoryInfo
        For Each di In dis
            Size += DirSize(di)
        Next di
        Return (Size)
    End Function

    ''' <summary>
    ''' Makes sure the fixed whitelist folder exists beside the parent of Form1.TextBox1's path. For
    ''' "C:\Games\Game" the folder goes under "C:\Games". GetParent throws if the path is empty.
    ''' </summary>
    Sub createdir()
        Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName
        Dim di As New IO.DirectoryInfo(parentdir & "\GTA V Mod Remove Tool-Whitelist")
        If di.Exists = False Then
            di.Create()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the title text and the two action buttons in step with the row count: "Files/Folders"
    ''' for two or more rows, the singular for one, and both buttons disabled when the list is
    ''' empty.
    ''' </summary>
    Public Sub checklistitemcount()
        If ListView2.Items.Count >= 2 Then
            Me.Text = "Whitelist ( " & ListView2.Items.Count & " Files/Folders in Whitelist ) "
            Button4.Enabled = True
            Button5.Enabled = True
        ElseIf ListView2.Items.Count >= 1 Then
            Me.Text = "Whitelist ( " & ListView2.Items.Count & " File/Folder in Whitelist ) "
            Button4.Enabled = True
            Button5.Enabled = True
        ElseIf ListView2.Items.Count <= 0 Then
            Me.Text = "Whitelist ( No Files/Folders in Whitelist )"
            Button4.Enabled = False
            Button5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from the active whitelist location. Folders are added first in
    ''' GreenYellow, with a trailing "\" on the path, then files in LightSkyBlue. The sizes are
    ''' formatted by SetBytes.
    ''' </summary>
    Public Sub refreshlists()
        ' Clear removes the columns as well as the items, which is why the three columns are added
        ' again on every refresh.
        ListView2.Clear()

        ListView2.View = View.Details

        ListView2.Columns.Add("Name", 168, HorizontalAlignment.Left)
        ListView2.Columns.Add("Path", 107, HorizontalAlignment.Left)
        ListView2.Columns.Add("Size", 70, HorizontalAlignment.Left)

        ' This setting chooses between the user-set whitelist location and the fixed folder beside
        ' the parent of Form1.TextBox1's path.
        If My.Settings.AnotherWhitelist = True Then
            Try
                Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName
                Dim anotherlocationtowhitelist = My.Settings.AnotherWhitelistText & "\"
                Try
                    ' The GetParent call just above must succeed even in this branch. If
                    ' Form1.TextBox1 holds no valid path, the outer Catch leaves the list empty.
                    For Each dir As String In My.Computer.FileSystem.GetDirectories(anotherlocationtowhitelist, FileIO.SearchOption.SearchTopLevelOnly)
                        Dim path = dir
                        Dim strArr() As String
                        strArr = path.Split("\")
                        ' The last segment of the split path is the folder's own name, for example
                        ' "C:\w\mods" gives "mods".
                        Dim SubString = strArr(strArr.Length - 1) 'detect folder name from full folder path
                        Dim dsize = DirSize(New DirectoryInfo(path))
                        ' A "\" is appended so that folder paths keep a trailing separator. Later
                        ' handlers rely on this to pick the folder name from the second-last split
                        ' segment.
                        Dim item2 As New ListViewItem(New String() {SubString, path & "\", SetBytes(dsize), Nothing})
                        ' The row colour is the only record of whether a row is a folder; every
                        ' handler in the form branches on it.
                        ListView2.Items.Add(item2).BackColor = Color.GreenYellow
                    Next

                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(anotherlocationtowhitelist, FileIO.SearchOption.SearchTopLevelOnly)
                        Dim SubString = System.IO.Path.GetFileName(foundFile)
                        Dim myFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                        Dim item2 As New ListViewItem(New String() {SubString, foundFile, SetBytes(myFileInfo.Length), Nothing})
                        ' Any failure in the listing, such as a missing folder or an access error
                        ' inside DirSize, ends the pass silently and keeps the rows added so far.
                        ListView2.Items.Add(item2).BackColor = Color.LightSkyBlue
                    Next
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try
        Else
            Try
                'GTA V Folder
                Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName

                Try
                    ' Same listing as above, but read from the fixed whitelist folder.
                    For Each dir As String In My.Computer.FileSystem.GetDirectories(parentdir & "\GTA V Mod Remove Tool-Whitelist", FileIO.SearchOption.SearchTopLevelOnly)
                        Dim path = dir
                        Dim strArr() As String
                        strArr = path.Split("\")
                        Dim SubString = strArr(strArr.Length - 1) 'detect folder name from full folder path

                        'Directory size
                        Dim dsize = DirSize(New DirectoryInfo(path))
                        Dim item2 As New ListViewItem(New String() {SubString, path & "\", SetBytes(dsize), Nothing})
                        ListView2.Items.Add(item2).BackColor = Color.GreenYellow
                    Next

                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(parentdir & "\GTA V Mod Remove Tool-Whitelist", FileIO.SearchOption.SearchTopLevelOnly)
                        Dim SubString = System.IO.Path.GetFileName(foundFile)
                        Dim myFileInfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                        Dim item2 As New ListViewItem(New String() {SubString, foundFile, SetBytes(myFileInfo.Length), Nothing})
                        ListView2.Items.Add(item2).BackColor = Color.LightSkyBlue
                    Next
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies the header setting and then fills the list through the refresh handler, so the title
    ''' and buttons are set before the form is shown.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Hide Header
        If My.Settings.HideListHeader = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.None
        End If

        RefreshListToolStripMenuItem.PerformClick()

        ' Copies Form1's tool-strip text into this form's TextBox1 once, at load.
        TextBox1.Text = Form1.ToolStripTextBox2.Text
    End Sub

    ''' <summary>
    ''' Moves every listed row back into the folder in Form1.TextBox1, then refreshes both forms and
    ''' tries to remove the fixed whitelist folder if it is empty.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If My.Settings.AnotherWhitelist = True Then

            Try
                For i As Integer = 0 To ListView2.Items.Count - 1
                    Dim lvi As ListViewItem
                    lvi = ListView2.Items(i)
                    Dim anotherlocationtowhitelist = My.Settings.AnotherWhitelistText & "\"
                    Dim path = lvi.SubItems(1).Text
                    Dim SubString = System.IO.Path.GetFileName(path)
                    Dim strArr() As String
                    strArr = path.Split("\")
                    ' For folder "C:\w\mods\" the split ends in "mods" and "", so index Length-2
                    ' gives "mods"; GetFileName gives "". For file "C:\w\a.asi", GetFileName gives
                    ' "a.asi". This is why folders use SubString2 and files use SubString.
                    Dim SubString2 = strArr(strArr.Length - 2) 'detect folder name from full folder path
                    Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName
                    If lvi.BackColor = Color.GreenYellow Then
                        'Folder
                        ToolStripStatusLabel1.Text = "Status: Moving folder " & quote & SubString2 & quote & " to GTA V folder..."
                        ' The target is Form1.TextBox1.Text plus the item's name. Because of
                        ' rename-on-collision, an existing item with that name is kept and the
                        ' moved one gets a new name.
                        MoveFileShell(path, Form1.TextBox1.Text & "\" & SubString2, True)
                        Button5.Enabled = False
                        Button4.Enabled = False
                        ToolStripStatusLabel1.Text = "Status: Ready"

                    ElseIf lvi.BackColor = Color.LightSkyBlue Then
                        'File
                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & SubString & quote & " to GTA V folder..."
                        ' Rows are read by index, and the list is not changed until the refresh
                        ' below, so a move never shifts the rows still to be processed.
                        MoveFileShell(path, Form1.TextBox1.Text & "\" & SubString, True)
                        ToolStripStatusLabel1.Text = "Status: Ready"
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("An error occurred while copying all files! Error code: 3" & vbNewLine & vbNewLine & ex.Message)
            End Try
        Else

            Try
                For i As Integer = 0 To ListView2.Items.Count - 1
                    Dim lvi As ListViewItem
                    lvi = ListView2.Items(i)
                    Dim path = lvi.SubItems(1).Text
                    Dim SubString = System.IO.Path.GetFileName(path)
                    Dim strArr() As String
                    strArr = path.Split("\")
                    Dim SubString2 = strArr(strArr.Length - 2) 'detect folder name from full folder path
                    Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName
                    If lvi.BackColor = Color.GreenYellow Then
                        'Folder
                        ToolStripStatusLabel1.Text = "Status: Moving folder " & quote & SubString2 & quote & " to GTA V folder..."
                        MoveFileShell(path, Form1.TextBox1.Text & "\" & SubString2, True)
                        Button5.Enabled = False
                        Button4.Enabled = False
                        ToolStripStatusLabel1.Text = "Status: Ready"

                    ElseIf lvi.BackColor = Color.LightSkyBlue Then
                        'File
                        ToolStripStatusLabel1.Text = "Status: Moving " & quote & SubString & quote & " to GTA V folder..."
                        MoveFileShell(path, Form1.TextBox1.Text & "\" & SubString, True)
                        ToolStripStatusLabel1.Text = "Status: Ready"
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("An error occurred while copying all files! Error code: 3" & vbNewLine & vbNewLine & ex.Message)
            End Try
        End If
        ' Both forms are refreshed: Form1 to show the returned items, and this form to drop the
        ' rows whose files have left the whitelist.
        Button5.Enabled = False
        Button4.Enabled = False
        Form1.RefreshListToolStripMenuItem.PerformClick()
        RefreshListToolStripMenuItem.PerformClick()

        ' The refresh creates new rows with nothing selected, so this check passes after a
        ' refresh.
        If Me.ListView2.SelectedItems.Count = 0 Then
            Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName
            Dim backupdir As New IO.DirectoryInfo(parentdir & "\GTA V Mod Remove Tool-Whitelist")
            If backupdir.Exists = True Then
                Try
                    ' Removes the fixed whitelist folder only if it is empty. A non-empty folder
                    ' throws and the empty Catch leaves it in place. The alternative location is
                    ' never removed here.
                    My.Computer.FileSystem.DeleteDirectory(parentdir & "\GTA V Mod Remove Tool-Whitelist", FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the first selected row's file or folder without asking for confirmation, then
    ''' removes just that row instead of refreshing the whole list.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If Me.ListView2.SelectedItems.Count = 0 Then Exit Sub
        Dim path = Me.ListView2.SelectedItems(0).SubItems(1).Text
        Dim SubString = System.IO.Path.GetFileName(path)
        Dim strArr() As String
        strArr = path.Split("\")
        ' As in the other handlers, SubString2 is the folder name for folder rows and SubString is
        ' the file name for file rows.
        Dim SubString2 = strArr(strArr.Length - 2) 'detect folder name from full folder path

        Try
            If Me.ListView2.SelectedItems(0).BackColor = Color.GreenYellow Then

                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Value = 50
                ToolStripStatusLabel1.Text = "Status: Deleting folder (" & quote & SubString2 & quote & ")..."
                ' DeleteAllContents removes the folder together with everything inside it.
                My.Computer.FileSystem.DeleteDirectory(path, FileIO.DeleteDirectoryOption.DeleteAllContents)
            ElseIf Me.ListView2.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Value = 50
                ToolStripStatusLabel1.Text = "Status: Deleting file (" & quote & SubString & quote & ")..."
                My.Computer.FileSystem.DeleteFile(path)
            End If
            ' FileExists is also False for a folder path, so a deleted folder passes this check
            ' too.
            If My.Computer.FileSystem.FileExists(path) = False Then
                Me.ListView2.Items.RemoveAt(Me.ListView2.SelectedIndices(0))
                ToolStripProgressBar1.Value = 100
                ' Keeps the full progress bar visible for about a second before it is hidden,
                ' while still pumping messages.
                wait(1)
                ToolStripStatusLabel1.Text = "Status: Ready"
                ToolStripProgressBar1.Visible = False
            End If
        Catch ex As Exception
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = "Status: Ready"
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub RefreshListToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RefreshListToolStripMenuItem.Click
        refreshlists()
        checklistitemcount()
    End Sub

    ''' <summary>
    ''' Sets the menu captions to the selected item's name and kind, and shows the item commands
    ''' only when a row is selected; otherwise only the refresh entry is shown.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        If Me.ListView2.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Enabled = True
            Dim path = Me.ListView2.SelectedItems(0).SubItems(1).Text
            Dim SubString = System.IO.Path.GetFileName(path)
            Dim strArr() As String
            strArr = path.Split("\")
            Dim SubString2 = strArr(strArr.Length - 2) 'detect folder name from full folder path
            If Me.ListView2.SelectedItems(0).BackColor = Color.GreenYellow Then
                MovefileFolderToWhitelistToolStripMenuItem.Text = "Move " & quote & SubString2 & quote & " to GTA V"
                ShowThisFileFolderInExplorerToolStripMenuItem.Text = "Show " & quote & SubString2 & quote & " in explorer"
                ShowFilePropertiesToolStripMenuItem.Text = "Show Windows Folder Properties for " & quote & SubString2 & quote
                DeleteToolStripMenuItem.Text = "Delete the folder " & quote & SubString2 & quote
            ElseIf Me.ListView2.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                MovefileFolderToWhitelistToolStripMenuItem.Text = "Move " & quote & SubString & quote & " to GTA V"
                ShowThisFileFolderInExplorerToolStripMenuItem.Text = "Show " & quote & SubString & quote & " in explorer"
                ShowFilePropertiesToolStripMenuItem.Text = "Show Windows File Properties for " & quote & SubString & quote
                DeleteToolStripMenuItem.Text = "Delete " & quote & SubString & quote
            End If
        End If

        ' Hiding these entries when nothing is selected is what keeps the handlers that index
        ' SelectedItems(0) directly from running without a selection.
        If Me.ListView2.SelectedItems.Count = 0 Then
            MovefileFolderToWhitelistToolStripMenuItem.Visible = False
            ToolStripSeparator6.Visible = False
            ShowThisFileFolderInExplorerToolStripMenuItem.Visible = False
            ShowFilePropertiesToolStripMenuItem.Visible = False
            ToolStripSeparator3.Visible = False
            DeleteToolStripMenuItem.Visible = False
            RefreshListToolStripMenuItem1.Visible = True
        Else
            MovefileFolderToWhitelistToolStripMenuItem.Visible = True
            ToolStripSeparator6.Visible = True
            ShowThisFileFolderInExplorerToolStripMenuItem.Visible = True
            ShowFilePropertiesToolStripMenuItem.Visible = True
            ToolStripSeparator3.Visible = True
            DeleteToolStripMenuItem.Visible = True
            RefreshListToolStripMenuItem1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Despite the name and the "Copying" status text, this moves the selected item out of the
    ''' whitelist into Form1.TextBox1's folder, then refreshes both forms.
    ''' </summary>
    Private Sub MovefileFolderToWhitelistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovefileFolderToWhitelistToolStripMenuItem.Click
        If Me.ListView2.SelectedItems.Count > 0 Then
            Dim path = Me.ListView2.SelectedItems(0).SubItems(1).Text
            Dim SubString = System.IO.Path.GetFileName(path)
            Dim strArr() As String
            strArr = path.Split("\")
            Dim SubString2 = strArr(strArr.Length - 2) 'detect folder name from full folder path
            Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName
            Try

                If Me.ListView2.SelectedItems(0).BackColor = Color.GreenYellow Then
                    'Folder
                    ToolStripStatusLabel1.Text = "Status: Copying Folder " & quote & SubString2 & quote & " to GTA V folder..."
                    ' The folder name from SubString2 becomes the last segment of the target path,
                    ' so the folder keeps its name in the destination.
                    MoveFileShell(path, Form1.TextBox1.Text & "\" & SubString2, True)
                    Button5.Enabled = False
                    Button4.Enabled = False
                    ToolStripStatusLabel1.Text = "Status: Ready"
                ElseIf Me.ListView2.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                    'File
                    ToolStripStatusLabel1.Text = "Status: Copying " & quote & SubString & quote & " to GTA V folder..."
                    MoveFileShell(path, Form1.TextBox1.Text & "\" & SubString, True)
                    ToolStripStatusLabel1.Text = "Status: Ready"
                End If
                RefreshListToolStripMenuItem.PerformClick()
            Catch ex As Exception

            End Try
            Button5.Enabled = False
            Button4.Enabled = False
            RefreshListToolStripMenuItem.PerformClick()
            Form1.RefreshListToolStripMenuItem.PerformClick()
        End If

        ' After the refresh no row is selected, so this tries to remove the fixed whitelist
        ' folder, which succeeds only when it is empty.
        If Me.ListView2.SelectedItems.Count = 0 Then
            Dim parentdir = System.IO.Directory.GetParent(Form1.TextBox1.Text).FullName
            Dim backupdir As New IO.DirectoryInfo(parentdir & "\GTA V Mod Remove Tool-Whitelist")
            If backupdir.Exists = True Then
                Try
                    My.Computer.FileSystem.DeleteDirectory(parentdir & "\GTA V Mod Remove Tool-Whitelist", FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub ShowThisFileFolderInExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowThisFileFolderInExplorerToolStripMenuItem.Click
        Dim path = Me.ListView2.SelectedItems(0).SubItems(1).Text
        ' The /select switch opens Explorer at the item's parent with the item highlighted.
        System.Diagnostics.Process.Start("explorer.exe", "/e,/select," & path)
    End Sub

    ''' <summary>
    ''' Files and folders go to the same call; ShowProperties trims the trailing "\" from folder
    ''' rows.
    ''' </summary>
    Private Sub ShowFilePropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFilePropertiesToolStripMenuItem.Click
        If Me.ListView2.SelectedItems.Count > 0 Then
            Dim path = Me.ListView2.SelectedItems(0).SubItems(1).Text
            If Me.ListView2.SelectedItems(0).BackColor = Color.GreenYellow Then
                ShowProperties(path)
            ElseIf Me.ListView2.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                ShowProperties(path)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a Yes/No confirmation, then permanently deletes the selected file or folder and
    ''' refreshes the list.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        If Me.ListView2.SelectedItems.Count > 0 Then
            Dim path = Me.ListView2.SelectedItems(0).SubItems(1).Text
            ' Trimming the trailing "\" lets GetFileName return the folder's name instead of "".
            Dim SubString = System.IO.Path.GetFileName(path.TrimEnd("\"c))
            If Me.ListView2.SelectedItems(0).BackColor = Color.GreenYellow Then
                ' Folder prompts show the full path, while file prompts show only the file name.
                Dim result As DialogResult = MessageBox.Show("Are you sure to delete the" & quote & path & quote & "?" & vbNewLine & "(Will be irrevocably deleted!)", "Delete " & quote & path & quote & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                Select Case result

                    Case DialogResult.No

                    Case DialogResult.Yes
                        ToolStripProgressBar1.Visible = True
                        ToolStripProgressBar1.Value = 50
                        ToolStripStatusLabel1.Text = "Status: Deleting folder (" & quote & SubString & quote & ")..."
                        My.Computer.FileSystem.DeleteDirectory(path, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        RefreshListToolStripMenuItem.PerformClick()
                        ToolStripProgressBar1.Value = 100
                        ToolStripStatusLabel1.Text = "Status: Folder " & quote & SubString & quote & " successful deleted!"
                    Case Else
                End Select
            ElseIf Me.ListView2.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                Dim result2 As DialogResult = MessageBox.Show("Are you sure to delete the" & quote & SubString & quote & "?" & vbNewLine & "(Will be irrevocably deleted!)", "Delete " & quote & SubString & quote & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                Select Case result2
                    Case DialogResult.Yes
                        ToolStripProgressBar1.Visible = True
                        ToolStripProgressBar1.Value = 50
                        ToolStripStatusLabel1.Text = "Status: Deleting file (" & quote & SubString & quote & ")..."
                        My.Computer.FileSystem.DeleteFile(path)
                        RefreshListToolStripMenuItem.PerformClick()
                        ToolStripProgressBar1.Value = 100
                        ToolStripStatusLabel1.Text = "Status: File " & quote & SubString & quote & " successful deleted!"
                    Case DialogResult.No
                End Select
            End If
            ' Runs whether or not the user confirmed, so the form always pauses about two seconds
            ' before resetting the status text.
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
            wait(2) 'Sleep
            ToolStripStatusLabel1.Text = "Status: Ready"
        End If
    End Sub

    ''' <summary>
    ''' Context-menu refresh, routed through the main refresh handler so the title and buttons are
    ''' updated too.
    ''' </summary>
    Private Sub RefreshListToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles RefreshListToolStripMenuItem1.Click
        RefreshListToolStripMenuItem.PerformClick()
    End Sub


    Private Sub CheckMD5HashToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckMD5HashToolStripMenuItem.Click
        Try
            ' With no selection, or with a folder row (a folder path cannot be opened as a file
            ' stream), an exception is thrown and the empty Catch shows nothing.
            MsgBox(ListView2.SelectedItems(0).SubItems(1).Text & vbNewLine & vbNewLine & "MD5 Hash: " & MD5FileHash(ListView2.SelectedItems(0).SubItems(1).Text))
        Catch ex As Exception

        End Try
    End Sub
End Class
