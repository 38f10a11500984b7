' Builds and prints a text memo for one paddy receipt and runs seller-wise purchase queries for
' the grid on this form. ItemsToBePrinted appends a block of lines per item row to the form-level
' TextToPrint string, then records the item count and amount total in count and totamt.
' printFooter appends totals and signature lines using those two values and asks the user to
' confirm, storing the answer in pFlag. PrintDocument1_PrintPage then draws TextToPrint page by
' page, keeping its position in j between pages. The remaining handlers recompute amounts and
' quantities from text boxes, fill dg1 from PaddyMaster and PaddyItem joins, and rebuild the
' SalePrint table for a report form.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class PurchasePaddysReport
    Inherits System.Windows.Forms.Form

    Public Sub ItemsToBePrinted() ' Memo print
        Try
            Dim nam As String
            Dim uPaddy, bag, nTon, rate, amt As String
            Dim NTonPrint, gtPrint, rPrint As String
            Dim totTon, amtSum As Double


            ' Reads every item row of the receipt number in rNo. CDbl throws on non-numeric text,
            ' and the Catch at the end shows the error.
            st = "select  * from PaddyItem  where Receipt_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            totTon = 0
            amtSum = 0
            ' Columns are read by position in PaddyItem: 1 name, 2 bags, 3 under-paddy weight, 4
            ' quantity, 5 rate, 6 amount. Each row adds three lines to TextToPrint: name with
            ' quantity and amount, then bags with rate, then the weight, followed by a blank line.
            For k As Integer = 0 To r - 1

                ' The string is converted to Double implicitly, so an empty or non-numeric cell
                ' throws and stops the memo partway.
                totTon += ds1.Tables("cha").Rows(k).Item(4).ToString
                amtSum += ds1.Tables("cha").Rows(k).Item(6).ToString
                nam = ds1.Tables("cha").Rows(k).Item(1).ToString.Trim.ToLower
                bag = ds1.Tables("cha").Rows(k).Item(2).ToString.Trim
                uPaddy = ds1.Tables("cha").Rows(k).Item(3).ToString.Trim
                nTon = ds1.Tables("cha").Rows(k).Item(4).ToString.Trim
                rate = ds1.Tables("cha").Rows(k).Item(5).ToString.Trim
                amt = ds1.Tables("cha").Rows(k).Item(6).ToString.Trim

                ' Val reads the leading number and Format rounds it, so a quantity of "12.5"
                ' prints as "12.50 Qtl." and an amount of "3000" as "Rs.3000.00".
                NTonPrint = Format(Val(nTon), "0.00") & " Qtl."
                rPrint = "Rs." & Format(Val(amt), "0.00")

                bag = bag & " Bags"

                gtPrint = "Rs." & Format(Val(rate), "0.00")
                uPaddy = uPaddy & " Kg."
                If nam.Length >= 14 Then
                    st = nam & ", " & NTonPrint & ", " & rPrint
                Else
                    st = nam & ", " & NTonPrint & ", " & rPrint
                End If
                ' TextToPrint is only appended to here, so any text already in it stays ahead of
                ' these lines.
                TextToPrint = TextToPrint & st & Environment.NewLine

                st = bag & ",  " & gtPrint
                TextToPrint = TextToPrint & st & Environment.NewLine
                st = String.Format(forma3, uPaddy)

                TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine
            Next

            ' count and totamt are left for printFooter, which must run after this method to show
            ' this receipt's totals.
            count = r
            totamt = Format(amtSum, "0.00")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


    Public Sub printFooter() ' Print footer on memo
        Dim k As Integer = 0
        Dim temp As String = ""
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "No.of Items=" & count & ",   Total= Rs." & Format(totamt, "##,##,000.00")
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "----------------------------------------^--"

        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine

        temp = "Signature of Buyer"
        st = temp.PadRight(22)
        TextToPrint = TextToPrint & st

        temp = "Signature of Seller"
        st = temp.PadRight(20)
        TextToPrint = TextToPrint & st & Environment.NewLine
        ' Choosing No sets pFlag to 0 and Yes sets it to 1; the memo text itself is not cleared
        ' here.
        If (MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No) Then
            pFlag = 0
        Else
            pFlag = 1
        End If
    End Sub

    ''' <summary>
    ''' Renders one page per call. j holds the character offset reached so far, so each page
    ''' continues from where the previous page stopped.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim charsFitted As Integer
            Dim linesFilled As Integer
            Dim printFont As Font = New Font("Courier New", 8, FontStyle.Bold)


            With PrintDocument1.DefaultPageSettings
                ' These values depend on printing environment
                ' you may calculate them from e.PageBounds
                Dim leftMagin As Integer = 0
                Dim topMargin As Integer = 0
                Dim rightMargin As Integer = 0
                Dim bottomMargin As Integer = 0
                Dim lpp As Integer = CInt((leftMagin) / 1.0)
                Dim clipRectangle As Rectangle = New Rectangle(topMargin, bottomMargin, rightMargin, leftMagin)


                Dim rect As New StringFormat(StringFormatFlags.LineLimit)


                ' Mid is 1-based, so Mid(TextToPrint, j + 1) starts at the same character as
                ' Substring(j). With LineLimit set, charsFitted counts only whole lines that fit
                ' the layout size, and it fixes how much the next line draws.
                e.Graphics.MeasureString(Mid(TextToPrint, j + 1), printFont, New SizeF(rightMargin, leftMagin), rect, charsFitted, linesFilled)
                e.Graphics.DrawString(TextToPrint.Substring(j, charsFitted), printFont, Brushes.Black, clipRectangle, rect)
                printFont.Dispose()
                ' The offset moves forward by what was drawn; if text remains, HasMorePages asks
                ' for another page.
                j = j + charsFitted
                If j < TextToPrint.Length Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                    ' Setting j back to 0 after the last page lets the next print job start from
                    ' the beginning of the memo.
                    j = 0
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Character offset into TextToPrint, kept across PrintPage calls.
    ''' </summary>
    Dim j As Integer

    Private Sub gamt_Click(sender As System.Object, e As System.EventArgs) Handles gamt.Leave, gamt.Click
        Try
            Dim x As Single
            st = "select  * from PaddyItem where Receipt_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            x = 0
            ' Column 10 of each item row is summed as Single. The text boxes below are then added
            ' or subtracted numerically, so an empty box throws and the Catch reports it.
            For k As Integer = 0 To r - 1
                x = x + dsDepo.Tables("cha").Rows(k).Item(10).ToString

            Next

            ' The result is rounded to a whole number: items 1000, uCh 50, kExp 20, adv 200 and
            ' OtherAmt 10 give "860".
            gamt.Text = Format(x + uCh.Text + kExp.Text - adv.Text - OtherAmt.Text, "0")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


    Private Sub gamt_TextChanged(sender As System.Object, e As System.EventArgs) Handles gamt.TextChanged

    End Sub

    Private Sub moisRat_Leave(sender As Object, e As System.EventArgs) Handles moisRat.Leave
    End Sub

    Private Sub moisRat_TextChanged(sender As System.Object, e As System.EventArgs) Handles moisRat.TextChanged
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If (rBuy.Text = "") Then
            MsgBox(" Empty Seller.")
            Exit Sub
        End If

        ' The date range is compared after cdate converts both the stored text and the picker
        ' text, and rows are sorted by date and then by receipt number.
        st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMaster m,PaddyItem i where Seller=? and m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"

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

        ' Column 2 in this select list is Seller.
        dg1.Columns(2).Width() = 170
        Dim nrLPB, nrLPQ, nrAq As Double
        nrLPB = 0
        nrLPQ = 0
        nrAq = 0
        ' The sums use select-list positions: 4 Bags, 5 Qty, 7 Amount. A non-numeric value throws,
        ' and this handler has no Catch.
        For k As Integer = 0 To r - 1
            nrLPB += dsDepo.Tables("cha").Rows(k).Item(4).ToString
            nrLPQ += dsDepo.Tables("cha").Rows(k).Item(5).ToString
            nrAq += dsDepo.Tables("cha").Rows(k).Item(7).ToString
        Next
        totalB.Text = nrLPB
        totalQ.Text = nrLPQ
        totalAmt.Text = nrAq

    End Sub


    Private Sub dgSum_Click(sender As System.Object, e As System.EventArgs) Handles dgSum.Click
        Dim count As Integer
        ' This local count hides the form-level count that printFooter uses.
        count = dg1.GetCellCount(DataGridViewElementStates.Selected)

        If (count > 0) Then

            MessageBox.Show("No of cells selected=" & count)

            ' When every cell is selected, only a message is shown and nothing is summed.
            If (dg1.AreAllCellsSelected(True)) Then
                MessageBox.Show("All cells are selected." & count, "Selected Cells")
            Else
                Try
                    Dim sb As New System.Text.StringBuilder()
                    Dim total As Double = 0
                    For k As Integer = 0 To count - 1

                        sb.Append("Item " & k + 1 & " : " & dg1.SelectedCells(k).Value.ToString())
                        ' Each value is converted to Double, so one text cell makes the whole list
                        ' fail with "Invalid Data.". For example, selecting 1.5 and 2.25 shows
                        ' "Total:(2) = 3.75".
                        total = total + 0 + dg1.SelectedCells(k).Value.ToString()
                        sb.Append(Environment.NewLine)
                    Next
                    ' Putting the formatted text back into a Double rounds the total to five
                    ' decimals.
                    total = Format(total, "0.00000")
                    sb.Append("Total:(" & count & ") = " & total)

                    Dim display As New Sum_Display
                    display.t1.Text = sb.ToString
                    display.Text = "Selected Cells Values."
                    display.Show()
                    display.Show()
                Catch ex As Exception
                    MsgBox("Invalid Data.")
                End Try

            End If
        End If

    End Sub

    Private Sub NTb_TextChanged(sender As System.Object, e As System.EventArgs) Handles ckg.Click, NTb.Leave
        ' Forcing a zero or blank bag count to 1 keeps the division in NetQ_Click from dividing by
        ' zero.
        If (Val(NTb.Text) = 0 Or NTb.Text = "") Then
            NTb.Text = 1
        End If

    End Sub


    Private Sub NetQ_Click(sender As System.Object, e As System.EventArgs) Handles NetQ.Leave, NetQ.Click
        Try
            ' Net quantity is total minus the KHq and BGq deductions: 100 - 2 - 0.5 gives "97.50",
            ' and with 10 in NTb the per-bag figure ckg is "9.75000". A blank or non-numeric box
            ' throws and is ignored, leaving both fields unchanged.
            NetQ.Text = Format(TRq.Text - KHq.Text - BGq.Text, "0.00")
            ckg.Text = Format(NetQ.Text / NTb.Text, "0.00000")
        Catch ex As Exception
        End Try
    End Sub


    Private Sub NetQ_TextChanged(sender As System.Object, e As System.EventArgs) Handles NetQ.TextChanged

    End Sub

    Private Sub mPer_TextChanged_1(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub BGq_TextChanged(sender As System.Object, e As System.EventArgs) Handles BGq.TextChanged

    End Sub

    Private Sub kExp_TextChanged(sender As System.Object, e As System.EventArgs) Handles kExp.TextChanged

    End Sub

    Private Sub adv_TextChanged(sender As System.Object, e As System.EventArgs) Handles adv.TextChanged

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click

        Try
            [Type] = "PaddySumm"

            If (cn.State = ConnectionState.Closed) Then
                cn.Open()
            End If
            ' SalePrint is emptied first so it holds only rows from this run.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Ledger rows from L8 in the date range are copied, with vDate, Lname and Credit going
            ' into the date, buyer and amount columns.
            st = "insert into SalePrint(Challan_Date,Buyer,NetAmt) select vDate,Lname,Credit from L8 where cdate(vDate) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' This runs after the insert, so only names that appear as a Seller in PaddyMaster are
            ' kept.
            st = "delete from SalePrint where  Buyer not in (select Seller from PaddyMaster)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Every remaining row gets the same fixed label texts, and BrandName holds the date
            ' range, for example "01/04 To 30/04" from the two pickers.
            st = "update SalePrint set BankDetails='Paddy Supplier Name',Remark='Paid to Paddy Suppliers Through Northfield Grain Co. Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' The report form is handed this query through stPrint rather than the rows
            ' themselves.
            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim reported As New RepotPRINT

            reported.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            ' The connection is closed whether or not the SalePrint steps succeeded.
            cn.Close()
        End Try

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' cNam1 is matched against UnderPaddy, so both a seller and a commodity are needed.
        If (rBuy.Text.Trim = "" Or cNam1.Text = "") Then
            MsgBox(" Empty Seller/Paddy.")
            Exit Sub
        End If

        Try
            ' Amounts and quantities are formatted in the query, so the grid receives text columns
            ' rather than numbers.
            st = "select m.Receipt_NO,Receipt_Dat,Seller,i.Commodity,format(NetAmount,'0') as Net_Amount,format(TRqty,'0.00') as TR_QTY,format(NetQty,'0.00') as Neq_QTY,i.UnderPaddy from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and Seller=? and UnderPaddy=? and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"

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
            dg1.Columns(2).Width() = 170

            ' These totals are set to zero here instead of being summed from this narrower query.
            totalB.Text = 0
            totalQ.Text = 0
            totalAmt.Text = 0
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


End Class
