' Loads a commodity list and a fiscal-year month list when the form opens, sums the selected cells
' of grid dg1, and exports dg1 to an Excel workbook through Office interop. Loading runs a query
' on the connection cn into the fields st, adp, ds1 and r, then copies the first column into cnam.
' Export writes headers and then rows, saves report.xls, releases the COM objects and opens the
' file in Excel. If export fails, QuitExcel receives whichever Excel objects were created.
Imports System.Data.OleDb
Imports System.Reflection
Partial Public Class stock
    Inherits System.Windows.Forms.Form

    Public WithEvents tpro As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Assigning Nothing changes only this ByVal parameter, so callers clear their own variables.
    ''' GC.Collect sits in Finally, so it runs whether or not the release throws.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub stock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim p, n As Integer
        Try

            st = "select * from Commo  order by Commodity" : st = "select Commodity from commo where Commodity  like 'RICE_%'  union select Commodity from commo where Commodity  like 'PADDY_%'   order by 1"
            ' Only this last query is run. In LIKE, _ matches exactly one character, so this drops
            ' names ending in PADDY that have at least one character before it.
            st = "select Commodity from commo where Commodity NOT like '%_PADDY' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet()
            ' r is the number of rows loaded, and it bounds the loop below.
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For i = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
            Next i
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            Call initItem()
            Dim mon(12) As String
            ' Index 0 is unused. The list starts in April to follow the fiscal year.
            mon(1) = "Apr." : mon(2) = "May." : mon(3) = "Jun." : mon(4) = "Jul." : mon(5) = "Aug." : mon(6) = "Sept." : mon(7) = "Oct." : mon(8) = "Nov." : mon(9) = "Dec." : mon(10) = "Jan." : mon(11) = "Feb." : mon(12) = "Mar."
            cMon.Items.Clear()
            n = Format(Now.Date.Year, "0000")
            p = Format(Now.Date.Month, "00")
            ' A month before April belongs to the fiscal year that began the previous calendar
            ' year. With p = 2 and n = Y, the list starts at Apr.Y-1.
            If p < 4 Then
                n = n - 1 'for fiscal year
            End If
            For i = 1 To 12
                ' Items 10 to 12 (Jan to Mar) fall in the next calendar year. A start year Y gives
                ' Apr.Y through Dec.Y, then Jan.Y+1 through Mar.Y+1.
                If i = 10 Then
                    n = n + 1 'for fiscal year
                End If
                cMon.Items.Add(mon(i) & n)
            Next i
        Catch ex As Exception
            MsgBox("" & ex.ToString)
        End Try

    End Sub

    Private Sub exp_excel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim rowCounter As Integer
        Dim colCounter As Integer
        Dim appExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim newBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim newSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            Dim misValue As Object = System.Reflection.Missing.Value
            appExcel = New Microsoft.Office.Interop.Excel.Application
            newBook = appExcel.Workbooks.Add(misValue)
            newSheet = newBook.Sheets("sheet1")


            For colCounter = 0 To dg1.ColumnCount - 1
                ' Excel cells are 1-based. Row 1 holds the headers, so data starts at row 2.
                newSheet.Cells(1, colCounter + 1) = dg1.Columns(colCounter).HeaderText
            Next

            ' The loop stops at RowCount - 2, so the last grid row is never exported.
            For rowCounter = 0 To dg1.RowCount - 2
                For colCounter = 0 To dg1.ColumnCount - 1
                    ' A leading apostrophe makes Excel keep the value as text instead of
                    ' converting it to a date or number.
                    If dg1.Columns(colCounter).HeaderText.ToLower.Contains("dat") Then
                        newSheet.Cells(rowCounter + 2, colCounter + 1) = "'" & dg1(colCounter, rowCounter).Value.ToString
                    Else
                        newSheet.Cells(rowCounter + 2, colCounter + 1) = dg1(colCounter, rowCounter).Value.ToString
                    End If
                    ' This overwrites the cell just written, in the same apostrophe form, for any
                    ' header that also contains "code".
                    If dg1.Columns(colCounter).HeaderText.ToLower.Contains("code") Then
                        newSheet.Cells(rowCounter + 2, colCounter + 1) = "'" & dg1(colCounter, rowCounter).Value.ToString
                    End If
                Next
            Next

            newSheet.Cells.EntireColumn.AutoFit()
            ' The relative name resolves against the current directory. The same full path is
            ' quoted for excel.exe so spaces in it survive.
            newSheet.SaveAs(IO.Path.GetFullPath("report.xls"))
            newBook.Close()
            appExcel.Quit()
            releaseObject(appExcel)
            releaseObject(newBook)
            releaseObject(newSheet)
            appExcel = Nothing
            MsgBox("You can find the file report.xls")
            System.Diagnostics.Process.Start("excel.Exe", """" & IO.Path.GetFullPath("report.xls") & """")
        Catch ex As Exception
            MsgBox(ex.ToString)
            QuitExcel(appExcel, newBook, newSheet)
        End Try
    End Sub

    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim selectedCellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)

        If selectedCellCount > 0 Then
            ' When every cell is selected, only the count is shown and nothing is summed.
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & selectedCellCount, "Selected Cells")
            Else
                Try
                    Dim i As Integer
                    Dim sb As New System.Text.StringBuilder
                    Dim Result As Double = 0.0
                    For i = 0 To selectedCellCount - 1
                        sb.Append("Item " & i + 1 & " : " & dg1.SelectedCells(i).Value.ToString())
                        ' Adding the text to a Double forces a numeric conversion. Non-numeric or
                        ' empty cells throw, and the Catch reports "Invalid Data." For example,
                        ' cells 1.5 and 2 give 3.5.
                        Result = Result + 0.0 + dg1.SelectedCells(i).Value.ToString
                        sb.Append(Environment.NewLine)
                    Next i
                    ' Format rounds to five decimals as text, which is then converted back to
                    ' Double, so trailing zeros vanish: 3.50000 prints as 3.5.
                    Result = Format(Result, "0.00000")
                    sb.Append("Total:(" & selectedCellCount & ") = " & Result)
                    Dim d As New Sum_Display
                    d.t1.Text = sb.ToString
                    d.Text = "Selected Cells Values."
                    d.Show()
                    d.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
