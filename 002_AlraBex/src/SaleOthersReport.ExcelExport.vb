Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Reflection
Partial Public Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Errors from ReleaseComObject are swallowed, and GC.Collect runs either way; setting obj to
    ''' Nothing clears only this ByVal parameter, not the caller's variable.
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

    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Add(misValue)
        Dim xlWorkSheet As Excel.Worksheet = xlWorkBook.Sheets("sheet1")
        Dim r, c As Integer
        For c = 0 To dg1.ColumnCount - 1
            ' Excel cells are 1-based, so grid column c goes to sheet column c + 1; headers fill
            ' row 1 and data starts at row 2.
            xlWorkSheet.Cells(1, c + 1) = dg1.Columns(c).HeaderText
        Next c
        Dim fileName As String = Path.Combine(Directory.GetCurrentDirectory(), "report.xls")
        Try
        ' The bound RowCount - 2 leaves out the grid's last row: with 3 rows, r runs 0 to 1 and
        ' fills sheet rows 2 and 3.
        For r = 0 To dg1.RowCount - 2
            For c = 0 To dg1.ColumnCount - 1
                xlWorkSheet.Cells(r + 2, c + 1) = dg1.Item(c, r).Value.ToString
            Next c
        Next r
        ' The file name is a full path in the working directory, and the same name is passed when
        ' reopening it below, so both calls must keep the same string.
        xlWorkSheet.SaveAs(fileName)
        Finally
        ' Passing False closes the workbook without a save prompt, and being in Finally, Excel
        ' quits even when copying or saving throws.
        xlWorkBook.Close(False)
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try
        MsgBox("You can find the file report.xls")
        ' Quoting the path keeps a directory containing spaces as one argument to excel.exe.
        System.Diagnostics.Process.Start("excel.Exe", ControlChars.Quote & fileName & ControlChars.Quote)
    End Sub

    Sub init()
        dchno.Text = ""
        toAcno.Text = ""
        toBan.Text = ""
        TyNa.Text = ""
        toBal.Text = 0
        bal.Text = 0
        OtherLess1.Text = ""
        OtherAmt1.Text = 0
        OtherLess2.Text = ""
        OtherAmt2.Text = 0
        OtherLess3.Text = ""
        OtherAmt3.Text = 0
        ' Binding a new, empty DataSet clears the grid's rows and columns.
        Dim tmpDS As System.Data.DataSet = New System.Data.DataSet()
        dg1.DataSource = tmpDS
        crem.Text = ""
        cAdd.Text = ""
        tno.Text = ""
        bag.Text = "1"
        qt.Text = "0"
        totB.Text = "0"
        totQ.Text = "0"
        vno.Text = "0"
        cBuy.Text = ""
        comm.Text = ""
        oil.Text = "0"
        ffa.Text = "0"
        oilP.Text = "0"
        oilR.Text = "0"
        ffaR.Text = "0"
        fAmt.Text = "0"
        net.Text = "0"
        net1.Text = "0"
        ttax.Text = "0"
    End Sub
End Class
