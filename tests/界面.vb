Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' Drives the program as a user does: the main window's entries, the tools' buttons and the modal
''' dialogs they raise. Each test closes every form it opened, so the next one starts afresh.
''' </summary>
Public MustInherit Class 界面
    Implements IDisposable

    Private main As telletro.工具箱
    Protected WithEvents timer As New Timer With {.Interval = 100}
    Protected files As New Queue(Of String)
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Protected 消息 As New List(Of String)

    ''' <summary>Clicks the main window's entry for a tool and returns the form it shows.</summary>
    Protected Function 打开(tool As String) As Form
        If main Is Nothing Then
            main = New telletro.工具箱()
            main.Show()
        End If
        CType(main.Controls.Find(tool, True)(0), Button).PerformClick()
        Return 窗体(tool)
    End Function

    Protected Function 窗体(name As String) As Form
        Return Application.OpenForms.Cast(Of Form).First(Function(f) f.Name = name)
    End Function

    Protected Shared Function 控件(form As Form, name As String) As Object
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Clicks a button; message boxes it raises are closed and file dialogs get the given names.</summary>
    Protected Sub 点击(form As Form, button As String, ParamArray names() As String)
        For Each name In names
            files.Enqueue(name)
        Next
        timer.Start()
        CType(控件(form, button), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            Select Case form.GetType().Name
                Case "MessageBoxForm"
                    消息.Add(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
                    ' OK answers the file dialog's question whether to save over a file.
                    Dim ok = 全部(form).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                    If ok Is Nothing Then form.Close() Else ok.PerformClick()
                Case "DialogForm"
                    ' A file dialog has plain ComboBoxes, the second taking the name; a folder
                    ' dialog is confirmed with the folder it was given, or cancelled for an empty name.
                    Dim boxes = 全部(form).Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                    If boxes.Count < 2 AndAlso files.Count > 0 AndAlso files.Peek() = "" Then
                        files.Dequeue()
                        form.Close()
                    ElseIf boxes.Count < 2 Then
                        CType(全部(form).First(Function(c) TypeOf c Is Button AndAlso c.Text = "OK"), Button).PerformClick()
                    ElseIf files.Count = 0 Then
                        form.Close()
                    Else
                        boxes(1).Text = files.Dequeue()
                        ' Clicked after this tick, so that a question it raises gets its own ticks.
                        Dim button = CType(全部(form).First(Function(c) TypeOf c Is Button AndAlso {"&Save", "&Open", "Save", "Open"}.Contains(c.Text)), Button)
                        form.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
                    End If
            End Select
        Next
    End Sub

    ''' <summary>Types the text into a box as the keyboard does under Mono: a WM_CHAR a character, through the message loop.</summary>
    Protected Shared Sub 键入(box As Control, text As String)
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msg = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        Dim post = xplat.GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        For Each c In text
            post.Invoke(Nothing, {box.Handle, [Enum].ToObject(msg, &H102), New IntPtr(AscW(c)), IntPtr.Zero})
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>The grid's rows, each as its cells' texts joined by |.</summary>
    Protected Shared Function 表格(form As Form, Optional grid As String = "DataGridView1") As List(Of String)
        Return CType(控件(form, grid), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) Join(r.Cells.Cast(Of DataGridViewCell).Select(Function(c) If(c.Value, "").ToString()).ToArray(), "|")).ToList()
    End Function

    ''' <summary>The first sheet of a written .xlsx, each row's cells joined by |.</summary>
    Protected Shared Function 读表(file As String) As List(Of String)
        Using stream = IO.File.OpenRead(file)
            Dim sheet = New NPOI.XSSF.UserModel.XSSFWorkbook(stream).GetSheetAt(0)
            Return Enumerable.Range(0, sheet.LastRowNum + 1).Select(Function(i) sheet.GetRow(i)).
                Select(Function(r) Join(Enumerable.Range(0, Math.Max(r.LastCellNum, 0)).Select(Function(j) If(r.GetCell(j)?.ToString(), "")).ToArray(), "|")).ToList()
        End Using
    End Function

    ''' <summary>A new path in the temporary folder, for a file or folder; what was there is removed.</summary>
    Protected Shared Function 临时文件(name As String) As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "telletro-tests")
        IO.Directory.CreateDirectory(folder)
        Dim file = IO.Path.Combine(folder, name)
        If IO.Directory.Exists(file) Then IO.Directory.Delete(file, True) Else IO.File.Delete(file)
        Return file
    End Function

    ''' <summary>A path in the temporary folder holding an earlier file of 100,000 bytes, larger than a workbook.</summary>
    Protected Shared Function 旧文件(name As String) As String
        Dim file = 临时文件(name)
        IO.File.WriteAllBytes(file, New Byte(99999) {})
        Return file
    End Function

    ''' <summary>A workbook saved over a larger file ends with its zip directory's last record, not the old bytes.</summary>
    Protected Shared Sub 无旧尾(file As String)
        Dim bytes = IO.File.ReadAllBytes(file)
        Assert.Equal({&H50, &H4B, 5, 6}, bytes.Skip(bytes.Length - 22).Take(4).Select(Function(b) CInt(b)))
    End Sub

    ''' <summary>Pumps messages until the condition holds, for at most the given seconds.</summary>
    Protected Shared Sub 等待(condition As Func(Of Boolean), Optional seconds As Double = 20)
        Dim deadline = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Function 全部(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(全部(c)))
    End Function

    ''' <summary>
    ''' Lets pages still loading finish, so their handlers don't reach the next test's forms, then
    ''' closes every form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        等待(Function() False, 0.3)
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
        Next
        Application.DoEvents()
    End Sub
End Class
