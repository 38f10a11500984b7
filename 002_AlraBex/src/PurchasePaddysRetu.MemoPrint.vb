' Handles paddy purchase-return receipts on a form. It saves a receipt's master row with a voucher
' number, lists receipts for a seller and date range in a grid, builds a text memo from the
' receipt's item rows for confirmation and paged printing, and refills the PaddyPrint and
' SalePrint tables before opening a report form. Form-level fields (st, adp, cmd, ds1, dsDepo, r,
' cn, TextToPrint, count, totamt, pFlag, k) are shared between handlers. ItemsToBePrinted must run
' before printFooter, which reads its count and total, and the print handler consumes TextToPrint
' page by page. Quantity boxes are derived from each other on Leave and Click events: bags times
' kg gives quantity, and moisture and less quantities are subtracted to give net quantity.
Imports System.Data.OleDb
Imports System.Text
Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends three lines per item row of the receipt in rNo to TextToPrint and never clears it,
    ''' so the caller must reset it first. It leaves the row count in count and the summed amount in
    ''' totamt for printFooter. If rNo is not numeric, CDbl throws, the Catch shows the error, and
    ''' nothing is appended.
    ''' </summary>
    Sub ItemsToBePrinted()
        Try
            st = "select  * from PaddyITEMRetu  where Receipt_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            ' OleDb matches "?" placeholders by position, so parameters must be added in
            ' placeholder order.
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            ds1 = New DataSet
            ' Fill returns the number of rows loaded, and that number is the loop bound. Zero rows
            ' add no lines and set count to 0.
            r = adp.Fill(ds1, "cha")

            Dim ino As String
            Dim bag As String
            Dim ikg As String
            Dim quin As String
            Dim rat As String
            Dim amt As String, amt1 As Double, qty As Double

            Dim i As Integer
            qty = 0
            amt1 = 0
            ' Columns are read by position from select *, so the PaddyITEMRetu column order must
            ' stay fixed. Item 8 is quantity and item 10 is amount. Adding their text to a Double
            ' converts it, and a non-numeric value jumps to the Catch.
            For i = 0 To r - 1
                qty = qty + ds1.Tables("cha").Rows(i).Item(8).ToString()
                amt1 = amt1 + ds1.Tables("cha").Rows(i).Item(10).ToString()
                ino = ds1.Tables("cha").Rows(i).Item(1).ToString().Trim.ToLower
                bag = ds1.Tables("cha").Rows(i).Item(2).ToString.Trim()
                ikg = ds1.Tables("cha").Rows(i).Item(3).ToString.Trim()
                quin = ds1.Tables("cha").Rows(i).Item(8).ToString.Trim()
                rat = ds1.Tables("cha").Rows(i).Item(9).ToString.Trim()
                amt = ds1.Tables("cha").Rows(i).Item(10).ToString.Trim()

                ' Val reads the leading numeric part of the text. For example, "12.5" becomes
                ' "12.50 Qtl." and an empty cell becomes "0.00 Qtl.".
                quin = Format(Val(quin), "0.00") & " Qtl."
                amt = "Rs." & Format(Val(amt), "0.00")

                bag = bag & " Bags"
                rat = "Rs." & Format(Val(rat), "0.00")
                ikg = ikg & " Kg."
                ' Both branches build the same text, so the item name's length does not change the
                ' line.
                If ino.Length < 14 Then
                    st = ino & ", " & quin & ", " & amt
                Else
                    st = ino & ", " & quin & ", " & amt
                End If


                TextToPrint = TextToPrint & st & Environment.NewLine

                st = bag & ",  " & rat
                TextToPrint = TextToPrint & st & Environment.NewLine

                ' The kg text is placed into the placeholder of the forma3 format string.
                st = String.Format(forma3, ikg)
                TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine
            Next

            count = r
            ' totamt holds the sum as two-decimal text. For example, amounts 1200.5 and 300 give
            ' "1500.50".
            totamt = Format(amt1, "0.00")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Appends the separator, item count, total and signature line to TextToPrint. It then shows
    ''' the whole memo in a Yes/No box and records the answer in pFlag: 1 for Yes, 0 for No. It
    ''' depends on count and totamt having been set by ItemsToBePrinted.
    ''' </summary>
    Sub printFooter()

        Dim counter As Integer = 0
        Dim prnt As String = ""

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine
        ' totamt comes from ItemsToBePrinted. The commas between digit placeholders turn on digit
        ' grouping, and "000" forces at least three integer digits.
        st = "No.of Items=" & count & ",   " & "Total= Rs." & Format(totamt, "##,##,000.00")
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine

        st = "Signature of Buyer"
        ' Padding the buyer caption to 22 characters makes the seller caption start at column 22
        ' on the same line.
        st = st.PadRight(22)
        TextToPrint = TextToPrint & st

        st = "Signature of Seller"
        st = st.PadRight(20)
        TextToPrint = TextToPrint & st & Environment.NewLine

        ' The message box doubles as a print preview of the full memo text. Only pFlag tells the
        ' caller whether to print.
        If MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            pFlag = 0
            Exit Sub
        Else
            pFlag = 1
        End If

    End Sub
    ''' <summary>
    ''' Character offset into TextToPrint where the next page starts. It persists across PrintPage
    ''' calls and is reset to 0 once the last page is drawn.
    ''' </summary>
    Dim k As Integer
    ''' <summary>
    ''' Called once per page. It measures how many characters of the remaining text fit the layout,
    ''' draws exactly those characters, and advances k by that count.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
