Imports System.Reflection

''' <summary>
''' Drives the program as a user does: its start screen and editor (the default form instances of
''' this thread), data files copied from the built sample, and a timer that answers the modal
''' message boxes and file dialogs an action opens.
''' </summary>
Module Helpers
    Public ReadOnly AppDir As String = IO.Path.GetDirectoryName(GetType(Form1_Open).Assembly.Location)

    Function StartScreen() As Form1_Open
        Dim f As Form1_Open = Global.PopNv.My.MyProject.Forms.Form1_Open
        f.Show()
        Return f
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

    ''' <summary>
    ''' Runs action and answers each modal window it opens in turn: a message box with the next
    ''' DialogResult of answers, a file dialog with the next String (a path, chosen with its OK
    ''' button). Returns the texts of the message boxes.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers As Object()) As List(Of String)
        Dim shown As New List(Of String)
        Dim n As Integer = 0
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If Not f.Visible OrElse n >= answers.Length Then Continue For
                    If f.GetType().Name = "MessageBoxForm" Then
                        shown.Add(CStr(f.GetType().GetField("msgbox_text", flags).GetValue(f)))
                        f.DialogResult = CType(answers(n), DialogResult)
                        n += 1
                        Exit For
                    ElseIf f.GetType().Name = "DialogForm" AndAlso TypeOf answers(n) Is String Then
                        Dim dlg As Object = f.GetType().GetField("owner", flags).GetValue(f)
                        CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = CStr(answers(n))
                        n += 1
                        CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
                        Exit For
                    End If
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
