''' <summary>
''' Generates a chosen number of random planets into the result grid, one row each, and saves that
''' grid as a CSV file. The generate handler creates one Planet1K, calls Generate for each row and
''' copies its properties into cells 0 to 11. The save handler reads those same twelve columns back
''' by index, so the column layout is shared state between the two handlers. Any error in either
''' handler is shown in a message box instead of being raised.
''' </summary>
Public Class frmTest
    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Try
            Dim iQty As Integer = Convert.ToInt32(numQuantity.Value)
            Dim planet As New Planet1K
            'clear existing results
            dgResult.Rows.Clear()

            ' The region is set once before the loop, so it applies to every planet generated in
            ' this run.
            planet.Region = RegionEnum.Marches

            ' With a quantity of zero the loop body never runs and the grid stays empty after the
            ' clear.
            For i As Integer = 1 To iQty
                ' Rows.Add returns the index of the new blank row, which is then used to fetch
                ' that row for filling.
                Dim iIndex As Integer = dgResult.Rows.Add()
                Dim rowResult As DataGridViewRow = dgResult.Rows(iIndex)

                planet.Generate()

                ' The cell order here defines columns 0 to 11, which the save handler writes out
                ' by the same indexes.
                rowResult.Cells(0).Value = i.ToString
                rowResult.Cells(1).Value = planet.WorldTypeText
                rowResult.Cells(2).Value = planet.DiameterText
                rowResult.Cells(3).Value = planet.SurfaceGravityText
                rowResult.Cells(4).Value = planet.Atmosphere
                rowResult.Cells(5).Value = planet.Climate
                rowResult.Cells(6).Value = planet.HydroText
                rowResult.Cells(7).Value = planet.Population.ToString
                rowResult.Cells(8).Value = planet.Government.ToString
                rowResult.Cells(9).Value = planet.LawLevel.ToString
                rowResult.Cells(10).Value = planet.TechLevel
                rowResult.Cells(11).Value = planet.Hook
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()

            saveFileDialog.Title = "Save CSV File for Excel"
            saveFileDialog.Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
            saveFileDialog.FilterIndex = 1
            saveFileDialog.RestoreDirectory = True

            If (saveFileDialog.ShowDialog() = DialogResult.OK) Then
                Dim myStream As System.IO.Stream
                myStream = saveFileDialog.OpenFile()

                If (myStream IsNot Nothing) Then
                    ' write the file to the disk using a StreamWriter
                    Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(myStream)
                    Dim row As DataGridViewRow = Nothing
                    Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
                    ' go through the column headers and write the column names
                    For h As Integer = 0 To 11
                        If (h > 0) Then
                            sb.Append(",")
                        End If
                        ' Each field is wrapped in double quotes so a comma inside a value does
                        ' not split the field.
                        sb.Append("""" & dgResult.Columns(h).HeaderText & """")
                    Next
                    ' write line to file
                    sw.WriteLine(sb.ToString())

                    ' go through the actual data rows and read them from the table
                    For Each row In dgResult.Rows
                        Dim sbRow As System.Text.StringBuilder = New System.Text.StringBuilder()
                        For i As Integer = 0 To 11
                            If (i > 0) Then
                                sbRow.Append(",")
                            End If
                            ' A Nothing cell value joined with & becomes an empty string, giving
                            ' an empty quoted field "".
                            sbRow.Append("""" & row.Cells(i).Value & """")
                        Next
                        ' write line to file
                        sw.WriteLine(sbRow.ToString())
                    Next
                    ' Closing the writer flushes its buffered text to the stream before the stream
                    ' itself is closed.
                    sw.Close()
                    myStream.Close()
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
