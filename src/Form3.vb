' Lists the folders and files directly inside the path held in Form1's ToolStripTextBox1, showing
' each entry's name, recursive size and, on request, its MD5 hash. It also lets the user step into
' subfolders, reveal an entry in Explorer or open its Windows properties dialog. Each listing is
' rebuilt by clearing ListView1 and adding the columns Name, Path, Size and MD5 in that order,
' then GreenYellow folder rows and then LightSkyBlue file rows. Handlers read the hidden Path
' column at index 1 and the MD5 column at index 3, and use the row colour to tell folders, files
' and the Yellow go-back row apart. Load and refresh finish with Whitelist, which drops rows whose
' path also appears in Form1's list.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Public Class Form3

    ''' <summary>
    ''' quote is the double quote that wraps names in menu text.
    ''' </summary>
    Dim quote As String = Chr(34)

    ''' <summary>
    ''' Declares the shell call that runs a verb on a file or folder; the structure below is passed
    ''' by reference as its only argument.
    ''' </summary>
    <DllImport("shell32.dll", SetLastError:=True, CharSet:=CharSet.Ansi)> _
    Private Shared Function ShellExecuteEx(ByRef SEI As SHELLEXECUTEINFO) As Long
    End Function

    Const SW_SHOW As Integer = 5
    Const SEE_MASK_INVOKEIDLIST As UInt32 = 12
    ''' <summary>
    ''' The native call reads these fields in declaration order, so reordering or removing one
    ''' shifts every field after it.
    ''' </summary>
    Structure SHELLEXECUTEINFO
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
        Public dwHotKey As UInt32
        Public hIcon As Integer
        Public hProcess As Integer
    End Structure
    ''' <summary>
    ''' Opens the Windows properties dialog for a file or folder path. The trailing backslash is
    ''' trimmed so a folder row path such as "C:\a\b\" becomes "C:\a\b", whose Name "b" and
    ''' DirectoryName "C:\a" go to the shell as the file and its directory.
    ''' </summary>
    Public Shared Sub ShowProperties(ByVal path As String)
        Dim file As New FileInfo(path.TrimEnd("\"c))
        Dim info As New SHELLEXECUTEINFO
        ' cbSize must hold the marshalled size of the structure so the native side knows which
        ' layout it received.
        info.cbSize = Marshal.SizeOf(info)
        info.lpVerb = "properties"
        info.lpFile = file.Name
        info.lpDirectory = file.DirectoryName
        info.nShow = SW_SHOW
        info.fMask = SEE_MASK_INVOKEIDLIST
        ShellExecuteEx(info)
    End Sub
    ''' <summary>
    ''' Returns the MD5 of a file's contents as uppercase hex with two digits per byte, so the 16
    ''' hash bytes give 32 characters.
    ''' </summary>
    Function MD5FileHash(ByVal sFile As String) As String
        Dim MD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim arrbytHash() As Byte
        Dim tmp As String = "", s As String = ""

        ' ComputeHash reads the stream to its end. FileShare.Read lets other readers keep the file
        ' open meanwhile, and Using closes the file even when hashing throws; both callers catch
        ' that exception.
        Using fs As New FileStream(sFile, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
            MD5.ComputeHash(fs)
        End Using

        ' Hash holds the bytes produced by the last ComputeHash call.
        arrbytHash = MD5.Hash

        For i As Integer = 0 To arrbytHash.Length - 1
            tmp = Hex(arrbytHash(i))
            ' Hex omits the leading zero, so byte 10 becomes "A" and is padded here to "0A",
            ' keeping every byte two characters wide.
            If Len(tmp) = 1 Then
                tmp = "0" & tmp
            End If
            s += tmp
        Next

        Return s

    End Function
    ''' <summary>
    ''' Keeps the UI responsive by sleeping 10 ms and pumping messages on each step. The loop runs
    ''' seconds * 100 + 1 steps, so wait(0) runs once, which lets a "Checking..." label repaint
    ''' before a blocking hash.
    ''' </summary>
    Private Sub wait(ByVal seconds As Integer)
        For i As Integer = 0 To seconds * 100
            System.Threading.Thread.Sleep(10)
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Bytes is untyped, so the comparisons and divisions are late bound; callers pass a Long from
    ''' DirSize or FileInfo.Length.
    ''' </summary>
    Public Function SetBytes(ByVal Bytes) As String
        ' Each constant is a power of 1024 written in hex, with its decimal value in the trailing
        ' comment.
        Const MyPetaByte = &H4000000000000 ' 1125899906842624  
        Const MyTeraByte = &H10000000000 '1099511627776 
        Const MyGigaByte = &H40000000 '1073741824
        Const MyMegaByte = &H100000 '1048576 
        Const MyKiloByte = 1024

        ' Display the largest measurement that the file size is equal 
        ' to or larger than.

        If Bytes >= MyPetaByte Then
            ' Each unit divides by its own size, e.g. 1536 bytes gives "1.50 KB" and 1048576
            ' gives "1.00 MB".
            SetBytes = Format(Bytes / MyPetaByte, "#0.00") & " PB"
        ElseIf Bytes >= MyTeraByte Then
            SetBytes = Format(Bytes / MyTeraByte, "#0.00") & " TB"
        ElseIf Bytes >= MyGigaByte Then
            SetBytes = Format(Bytes / MyGigaByte, "#0.00") & " GB"
        ElseIf Bytes >= MyMegaByte Then
            SetBytes = Format(Bytes / MyMegaByte, "#0.00") & " MB"
        ElseIf Bytes >= MyKiloByte Then
            SetBytes = Format(Bytes / MyKiloByte, "#0.00") & " KB"
        ElseIf Bytes < MyKiloByte Then
            ' Fix drops any fraction, so 500 gives "500 Bytes".
            SetBytes = Fix(Bytes) & " Bytes"
        Else
            SetBytes = 0
        End If
    End Function
    ''' <summary>
    ''' Sums the lengths of every file in d and, by recursion, in all its subfolders; a folder
    ''' holding a 100-byte file and a subfolder with a 50-byte file gives 150. An access error from
    ''' GetFiles or GetDirectories escapes to the caller, whose Try around the listing loops then
    ''' stops adding further rows.
    ''' </summary>
    Public Shared Function DirSize(ByVal d As DirectoryInfo) As Long

        Dim Size As Long = 0
        ' Add file sizes.
        Dim fis As FileInfo()
        fis = d.GetFiles()
        Dim fi As FileInfo
        For Each fi In fis
            Size += fi.Length
        Next fi
        ' Add subdirectory sizes.
        Dim dis As DirectoryInfo()
        dis = d.GetDirectories()
        Dim di As DirectoryInfo
        For Each di In dis
            Size += DirSize(di)
        Next di
        Return (Size)
    End Function
    ''' <summary>
    ''' Removes each row whose path equals a path listed in Form1.ListView1, then shows the
    ''' remaining count in the title. Looping over a copy from ToList keeps the removals from
    ''' disturbing the enumeration.
    ''' </summary>
    Sub Whitelist()
        For Each item In ListView1.Items.Cast(Of ListViewItem).ToList()
            For Each itmForm1 In Form1.ListView1.Items
                ' The match is exact text on the Path column of both lists, including the trailing
                ' backslash that folder paths carry.
                If item.SubItems(1).Text = itmForm1.SubItems(1).Text Then
                    ListView1.Items.Remove(item)
                End If
            Next
        Next
        Me.Text = "Filter list ( " & ListView1.Items.Count & " Files/Folders )"
    End Sub
    ''' <summary>
    ''' Builds the first listing from Form1's path; the body matches
    ''' RefreshListToolStripMenuItem_Click.
    ''' </summary>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Form1.ToolStripTextBox1.Text 'directpath
        ListView1.Clear()
        ListView1.View = View.Details
        ListView1.Columns.Add("Name", 150, HorizontalAlignment.Left)
        ' Path stays at index 1 even while hidden, because the handlers read SubItems(1) for the
        ' full path.
        ListView1.Columns.Add("Path", 0, HorizontalAlignment.Left) 'Hides the path column for now - more options later down the line
        ListView1.Columns.Add("Size", 70, HorizontalAlignment.Left)
        ListView1.Columns.Add("MD5", 260, HorizontalAlignment.Left)
        ' One Try covers both loops, so an error on any folder or file stops the remaining rows
        ' from being added, and its message is shown instead.
        Try

            ' Each folder is added with its recursive size and a path ending in a backslash; the
            ' MD5 cell starts empty.
            For Each dir As String In My.Computer.FileSystem.GetDirectories(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)
                'get folder name
                Dim split() As String = dir.Split(New Char() {"\"c})
                ' The last backslash-separated part is the folder name, e.g. "C:\a\b" gives "b".
                Dim foldername As String = split(split.Length - 1)

                Dim dirsize = (Form3.DirSize(New DirectoryInfo(dir)))
                Dim row1String() = New String() {foldername, dir & "\", SetBytes(dirsize), Nothing}
                Dim item1 As ListViewItem
                item1 = New ListViewItem(row1String)
                ' GreenYellow marks the row as a folder, and the handlers test this colour rather
                ' than the path.
                ListView1.Items.Add(item1).BackColor = Color.GreenYellow
            Next


            For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)
                Dim fileName As String = System.IO.Path.GetFileName(foundFile)
                Dim fileinfo1 As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                Dim row1String() = New String() {fileName, foundFile, SetBytes(fileinfo1.Length), Nothing}
                Dim item1 As ListViewItem
                item1 = New ListViewItem(row1String)
                ' LightSkyBlue marks the row as a file, the only kind the MD5 items hash.
                ListView1.Items.Add(item1).BackColor = Color.LightSkyBlue
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after the Try, so filtering still happens when the listing stopped partway.
        Whitelist()

    End Sub

    ''' <summary>
    ''' Hashes the selected file into its MD5 cell; the opening handler hides this item for folder
    ''' rows. On failure the status is reset and the error message is shown.
    ''' </summary>
    Private Sub CheckMD5HashToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckMD5HashToolStripMenuItem.Click
        Try
            ToolStripStatusLabel1.Text = "Status: Checking MD5 hash for " & quote & ListView1.SelectedItems(0).SubItems(0).Text & quote & "..."
            ListView1.SelectedItems(0).SubItems(3).Text = "Checking..."
            ' wait(0) gives the UI one chance to repaint "Checking..." before hashing blocks the
            ' thread.
            Me.wait(0)
            ListView1.SelectedItems(0).SubItems(3).Text = MD5FileHash(ListView1.SelectedItems(0).SubItems(1).Text)
            ToolStripStatusLabel1.Text = "Status: Ready"
        Catch ex As Exception
            ToolStripStatusLabel1.Text = "Status: Ready"
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens Explorer with the selected path highlighted through the /select switch; folder paths
    ''' carry a trailing backslash here.
    ''' </summary>
    Private Sub ShowThisFileFolderInExplorerToolStripMenuItem_Click(ByVal sender As Object, e As EventArgs) Handles ShowThisFileFolderInExplorerToolStripMenuItem.Click
        Dim foundFile As String = ListView1.SelectedItems(0).SubItems(1).Text
        Process.Start("explorer.exe", "/e,/select," & foundFile)
    End Sub

    ''' <summary>
    ''' Both colour branches call the same method, and rows of any other colour, such as the Yellow
    ''' go-back row, are ignored.
    ''' </summary>
    Private Sub ShowFilePropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowFilePropertiesToolStripMenuItem.Click
        If ListView1.SelectedItems.Count > 0 Then
            Dim foundFile As String = ListView1.SelectedItems(0).SubItems(1).Text
            If ListView1.SelectedItems(0).BackColor = Color.GreenYellow Then
                ShowProperties(foundFile)
            ElseIf ListView1.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                ShowProperties(foundFile)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the main folder from Form1's current path, discarding any subfolder view, computed
    ''' hashes and the go-back row, then filters again through Whitelist. A double-click on the
    ''' go-back row also ends up here.
    ''' </summary>
    Private Sub RefreshListToolStripMenuItem_Click(ByVal sender As Object, e As EventArgs) Handles RefreshListToolStripMenuItem.Click
        TextBox1.Text = Form1.ToolStripTextBox1.Text 'directpath
        ListView1.Clear()
        ListView1.View = View.Details
        ListView1.Columns.Add("Name", 150, HorizontalAlignment.Left)
        ListView1.Columns.Add("Path", 0, HorizontalAlignment.Left) 'Hides the path column for now - more options later down the line
        ListView1.Columns.Add("Size", 70, HorizontalAlignment.Left)
        ListView1.Columns.Add("MD5", 260, HorizontalAlignment.Left)
        Try

            For Each dir As String In My.Computer.FileSystem.GetDirectories(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)
                'get folder name
                Dim split() As String = dir.Split(New Char() {"\"c})
                Dim foldername As String = split(split.Length - 1)

                Dim dirsize = (Form3.DirSize(New DirectoryInfo(dir)))
                Dim row1String() = New String() {foldername, dir & "\", SetBytes(dirsize), Nothing}
                Dim item1 As ListViewItem
                item1 = New ListViewItem(row1String)
                ListView1.Items.Add(item1).BackColor = Color.GreenYellow
            Next


            For Each foundFile As String In My.Computer.FileSystem.GetFiles(TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly)
                Dim fileName As String = System.IO.Path.GetFileName(foundFile)
                Dim fileinfo1 As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                Dim row1String() = New String() {fileName, foundFile, SetBytes(fileinfo1.Length), Nothing}
                Dim item1 As ListViewItem
                item1 = New ListViewItem(row1String)
                ListView1.Items.Add(item1).BackColor = Color.LightSkyBlue
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Whitelist()
    End Sub

    ''' <summary>
    ''' Relabels the menu for the selected row before it appears, showing the MD5 item for files and
    ''' the go-inside item for folders.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        If ListView1.SelectedItems.Count > 0 Then
            ContextMenuStrip1.Enabled = True
            Dim foundFile As String = ListView1.SelectedItems(0).SubItems(1).Text
            Dim fileName As String = System.IO.Path.GetFileName(foundFile)

            'get main folder name
            Dim split() As String = foundFile.Split(New Char() {"\"c})
            ' Folder paths end in a backslash, so the last split part is empty and the one before
            ' it is the folder name: "C:\a\b\" splits into "C:", "a", "b", "" and index 2 gives
            ' "b". The file branch uses fileName instead.
            Dim foldername As String = split(split.Length - 2)
            If ListView1.SelectedItems(0).BackColor = Color.GreenYellow Then
                ShowThisFileFolderInExplorerToolStripMenuItem.Text = "Show " & quote & foldername & quote & " in explorer"
                ShowFilePropertiesToolStripMenuItem.Text = "Show Windows Folder Properties for " & quote & foldername & quote
                CheckMD5HashToolStripMenuItem.Visible = False
                GoInsideFolderToolStripMenuItem.Visible = True
            ElseIf ListView1.SelectedItems(0).BackColor = Color.LightSkyBlue Then
                ShowThisFileFolderInExplorerToolStripMenuItem.Text = "Show " & quote & fileName & quote & " in explorer"
                ShowFilePropertiesToolStripMenuItem.Text = "Show Windows File Properties for " & quote & fileName & quote
                CheckMD5HashToolStripMenuItem.Visible = True
                GoInsideFolderToolStripMenuItem.Visible = False
            End If
        Else
            ' Every item acts on the selected row, so with none the menu does not open.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Opens a folder row in place, reveals a file row in Explorer, or returns to the main folder
    ''' from the Yellow row. GoInsideFolderToolStripMenuItem_Click repeats the folder and file
    ''' branches.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems(0).BackColor = Color.GreenYellow Then
            Dim foundFile As String = ListView1.SelectedItems(0).SubItems(1).Text


            ' The added backslash makes GetParent return the folder itself, so for TextBox1 "C:\x"
            ' this is "C:\x", the main folder that the go-back row returns to.
            Dim backfolder As String = System.IO.Directory.GetParent(TextBox1.Text & "\").FullName
            Dim goback As String = "<- go back"

            ListView1.Clear()
            ListView1.View = View.Details
            ListView1.Columns.Add("Name", 150, HorizontalAlignment.Left)
            ListView1.Columns.Add("Path", 0, HorizontalAlignment.Left) 'Hides the path column for now - more options later down the line
            ListView1.Columns.Add("Size", 70, HorizontalAlignment.Left)
            ListView1.Columns.Add("MD5", 260, HorizontalAlignment.Left)

            ' The go-back row is coloured Yellow, so the folder and file branches elsewhere ignore
            ' it, and a double-click on it goes to the main folder.
            ListView1.Items.Add(goback).BackColor = Color.Yellow
            ListView1.Items(0).SubItems.Add(backfolder)

            ' The go-back row is dropped when the folder being opened is the main folder itself,
            ' compared after trimming the trailing backslash, e.g. opening "C:\x\" while the main
            ' folder is "C:\x".
            If ListView1.Items(0).SubItems(1).Text.Equals(foundFile.TrimEnd("\"c)) AndAlso ListView1.Items(0).Text = goback Then
                ListView1.Items.Remove(ListView1.Items(0))
            End If

            Try

                ' The subfolder listing is built the same way as the main one but is not passed
                ' through Whitelist.
                For Each dir As String In My.Computer.FileSystem.GetDirectories(foundFile, FileIO.SearchOption.SearchTopLevelOnly)
                    'get folder name
                    Dim split1() As String = dir.Split(New Char() {"\"c})
                    Dim foldername As String = split1(split1.Length - 1)

                    Dim dirsize = (Form3.DirSize(New DirectoryInfo(dir)))
                    Dim row1String() = New String() {foldername, dir & "\", SetBytes(dirsize), Nothing}
                    Dim item1 As ListViewItem
                    item1 = New ListViewItem(row1String)
                    ListView1.Items.Add(item1).BackColor = Color.GreenYellow
                Next


                For Each foundFile1 As String In My.Computer.FileSystem.GetFiles(foundFile, FileIO.SearchOption.SearchTopLevelOnly)
                    Dim fileName As String = System.IO.Path.GetFileName(foundFile1)
                    Dim fileinfo1 As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile1)
                    Dim row1String() = New String() {fileName, foundFile1, SetBytes(fileinfo1.Length), Nothing}
                    Dim item1 As ListViewItem
                    item1 = New ListViewItem(row1String)
                    ListView1.Items.Add(item1).BackColor = Color.LightSkyBlue
                Next

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf ListView1.SelectedItems(0).BackColor = Color.LightSkyBlue Then
            Dim foundFile As String = ListView1.SelectedItems(0).SubItems(1).Text
            Process.Start("explorer.exe", "/e,/select," & foundFile)
        ElseIf ListView1.SelectedItems(0).BackColor = Color.Yellow Then
            ' Reuses the refresh handler to reload the main folder from Form1's path.
            RefreshListToolStripMenuItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Hashes each file row in turn on the UI thread, skipping folder and go-back rows. A failing
    ''' file clears its MD5 cell and shows the message, and the loop moves on to the next file.
    ''' </summary>
    Private Sub CheckMD5HashForAllShowedFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckMD5HashForAllShowedFilesToolStripMenuItem.Click

        For Each item In ListView1.Items
            If Not item.BackColor = Color.GreenYellow Then
                If item.BackColor = Color.LightSkyBlue Then
                    ToolStripStatusLabel1.Text = "Status: Checking MD5 hash for " & quote & item.Text & quote & " " & "(! Tool freezes while checking !)"
                    item.SubItems(3).Text = "Checking..."
                    ' Lets the status text and "Checking..." repaint before each blocking hash.
                    Me.wait(0)
                    Try
                        item.SubItems(3).Text = MD5FileHash(item.SubItems(1).Text)
                    Catch ex As Exception
                        item.SubItems(3).Text = Nothing
                        MessageBox.Show(ex.Message)
                    End Try
                    ToolStripStatusLabel1.Text = "Status: Ready"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Repeats the folder and file branches of ListView1_DoubleClick from the context menu; here
    ''' the Yellow go-back row has no branch.
    ''' </summary>
    Private Sub GoInsideFolderToolStripMenuItem_Click(ByVal sender As Object, e As EventArgs) Handles GoInsideFolderToolStripMenuItem.Click
        If ListView1.SelectedItems(0).BackColor = Color.GreenYellow Then
            Dim foundFile As String = ListView1.SelectedItems(0).SubItems(1).Text


            Dim backfolder As String = System.IO.Directory.GetParent(TextBox1.Text & "\").FullName
            Dim goback As String = "<- go back"

            ListView1.Clear()
            ListView1.View = View.Details
            ListView1.Columns.Add("Name", 150, HorizontalAlignment.Left)
            ListView1.Columns.Add("Path", 0, HorizontalAlignment.Left) 'Hides the path column for now - more options later down the line
            ListView1.Columns.Add("Size", 70, HorizontalAlignment.Left)
            ListView1.Columns.Add("MD5", 260, HorizontalAlignment.Left)

            ListView1.Items.Add(goback).BackColor = Color.Yellow
            ListView1.Items(0).SubItems.Add(backfolder)

            If ListView1.Items(0).SubItems(1).Text.Equals(foundFile.TrimEnd("\"c)) AndAlso ListView1.Items(0).Text = goback Then
                ListView1.Items.Remove(ListView1.Items(0))
            End If

            Try

                For Each dir As String In My.Computer.FileSystem.GetDirectories(foundFile, FileIO.SearchOption.SearchTopLevelOnly)
                    'get folder name
                    Dim split1() As String = dir.Split(New Char() {"\"c})
                    Dim foldername As String = split1(split1.Length - 1)

                    Dim dirsize = (Form3.DirSize(New DirectoryInfo(dir)))
                    Dim row1String() = New String() {foldername, dir & "\", SetBytes(dirsize), Nothing}
                    Dim item1 As ListViewItem
                    item1 = New ListViewItem(row1String)
                    ListView1.Items.Add(item1).BackColor = Color.GreenYellow
                Next


                For Each foundFile1 As String In My.Computer.FileSystem.GetFiles(foundFile, FileIO.SearchOption.SearchTopLevelOnly)
                    Dim fileName As String = System.IO.Path.GetFileName(foundFile1)
                    Dim fileinfo1 As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile1)
                    Dim row1String() = New String() {fileName, foundFile1, SetBytes(fileinfo1.Length), Nothing}
                    Dim item1 As ListViewItem
                    item1 = New ListViewItem(row1String)
                    ListView1.Items.Add(item1).BackColor = Color.LightSkyBlue
                Next

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf ListView1.SelectedItems(0).BackColor = Color.LightSkyBlue Then
            Dim foundFile As String = ListView1.SelectedItems(0).SubItems(1).Text
            Process.Start("explorer.exe", "/e,/select," & foundFile)
        End If
    End Sub


End Class
