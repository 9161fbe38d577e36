<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a thread of its own, as the program's UI thread, with its own My.Forms. While
''' the test waits in a modal dialog, a timer closes each message box, keeping its text, and
''' answers the file dialog with FileToOpen.
''' </summary>
Friend Class Ui
    Public ReadOnly Messages As New List(Of String)
    Public FileToOpen As String

    Public Shared Sub Run(body As Action(Of Ui))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim t As New Thread(
            Sub()
                Dim ui As New Ui
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf ui.AnswerDialogs
                timer.Start()
                Try
                    body(ui)
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                Finally
                    timer.Stop()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        f.Dispose()
                    Next
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        failure?.Throw()
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = DialogResult.OK
            ElseIf f.Modal AndAlso FileToOpen IsNot Nothing Then
                Dim all = Descendants(f).ToList()
                all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileToOpen
                all.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                FileToOpen = Nothing
            End If
        Next
    End Sub

    Private Shared Iterator Function Descendants(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each d In Descendants(child)
                Yield d
            Next
        Next
    End Function

    ''' <summary>
    ''' Keeps the logbook in the settings, as File › Open Logbook ADIF does, then starts Form1 as
    ''' the program does and lets its load run.
    ''' </summary>
    Public Shared Function Start(logbook As String) As Form1
        My.Settings.FileName = logbook
        My.Settings.FileTitle = IO.Path.GetFileName(logbook)
        Dim main As Form1 = My.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' A click on a grid cell: it becomes the current cell and the grid raises CellClick.
    ''' </summary>
    Public Shared Sub Click(grid As DataGridView, column As Integer, row As Integer, Optional handler As String = "OnCellClick")
        grid.CurrentCell = grid(column, row)
        GetType(DataGridView).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grid, {New DataGridViewCellEventArgs(column, row)})
        Application.DoEvents()
    End Sub

    Public Shared Sub Mouse(c As Control, handler As String, x As Integer, y As Integer)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Application.DoEvents()
    End Sub
End Class
