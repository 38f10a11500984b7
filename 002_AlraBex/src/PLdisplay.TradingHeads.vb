' The partial form class exports the dg1 grid to an Excel workbook and fills the PLToByMaster
' table with profit-and-loss totals. openExp and saleIncome each add up Rate times a quantity from
' the same query run against two ODBC data sources. Each then writes the combined total into one
' name and amount column pair through the shared cn connection. PurRetIncome finds a ledger id
' through LedgerId and sums the credit column of the table named L plus that id. The shared fields
' cn, st, cmd, adp, ds1 and r belong to the wider class, and each update method closes cn in its
' Finally block.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.Odbc
Imports Microsoft.Office.Interop
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases the COM reference, swallows any failure, and then forces a garbage collection;
    ''' clearing obj only affects the local ByVal copy.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim misValue As Object = System.Reflection.Missing.Value
        Dim i As Integer
        Dim j As Integer
        ' The path is resolved against the process's current working directory.
        Dim reportPath As String = Path.GetFullPath("report.xls")
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
        Try

        xlWorkBook = xlApp.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets("sheet1")


        ' Headers go in Excel row 1, and Excel cells are 1-based, hence i + 1.
        For i = 0 To dg1.ColumnCount - 1
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next

        ' Stops one short of RowCount to skip the grid's last row, the empty new-row entry when
        ' adding rows is allowed. With 5 grid rows, i runs 0 to 3 and fills Excel rows 2 to 5.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                xlWorkSheet.Cells(i + 2, j + 1) = Convert.ToString(dg1(j, i).Value)
            Next
        Next

        xlWorkSheet.SaveAs(reportPath)
        Finally
        ' Closes without saving, since SaveAs has already written the file; the Finally block also
        ' runs when the export throws.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try
        MsgBox("You can find the file report.xls", MsgBoxStyle.OkOnly)
        ' Quoting the path keeps a path containing spaces as a single argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    ''' <summary>
    ''' The opening stock value is the sum of Rate*OpeningQty from Commo in both DSNs; the update
    ''' has no WHERE clause, so every PLToByMaster row receives it.
    ''' </summary>
    Sub openExp()
        Try

        
            Dim dbSource As String = "Dsn=quavivia"
            Dim MyConnection2 As OdbcConnection = New OdbcConnection(dbSource)
            Dim da4 As New OdbcDataAdapter()
            dbSource = "select Rate*OpeningQty from Commo"
            da4 = New OdbcDataAdapter(dbSource, MyConnection2)
            Dim ds4 As New DataSet()
            Dim r4 As Integer = da4.Fill(ds4, "cha")
            Dim o3 As Double = 0
            Dim k As Integer
            For k = 0 To r4 - 1
                ' Val yields 0 for an empty or non-numeric string, so null products add nothing.
                o3 += Val(ds4.Tables("cha").Rows(k).Item(0).ToString)
            Next k

            dbSource = "Dsn=RationAddi"
            Dim MyConnection1 As OdbcConnection = New OdbcConnection(dbSource)
            Dim da3 As New OdbcDataAdapter()
            dbSource = "select Rate*OpeningQty from Commo"
            da3 = New OdbcDataAdapter(dbSource, MyConnection1)
            Dim ds3 As New DataSet()
            Dim r3 As Integer = da3.Fill(ds3, "cha")
            For k = 0 To r3 - 1
                o3 += Val(ds3.Tables("cha").Rows(k).Item(0).ToString)
            Next k

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If


            ' Invariant culture keeps a period as the decimal separator in the SQL literal
            ' whatever the locale, giving 1234.5 rather than 1234,5.
            st = "update PLToByMaster set to1='Opening Stock',to1amt=" & o3.ToString(Globalization.CultureInfo.InvariantCulture)
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Sales total is Rate*Qty over MemoItem in both DSNs, written to by1 and by1amt.
    ''' </summary>
    Sub saleIncome()
        Try

        
            Dim dbSource As String = "Dsn=quavivia"
            Dim MyConnection2 As OdbcConnection = New OdbcConnection(dbSource)
            Dim da4 As New OdbcDataAdapter()
            dbSource = "select Rate*Qty from MemoItem"
            da4 = New OdbcDataAdapter(dbSource, MyConnection2)
            Dim ds4 As New DataSet()
            Dim r4 As Integer = da4.Fill(ds4, "cha")
            Dim o3 As Double = 0
            Dim k As Integer
            For k = 0 To r4 - 1
                o3 += Val(ds4.Tables("cha").Rows(k).Item(0).ToString)
            Next k

            dbSource = "Dsn=RationAddi"
            Dim MyConnection1 As OdbcConnection = New OdbcConnection(dbSource)
            Dim da3 As New OdbcDataAdapter()
            dbSource = "select Rate*Qty from MemoItem"
            da3 = New OdbcDataAdapter(dbSource, MyConnection1)
            Dim ds3 As New DataSet()
            Dim r3 As Integer = da3.Fill(ds3, "cha")
            For k = 0 To r3 - 1
                o3 += Val(ds3.Tables("cha").Rows(k).Item(0).ToString)
            Next k

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If


            st = "update PLToByMaster set by1='Sales',by1amt=" & o3
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Sub purExp()

    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, or 0 when none does.
    ''' After an error it shows a message and returns the default 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' OleDb binds ? placeholders by position, so the parameter name is only a label. A
            ' Nothing name is sent as an empty string.
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, ""))
            Dim ds As New DataSet()
            Dim r As Integer = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    Sub PurRetIncome()
        Dim op3 As Double = 0
        Try

            'opening purchase return
            Try
                Dim retid As Integer = LedgerId("Purchase Return")

                ' The table name is built from the id, so id 7 queries L7 and an unknown ledger
                ' queries L0.
                st = "select sum(credit) from L" & retid
                adp = New OleDb.OleDbDataAdapter(st, cn)
                ds1 = New DataSet()
                r = adp.Fill(ds1, "cha")
                ' SUM over no rows returns null, which becomes an empty string here, so op3 stays
                ' 0.
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    op3 += Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If


            st = "update PLToByMaster set by2='Purchase Return',by2amt=" & op3
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
End Class