Handles PrintDocument1.PrintPage

        Dim printFont As Font = Nothing

        Try

            printFont = New Font("Courier New", 8, FontStyle.Bold)

            With PrintDocument1.DefaultPageSettings
                Dim linesPerPage As Integer = 0
                Dim leftMargin As Integer = 0
                Dim topMargin As Integer = 0
                Dim rightMargin As Integer = 0
                Dim count As Integer
                count = CInt(linesPerPage / 1)

                Dim rectPrintingArea As New Rectangle(leftMargin, topMargin, _
                                                rightMargin, linesPerPage)
                ' LineLimit keeps partly visible lines out of the layout, so the measured
                ' character count covers only whole lines.
                Dim fmt As New StringFormat(StringFormatFlags.LineLimit)
                Dim chars As Integer
                Dim lines As Integer

                ' Mid is 1-based, so Mid(TextToPrint, k + 1) starts at the same character as
                ' Substring(k) below. chars receives the count that fits, and Substring then uses
                ' it.
                e.Graphics.MeasureString(Mid(TextToPrint, k + 1), printFont, _
                                New SizeF(rightMargin, linesPerPage), fmt, _
                                chars, lines)

                e.Graphics.DrawString(TextToPrint.Substring(k, chars), _
                    printFont, _
                    Brushes.Black, rectPrintingArea, fmt)

                'Determine if there are any more pages to print
                k += chars
                ' In a single-line If, "k = 0" after the colon belongs to the Else part. The
                ' offset is therefore reset only after the final page, so the next print job
                ' starts from the beginning.
                If k < TextToPrint.Length Then _
                    e.HasMorePages = True Else _
                    e.HasMorePages = False : k = 0

            End With

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The font is disposed in Finally, so it is released even when measuring or drawing
            ' throws.
            If printFont IsNot Nothing Then printFont.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Recomputes the grand amount on Leave or Click. It sums the item amounts of the receipt, adds
    ''' uCh and kExp, subtracts adv and OtherAmt, and formats the result with no decimals. For
    ''' example, items 1000 and 500.4 with uCh 20, kExp 10, adv 200 and OtherAmt 0 give "1330".
    ''' </summary>
    Private Sub gamt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gamt.Leave, gamt.Click
        Try
            st = "select  * from PaddyITEMRetu where Receipt_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            Dim grandAmt As Single = 0
            Dim i As Integer
            For i = 0 To r - 1
                grandAmt = grandAmt + dsDepo.Tables("cha").Rows(i).Item(10).ToString()
            Next
            ' The arithmetic converts each box's text to a number. An empty or non-numeric box
            ' throws, the Catch shows the error, and gamt and finalS stay as they were.
            gamt.Text = Format(grandAmt + uCh.Text + kExp.Text - adv.Text - OtherAmt.Text, "0")
            finalS.Visible = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    Private Sub gamt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gamt.TextChanged

    End Sub
    ''' <summary>
    ''' Moisture amount is rate times moisture quantity. For example, 2.5 × 4 gives "10.00".
    ''' </summary>
    Private Sub moisRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles moisRat.Leave, moisAmt.Click
        Try
            moisAmt.Text = Format(moisRat.Text * mQty.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try

    End Sub
    Private Sub moisRat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moisRat.TextChanged

    End Sub
    ''' <summary>
    ''' Validates the entry and requires an existing ledger for the seller. It then inserts the
    ''' master row, calls VoucherSave, and writes vno.Text into VNo for this receipt.
    ''' </summary>
    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        TyNa.Text = ""
        Try
            ' Or does not short-circuit, so every comparison runs. Comparing box text with 0
            ' converts it to a number, so an empty or non-numeric quantity box throws into the
            ' Catch instead of showing "Empty Field Data.".
            If rNo.Text.Trim = "" Or rBuy.Text = "" Or TRq.Text = 0 Or ckg.Text = 0 Or NTb.Text = 0 Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            Else
                Dim c As Integer
                ' A result of 0 from LedgerPresent stops the save before anything is written.
                c = LedgerPresent(rBuy.Text)
                If c = 0 Then
                    MsgBox("Seller is New One. At first Create its Ledger.")
                    Exit Sub
                End If
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                ' The statement has 13 placeholders mixed with literal '' and 0 columns, and the
                ' array below supplies exactly 13 values in the same order. The INSERT has no
                ' column list, so values map to the table's column order.
                st = "INSERT INTO PaddyMasterRetu VALUES(?,?,?,?,?,?,'',?,?,?,0,?,0,0,?,?,0,0,'',?)"
                cmd = New OleDbCommand(st, cn)
                For Each v As Object In New Object() {CDbl(rNo.Text), rdat.Text, rBuy.Text.Trim, rAdd.Text.Trim, tno.Text.Trim, rrem.Text, CDbl(TRq.Text), CDbl(NTb.Text), CDbl(ckg.Text), CDbl(NetQ.Text), CDbl(KHq.Text), CDbl(BGq.Text), rNo1.Text}
                    cmd.Parameters.AddWithValue("?", v)
                Next
                cmd.ExecuteNonQuery()
                ' The connection is checked again after VoucherSave, so the VNo update can run.
                ' vno.Text is read only after VoucherSave has run.
                VoucherSave()
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                st = "update PaddyMasterRetu set VNo=? where Receipt_NO=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
                cmd.ExecuteNonQuery()


                ' Hiding saveMaster after a successful save means this button cannot insert the
                ' same receipt twice.
                Panel1.Visible = True
                saveMaster.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Finally closes the connection on every path, including the early Exit Sub branches
            ' inside the Try.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the master rows for the seller in rBuy between the dp1 and dp2 dates. cdate on both
    ''' sides compares them as dates rather than as text. co shows the row count, and column 2
    ''' (Seller) is widened.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        st = "select Receipt_NO,Receipt_Dat,Seller,format(NetAmount,'0') as Net_Amount,format(TRqty,'0.00') as TR_QTY,format(NetQty,'0.00') as Neq_QTY, Note2 as PurchaseNo from PaddyMasterRetu where Seller=? and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),Receipt_NO"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170
    End Sub

    ''' <summary>
    ''' Sums the selected grid cells and shows each value and the total in a Sum_Display window.
    ''' When every cell is selected, only the count is reported.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim i As Integer
        Dim numSelected As Integer
        numSelected = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If numSelected > 0 Then
            MessageBox.Show("No of cells selected=" & numSelected)
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & numSelected, "Selected Cells")
            Else
                Try
                    Dim sb As New System.Text.StringBuilder
                    Dim c As Double
                    c = 0.0
                    For i = 0 To numSelected - 1
                        sb.Append("Item " & i + 1 & " : " & dg1.SelectedCells(i).Value.ToString())
                        ' Evaluation runs left to right: c + "0" adds zero, and then the cell text
                        ' is converted and added. A cell that is empty, null or non-numeric throws
                        ' and shows "Invalid Data.".
                        c = c + "0" + dg1.SelectedCells(i).Value.ToString
                        sb.Append(Environment.NewLine)
                    Next
                    ' The total is rounded to five decimals through Format and converted back to
                    ' Double.
                    c = Format(c, "0.00000")
                    sb.Append("Total:" & "(" & numSelected & ")" & " = " & c)
                    Dim d1 As New Sum_Display
                    d1.t1.Text = sb.ToString()
                    d1.Text = "Selected Cells Values."
                    d1.Show()
                    d1.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Net quantity is total quantity minus moisture quantity minus less quantity. For example, 100
    ''' − 2 − 1.5 gives 96.5. Conversion errors are swallowed, leaving NTq unchanged.
    ''' </summary>
    Sub calNetQ()
        Try
            NTq.Text = cqt.Text - mQty.Text - lessq.Text
        Catch ex As Exception

        End Try

    End Sub
    Private Sub NTq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NTq.Click, KHq.Leave
        calNetQ()
    End Sub
    Private Sub NTq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NTq.TextChanged
    End Sub
    Private Sub NTb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckg.Click, NTb.Leave
        ' Val("") is 0, so both empty and zero bag counts become 1. This keeps NetQ_Click from
        ' dividing by zero through this box.
        If Val(NTb.Text) = 0 Or NTb.Text = "" Then
            NTb.Text = 1
        End If
    End Sub
    Private Sub cbag_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbag.Leave, cqt.Click
        Try
            ' Quantity is bags times kg per bag. For example, 50 × 0.75 gives "37.50".
            cqt.Text = Format(cbag.Text * ckg.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub
    Private Sub cbag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbag.TextChanged
    End Sub

    Private Sub camt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles camt.TextChanged
    End Sub
    Private Sub cqt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cqt.TextChanged
    End Sub
    Private Sub mPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mQty.Click, mPer.Leave
        Try
            ' Moisture quantity is mPer percent of the quantity. For example, 40 × 2 / 100 gives
            ' "0.80". Bad input is ignored silently.
            mQty.Text = Format(cqt.Text * mPer.Text / 100, "0.00")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub uCh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uCh.TextChanged

    End Sub

    ''' <summary>
    ''' Rebuilds PaddyPrint with one row per item of the receipt, joined with its master row. It
    ''' then writes the amount-in-words text into note2 and opens the report form.
    ''' </summary>
    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from PaddyPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into PaddyPrint SELECT m.*,i.Commodity,i.Bags,i.BaseQty,i.MoisPercent,i.MoisQty,i.LessPerQtl,i.LessQtl,i.Qty,i.Rate,i.Amount,i.UnderPaddy from PaddyMasterRetu m, PaddyITEMRetu i where m.Receipt_NO=i.Receipt_NO and m.Receipt_NO=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()
            ' w is reset here and then filled by nct with the whole-number grand amount. A zero or
            ' empty gamt leaves w holding only " Only.".
            w = ""

            If Not (Val(gamt.Text) = 0) Then
                nct(CInt(Val(gamt.Text)))
            End If

            w = w & " Only."

            ' Every PaddyPrint row is updated, but after the delete and insert above, the table
            ' holds only this receipt's rows.
            st = "update PaddyPrint set note2='" & w & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

        Dim ds As New DataSet
        st = "select * from PaddyPrint"
        ' stPrint and [Type] are set before the report form is created and shown.
        stPrint = st
        [Type] = "PaddyPurchase"
        Dim f As New RepotPRINT

        f.Show()
    End Sub
    Private Sub NTb_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NTb.TextChanged

    End Sub

    Private Sub KHq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KHq.TextChanged

    End Sub

    ''' <summary>
    ''' An empty per-quintal value is treated as 0. Less quantity is quantity times lpq, and net
    ''' quantity is then recalculated. For example, 40 × 0.01 gives "0.40".
    ''' </summary>
    Private Sub lessq_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lpq.Leave, lessq.Click
        lpq.Text = IIf(lpq.Text = "", "0", lpq.Text)
        lessq.Text = Format(cqt.Text * lpq.Text, "0.00")
        calNetQ()
    End Sub

    Private Sub lessq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lessq.TextChanged

    End Sub

    Private Sub lpq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lpq.TextChanged

    End Sub

    ''' <summary>
    ''' Net quantity is TRq − KHq − BGq, and kg per bag is that divided by NTb to five decimals. For
    ''' example, 100 − 1 − 0.5 = 98.50, and over 200 bags that gives 0.49250. Errors leave both
    ''' boxes unchanged.
    ''' </summary>
    Private Sub NetQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetQ.Leave, NetQ.Click
        Try
            NetQ.Text = Format(TRq.Text - KHq.Text - BGq.Text, "0.00")
            ckg.Text = Format(NetQ.Text / NTb.Text, "0.00000")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NetQ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetQ.TextChanged

    End Sub

    Private Sub mPer_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPer.TextChanged

    End Sub

    Private Sub BGq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BGq.TextChanged

    End Sub

    Private Sub kExp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kExp.TextChanged

    End Sub

    Private Sub adv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles adv.TextChanged

    End Sub

    ''' <summary>
    ''' Refills SalePrint with the L8 credit rows in the dp1–dp2 range. It keeps only names that
    ''' appear as sellers in PaddyMasterRetu, stamps every row with fixed captions and the period,
    ''' and opens the report form.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Try
            [Type] = "PaddySumm"

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan_Date,Buyer,NetAmt) select vDate,Lname,Credit from L8 where cdate(vDate) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' This filter runs after the insert, so only ledger names that have at least one
            ' return receipt remain.
            st = "delete from SalePrint where  Buyer not in (select Seller from PaddyMasterRetu)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='Paddy Supplier Name',Remark='Paid to Paddy Suppliers Through Greenvale Agro Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            ' BrandName holds the period text, for example "01/04 To 30/04" built from the two
            ' date boxes.
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim f As New RepotPRINT

            f.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works like Button1's listing but joins the item rows and also filters by the commodity in
    ''' cNam1. Both seller and commodity are required.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If rBuy.Text.Trim = "" Or cNam1.Text = "" Then
            MsgBox(" Empty Seller/Paddy.")
            Exit Sub
        Else
            st = "select m.Receipt_NO,Receipt_Dat,Seller,i.Commodity,format(NetAmount,'0') as Net_Amount,format(TRqty,'0.00') as TR_QTY,format(NetQty,'0.00') as Neq_QTY,i.UnderPaddy from PaddyMasterRetu m,PaddyITEMRetu i where m.Receipt_NO=i.Receipt_NO and Seller=? and Commodity=? and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", cNam1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            dg1.Columns(2).Width = 170
        End If

    End Sub

    ''' <summary>
    ''' Reloads the commodity drop-down on each click. Clearing first keeps repeated clicks from
    ''' adding duplicates. In LIKE, "_" matches one character and "%" any run, so only names with at
    ''' least one character after "PADDY" match.
    ''' </summary>
    Private Sub TyNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.Click
        st = "select Commodity from commo where Commodity  like 'PADDY_%' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        TyNa.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            TyNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next

    End Sub
    Private Sub TyNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.SelectedIndexChanged
    End Sub

    Private Sub cNam1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNam1.SelectedIndexChanged

    End Sub
End Class
