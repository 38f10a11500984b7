' Handles item entry for a paddy purchase receipt: it validates and saves an item line together
' with a credit row in the seller's own ledger table, reloads the receipt's item grid and running
' totals, numbers and steps through receipts, exports the grid to Excel, and builds amounts in
' words. The methods share the class fields st, adp, ds1, dsDepo, r, cmd and w and the connection
' cn, so each call overwrites what the previous one left there. Saving relies on showItem having
' refreshed totalB for the current receipt, and cnew_Click fills the receipt list that the memo
' navigation buttons walk.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the words for a value under 100 to w. Ten and exact multiples of ten take the n Mod
    ''' 10 = 0 branch and use only t. For example, 15 uses teen(5) and 25 uses t(2) &amp; " " &amp;
    ''' u(5). Int(n / 10) floors the floating-point division.
    ''' </summary>
    Public Sub fun(ByVal n As Integer)
        If n > 10 And n < 20 Then
            w += teen(n Mod 10)
        ElseIf n > 0 And n < 10 Then
            w += u(n)
        ElseIf n Mod 10 = 0 Then
            w += t(Int(n / 10))
        Else
            w += t(Int(n / 10)) & " " & u(n Mod 10)
        End If
    End Sub

    ''' <summary>
    ''' Splits n into crore, lac, thousand and hundred bands and calls fun for each band before
    ''' adding its label. For example, 12345678 gives fun(1) Crore, fun(23) Lac, fun(45) Thousand,
    ''' fun(6) Hundred, then fun(78). w is never cleared here, so the caller must reset it first.
    ''' </summary>
    Public Sub nct(ByVal n As Integer)

        ' Every band has an upper bound, so a value of 1,000,000,000 or more skips all bands and
        ' goes straight to fun.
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

        ' Zero adds nothing, so a round figure such as 500 ends after " Hundred ".
        If Not (n = 0) Then
            fun(n)
        End If

    End Sub

    ''' <summary>
    ''' Releases the COM wrapper and then forces a garbage collection on every call, including when
    ''' the release throws.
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
    ''' Writes the grid to a new workbook: headers go in row 1 and data from row 2, because Excel
    ''' cells are 1-based.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim iCol As Int32
        Dim iRow As Int32

        Dim missing As Object = System.Reflection.Missing.Value
        ' The path is resolved against the current working directory, so the file lands wherever
        ' the process is running.
        Dim reportPath As String = IO.Path.GetFullPath("report.xls")
        Dim x1 As New Excel.Application
        Dim wb As Excel.Workbook = x1.Workbooks.Add(missing)
        Dim ws As Excel.Worksheet = CType(wb.Sheets("sheet1"), Excel.Worksheet)
        Try

        'Export Column header
        For iCol = 0 To dg1.ColumnCount - 1
            ws.Cells(1, iCol + 1) = dg1.Columns(iCol).HeaderText
        Next

        ' Stops at RowCount - 2, so the last grid row is left out.
        For iRow = 0 To dg1.RowCount - 2
            For iCol = 0 To dg1.ColumnCount - 1
                ' The leading apostrophe makes Excel keep the value as text instead of converting
                ' it to a date.
                If dg1.Columns(iCol).HeaderText.ToLower.Contains("dat") Then
                    ws.Cells(iRow + 2, iCol + 1) = "'" & dg1.Item(iCol, iRow).Value.ToString
                Else
                    ws.Cells(iRow + 2, iCol + 1) = dg1.Item(iCol, iRow).Value.ToString
                End If

                ' Runs after the date check, so a header containing both "dat" and "code" still
                ' ends up with the apostrophe.
                If dg1.Columns(iCol).HeaderText.ToLower.Contains("code") Then
                    ws.Cells(iRow + 2, iCol + 1) = "'" & dg1.Item(iCol, iRow).Value.ToString
                End If
            Next
        Next
        ws.Cells.EntireColumn.AutoFit()
        ws.SaveAs(reportPath)
        Finally
        ' The workbook is closed without saving because SaveAs has already written it, and all
        ' three COM objects are released even if the export throws.
        wb.Close(False)
        x1.Quit()
        releaseObject(x1)
        releaseObject(wb)
        releaseObject(ws)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so that a folder name with spaces reaches Excel as a
        ' single argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")

    End Sub
    ''' <summary>
    ''' Returns 1 if any Ledger row matches the buyer name in rBuy, otherwise 0, and clears rAdd
    ''' when there is no match. The query result is left in ds1.
    ''' </summary>
    Public Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ' OleDb binds ? markers by position, so the parameter name has no effect.
        adp.SelectCommand.Parameters.AddWithValue("@Lname", rBuy.Text)
        ds1 = New DataSet()
        Dim nr As Integer
        nr = adp.Fill(ds1, "cha")
        If nr = 0 Then
            rAdd.Text = ""
            Return 0
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' The checks run in order: bag count against NTb, the under-paddy name, then empty or zero
    ''' fields. Only after these does it touch the database.
    ''' </summary>
    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        If Not (Val(cbag.Text) <= Val(NTb.Text)) Then
            MsgBox("Error, No.of Bag.") : Exit Sub
        End If
        If TyNa.Text = "" Then
            MsgBox("Under-Paddy Name Empty.") : Exit Sub
        End If
        If rNo.Text.Trim = "" Or cNam.Text = "" Or cbag.Text.Trim = "" Or cqt.Text = "0" Or crat.Text = "0" Or camt.Text = "0" Then
            MsgBox(" Empty Field Data.") : Exit Sub
        End If


        Dim cid As Integer
        st = "select  * from PaddyItem where Receipt_NO=" & Val(rNo.Text)
        ' Reloads the receipt's items so that totalB holds the bags already saved before the
        ' overflow test.
        showItem(st)
        ' For example, with NTb = 50, totalB = 40 and cbag = 15, 55 > 50 and the message reports
        ' an excess of 5.
        If Val(NTb.Text) < Val(cbag.Text) + Val(totalB.Text) Then
            MsgBox("Bag Overflow. Excess Bag=" & (Val(cbag.Text) + Val(totalB.Text) - Val(NTb.Text)))
            Exit Sub
        End If
        If cn.State = ConnectionState.Closed Then
            cn.Open()
        End If
        ' The Exit Sub calls inside this Try still pass through Finally, so cn is always closed.
        Try
            Dim no As Integer
            no = LedgerPresent(rBuy.Text)
            If no = 0 Then
                MsgBox("Seller is New One. At first Create its Ledger.") : Exit Sub
            End If
            cid = LedgerId(cNam.Text)
            If cid = 0 Then
                MsgBox(cNam.Text & " Invalid Ledger. Create New Ledger.") : Exit Sub
            End If

            Try
                ' Each ledger has its own table named L plus its id. The row is written as a
                ' credit with a fixed narration and 0 in the sixth column. The rethrow sends any
                ' failure to the outer Catch. No transaction wraps this insert and the next one,
                ' so a later failure leaves this row in place.
                st = "insert into L" & cid & " values(?,?,'Cr',?,'Purchase Journal',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vno", vno.Text)
                cmd.Parameters.AddWithValue("@rdat", rdat.Text)
                cmd.Parameters.AddWithValue("@rBuy", rBuy.Text)
                cmd.Parameters.AddWithValue("@camt", camt.Text)
                cmd.Parameters.AddWithValue("@rrem", rrem.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try

            ' The 13 values must follow PaddyITEM's column order. Bags land at index 2, net
            ' quantity at 8 and amount at 10, which are the positions that showItem sums.
            st = "insert into PaddyITEM values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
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

            st = "select  * from PaddyItem where Receipt_NO=" & Val(rNo.Text)
            showItem(st)
            TyNa.Text = ""
        Catch ex As Exception
            MsgBox(cNam.Text & " Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds dg1 to the query result and derives totals from it. r holds the row count and is shown
    ''' in co.
    ''' </summary>
    Public Sub showItem(ByVal ddd As String)
        Dim nb As Integer
        Dim nq, np As Single
        Try
            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            nb = 0 : np = 0 : nq = 0
            For j As Integer = 0 To r - 1
                ' The text of each cell is converted implicitly to a number. A non-numeric cell
                ' throws, and the Catch reports it.
                nb += dsDepo.Tables("cha").Rows(j).Item(2).ToString
                np += dsDepo.Tables("cha").Rows(j).Item(8).ToString
                nq += dsDepo.Tables("cha").Rows(j).Item(10).ToString
            Next
            totalB.Text = Format(nb, "0")
            totalQ.Text = Format(np, "0.000")
            gqty.Text = Format(np, "0.00")
            pamt.Text = Format(nq, "0")
            totalAmt.Text = Format(nq, "0")
            ' The text boxes convert to numbers here. For example, 1000 + 50 + 20 - 100 - 10 gives
            ' 960.
            gamt.Text = Format(nq + uCh.Text + kExp.Text - adv.Text - OtherAmt.Text, "0")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the receipt dropdown in ascending order and proposes the maximum receipt number plus 1
    ''' as the next one.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        st = "select  * from PaddyMaster order by Receipt_No"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rNo.Items.Clear()
        For i As Integer = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
        st = "select max(Receipt_No) from PaddyMaster"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        ' With no rows, max returns DBNull, whose text is empty, so numbering starts at 1.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            rNo.Text = 1
            Exit Sub
        End If

        Dim n As Integer
        n = ds1.Tables("cha").Rows(0).Item(0) + 1
        rNo.Text = n
    End Sub

    ''' <summary>
    ''' Clears every entry field and unbinds the grid by binding it to an empty DataSet, then takes
    ''' the next receipt number from cnew_Click.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Dim dts1 As New DataSet()
        dg1.DataSource = dts1
        vno.Text = "0"
        rrem.Text = "" : tno.Text = "" : rrem.Text = ""
        gqty.Text = 0 : NetQ.Text = 0 : gamt.Text = 0 : uCh.Text = 0 : kExp.Text = 0 : adv.Text = 0
        ckg.Text = 0 : TRq.Text = 0 : KHq.Text = 0 : lpq.Text = 0 : lessq.Text = 0 : TARb.Text = 0 : TARq.Text = 0 : NTb.Text = 0 : NTq.Text = 0 : bagI.Text = 0
        vFare.Text = "0" : cun.Text = "0" : ctr.Text = "0" : rShEx.Text = "" : rd11.Checked = False : rd22.Checked = False : rShExQt.Text = "0" : rShExRat.Text = "0" : rShExAmt.Text = "0" : moisAmt.Text = "0"
        mQty.Text = "0" : moisRat.Text = "0" : OtherAmt.Text = "0"
        BagTy.Text = "" : cNam.Text = "" : cqt.Text = "" : camt.Text = "" : gamt.Text = "0" : totalQ.Text = "0"
        totalB.Text = 0 : rBuy.Text = "" : rAdd.Text = "" : co.Text = 0
        cnew_Click(sender, e)
        saveMaster.Visible = True : Panel1.Visible = False
        finalS.Visible = True
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' k &lt; 1 covers both text not found in the list (-1) and the first item (0), so the
    ''' selection stays put.
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim cs As String = rNo.Text
        If cs = "" Or rNo.Items.Count = 0 Then Exit Sub
        Dim k As Integer = rNo.Items.IndexOf(rNo.Text)
        If k < 1 Then Exit Sub
        k -= 1
        rNo.Text = rNo.Items.Item(k)
    End Sub

    ''' <summary>
    ''' Empty text jumps to the first receipt. Text not in the list gives IndexOf -1, which becomes
    ''' 0 and also lands on the first item.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim k As Integer = 0
        Dim cs As String = rNo.Text
        If rNo.Items.Count = 0 Then Exit Sub
        If cs = "" Then : k = 0

        Else : k = rNo.Items.IndexOf(rNo.Text)
            ' At the last receipt there is nothing further, so the selection is left unchanged.
            If k = rNo.Items.Count - 1 Then Exit Sub
            k += 1
        End If
        rNo.Text = rNo.Items.Item(k)

    End Sub

    ' LedgerId and VoucherSave stand once, Shared, in PurchasePaddysReport.Vouchers.vb; VoucherSave runs on this form's vno and rdat.
    Function LedgerId(ByVal ln As String) As Integer
        Return PurchasePaddysReport.LedgerId(ln)
    End Function
    Sub VoucherSave()
        PurchasePaddysReport.VoucherSave(vno, rdat)
    End Sub
End Class
