Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ProgramTests

    <Fact>
    Public Sub StartOpensTheMainWindowAndKeepsRunning()
        ' Starts the built assembly under mono as a separate process, with the path in quotes in
        ' case it holds spaces.
        Dim program As Process = Process.Start("mono", """" & GetType(frmTest).Assembly.Location & """")
        Try
            ' WaitForExit returns False when 5 seconds pass with the process still running, which
            ' is the passing case, and Kill in Finally ends it either way.
            Assert.False(program.WaitForExit(5000))
        Finally
            program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub GenerateFillsOneNumberedRowPerWorld()
        Using form As frmTest = Generated(4)
            ' The grid's blank new-row placeholder is left out, so only generated rows are
            ' counted.
            Dim rows = form.dgResult.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
            Assert.Equal(4, rows.Count)
            For i As Integer = 0 To 3
                ' Column 0 holds the 1-based row number as text.
                Assert.Equal((i + 1).ToString, rows(i).Cells(0).Value)
                For c As Integer = 0 To 11
                    Assert.False(String.IsNullOrEmpty(CStr(rows(i).Cells(c).Value)), "row " & i & " column " & c)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheGridAsCsvAndCancelWritesNothing()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString & ".csv")
        Using form As frmTest = Generated(3)
            ' The timer is armed before the click because PerformClick blocks in the modal dialog
            ' until it closes.
            AnswerSaveDialog(file, "Cancel")
            form.btnSave.PerformClick()
            Assert.False(IO.File.Exists(file))

            AnswerSaveDialog(file, "Save")
            form.btnSave.PerformClick()
            Dim lines() As String = IO.File.ReadAllLines(file)
            Assert.Equal("""#"",""World Type"",""Diameter"",""G"",""Atmosphere"",""Climate"",""Hyd"",""Pop"",""Gov"",""Law"",""TL"",""Hook""", lines(0))
            ' The file must hold a header line and then one line per grid row, each field in
            ' double quotes and joined by commas.
            Assert.Equal(form.dgResult.Rows.Count + 1, lines.Length)
            For r As Integer = 0 To form.dgResult.Rows.Count - 1
                Dim row As DataGridViewRow = form.dgResult.Rows(r)
                Assert.Equal(String.Join(",", Enumerable.Range(0, 12).Select(Function(c) """" & CStr(row.Cells(c).Value) & """")), lines(r + 1))
            Next
        End Using
        ' The file is deleted after the Using block has disposed the form.
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' Shows the form before setting the quantity and clicking Generate, and the caller must
    ''' dispose the form it gets back.
    ''' </summary>
    Private Function Generated(ByVal quantity As Integer) As frmTest
        Dim form As New frmTest
        form.Show()
        form.numQuantity.Value = quantity
        form.btnGenerate.PerformClick()
        Return form
    End Function

    ''' <summary>
    ''' The save dialog is modal, so a timer on the same message loop types the path and presses the button.
    ''' </summary>
    Private Sub AnswerSaveDialog(ByVal file As String, ByVal button As String)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                ' Any open form other than the test form is taken as the dialog, and until one
                ' appears the tick returns and tries again 300 ms later.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not TypeOf f Is frmTest)
                If dialog Is Nothing Then Return
                ' Disposing the timer here stops later ticks from acting on a dialog that is
                ' already being answered.
                timer.Dispose()
                ' The file name box is the editable combo box, told apart from any drop-down-only
                ' list.
                dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                ' The button is found by its caption, so button must match the text it shows, such
                ' as Save or Cancel.
                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
            End Sub
        timer.Start()
    End Sub
End Class
