' Keeps a single row of opening cash balances in CashOB and builds two cash-book reports from
' CashNew entries dated from dp1 to dp2. One report covers tType 'MILL' and the other covers
' 'Madhukunda'. The save, delete, load and show handlers read and write CashOB through the
' connection cn. Every handler reuses the same st, cmd, adp and r variables. The two report
' handlers rebuild LedgerPrint from scratch, stamp it with the period, heading, opening and
' closing balances, fill dg1 with a totals row and open RepotPRINT; Button4 and Button5 show the
' same date ranges in dg1 without touching LedgerPrint, and exp_excel writes whatever dg1 holds to
' report.xls.
Imports System.Data.OleDb
Public Class CashOB

    ''' <summary>
    ''' Releases one Excel COM object. Any exception from ReleaseComObject is swallowed, and the
    ''' Finally block runs GC.Collect whether or not the release succeeded.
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

    ''' <summary>
    ''' Exports the current contents of dg1 to a new workbook. Row 1 of the sheet holds the grid's
    ''' column headers, and grid row i goes to sheet row i + 2.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            Dim misValue As Object = System.Reflection.Missing.Value
            Dim i As Integer
            Dim j As Integer


            ' Starts a separate Excel process. The Catch block hands the three objects to
            ' QuitExcel, so a failure part-way through the export does not leave that process
            ' running.
            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
            xlWorkBook = xlApp.Workbooks.Add(misValue)
            xlWorkSheet1 = xlWorkBook.Sheets("sheet1")


            For k As Integer = 0 To dg1.ColumnCount - 1
                xlWorkSheet1.Cells(1, k + 1) = dg1.Columns(k).HeaderText
            Next

            ' RowCount - 2 skips the grid's last row, the one that carries the totals, so only
            ' data rows are exported.
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1
                    ' A leading apostrophe makes Excel keep the cell as text. This stops values in
                    ' columns whose header contains "dat" from being turned into Excel dates.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("dat") = True Then
                        xlWorkSheet1.Cells(i + 2, j + 1) = "'" & dg1(j, i).Value.ToString()
                    Else
                        ' If a cell's Value is Nothing, ToString throws here. The export then
                        ' stops in the Catch block with the cells written so far, and the file is
                        ' not saved.
                        xlWorkSheet1.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
                    End If

                    ' The same treatment is applied to "code" columns, so codes such as 007 keep
                    ' their leading zeros. A column whose header matches both tests is written
                    ' with the apostrophe either way.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("code") = True Then
                        xlWorkSheet1.Cells(i + 2, j + 1) = "'" & dg1(j, i).Value.ToString()
                    End If

                Next
            Next
            xlWorkSheet1.Cells.EntireColumn.AutoFit()
            ' GetFullPath resolves report.xls against the process's current directory. Each export
            ' overwrites the file from the previous one.
            xlWorkSheet1.SaveAs(IO.Path.GetFullPath("report.xls"))
            xlWorkBook.Close()
            xlApp.Quit()
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet1)
            xlApp = Nothing
            MsgBox("You can find the file report.xls")
            ' The full path is wrapped in quotes so that a folder name containing spaces still
            ' reaches Excel as a single argument.
            System.Diagnostics.Process.Start("excel.Exe", """" & IO.Path.GetFullPath("report.xls") & """")


        Catch ex As Exception
            MsgBox(ex.ToString)
            QuitExcel(xlApp, xlWorkBook, xlWorkSheet1)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the CashOB contents with one row built from the five text boxes, so the table never
    ''' holds more than the row saved last.
    ''' </summary>
    Private Sub save1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save1.Click
        Dim tr As OleDbTransaction = Nothing
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The delete and the insert stand or fall together, so a refused insert keeps the saved row.
            tr = cn.BeginTransaction()
            st = "delete from CashOB"
            cmd = New OleDbCommand(st, cn, tr)
            cmd.ExecuteNonQuery()

            ' OleDb binds ? placeholders by position, not by name. The five AddWithValue calls
            ' must therefore stay in the same order as CashOB's columns, which is the order
            ' CashOB_Load reads them back.
            st = "insert into CashOB values(?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("@OpenDate", OBdat.Text)
            cmd.Parameters.AddWithValue("@opDr", opDr.Text)
            cmd.Parameters.AddWithValue("@opCr", opCr.Text)
            cmd.Parameters.AddWithValue("@opDrM", opDrM.Text)
            cmd.Parameters.AddWithValue("@opCrM", opCrM.Text)
            cmd.ExecuteNonQuery()
            tr.Commit()
            MsgBox("Save Successfully.")
        Catch ex As Exception
            ' After a Commit or Rollback the transaction's Connection is Nothing. Checking it
            ' avoids calling Rollback on a transaction that has already ended.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            MsgBox(ex.ToString)
        Finally
            cn.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Removes every CashOB row without asking. The report handlers then find no CashOB row and
    ''' start their opening balance from zero.
    ''' </summary>
    Private Sub delete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete1.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from CashOB"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            MsgBox("Delete Successfully.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Fill opens the closed connection cn itself and closes it again afterwards. If CashOB is
    ''' empty, r is 0 and the text boxes keep whatever they held in the designer.
    ''' </summary>
    Private Sub CashOB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        st = "select * from CashOB"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r <> 0 Then
            ' Columns 0 to 4 are read in the same positions that save1_Click inserts them: date,
            ' MILL debit and credit, then the two Madhukunda amounts.
            OBdat.Text = ds.Tables("cha").Rows(0)(0).ToString
            opDr.Text = ds.Tables("cha").Rows(0)(1).ToString
            opCr.Text = ds.Tables("cha").Rows(0)(2).ToString
            opDrM.Text = ds.Tables("cha").Rows(0)(3).ToString
            opCrM.Text = ds.Tables("cha").Rows(0)(4).ToString

        End If
    End Sub

    ''' <summary>
    ''' Reloads the text boxes exactly as CashOB_Load does. This discards any unsaved edits made
    ''' since the form opened.
    ''' </summary>
    Private Sub show1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show1.Click
        st = "select * from CashOB"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r <> 0 Then
            OBdat.Text = ds.Tables("cha").Rows(0)(0).ToString
            opDr.Text = ds.Tables("cha").Rows(0)(1).ToString
            opCr.Text = ds.Tables("cha").Rows(0)(2).ToString
            opDrM.Text = ds.Tables("cha").Rows(0)(3).ToString
            opCrM.Text = ds.Tables("cha").Rows(0)(4).ToString
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Binding an empty DataSet clears dg1, and the row count shown in co is reset to 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        co.Text = 0
        ds1 = New DataSet
        dg1.DataSource = ds1


    End Sub

    ''' <summary>
    ''' Builds the 'MILL Cash Book' in LedgerPrint. Every LedgerPrint update below has no WHERE
    ''' clause, so the period, heading, opening and closing values are copied onto every row of the
    ''' report.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Dim ob As String
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into LedgerPrint SELECT vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from CashNew where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') and tType='MILL' order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()
            ' When no MILL entry falls in the range, a zero row dated dp2 is inserted. This gives
            ' the later updates, and the Rows(0) reads of the closing step, at least one row to
            ' work on.
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            End If
            ' Direct Sale rows from L8 are added after the MILL rows. They are inserted into the
            ' same eight columns, so SELECT * from L8 must return exactly eight columns in that
            ' order.
            st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) SELECT * from L8 where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') and Lname='Direct Sale'  order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()
            st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update LedgerPrint set HeadLedger='MILL Cash Book',Type=''"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim ds As New DataSet
            Dim opDrv As Double = 0
            Dim opCrv As Double = 0
            st = "select * from CashOB"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsx As New DataSet
            r = adp.Fill(dsx, "cha")
            If r <> 0 Then
                ' For the MILL book, CashOB columns 1 and 2 are used as the starting debit and
                ' credit. Button2_Click uses columns 3 and 4 instead.
                ob = dsx.Tables("cha").Rows(0)(0).ToString
                opDrv = dsx.Tables("cha").Rows(0)(1).ToString
                opCrv = dsx.Tables("cha").Rows(0)(2).ToString

            End If
            ds = New DataSet
            st = "SELECT * from CashNew where cdate(vDate)< cdate('" & dp1.Text & "') and tType='MILL'"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            Dim opDr As Double = 0
            Dim opCr As Double = 0
            ' Columns 5 and 6 of each earlier CashNew row are summed as debit and credit. Val
            ' treats blank or non-numeric text as 0.
            For i As Integer = 0 To r - 1
                opDr = opDr + Val(ds.Tables("INV").Rows(i)(5).ToString)
                opCr = opCr + Val(ds.Tables("INV").Rows(i)(6).ToString)
            Next
            opDr = opDr + opDrv
            opCr = opCr + opCrv
            ' Earlier Direct Sale amounts from L8 count only on the debit side. If the L8 query
            ' fails, the empty Catch leaves the opening debit without them.
            Try
                st = "SELECT * from L8 where cdate(vDate)< cdate('" & dp1.Text & "') and Lname='Direct Sale'"
                dsx = New DataSet
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(dsx, "cha")
                Dim saleDr As Double = 0
                For i As Integer = 0 To r - 1
                    saleDr = saleDr + Val(dsx.Tables("cha").Rows(i)(5).ToString)
                Next
                opDr = opDr + saleDr
            Catch ex As Exception

            End Try
            ' The sign of ob1 chooses the label. For example, with 500 total debits and 200 total
            ' credits, ob1 is 300, so the rows get OpenDrCr 'Cr', OpenDebit 300 and OpenCredit 0.
            ' With 200 against 500, ob1 is -300, so they get 'Dr', OpenDebit 0 and OpenCredit 300.
            Dim ob1 As Double = opDr - opCr
            If ob1 > 0 Then
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & ob1 & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(ob1) & ""
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ds = New DataSet
            st = "select * from LedgerPrint order by cdate(vDate)"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            Dim cob As Double
            Dim opDr1 As Double = 0
            Dim opCr1 As Double = 0
            Try
                For i As Integer = 0 To r - 1
                    opDr1 = opDr1 + Val(ds.Tables("INV").Rows(i)(5).ToString)
                    opCr1 = opCr1 + Val(ds.Tables("INV").Rows(i)(6).ToString)
                Next

                ' close value
                opDr1 = opDr1 + Val(ds.Tables("INV").Rows(0)(13).ToString)
                opCr1 = opCr1 + Val(ds.Tables("INV").Rows(0)(14).ToString)

            Catch ex As Exception

            End Try
            ' The closing side is chosen the opposite way to the opening. For example, 800 debits
            ' against 300 credits gives cob 500, so the rows get CloseDrCr 'Dr', CloseDebit 0 and
            ' CloseCredit 500; a zero result takes the 'Cr' branch with CloseDebit 0.
            cob = opDr1 - opCr1
            If cob > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(cob) & ""
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(cob) & ",CloseCredit=0"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are set before RepotPRINT is created, so the new form sees the full
            ' LedgerPrint query in date and voucher order.
            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            st = "select vNo,vDate, Lname, vType, Debit, Credit, Remark  from LedgerPrint order by cdate(vDate),vno"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            dg1.DataSource = ds1
            r = adp.Fill(ds1, "cha")

            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "cha"

            ' total
            Dim I12 As Integer
            ' A blank row is added at the end of the table, and the totals are written into it.
            ds1.Tables("cha").Rows.Add()
            I12 = dg1.Rows.Count - 1
            Dim RowT As DataGridViewRow = dg1.Rows(I12)
            Dim tot As Double = 0
            Dim toti As Double = 0
            RowT.Cells(3).Value = "  TOTAL ="
            RowT.DefaultCellStyle.BackColor = Color.LightPink
            RowT.DefaultCellStyle.Font = New Font("Tahoma", 9)

            ' The grid has seven columns here. The loop covers only columns 4 and 5, the Debit and
            ' Credit amounts, and leaves out Remark; the label goes in column 3, the vType column.
            For j = 4 To dg1.ColumnCount - 2
                tot = 0
                ' The loop also visits the new total row. Its empty cells give "" and are skipped,
                ' and any cell whose Value is Nothing throws on ToString and is passed over by the
                ' empty Catch.
                For p = 0 To dg1.RowCount - 1
                    Try
                        If dg1.Rows(p).Cells(j).Value.ToString <> "" Then tot = tot + Val(dg1.Rows(p).Cells(j).Value.ToString)
                    Catch ex As Exception

                    End Try
                Next

                RowT.Cells(j).Value = Format(tot, "0.00")

            Next
            Dim RR12 As New RepotPRINT
            RR12.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the 'Madhukunda Cash Book' in the same way as print_Click. It uses CashOB columns 3
    ''' and 4 and adds no L8 Direct Sale rows.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ob As String
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into LedgerPrint SELECT vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from CashNew where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') and tType='Madhukunda' order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            End If
            st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update LedgerPrint set HeadLedger='Madhukunda Cash Book',Type=''"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim ds As New DataSet
            Dim opDrv As Double = 0
            Dim opCrv As Double = 0
            st = "select * from CashOB"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsx As New DataSet
            r = adp.Fill(dsx, "cha")
            If r <> 0 Then
                ob = dsx.Tables("cha").Rows(0)(0).ToString
                opDrv = dsx.Tables("cha").Rows(0)(3).ToString
                opCrv = dsx.Tables("cha").Rows(0)(4).ToString

            End If
            ds = New DataSet
            st = "SELECT * from CashNew where cdate(vDate)< cdate('" & dp1.Text & "') and tType='Madhukunda'"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            Dim opDr As Double = 0
            Dim opCr As Double = 0
            For i As Integer = 0 To r - 1
                opDr = opDr + Val(ds.Tables("INV").Rows(i)(5).ToString)
                opCr = opCr + Val(ds.Tables("INV").Rows(i)(6).ToString)
            Next
            opDr = opDr + opDrv
            opCr = opCr + opCrv

            ' The computed opening is written first. The block below can then overwrite it when
            ' CashOB itself holds a starting point inside the report period.
            Dim ob1 As Double = opDr - opCr
            If ob1 > 0 Then
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & ob1 & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(ob1) & ""
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            opDrv = 0
            opCrv = 0
            Try
                ' A CashOB row dated on or after dp1 takes priority over the sum of earlier
                ' entries: its own date and amounts become the opening. Errors in this block are
                ' shown to the user instead of being ignored.
                st = "select * from CashOB where cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                adp = New OleDbDataAdapter(st, cn)
                dsx = New DataSet
                r = adp.Fill(dsx, "cha")
                If r <> 0 Then
                    Dim ob2 As String = dsx.Tables("cha").Rows(0)(0).ToString
                    opDrv = dsx.Tables("cha").Rows(0)(3).ToString
                    opCrv = dsx.Tables("cha").Rows(0)(4).ToString
                    ' For example, a debit of 0 with a credit of 150 gives OpenDrCr 'Dr' and
                    ' OpenCredit 150. A debit of 150 with a credit of 0 gives 'Cr' and OpenDebit
                    ' 150, and both at zero leave the label blank.
                    If opDrv = 0 And opCrv <> 0 Then
                        st = "update LedgerPrint set OpenDate='" & ob2 & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & opCrv & ""
                    ElseIf opCrv = 0 And opDrv <> 0 Then
                        st = "update LedgerPrint set OpenDate='" & ob2 & "',OpenDrCr='Cr',OpenDebit=" & opDrv & ",OpenCredit=0"
                    ElseIf opCrv = 0 And opDrv = 0 Then
                        st = "update LedgerPrint set OpenDate='" & ob2 & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate='" & ob2 & "',OpenDrCr='',OpenDebit=?,OpenCredit=?"
                    End If
                    cmd = New OleDbCommand(st, cn)
                    ' Only the branch with both amounts non-zero contains ? placeholders. The two
                    ' parameters are therefore added only in that case, debit first to match the
                    ' first placeholder.
                    If opDrv <> 0 And opCrv <> 0 Then
                        cmd.Parameters.AddWithValue("?", opDrv)
                        cmd.Parameters.AddWithValue("?", opCrv)
                    End If
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            ds = New DataSet
            st = "select * from LedgerPrint order by cdate(vDate)"
            ' stPrint is assigned again after the closing update with the ordering by date and
            ' voucher number. That later value is the one in force when RepotPRINT opens.
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            Dim cob As Double
            Dim opDr1 As Double = 0
            Dim opCr1 As Double = 0
            Try
                For i As Integer = 0 To r - 1
                    opDr1 = opDr1 + Val(ds.Tables("INV").Rows(i)(5).ToString)
                    opCr1 = opCr1 + Val(ds.Tables("INV").Rows(i)(6).ToString)
                Next

                ' close value
                opDr1 = opDr1 + Val(ds.Tables("INV").Rows(0)(13).ToString)
                opCr1 = opCr1 + Val(ds.Tables("INV").Rows(0)(14).ToString)
            Catch ex As Exception

            End Try
            cob = opDr1 - opCr1
            If cob > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(cob) & ""
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(cob) & ",CloseCredit=0"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            st = "select vNo,vDate, Lname, vType, Debit, Credit, Remark  from LedgerPrint order by cdate(vDate),vno"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            dg1.DataSource = ds1
            r = adp.Fill(ds1, "cha")

            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "cha"

            ' total
            Dim I12 As Integer
            ds1.Tables("cha").Rows.Add()
            I12 = dg1.Rows.Count - 1
            Dim RowT As DataGridViewRow = dg1.Rows(I12)
            Dim tot As Double = 0
            Dim toti As Double = 0
            RowT.Cells(3).Value = "  TOTAL ="
            RowT.DefaultCellStyle.BackColor = Color.LightPink
            RowT.DefaultCellStyle.Font = New Font("Tahoma", 9)

            For j = 4 To dg1.ColumnCount - 2
                tot = 0
                For p = 0 To dg1.RowCount - 1
                    Try
                        If dg1.Rows(p).Cells(j).Value.ToString <> "" Then tot = tot + Val(dg1.Rows(p).Cells(j).Value.ToString)
                    Catch ex As Exception

                    End Try
                Next

                RowT.Cells(j).Value = Format(tot, "0.00")

            Next
            Dim RR12 As New RepotPRINT
            RR12.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Previews the MILL entries in the date range straight from CashNew, with no opening or
    ''' closing balance and no L8 rows.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        st = "SELECT vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from CashNew where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') and tType='MILL' order by cdate(vDate)"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        dg1.DataSource = ds1
        r = adp.Fill(ds1, "cha")

        co.Text = r
        dg1.DataSource = ds1
        dg1.DataMember = "cha"

        ' total
        Dim I12 As Integer
        ds1.Tables("cha").Rows.Add()
        I12 = dg1.Rows.Count - 1
        Dim RowT As DataGridViewRow = dg1.Rows(I12)
        Dim tot As Double = 0
        Dim toti As Double = 0
        ' This query also returns DrCr, so the grid has eight columns. The label moves to column 4
        ' (vType), and the totals loop covers columns 5 and 6, the Debit and Credit amounts.
        RowT.Cells(4).Value = "  TOTAL ="
        RowT.DefaultCellStyle.BackColor = Color.LightPink
        RowT.DefaultCellStyle.Font = New Font("Tahoma", 9)

        For j = 5 To dg1.ColumnCount - 2
            tot = 0
            For p = 0 To dg1.RowCount - 1
                Try
                    If dg1.Rows(p).Cells(j).Value.ToString <> "" Then tot = tot + Val(dg1.Rows(p).Cells(j).Value.ToString)
                Catch ex As Exception

                End Try
            Next

            RowT.Cells(j).Value = Format(tot, "0.00")

        Next
    End Sub

    ''' <summary>
    ''' Previews the Madhukunda entries for the date range in the same way as Button4_Click. The
    ''' layout is the same eight columns, so the label and totals use the same column positions.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        st = "SELECT vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from CashNew where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') and tType='Madhukunda' order by cdate(vDate)"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        dg1.DataSource = ds1
        r = adp.Fill(ds1, "cha")

        co.Text = r
        dg1.DataSource = ds1
        dg1.DataMember = "cha"

        ' total
        Dim I12 As Integer
        ds1.Tables("cha").Rows.Add()
        I12 = dg1.Rows.Count - 1
        Dim RowT As DataGridViewRow = dg1.Rows(I12)
        Dim tot As Double = 0
        Dim toti As Double = 0
        RowT.Cells(4).Value = "  TOTAL ="
        RowT.DefaultCellStyle.BackColor = Color.LightPink
        RowT.DefaultCellStyle.Font = New Font("Tahoma", 9)

        ' For example, Debit cells of 100, 250 and a blank total cell add up to 350, which is
        ' written as "350.00".
        For j = 5 To dg1.ColumnCount - 2
            tot = 0
            For p = 0 To dg1.RowCount - 1
                Try
                    If dg1.Rows(p).Cells(j).Value.ToString <> "" Then tot = tot + Val(dg1.Rows(p).Cells(j).Value.ToString)
                Catch ex As Exception

                End Try
            Next
            RowT.Cells(j).Value = Format(tot, "0.00")

        Next
    End Sub
End Class
