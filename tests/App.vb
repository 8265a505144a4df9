Imports System.Reflection
Imports System.Threading
Imports Forms = System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program on a thread of its own as My.Application starts it, and answers its message
''' boxes and folder dialogs as a user would, by clicking their buttons, in the order given: a
''' button's text for a message box; a folder's path, or "Cancel", for a folder dialog.
''' </summary>
Friend NotInheritable Class App
    Implements IDisposable

    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly thread As Thread
    Private ReadOnly ready As New ManualResetEventSlim
    Private ReadOnly shown As New ManualResetEventSlim
    Private pump As Control
    Private crash As Exception
    Private lastShown As String

    ''' <summary>The text of each message box answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ParamArray startAnswers() As String)
        Answer(startAnswers)
        thread = New Thread(AddressOf Run)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        ready.Wait()
        Try
            WaitFor(Function() Ended OrElse shown.IsSet AndAlso answers.Count = 0)
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Public Sub Answer(ParamArray texts() As String)
        SyncLock answers
            For Each entry In texts
                answers.Enqueue(entry)
            Next
        End SyncLock
    End Sub

    Public ReadOnly Property Ended As Boolean
        Get
            Return Not thread.IsAlive
        End Get
    End Property

    ''' <summary>What ended the program other than its own exit, or what a handler of its events threw, if anything did.</summary>
    Public ReadOnly Property Failure As Exception
        Get
            Return crash
        End Get
    End Property

    ''' <summary>The default instances of the three windows, as the program's own code reaches them.</summary>
    Public ReadOnly Property Main As Form1
        Get
            Return Read(Function() MyProject.Forms.Form1)
        End Get
    End Property

    Public ReadOnly Property Whitelist As Form2
        Get
            Return Read(Function() MyProject.Forms.Form2)
        End Get
    End Property

    Public ReadOnly Property GameFiles As Form3
        Get
            Return Read(Function() MyProject.Forms.Form3)
        End Get
    End Property

    ''' <summary>Opens the Whitelist window from the main window's menu.</summary>
    Public Function OpenWhitelist() As Form2
        Act(Sub() MyProject.Forms.Form1.ShowWhitelistToolStripMenuItem.PerformClick())
        Return Whitelist
    End Function

    ''' <summary>Each row of the list as "name | path | size | colour".</summary>
    Public Function Rows(list As ListView) As List(Of String)
        Return Read(Function() list.Items.Cast(Of ListViewItem).Select(Function(r) $"{r.Text} | {r.SubItems(1).Text} | {If(r.SubItems.Count > 2, r.SubItems(2).Text, "")} | {r.BackColor.Name}").ToList())
    End Function

    ''' <summary>Puts rows into the list in place of its own.</summary>
    Public Sub PutRows(list As ListView, ParamArray rows() As ListViewItem)
        Act(Sub()
                list.Items.Clear()
                list.Items.AddRange(rows)
            End Sub)
    End Sub

    ''' <summary>Runs on the program's thread and gives back what it reads there.</summary>
    Public Function Read(Of T)(value As Func(Of T)) As T
        If Ended Then Throw New InvalidOperationException("The program has ended. Message boxes: " & String.Join(" | ", Messages), crash)
        If Not pump.InvokeRequired Then Return value()
        Dim result = pump.BeginInvoke(value)
        If Not result.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("The program did not answer. Message boxes: " & String.Join(" | ", Messages) & "; the last one shown: " & lastShown)
        Return CType(pump.EndInvoke(result), T)
    End Function

    Public Sub Act(action As Action)
        Read(Function()
                 action()
                 Return True
             End Function)
    End Sub

    ''' <summary>Selects the row, opens the context menu on it and clicks the item.</summary>
    Public Sub ClickMenu(list As ListView, row As Integer, item As ToolStripItem)
        Act(Sub()
               list.Items(row).Selected = True
               list.ContextMenuStrip.Show(list, 5, 5)
               item.PerformClick()
               list.ContextMenuStrip.Close()
           End Sub)
    End Sub

    ''' <summary>Opens the context menu on the row (on no row for -1) and reads the item's label, if it is shown.</summary>
    Public Function MenuText(list As ListView, row As Integer, item As ToolStripItem) As String
        Return Read(Function()
                        If row < 0 Then list.SelectedItems.Clear() Else list.Items(row).Selected = True
                        list.ContextMenuStrip.Show(list, 5, 5)
                        Dim shown = list.ContextMenuStrip.Visible AndAlso item.Available
                        list.ContextMenuStrip.Close()
                        Return If(shown, item.Text, Nothing)
                    End Function)
    End Function

    Public Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(60)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("Waited in vain.")
            Thread.Sleep(50)
        Loop
    End Sub

    Private Sub Run()
        pump = New Control()
        pump.CreateControl()
        Dim timer As New Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf AnswerDialog
        timer.Start()
        ' Form1's default instance, the one that My.Application shows as its main form.
        AddHandler MyProject.Forms.Form1.Shown, Sub() shown.Set()
        ready.Set()
        AddHandler Forms.Application.ThreadException, Sub(s, e) crash = e.Exception
        Try
            MyProject.Application.Run(New String() {})
        Catch ex As Exception
            crash = ex
        End Try
        timer.Dispose()
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        For Each dialog In Forms.Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not f.InvokeRequired).ToList()
            Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim answer As String
            SyncLock answers
                lastShown = If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog)))
                If answers.Count = 0 Then Return
                answer = answers.Dequeue()
            End SyncLock
            Dim tree = dialog.Controls.OfType(Of TreeView).FirstOrDefault()
            If text IsNot Nothing Then
                Messages.Add(lastShown)
            ElseIf tree IsNot Nothing AndAlso answer <> "Cancel" Then
                SelectFolder(tree, answer)
                answer = "OK"
            End If
            dialog.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
        Next
    End Sub

    ''' <summary>Opens the folder tree down to the folder and selects it, as a user clicks through it.</summary>
    Private Shared Sub SelectFolder(tree As TreeView, folder As String)
        Dim node = tree.Nodes(0)
        Do
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) folder = CStr(CObj(n).RealPath) OrElse folder.StartsWith(CStr(CObj(n).RealPath).TrimEnd("/"c) & "/"))
        Loop Until CStr(CObj(node).RealPath) = folder
        tree.SelectedNode = node
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If thread.IsAlive Then pump.BeginInvoke(New Action(AddressOf Forms.Application.ExitThread))
        thread.Join(20000)
    End Sub
End Class
