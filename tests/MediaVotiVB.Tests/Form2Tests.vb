''' <summary>
''' Tests Form2 in a temporary working directory, with or without a voti.txt file. They check that
''' the grid shows the file's lines split on semicolons into six named columns, that a missing file
''' raises an "Attenzione" box and leaves the form closed, and that application startup picks Form2
''' as the main form. Each body runs through InTempFolder, which owns the folder and the working
''' directory.
''' </summary>
Public Class Form2Tests

    ' Runs the body on its own STA thread, with the working directory pointed at a new temp folder
    ' that holds voti.txt when lines are given, and sets the directory back after. A body that
    ' hangs, say on a message box that nobody answers, fails after 30 seconds.
    Private Shared Sub InTempFolder(ByVal lines() As String, ByVal body As Action)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' With Nothing the folder stays empty, so the body runs with no voti.txt.
        If lines IsNot Nothing Then File.WriteAllLines(Path.Combine(folder, "voti.txt"), lines)
        Dim before As String = Environment.CurrentDirectory
        Dim failure As Exception = Nothing
        Dim worker As New Threading.Thread(
            Sub()
                Try
                    body()
                Catch ex As Exception
                    ' An exception on the worker would not reach the test runner, so it is kept
                    ' and rethrown after cleanup.
                    failure = ex
                End Try
            End Sub)
        ' Windows Forms expects an STA thread.
        worker.SetApartmentState(Threading.ApartmentState.STA)
        ' A background thread left hanging after the timeout cannot keep the process alive.
        worker.IsBackground = True
        ' The working directory is process-wide, so it is set before Start for relative paths in
        ' the body to resolve here.
        Environment.CurrentDirectory = folder
        Try
            worker.Start()
            If Not worker.Join(30000) Then failure = New TimeoutException("Form2 still waits after 30 s")
        Finally
            Environment.CurrentDirectory = before
            Directory.Delete(folder, True)
        End Try
        ' The original exception stays inside as the inner exception.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    <Fact>
    Public Sub ShowsEachLineOfVotiInFileOrder()
        ' "Verdi Luca;3B;5" leaves the last three cells blank, and "" splits to one empty field,
        ' giving a row of six blanks.
        Dim lines() As String = {"Rossi Mario;3A;7;8;6;7", "Verdi Luca;3B;5", "", "Bianchi Anna;3A;9;8;9;8.7"}
        InTempFolder(lines,
            Sub()
                Using form As New Form2()
                    form.Show()
                    Dim grid As DataGridView = form.Controls.OfType(Of DataGridView)().Single()
                    Assert.Equal({"Alunno", "Classe", "Scritto", "Orale", "Pratica", "Media"},
                                 grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name))
                    ' The new-row placeholder is skipped so that the count matches all four lines,
                    ' including the empty one.
                    Dim rows = grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                    Assert.Equal(lines.Length, rows.Count)
                    For i As Integer = 0 To lines.Length - 1
                        Dim fields() As String = lines(i).Split(";"c)
                        Dim expected = Enumerable.Range(0, 6).Select(Function(k) If(k < fields.Length, fields(k), ""))
                        ' Convert.ToString turns Nothing into "", so empty cells match the
                        ' padding.
                        Assert.Equal(expected, rows(i).Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)))
                    Next
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub WarnsAndClosesWithoutVoti()
        InTempFolder(Nothing,
            Sub()
                Dim title As String = Nothing
                ' Tick runs on this thread's message loop, so it still fires while the box's modal
                ' loop runs.
                Dim answer As New Timer With {.Interval = 200}
                AddHandler answer.Tick,
                    Sub()
                        ' Any open form other than Form2 is taken to be the message box.
                        Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f IsNot Form2)
                        If box IsNot Nothing Then
                            title = box.Text
                            answer.Stop()
                            box.Close()
                        End If
                    End Sub
                answer.Start()
                Dim form As New Form2()
                ' The box is expected during Show, and the timer closes it.
                form.Show()
                answer.Stop()
                Assert.Equal("Attenzione", title)
                Assert.True(form.IsDisposed OrElse Not form.Visible, "Form2 stayed open")
                form.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub StartsWithForm2AsMainForm()
        InTempFolder(Nothing,
            Sub()
                Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                Dim app As Object = Activator.CreateInstance(GetType(Form2).Assembly.GetType("MediaVotiVB.My.MyApplication"), True)
                ' Called directly, so MainForm is set without running the application.
                app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
                Assert.IsType(Of Form2)(app.GetType().GetProperty("MainForm", flags).GetValue(app))
            End Sub)
    End Sub

End Class
