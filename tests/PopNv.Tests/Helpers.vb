Imports System.Reflection

''' <summary>
''' Drives the program as a user does: its start screen and editor (the default form instances of
''' this thread), data files copied from the built sample, and a timer that answers the modal
''' message boxes and file dialogs an action opens.
''' </summary>
Module Helpers
    Public ReadOnly AppDir As String = IO.Path.GetDirectoryName(GetType(Form1_Open).Assembly.Location)
    ' The names the last file dialog answered by Answering listed under its filter.
    Public Listed As New List(Of String)

    ' Shows the start screen and waits until it has read the printer's paper sizes.
    Function StartScreen() As Form1_Open
        Dim f As Form1_Open = Global.PopNv.My.MyProject.Forms.Form1_Open
        f.Show()
        WaitFor(Function() Sw_Printer = 1)
        Return f
    End Function

    ' Waits until condition holds, for 30 seconds at most; says whether it came to hold.
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 300
            If condition() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Function Editor() As Form2_Main
        Return Global.PopNv.My.MyProject.Forms.Form2_Main
    End Function

    ' Copies the sample data file into the data folder as name.
    Function CopySample(ByVal name As String) As String
        StartScreen()
        IO.File.Copy(IO.Path.Combine(AppDir, "POP見本.mdb"), Sw_DatPath & name, True)
        Return name
    End Function

    ' Opens a data file of the data folder with the start screen's Next button.
    Function OpenWithNext(ByVal name As String) As Form2_Main
        Dim f As Form1_Open = StartScreen()
        f.Opt_File2.Checked = True
        DB_File_Name_Nm = name
        f.Cmd_Next.PerformClick()
        Editor().SSTab1.SelectedIndex = 0
        Return Editor()
    End Function

    ' Counts the pixels of colour c inside r.
    Function Pixels(ByVal bmp As Bitmap, ByVal r As Rectangle, ByVal c As Color) As Integer
        Dim n As Integer = 0
        For x As Integer = r.Left To r.Right - 1
            For y As Integer = r.Top To r.Bottom - 1
                If bmp.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ' Counts the pixels inside r that are not white.
    Function Inked(ByVal bmp As Bitmap, ByVal r As Rectangle) As Integer
        Return r.Width * r.Height - Pixels(bmp, r, Color.White)
    End Function

    ' Raises an event of a control or timer as Windows does, through its protected On... method.
    Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    ' Presses the mouse at (x, y) of the editor's canvas, drags it to (x + dx, y + dy) in steps of
    ' one pixel, and releases it.
    Sub Drag(ByVal main As Form2_Main, ByVal x As Integer, ByVal y As Integer, ByVal dx As Integer, ByVal dy As Integer)
        Dim canvas As Control = main.ShapeContainer1
        Raise(canvas, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
        Raise(canvas, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        Dim steps As Integer = Math.Max(Math.Abs(dx), Math.Abs(dy))
        For i As Integer = 1 To steps
            Raise(canvas, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x + dx * i \ steps, y + dy * i \ steps, 0))
        Next
        Raise(canvas, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x + dx, y + dy, 0))
        Raise(canvas, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x + dx, y + dy, 0))
    End Sub

    ' Clicks the editor's canvas at (x, y).
    Sub ClickCanvas(ByVal main As Form2_Main, ByVal x As Integer, ByVal y As Integer)
        Drag(main, x, y, 0, 0)
    End Sub

    ' Lets the editor's paint timer tick now, if it is waiting to redraw the canvas.
    Sub Redraw(ByVal main As Form2_Main)
        If main.Timer_Paint.Enabled Then Raise(main.Timer_Paint, "OnTick", EventArgs.Empty)
    End Sub

    ' Runs a statement on a data file.
    Sub Execute(ByVal file As String, ByVal sql As String)
        Dim db As New MDBDB.MDBDB(0, file)
        db.open(0)
        db.sqlExecute(0, sql).ExecuteNonQuery()
        db.close(0)
    End Sub

    ' Runs a query on a data file and returns its first table.
    Function Query(ByVal file As String, ByVal sql As String) As DataTable
        Dim db As New MDBDB.MDBDB(0, file)
        db.open(0)
        Dim ds As DataSet = db.datasetFetch(0, sql, New DataSet, "t")
        db.close(0)
        Return ds.Tables("t")
    End Function

    ''' <summary>
    ''' Runs action and answers each modal window it opens in turn: a message box or a dialog with
    ''' the next DialogResult of answers, a file dialog with the next String (a path, chosen with its
    ''' OK button, after Listed takes the names it lists), a dialog with the next Action(Of CommonDialog)
    ''' (run on it before OK). Returns the texts of the message boxes.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers As Object()) As List(Of String)
        Dim shown As New List(Of String)
        Dim n As Integer = 0
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If Not f.Visible OrElse Not f.Modal OrElse n >= answers.Length Then Continue For
                    Dim answer As Object = answers(n)
                    If TypeOf answer Is DialogResult Then
                        If f.GetType().Name = "MessageBoxForm" Then shown.Add(CStr(f.GetType().GetField("msgbox_text", flags).GetValue(f)))
                        f.DialogResult = CType(answer, DialogResult)
                    ElseIf f.Tag Is Nothing Then
                        ' Mono's file dialog makes picture thumbnails on a thread of its own, and
                        ' closing it before they are done hangs: answer on a later tick.
                        f.Tag = "seen"
                        Threading.Thread.Sleep(1000)
                        Exit For
                    ElseIf TypeOf answer Is String Then
                        Dim dlg As Object = f.GetType().GetField("owner", flags).GetValue(f)
                        Listed = CType(GetType(FileDialog).GetField("mwfFileView", flags).GetValue(dlg), ListView).Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToList()
                        CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = CStr(answer)
                        n += 1
                        CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
                        Exit For
                    Else
                        CType(answer, Action(Of CommonDialog))(CType(f.GetType().GetField("owner", flags).GetValue(f), CommonDialog))
                        f.DialogResult = DialogResult.OK
                    End If
                    n += 1
                    Exit For
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return shown
    End Function
End Module
