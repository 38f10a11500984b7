' Exports the report grid to an Excel workbook through COM interop and builds the words for a
' number in the crore/lac scale, appending each word to the shared string w. nct breaks the number
' into scale groups and calls fun for each group below one hundred. LedgerPresent looks up a
' ledger by name using the shared connection and adapter fields.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

Partial Public Class PurchasePaddysReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a value from 0 to 99. The 11 to 19 case is tested first. A multiple of ten uses only
    ''' the tens word. For example, 78 appends t(7) followed by u(8). Zero appends nothing.
    ''' </summary>
    Public Sub fun(ByVal n As Integer)
        If (n > 10 And n < 20) Then
            w &= teen(n Mod 10)

        ElseIf (n > 0 And n < 10) Then
            w &= u(n)
        ElseIf n Mod 10 = 0 Then
            w &= t(Int(n / 10))
        Else
            w &= t(Int(n / 10)) & " " & u(n Mod 10)

        End If
    End Sub
    ''' <summary>
    ''' Each step takes off the highest group and keeps the remainder. For example, 12345678 becomes
    ''' fun(1) Crore, then fun(23) Lac, fun(45) Thousand, fun(6) Hundred, and fun(78). Each range
    ''' check skips groups that are empty.
    ''' </summary>
    Public Sub nct(ByVal n As Integer)

        If (n > 9999999 And n < 1000000000) Then
            fun(Int(n / 10000000))
            w &= " Crore "
            n = n Mod 10000000

        End If

        If (n > 99999 And n < 10000000) Then
            fun(Int(n / 100000))
            w &= " Lac "
            n = n Mod 100000

        End If

        If (n > 999 And n < 100000) Then
            fun(Int(n / 1000))
            w &= " Thousand "
            n = n Mod 1000
        End If

        If (n > 99 And n < 1000) Then
            fun(Int(n / 100))
            w &= " Hundred "
            n = n Mod 100
        End If

        If n <> 0 Then
            fun(n)
        End If

    End Sub

    ''' <summary>
    ''' Releases the COM reference and then forces a collection so the Excel process can exit.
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



    Private Sub exp_excel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles exp_excel.Click

        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet

        Dim misValue As Object = System.Reflection.Missing.Value
        Dim i As Integer
        Dim j As Integer
        Dim reportPath As String = IO.Path.GetFullPath("report.xls")
        Try
        ' Excel writes the header texts in row 1 and the grid data from row 2. The loop stops
        ' before the grid's last row.
        xlWorkBook = xlApp.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets("sheet1")


        For i = 0 To dg1.ColumnCount - 1
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                If dg1.Columns(j).HeaderText.ToLower().Contains("dat") Then
                    ' A leading apostrophe makes Excel keep the value as text and not convert it.
                    xlWorkSheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString()
                Else
                    xlWorkSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString()
                End If

                If dg1.Columns(j).HeaderText.ToLower().Contains("code") Then
                    xlWorkSheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString()
                End If
            Next
        Next

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.SaveAs(reportPath)
        Finally
        ' The workbook was already saved, so it is closed without saving again.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try


        MsgBox("You can find the file report.xls")
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")

    End Sub

    ''' <summary>
    ''' Returns 1 when at least one ledger row matches the name. On no match it returns 0 and clears
    ''' rAdd.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer

        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", lna)
        ds1 = New DataSet
        Dim ct As Integer = adp.Fill(ds1, "cha")
        If ct = 0 Then
            rAdd.Text = ""
            Return 0
        End If
        Return 1

    End Function
End Class
