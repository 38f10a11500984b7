' Runs a paddy purchase receipt form. It works out quantities from the typed weights through
' chained Leave and Click handlers, saves the receipt header to PaddyMaster with a voucher, and
' totals the PaddyItem rows. It also builds a plain-text memo and fills print tables for reports.
' In the quantity chain, NetQ_Click gives NetQ and the per-bag weight ckg, and cbag_Leave turns
' bags into cqt. The mPer and lpq handlers then take mQty and lessq from cqt, and calNetQ
' subtracts both to give NTq. The memo needs ItemsToBePrinted before printFooter, both only append
' to TextToPrint, and PrintDocument1_PrintPage draws it page by page using the field i as its
' position.
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Character offset in TextToPrint where the next printed page begins. It keeps its value
    ''' between PrintPage events and goes back to 0 once all the text has been drawn. The For loops
    ''' in this class declare their own i, so they leave it alone.
    ''' </summary>
    Private i As Integer

    ''' <summary>
    ''' Reads every PaddyItem row for the receipt in rNo and appends three lines plus a blank line
    ''' per row to TextToPrint. The lines are the lowercased name with column 8 in quintals and
    ''' column 10 in rupees, then column 2 as bags with column 9 in rupees, then column 3 in
    ''' kilograms through forma3. It leaves the row count in count and the total in totamt for
    ''' printFooter.
    ''' </summary>
    Public Sub ItemsToBePrinted()
        Dim CName, rs, qt, ts, rt, am As String
        Dim tamt As Double
        Dim qty As Double
        Try
            st = "select  * from PaddyItem  where Receipt_NO=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tamt = 0
            qty = 0
            For i As Integer = 0 To r - 1
                tamt = tamt + (CDbl(ds1.Tables("cha").Rows(i)(8).ToString()))
                qty = qty + (CDbl(ds1.Tables("cha").Rows(i)(10).ToString()))
                CName = ds1.Tables("cha").Rows(i)(1).ToString().Trim().ToLower()
                qt = ds1.Tables("cha").Rows(i)(2).ToString().Trim()
                rs = ds1.Tables("cha").Rows(i)(3).ToString().Trim()
                ts = ds1.Tables("cha").Rows(i)(8).ToString().Trim()
                am = ds1.Tables("cha").Rows(i)(9).ToString().Trim()
                rt = ds1.Tables("cha").Rows(i)(10).ToString().Trim()
                ' Val reads the leading number and Format pads it to two decimals, so a stored
                ' 12.5 becomes "12.50 Qtl." and blank text becomes "0.00 Qtl.".
                ts = CStr(Format(Val(ts), "0.00")) & " Qtl."
                rt = "Rs." & CStr(Format(Val(rt), "0.00"))
                qt = qt & " Bags"
                am = "Rs." & CStr(Format(Val(am), "0.00"))
                rs = rs & " Kg."
                If CName.Length < 14 Then
                    st = CName & ", " & ts & ", " & rt
                Else
                    st = CName & ", " & ts & ", " & rt
                End If
                TextToPrint = TextToPrint & st & Environment.NewLine
                st = qt & ",  " & am
                TextToPrint = TextToPrint & st & Environment.NewLine
                st = String.Format(forma3, rs)
                TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine
            Next
            count = r
            ' The column 10 (Amount) sum, rounded to two places, is the total printFooter prints.
            totamt = CDbl(Format(qty, "0.00"))
        Catch ex As Exception
            ' A non-numeric rNo or column value stops the loop here, and lines already appended
            ' stay in TextToPrint.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the totals block and the signature line to TextToPrint, shows the whole memo for
    ''' confirmation, and sets pFlag to 1 to print or 0 to cancel. It relies on count and totamt
    ''' left by ItemsToBePrinted.
    ''' </summary>
    Public Sub printFooter()
        Dim n1 As Integer = 0
        Dim ps As String = ""
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine
        ' The "000" part forces at least three integer digits, so a total of 5 prints as
        ' "Rs.005.00". The commas group digits using the current culture's group sizes.
        st = "No.of Items=" & CStr(count) & ",   Total= Rs." & Format(totamt, "##,##,000.00")
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine

        Dim str As String = "Signature of Buyer"
        ' "Signature of Buyer" has 18 characters, so padding it to 22 leaves four spaces before
        ' the seller label.
        st = str.PadRight(22)
        TextToPrint = TextToPrint & st
        str = "Signature of Seller"
        st = str.PadRight(20)
        TextToPrint = TextToPrint & st & Environment.NewLine
        Dim result = MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = DialogResult.No Then
            pFlag = 0
        Else
            pFlag = 1
        End If
    End Sub
    ''' <summary>
    ''' Prints one page per event. It measures how many characters from offset i fit the rectangle,
    ''' draws exactly that slice, and moves i past it. It asks for another page while text remains.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Using _Font As New Font("Courier New", 8, FontStyle.Bold)
            Dim PrintRect As RectangleF
            Dim Chars As Integer
            Dim Lines As Integer
            Dim PageLines As Integer
            Dim pagesetup As System.Drawing.Printing.PageSettings = PrintDocument1.DefaultPageSettings
            Dim TextHeight As Integer = 0
            Dim TextWidth As Integer = 0
            Dim MarginLeft As Integer = 0
            Dim MarginTop As Integer = 0
            PageLines = TextHeight / 1
            PrintRect = New Rectangle(MarginLeft, MarginTop, TextWidth, TextHeight)
            Dim format As New StringFormat(StringFormatFlags.LineLimit)
            ' Mid is 1-based, so Mid(TextToPrint, i + 1) starts at the same character as the
            ' 0-based Substring(i, ...) on the next line. This keeps the measured text and the
            ' drawn text aligned.
            e.Graphics.MeasureString(Mid(TextToPrint, i + 1), _Font, New SizeF(TextWidth, TextHeight), format, Chars, Lines)
            e.Graphics.DrawString(TextToPrint.Substring(i, Chars), _Font, Brushes.Black, PrintRect, format)
            i = i + Chars
            If i < TextToPrint.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Resetting i lets a later print job start again from the beginning of the text.
                i = 0
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Works out the grand total when gamt is clicked or left. It adds up column 10 of the
    ''' receipt's PaddyItem rows, adds uCh and kExp, and subtracts adv and OtherAmt. It then shows
    ''' finalS.
    ''' </summary>
    Private Sub gamt_Click(sender As Object, e As EventArgs) Handles gamt.Leave, gamt.Click
        Try
            Dim am As Single
            st = "select  * from PaddyItem where Receipt_NO=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            am = 0
            For i As Integer = 0 To r - 1
                am = am + (CDbl(dsDepo.Tables("cha").Rows(i)(10).ToString()))
            Next
            ' Format "0" rounds to a whole number. For example, items of 1000.40 and 500.30, uCh
            ' 50, kExp 20, adv 300 and OtherAmt 0 give 1270.70, shown as "1271".
            gamt.Text = Format(am + CDbl(uCh.Text) + CDbl(kExp.Text) - CDbl(adv.Text) - CDbl(OtherAmt.Text), "0")

            finalS.Visible = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub gamt_TextChanged(sender As Object, e As EventArgs) Handles gamt.TextChanged

    End Sub

    Private Sub moisRat_Leave(sender As Object, e As EventArgs) Handles moisRat.Leave, moisAmt.Click
        Try
            ' Moisture amount is rate times moisture quantity. For example, 25 × 0.40 gives
            ' "10.00". Blank or non-numeric input shows the message instead.
            moisAmt.Text = Format(CDbl(moisRat.Text) * CDbl(mQty.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub moisRat_TextChanged(sender As Object, e As EventArgs) Handles moisRat.TextChanged

    End Sub

    ''' <summary>
    ''' Saves the receipt header after a date check and a field check. It requires the seller to
    ''' have a ledger, inserts a PaddyMaster row, and calls VoucherSave. It then writes vno back
    ''' into the same row.
    ''' </summary>
    Private Sub saveMaster_Click(sender As Object, e As EventArgs) Handles saveMaster.Click
        Dim ys As String = Format((CDate(rdat.Text)).Year, "0000")
        Dim ms As String = Format(CDate(rdat.Text).Month, "00")
        Dim ds As String = Format(CDate(rdat.Text).Day, "00")
        ' The year, two-digit month and two-digit day are joined into one integer, so comparing
        ' these integers orders dates by time.
        Dim cm As Long = CLng(ys & ms & ds)
        ' At the later threshold a dialog is shown and the whole process ends. At the earlier one
        ' the dialog only warns, and the save goes on.
        If cm >= 20260401 Then
            Dim dk As New Developer
            dk.mes.Text = "Software Has Been Expired. Renew Immediately."
            dk.ShowDialog()
            Environment.Exit(0)
        ElseIf cm >= 20260301 Then
            Dim dk As New Developer
            dk.mes.Text = "Software will be expired very soon permanently. Renew Immediately."
            dk.ShowDialog()
        End If
        TyNa.Text = ""
        Try
            ' Or does not short-circuit, so every test runs. Comparing text such as TRq.Text with
            ' 0 converts it to a number, and non-numeric text throws into the Catch below.
            If rNo.Text.Trim = "" Or rBuy.Text = "" Or TRq.Text = 0 Or ckg.Text = 0 Or NTb.Text = 0 Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            Dim ch As Integer = LedgerPresent(rBuy.Text)
            ' A result of 0 from LedgerPresent stops the save, so a receipt is never stored for a
            ' seller without a ledger.
            If ch = 0 Then
                MsgBox("Seller is New One. At first Create its Ledger.")
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' OleDb matches ? placeholders by position and ignores parameter names. The twelve
            ' AddWithValue calls below must stay in the same order as the twelve placeholders, and
            ' the literals fill the remaining columns with fixed values.
            st = "INSERT INTO PaddyMaster VALUES(?,?,?,?,?,?,'',"
            st = st & "?,?,?,0,?,0,0,?,?,0,"
            st = st & "0,'','')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            cmd.Parameters.AddWithValue("@rdat", rdat.Text)
            cmd.Parameters.AddWithValue("@seller", rBuy.Text.Trim())
            cmd.Parameters.AddWithValue("@address", rAdd.Text.Trim())
            cmd.Parameters.AddWithValue("@tno", tno.Text.Trim())
            cmd.Parameters.AddWithValue("@remark", rrem.Text)
            cmd.Parameters.AddWithValue("@trq", CDbl(TRq.Text))
            cmd.Parameters.AddWithValue("@ntb", CDbl(NTb.Text))
            cmd.Parameters.AddWithValue("@ckg", CDbl(ckg.Text))
            cmd.Parameters.AddWithValue("@netq", CDbl(NetQ.Text))
            cmd.Parameters.AddWithValue("@khq", CDbl(KHq.Text))
            cmd.Parameters.AddWithValue("@bgq", CDbl(BGq.Text))
            cmd.ExecuteNonQuery()
            VoucherSave()
            ' VoucherSave runs between the two statements, so the connection is opened again if it
            ' was left closed.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update PaddyMaster set VNo=? where Receipt_NO=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vno", vno.Text)
            cmd.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()
            Panel1.Visible = True
            ' Hiding saveMaster stops a second click from inserting the same receipt number again.
            saveMaster.Visible = False
        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            ' Finally also runs after the Exit Sub statements inside the Try, so the connection is
            ' closed on every path.
            cn.Close()
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Lists one seller's receipts in a date range. CDate on both sides compares real dates
        ' rather than text, and the parameters must stay in the order seller, from, to.
        st = "select Receipt_NO,Receipt_Dat,Seller,format(NetAmount,'0') as Net_Amount,format(TRqty,'0.00') as TR_QTY,format(NetQty,'0.00') as Neq_QTY" & _
            " from PaddyMaster where Seller=? and cdate(Receipt_Dat) between cdate(?) and cdate(?)" & _
            " order by cdate(Receipt_Dat),Receipt_NO"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@seller", rBuy.Text)
        adp.SelectCommand.Parameters.AddWithValue("@from", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("@to", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = CStr(r)
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        ' Column 2 is Seller in the select list.
        dg1.Columns(2).Width = 170
    End Sub
    ''' <summary>
    ''' Adds up the selected grid cells and shows each value and the total in a Sum_Display window.
    ''' Any non-numeric or empty cell ends the sum with "Invalid Data.".
    ''' </summary>
    Private Sub dgSum_Click(sender As Object, e As EventArgs) Handles dgSum.Click

        ' Check if a value is selected
        Dim SelCellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If SelCellCount > 0 Then
            MessageBox.Show("No of cells selected=" & SelCellCount)
            ' When every cell is selected, only the count is reported and nothing is summed.
            If dg1.AreAllCellsSelected(True) = True Then
                MessageBox.Show("All cells are selected." & SelCellCount, "Selected Cells")
            Else
                Try
                    Dim sb As New System.Text.StringBuilder()
                    Dim cellsValue As Double = 0.0
                    For i As Integer = 0 To SelCellCount - 1
                        sb.Append("Item " & (i + 1) & " : " & dg1.SelectedCells(i).Value.ToString())
                        cellsValue = cellsValue + 0.0 + CDbl(dg1.SelectedCells(i).Value.ToString())
                        sb.Append(Environment.NewLine)
                    Next
                    ' Assigning the formatted text back to the Double rounds it to five places,
                    ' for example 1.234567 becomes 1.23457.
                    cellsValue = Format(cellsValue, "0.00000")
                    sb.Append("Total:(" & SelCellCount & ") = " & cellsValue)
                    Dim sd As New Sum_Display
                    sd.t1.Text = sb.ToString
                    sd.Text = "Selected Cells Values."
                    sd.Show()
                    sd.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Net quantity is cqt minus mQty minus lessq. On bad input the error is ignored, so NTq keeps
    ''' its old value.
    ''' </summary>
    Public Sub calNetQ()
        Try
            NTq.Text = CDbl(cqt.Text) - CDbl(mQty.Text) - CDbl(lessq.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NTq_Click(sender As Object, e As EventArgs) Handles NTq.Click, KHq.Leave
        calNetQ()
    End Sub

    Private Sub NTq_TextChanged(sender As Object, e As EventArgs) Handles NTq.TextChanged

    End Sub

    Private Sub NTb_TextChanged(sender As Object, e As EventArgs) Handles ckg.Click, NTb.Leave
        If Val(NTb.Text) = 0 Or NTb.Text = "" Then
            ' Keeps the bag count nonzero for the per-bag division in NetQ_Click.
            NTb.Text = 1
        End If
    End Sub

    Private Sub cbag_Leave(sender As Object, e As EventArgs) Handles cbag.Leave, cqt.Click
        Try
            ' Total quantity is bags times the per-bag weight ckg from NetQ_Click. For example, 40
            ' × 0.50000 gives "20.00".
            cqt.Text = Format(CDbl(cbag.Text) * CDbl(ckg.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub cbag_TextChanged(sender As Object, e As EventArgs) Handles cbag.TextChanged

    End Sub
    Private Sub camt_TextChanged(sender As Object, e As EventArgs) Handles camt.TextChanged

    End Sub

    Private Sub cqt_TextChanged(sender As Object, e As EventArgs) Handles cqt.TextChanged

    End Sub

    Private Sub mPer_TextChanged(sender As Object, e As EventArgs) Handles mQty.Click, mPer.Leave
        Try
            ' Moisture quantity is a percentage of cqt. For example, 2% of 20.00 gives "0.40".
            mQty.Text = Format(CDbl(cqt.Text) * CDbl(mPer.Text) / 100, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub uCh_TextChanged(sender As Object, e As EventArgs) Handles uCh.TextChanged

    End Sub

    ''' <summary>
    ''' Refills PaddyPrint with this receipt's master-item join and stores the amount note in note2.
    ''' It then opens RepotPRINT on PaddyPrint with Type "PaddyPurchase".
    ''' </summary>
    Private Sub newPrint_Click(sender As Object, e As EventArgs) Handles newPrint.Click
        Try
            Try
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                st = "delete from PaddyPrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' The join gives one PaddyPrint row per item, each carrying all PaddyMaster
                ' columns followed by the listed item columns.
                st = "insert into PaddyPrint" & _
                    " SELECT m.*,i.Commodity,i.Bags,i.BaseQty,i.MoisPercent,i.MoisQty,i.LessPerQtl,i.LessQtl,i.Qty,i.Rate,i.Amount,i.UnderPaddy" & _
                    " from PaddyMaster m, PaddyItem i" & _
                    " where m.Receipt_NO=i.Receipt_NO and m.Receipt_NO=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
                cmd.ExecuteNonQuery()
                w = ""
                ' nct runs only for a nonzero grand total; otherwise note2 receives just " Only.".
                If Val(gamt.Text) <> 0 Then
                    nct(Val(gamt.Text))
                End If
                w = w & " Only."

                st = "update PaddyPrint set note2=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@note", w)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Finally
            cn.Close()
        End Try
        ' This runs after the Finally, so the report opens even when a step above failed, showing
        ' whatever PaddyPrint then holds.
        Dim ds As New DataSet
        st = "select * from PaddyPrint"
        stPrint = st
        Type = "PaddyPurchase"
        Dim rp As New RepotPRINT
        rp.Show()
    End Sub

    Private Sub NTb_TextChanged_1(sender As Object, e As EventArgs) Handles NTb.TextChanged

    End Sub

    Private Sub KHq_TextChanged(sender As Object, e As EventArgs) Handles KHq.TextChanged

    End Sub

    Private Sub lessq_Leave(sender As Object, e As EventArgs) Handles lpq.Leave, lessq.Click
        lpq.Text = IIf(lpq.Text = "", "0", lpq.Text)
        ' Deduction quantity is cqt times the per-quintal rate in lpq, with a blank lpq treated as
        ' 0. For example, 20.00 × 0.01 gives "0.20", and calNetQ then gives 20.00 − 0.40 − 0.20 =
        ' 19.40.
        lessq.Text = Format(CDbl(cqt.Text) * CDbl(lpq.Text), "0.00")
        calNetQ()

    End Sub

    Private Sub lessq_TextChanged(sender As Object, e As EventArgs) Handles lessq.TextChanged

    End Sub

    Private Sub lpq_TextChanged(sender As Object, e As EventArgs) Handles lpq.TextChanged

    End Sub

    Private Sub NetQ_Click(sender As Object, e As EventArgs) Handles NetQ.Leave, NetQ.Click
        Try
            ' Net weight is TRq minus KHq minus BGq, and ckg is that net weight shared over NTb
            ' bags to five places. For example, 100 − 2 − 0.5 gives 97.50, and 97.50 / 195 gives
            ' 0.50000.
            NetQ.Text = Format(CDbl(TRq.Text) - CDbl(KHq.Text) - CDbl(BGq.Text), "0.00")
            ckg.Text = Format(CDbl(NetQ.Text) / CDbl(NTb.Text), "0.00000")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NetQ_TextChanged(sender As Object, e As EventArgs) Handles NetQ.TextChanged

    End Sub

    Private Sub mPer_TextChanged_1(sender As Object, e As EventArgs) Handles mPer.TextChanged

    End Sub

    Private Sub BGq_TextChanged(sender As Object, e As EventArgs) Handles BGq.TextChanged

    End Sub

    Private Sub kExp_TextChanged(sender As Object, e As EventArgs) Handles kExp.TextChanged

    End Sub

    Private Sub adv_TextChanged(sender As Object, e As EventArgs) Handles adv.TextChanged

    End Sub

    ''' <summary>
    ''' Builds a supplier payment summary in SalePrint from L8 entries dated between dp1 and dp2. It
    ''' keeps only names that appear as PaddyMaster sellers and stamps fixed labels and the range
    ''' text on every row. It then opens RepotPRINT with Type "PaddySumm".
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Type = "PaddySumm"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan_Date,Buyer,NetAmt) select vDate,Lname,Credit from L8 where cdate(vDate) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@from", dp1.Text)
            cmd.Parameters.AddWithValue("@to", dp2.Text)
            cmd.ExecuteNonQuery()
            ' Removes rows whose name is not a paddy seller, so only payments to paddy suppliers
            ' remain.
            st = "delete from SalePrint where  Buyer not in (select Seller from PaddyMaster)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update SalePrint set BankDetails='Paddy Supplier Name',Remark='Paid to Paddy Suppliers Through Greenfield Agro Office',BrandName=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@brand", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim rp As New RepotPRINT
            rp.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Like Button1_Click, but it joins PaddyItem to filter by commodity as well. It requires a
    ''' seller and a commodity first.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If rBuy.Text.Trim = "" Or cNam1.Text = "" Then
            MsgBox(" Empty Seller/Paddy.")
            Exit Sub
        End If
        st = "select m.Receipt_NO,Receipt_Dat,Seller,i.Commodity,format(NetAmount,'0') as Net_Amount,format(TRqty,'0.00') as TR_QTY,format(NetQty,'0.00') as Neq_QTY,i.UnderPaddy" & _
        " from PaddyMaster m,PaddyItem i" & _
        " where m.Receipt_NO=i.Receipt_NO and Seller=? and Commodity=? and cdate(Receipt_Dat) between cdate(?) and cdate(?)" & _
        " order by cdate(Receipt_Dat),m.Receipt_NO"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@seller", rBuy.Text)
        adp.SelectCommand.Parameters.AddWithValue("@commodity", cNam1.Text)
        adp.SelectCommand.Parameters.AddWithValue("@from", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("@to", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = CStr(r)
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170
    End Sub

    Private Sub TyNa_Click(sender As Object, e As EventArgs) Handles TyNa.Click
        ' Refills the TyNa list each time it is clicked. In this SQL LIKE, "_" stands for one
        ' character and "%" for any run, so only names with at least one character after "PADDY"
        ' are listed.
        st = "select Commodity from commo where Commodity  like 'PADDY_%' order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        TyNa.Items.Clear()
        For i As Integer = 0 To r - 1
            TyNa.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString())
        Next
    End Sub

    Private Sub TyNa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TyNa.SelectedIndexChanged
    End Sub

    Private Sub cNam1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cNam1.SelectedIndexChanged

    End Sub
End Class
