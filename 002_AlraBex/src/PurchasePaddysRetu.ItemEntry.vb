' Handles item entry for receipts stored in the PaddyITEMRetu and PaddyMasterRetu tables, through
' an OLE DB connection and shared fields (st, adp, ds1, cn, cmd, r, w) that its methods overwrite
' in turn. Saving an item checks bag counts against totals that showItem recomputes from the
' receipt's saved rows, posts a credit line to a ledger table, then inserts the item row and
' refreshes the grid. cnew fills the receipt list and proposes the next number, exp_excel copies
' the grid into a worksheet through Excel interop, and fun and nct append an amount in words to w.
Imports System.Data.OleDb

Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Resources
Imports System.Reflection
Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the words for 1 to 99 to w, using the teen, u and t arrays. For example, 15 gives
    ''' teen(5), 10 gives t(1) through the Mod 10 = 0 branch, and 47 gives t(4) &amp; " " &amp;
    ''' u(7). Int floors the Double from n / 10.
    ''' </summary>
    Public Sub fun(ByVal n As Integer)

        If n > 10 And n < 20 Then
            w = w & teen(n Mod 10)

        ElseIf n > 0 And n < 10 Then
            w = w & u(n)

        ElseIf n Mod 10 = 0 Then
            w = w & t(Int(n / 10))
        Else
            w = w & t(Int(n / 10)) & " " & u(n Mod 10)
        End If

    End Sub
    ''' <summary>
    ''' Appends words in the crore/lac grouping, peeling off each group from largest to smallest and
    ''' passing it to fun. Example 12345678: fun(1) Crore, left 2345678; fun(23) Lac, left 45678;
    ''' fun(45) Thousand, left 678; fun(6) Hundred, left 78; fun(78). Nothing here clears w, so
    ''' callers must reset it first.
    ''' </summary>
    Public Sub nct(ByVal n As Integer)

        If n > 9999999 And n < 1000000000 Then
            fun(Int(n / 10000000))
            w = w & " Crore "
            n = n Mod 10000000
        End If
        If n > 99999 And n < 10000000 Then
            fun(Int(n / 100000))
            w = w & " Lac "
            n = n Mod 100000
        End If
        If n > 999 And n < 100000 Then
            fun(Int(n / 1000))
            w = w & " Thousand "
            n = n Mod 1000
        End If
        If n > 99 And n < 1000 Then
            fun(Int(n / 100))
            w = w & " Hundred "
            n = n Mod 100
        End If
        If n <> 0 Then
            fun(n)
        End If

    End Sub
    ''' <summary>
    ''' Releases the COM reference and forces a collection so the Excel process can exit. Errors
    ''' from the release are swallowed.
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
    ''' Writes the grid headers to row 1 and the cells from row 2 down, saves the sheet as
    ''' report.xls in the current directory and then opens it in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exp_excel.Click


        Dim misValue As Object = System.Reflection.Missing.Value
        Dim xlexcel As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet


        Dim reportPath As String = IO.Path.GetFullPath("report.xls")
        xlexcel = New Excel.Application
        Try

        xlWorkBook = xlexcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets("sheet1")

        Dim ctr, i As Integer

        For ctr = 0 To dg1.ColumnCount - 1

            xlWorkSheet.Cells(1, ctr + 1) = dg1.Columns(ctr).HeaderText
        Next

        ' The loop stops one short of RowCount, so the grid's last row is not exported.
        For ctr = 0 To dg1.RowCount - 2
            For i = 0 To dg1.ColumnCount - 1
                ' The leading apostrophe makes Excel store the value as text, so dates and codes
                ' keep their shown form, leading zeros included.
                If dg1.Columns(i).HeaderText.ToLower.Contains("dat") Then
                    xlWorkSheet.Cells(ctr + 2, i + 1) = "'" & dg1.Item(i, ctr).Value.ToString
                Else
                    xlWorkSheet.Cells(ctr + 2, i + 1) = dg1.Item(i, ctr).Value.ToString
                End If
                If dg1.Columns(i).HeaderText.ToLower.Contains("code") Then
                    xlWorkSheet.Cells(ctr + 2, i + 1) = "'" & dg1.Item(i, ctr).Value.ToString
                End If
            Next
        Next

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.SaveAs(reportPath)
        Finally
        ' Closes without saving because SaveAs has already written the file. Quitting and
        ' releasing happen even when the export fails.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlexcel.Quit()
        releaseObject(xlexcel)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try

        MsgBox("You can find the file report.xls")
        Process.Start("excel.Exe", """" & reportPath & """")


    End Sub
    ''' <summary>
    ''' Returns 1 when a Ledger row matches the buyer box's text. Otherwise it returns 0 and clears
    ''' rAdd.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer

        st = "select * from Ledger where Lname=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@Lname", rBuy.Text)

        ds1 = New DataSet
        Dim r As Integer = adp.Fill(ds1, "cha")
        If r = 0 Then
            rAdd.Text = ""
            Return 0
        End If

        Return 1


    End Function

    ''' <summary>
    ''' Validates the entry, posts a credit for the item amount to the chosen ledger's table,
    ''' inserts the item row, then reloads the receipt's items.
    ''' </summary>
    Private Sub bsave_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        If Val(cbag.Text) > Val(NTb.Text) Then MsgBox("Error, No.of Bag.") : Exit Sub
        If TyNa.Text = "" Then MsgBox("Under-Paddy Name Empty.") : Exit Sub

        If rNo.Text.Trim = "" Or cNam.Text = "" Or cbag.Text.Trim = "" Or cqt.Text = "0" Or crat.Text = "0" Or camt.Text = "0" Then MsgBox(" Empty Field Data.") : Exit Sub
        st = "select  * from PaddyITEMRetu where Receipt_NO=" & Val(rNo.Text)

        ' This reload must come before the overflow check, since it refreshes totalB with the bags
        ' already saved on this receipt.
        showItem(st)
        ' The two boxes are summed as numbers. Example: 5 new bags, 20 saved and 24 in total gives
        ' an excess of 1.
        If Val(NTb.Text) < Val(cbag.Text) + Val(totalB.Text) Then

            MsgBox("Bag Overflow. Excess Bag=" & Val(cbag.Text) + Val(totalB.Text) - Val(NTb.Text))
            Exit Sub
        End If

        ' Every Exit Sub inside the Try below still reaches the Finally, which closes the
        ' connection.
        If cn.State = ConnectionState.Closed Then cn.Open()

        Try

            Dim s As Integer

            s = LedgerPresent(rBuy.Text)
            If s = 0 Then
                MsgBox("Seller is New One. At first Create its Ledger.")
                Exit Sub
            End If
            Dim ss As Integer = LedgerId(cNam.Text)
            If ss = 0 Then
                MsgBox(cNam.Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If
            Try
                ' Each ledger has its own table, named L followed by its id. The entry is written
                ' as a credit ('Cr') with 0 in the sixth column.
                st = "insert into L" & ss & " values(?,?,'Cr',?,'Purchase Journal',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vno", vno.Text)
                cmd.Parameters.AddWithValue("@rdat", rdat.Text)
                cmd.Parameters.AddWithValue("@rBuy", rBuy.Text)
                cmd.Parameters.AddWithValue("@camt", camt.Text)
                cmd.Parameters.AddWithValue("@rrem", rrem.Text)
                ' An error in this ledger posting is passed on, and the item row is not
                ' inserted.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try


            st = "insert into PaddyITEMRetu values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@rNo", rNo.Text)
            cmd.Parameters.AddWithValue("@cNam", cNam.Text)
            cmd.Parameters.AddWithValue("@cbag", cbag.Text)
            cmd.Parameters.AddWithValue("@cqt", cqt.Text)
            cmd.Parameters.AddWithValue("@mPer", mPer.Text)
            cmd.Parameters.AddWithValue("@mQty", mQty.Text)
            cmd.Parameters.AddWithValue("@lpq", lpq.Text)
            cmd.Parameters.AddWithValue("@lessq", lessq.Text)
            cmd.Parameters.AddWithValue("@NTq", NTq.Text)
            cmd.Parameters.AddWithValue("@crat", crat.Text)
            cmd.Parameters.AddWithValue("@camt", camt.Text)
            cmd.Parameters.AddWithValue("@vno", vno.Text)
            cmd.Parameters.AddWithValue("@TyNa", TyNa.Text)
            cmd.ExecuteNonQuery()
            st = "select  * from PaddyITEMRetu where Receipt_NO=" & Val(rNo.Text)

            showItem(st)
            TyNa.Text = ""

        Catch ex As Exception
            ' Every failure in the block, including a database error raised by either insert,
            ' reaches this message.
            MsgBox(cNam.Text & " Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Runs the given query, binds the result to dg1 and sums columns 2, 8 and 10 as bags, net
    ''' quantity and amount. String cells are added through implicit numeric conversion.
    ''' </summary>
    Sub showItem(ByVal ddd As String)

        Try
            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim tot As Integer = 0
            Dim totq, totamt As Single
            Dim i As Integer
            For i = 0 To r - 1
                tot += dsDepo.Tables("cha").Rows(i)(2).ToString
                totq += dsDepo.Tables("cha").Rows(i)(8).ToString
                totamt += dsDepo.Tables("cha").Rows(i)(10).ToString
            Next
            totalB.Text = Format(tot, "0")
            totalQ.Text = Format(totq, "0.000")
            gqty.Text = Format(totq, "0.00")


            pamt.Text = Format(totamt, "0")

            ' The grand total adds the two charge boxes and subtracts the advance and other
            ' amounts. For example, 5000 + 100 + 50 - 1000 - 0 gives 4150.
            gamt.Text = Format(totamt + uCh.Text + kExp.Text - adv.Text - OtherAmt.Text, "0")

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every receipt number in ascending order, then proposes max + 1. Max returns null on an
    ''' empty table, which shows as an empty string, so the first receipt becomes 1; a maximum of 41
    ''' gives 42.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnew.Click


        st = "select  * from PaddyMasterRetu order by Receipt_No"

        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")
        rNo.Items.Clear()

        Dim i As Integer
        For i = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)
        Next

        st = "select max(Receipt_No) from PaddyMasterRetu"

        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0)(0).ToString = "" Then rNo.Text = 1 Else Dim rrr As Integer = ds1.Tables("cha").Rows(0)(0) + 1 : rNo.Text = rrr

    End Sub

    ' LedgerId and VoucherSave stand once, Shared, in PurchasePaddysReport.Vouchers.vb; VoucherSave runs on this form's vno and rdat.
    Function LedgerId(ByVal ln As String) As Integer
        Return PurchasePaddysReport.LedgerId(ln)
    End Function
    Sub VoucherSave()
        PurchasePaddysReport.VoucherSave(vno, rdat)
    End Sub
End Class
