' Builds a plain-text sale memo for the challan number in cNo, and saves or deletes sale items
' together with their ledger postings. PrintHeader, ItemsToBePrinted and printFooter each append
' to the form-level TextToPrint string and must run in that order. PrintHeader resets that string
' and copies the SaleMaster row into form-level fields that the other two read. printFooter asks
' the user to confirm and records the answer in pFlag, and PrintDocument1_PrintPage draws the
' finished text page by page, using v as its running character offset. The save and delete
' handlers write SaleItem rows and matching rows in a per-ledger table named "L" plus the ledger
' id, then refresh the item list through showItem.
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a new memo by clearing TextToPrint, then writes the title, the seller lines, the
    ''' invoice and buyer details, and the item column headings.
    ''' </summary>
    Sub PrintHeader()
        TextToPrint = ""
        Dim n As Integer
        Dim cen As String
        Dim st1 As String = ""

        n = st1.Length

        st = "TAX INVOICE/BILL OF SUPPLY"
        n = st.Length

        ' Centres the title in 40 columns. The title has 26 characters, so (40 - 26) / 2 = 7
        ' leading spaces. An odd difference gives a fractional count, which is converted to
        ' Integer when it is passed to New String.
        cen = New String(" "c, (40 - n) / 2)
        TextToPrint = TextToPrint & cen & st & Environment.NewLine

        ' The same separator string is used for every rule line in the header, the item list and
        ' the footer.
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "Melnonix Rice Mill"
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "Station Road, Lakeside."
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        ' CDbl throws on a blank or non-numeric challan number. PrintHeader has no Try block, so
        ' that exception reaches its caller.
        st = "select  * from SaleMaster mm where Challan=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        ' If no SaleMaster row matches, the method returns after the title and seller lines.
        ' TextToPrint is left partly built.
        If r = 0 Then
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If

        ' Fields are read by column position, so this depends on the SaleMaster column order. Val
        ' removes leading zeros, so a stored "0012" prints as 12.
        Dim chno As String = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
        Dim chdat As String = ds1.Tables("cha").Rows(0).Item(1).ToString
        Dim cust As String = ds1.Tables("cha").Rows(0).Item(2).ToString
        Dim address As String = ds1.Tables("cha").Rows(0).Item(3).ToString
        Dim VehNo As String = ds1.Tables("cha").Rows(0).Item(4).ToString
        Dim contact As String = ds1.Tables("cha").Rows(0).Item(5).ToString
        ' These values go into form-level variables rather than locals because ItemsToBePrinted
        ' (the oil and FFA lines) and printFooter (the charges and total) read them after this
        ' data set has been replaced.
        totamt = ds1.Tables("cha").Rows(0).Item(8).ToString
        oi = ds1.Tables("cha").Rows(0).Item(12).ToString
        ff = ds1.Tables("cha").Rows(0).Item(13).ToString
        oiP = ds1.Tables("cha").Rows(0).Item(14).ToString
        oiR = ds1.Tables("cha").Rows(0).Item(15).ToString
        ffR = ds1.Tables("cha").Rows(0).Item(16).ToString

        ' Three label and amount pairs for extra charges. printFooter prints only the pairs whose
        ' amount is non-zero.
        OthAmt1 = ds1.Tables("cha").Rows(0).Item(7).ToString
        OthChar1 = ds1.Tables("cha").Rows(0).Item(9).ToString
        OthChar2 = ds1.Tables("cha").Rows(0).Item(17).ToString
        OthAmt2 = ds1.Tables("cha").Rows(0).Item(18).ToString
        OthChar3 = ds1.Tables("cha").Rows(0).Item(19).ToString
        OthAmt3 = ds1.Tables("cha").Rows(0).Item(20).ToString

        st = "Tax Invoice No.: " & chno & ",  Date: " & chdat
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine

        st = "Buyer Name: " & cust
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "Address : " & address
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "Vehicle : " & VehNo
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        ' The three heading lines follow the per-item block that ItemsToBePrinted writes: a name
        ' line with the amount, an optional brand line, and a quantity line.
        st = "ITEM".PadRight(45, " ") & "   AMT."
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "Brand"
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "QTY, BAGS, RATE"
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine
    End Sub
    ''' <summary>
    ''' Appends one block per SaleItem row of the challan. It replaces ds1, so PrintHeader must
    ''' already have copied out the SaleMaster values it needs.
    ''' </summary>
    Sub ItemsToBePrinted()
        Try
            Dim item, qty, comDe, rat, amt, lessAmt, gst, GSTamt, CGSTrate, gstCGSTamt, chh As String
            Dim dgst, TTamt As Double
            Dim x As String
            Dim charges As Double
            Dim i As Integer

            st = "select  * from SaleItem  where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            TTamt = 0
            dgst = 0

            For i = 0 To r - 1

                ' These running sums rely on implicit string-to-Double conversion. An empty cell
                ' throws, and the Catch below reports it.
                dgst = dgst + ds1.Tables("cha").Rows(i).Item(4).ToString
                TTamt = TTamt + ds1.Tables("cha").Rows(i).Item(6).ToString
                ' The variable names do not match the column order. Judged by the positional
                ' insert in bsave_1_Click, column 4 holds the quantity (printed through rat with
                ' "Qtl."), column 5 holds the rate (printed through amt), column 6 holds the line
                ' amount (printed through gst), and column 12 holds the brand name (chh).
                item = ds1.Tables("cha").Rows(i).Item(1).ToString.Trim
                qty = ds1.Tables("cha").Rows(i).Item(2).ToString.Trim
                comDe = ds1.Tables("cha").Rows(i).Item(3).ToString.Trim
                rat = ds1.Tables("cha").Rows(i).Item(4).ToString.Trim
                amt = ds1.Tables("cha").Rows(i).Item(5).ToString.Trim
                gst = ds1.Tables("cha").Rows(i).Item(6).ToString.Trim
                CGSTrate = ds1.Tables("cha").Rows(i).Item(7).ToString.Trim
                gstCGSTamt = ds1.Tables("cha").Rows(i).Item(8).ToString.Trim
                GSTamt = ds1.Tables("cha").Rows(i).Item(9).ToString.Trim
                lessAmt = ds1.Tables("cha").Rows(i).Item(10).ToString.Trim
                chh = ds1.Tables("cha").Rows(i).Item(12).ToString.Trim

                charges = gst
                ' Worked example: rat "12.5" becomes "12.50 Qtl.", and gst "1234.6" formatted with
                ' "0" rounds to "1235/-".
                rat = Format(Val(rat), "0.00") & " Qtl."
                gst = Format(Val(gst), "0") & "/-"
                qty = qty & " Bags"
                amt = "Rs." & amt & "/Qtl."
                comDe = comDe & " Kg."

                x = New String(" "c, 25)

                x = item
                ' PadRight fills the name with dashes up to 25 characters. "Rice Bran" (9
                ' characters) gets 16 dashes before the amount. A name longer than 25 characters
                ' is not cut.
                st = item.PadRight(25, "-") & gst
                TextToPrint = TextToPrint & st & Environment.NewLine

                ' The brand line is written only when a brand was saved with the item.
                If chh <> "" Then
                    st = chh
                    TextToPrint = TextToPrint & st & Environment.NewLine
                End If

                st = rat & ", " & qty & ", " & amt
                TextToPrint = TextToPrint & st & Environment.NewLine

                ' Any item name that contains "bran", in any letter case, gets the rate and less
                ' lines plus the oil and FFA figures that PrintHeader loaded from SaleMaster.
                If item.ToLower.Contains("bran") Then
                    st = "GST% : " & CGSTrate & ", T.Amt.:" & Format(Val(GSTamt), "0.00")
                    TextToPrint = TextToPrint & st & Environment.NewLine
                    st = "Less% : " & gstCGSTamt & ", T.Amt.:" & Format(Val(lessAmt), "0.00")
                    TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine

                    st = "Final Oil %: " & oi & ", Oil Premium(+):" & oiP
                    TextToPrint = TextToPrint & st & Environment.NewLine
                    st = "FFA % : " & ff & ", FFA Rebate(-):" & ffR
                    TextToPrint = TextToPrint & st & Environment.NewLine
                    st = "   Oil Rebate(-):" & oiR
                    TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine

                End If

                ' An empty line is added after every item so the blocks stay separate.
                st = ""
                TextToPrint = TextToPrint & st & Environment.NewLine

            Next i

            ' The footer's "No.of Items" is the number of SaleItem rows read, not the sum of bags
            ' or quantity.
            count = r
            totamt = Format(totamt, "0.00")

        Catch ex As Exception
            ' Any error is shown in a message box. Item blocks appended before the failure stay in
            ' TextToPrint.
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Appends the non-zero extra charges, the item count and total, the total passed through nct,
    ''' and the signature line. It then shows the whole memo for confirmation.
    ''' </summary>
    Sub printFooter()
        Dim nn As Integer = 0

        Dim prec As String = ""
        Dim Totprc As String
        Dim auth As String

        ' Val returns 0 for an empty or non-numeric amount, so such a charge is skipped. The
        ' format puts the label left-aligned in 20 characters, a 10-character blank column, then
        ' the amount. "Freight" with 150 prints as "Freight" padded to 20, the gap, then "150.00".
        If Val(OthAmt1) <> 0 Then
            forma = "{0,-20} {1,10} {2,-13}"
            st = String.Format(forma, OthChar1, " ", Format(Val(OthAmt1), "0.00"))
            TextToPrint = TextToPrint & st & Environment.NewLine
        End If

        If Val(OthAmt2) <> 0 Then
            forma = "{0,-20} {1,10} {2,-13}"
            st = String.Format(forma, OthChar2, " ", Format(Val(OthAmt2), "0.00"))
            TextToPrint = TextToPrint & st & Environment.NewLine
        End If

        If Val(OthAmt3) <> 0 Then
            forma = "{0,-20} {1,10} {2,-13}"
            st = String.Format(forma, OthChar3, " ", Format(Val(OthAmt3), "0.00"))
            TextToPrint = TextToPrint & st & Environment.NewLine
        End If

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        ' The zeros in the pattern force at least three integer digits, so a total of 45 prints as
        ' "045.00".
        st = "No.of Items=" & count & ",  Total= Rs." & Format(totamt, "##,##,000.00")
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        ' w is cleared before nct is called with the whole-rupee part of the total. Int drops the
        ' fraction, so 1250.75 passes 1250. Whatever nct leaves in w is printed in parentheses.
        w = ""
        nct(Int(Val(totamt)))
        Totprc = w
        st = "(" & Totprc & ")"
        ' Text longer than 35 characters is split once: a 50-character line becomes 35 characters
        ' plus 15 on the next line. The cut can fall inside a word.
        If st.Length > 35 Then
            TextToPrint = TextToPrint & st.Substring(0, 35) & Environment.NewLine
            TextToPrint = TextToPrint & st.Substring(35) & Environment.NewLine
        Else
            TextToPrint = TextToPrint & st & Environment.NewLine
        End If

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine
        auth = "Auth. Sign."
        ' "Auth. Sign." has 11 characters, so PadLeft(23) puts 12 spaces before it.
        st = auth.PadLeft(23)
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine

        ' Nothing is printed here. The Yes or No answer is stored in pFlag, with 1 for Yes and 0
        ' for No.
        If (MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", System.Windows.Forms.MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No) Then
            pFlag = 0
        Else
            pFlag = 1
        End If

    End Sub

    ''' <summary>
    ''' Each call draws as much of TextToPrint as fits, starting at offset v, then advances v. The
    ''' print system keeps calling while HasMorePages is True.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim printFont As Font = New Font("Courier New", 8, FontStyle.Bold)
            Dim lngWidth As Integer
            Dim intLeftMargin As Integer
            Dim intTopMargin As Integer
            Dim intLinesPerPage As Integer

            Dim settings As Printing.PageSettings = PrintDocument1.DefaultPageSettings

            Dim lngHeight As Integer
            lngHeight = 0
            lngWidth = 0

            intLeftMargin = 0
            intTopMargin = 0

            settings = Nothing

            intLinesPerPage = lngHeight / 1

            Dim printArea As New Rectangle(intLeftMargin, intTopMargin, lngWidth, lngHeight)
            Dim stringFormat As New StringFormat(StringFormatFlags.LineLimit)
            Dim linesFilled, charsFitted As Integer

            ' Mid counts from 1 and Substring counts from 0, so v + 1 and v point at the same
            ' character. charsFitted, reported by MeasureString under LineLimit, sets how much the
            ' next line draws.
            e.Graphics.MeasureString(Mid(TextToPrint, v + 1), printFont, New SizeF(lngWidth, lngHeight), stringFormat, charsFitted, linesFilled)
            e.Graphics.DrawString(TextToPrint.Substring(v, charsFitted), printFont, Brushes.Black, printArea, stringFormat)
            ' A new font is created and disposed on every page.
            printFont.Dispose()

            v += charsFitted
            ' Example: with 900 characters and 600 fitted, v becomes 600 and another page follows.
            ' Once the end is reached, v is reset to 0 so the next print job starts from the
            ' beginning.
            If v < TextToPrint.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                v = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the inputs, inserts the SaleItem row, then posts a debit row into the customer's
    ''' ledger table.
    ''' </summary>
    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click

        Dim ledid As Integer

        ' A blank brand name is allowed only after the user confirms.
        If (TyNa.Text = "") Then
            If MessageBox.Show("Bag Name Not Given. Continue Yes/No?", "Info", System.Windows.Forms.MessageBoxButtons.YesNo, _
           MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' If any one of these six fields is blank, the save stops before the database is touched.
        If bag.Text = "" Or qt.Text = "" Or Me.comm.Text = "" Or cBuy.Text = "" Or cNo.Text = "" Or lna.Text = "" Then
            MsgBox(" Empty Data.")
            Exit Sub
        End If
        ' Val turns non-numeric text into 0, so text such as "abc" is also rejected here.
        If Val(qt.Text) <= 0 Then
            MsgBox("Quanty Error..")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The ledger is looked up before the SaleItem row is inserted, so an unknown ledger
            ' leaves no row behind.
            ledid = LedgerId(Me.comm.Text)
            If ledid = 0 Then
                MsgBox(Me.comm.Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If

            ' OleDb parameters are positional, so the order of the AddWithValue calls must match
            ' the SaleItem column order. ItemsToBePrinted reads the columns back by the same
            ' positions.
            st = "insert into SaleItem values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.Parameters.AddWithValue("?", Me.comm.Text)
            cmd.Parameters.AddWithValue("?", bag.Text)
            cmd.Parameters.AddWithValue("?", ckg.Text)
            cmd.Parameters.AddWithValue("?", qt.Text)
            cmd.Parameters.AddWithValue("?", rat.Text)
            cmd.Parameters.AddWithValue("?", amt.Text)
            cmd.Parameters.AddWithValue("?", CGSTrat.Text)
            cmd.Parameters.AddWithValue("?", lessRat.Text)
            cmd.Parameters.AddWithValue("?", CGSTamt.Text)
            cmd.Parameters.AddWithValue("?", less.Text)
            cmd.Parameters.AddWithValue("?", net.Text)
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            cmd.ExecuteNonQuery()

            '----ledger entry

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' Each ledger has its own table, named from the Integer ledger id; id 17 gives "L17".
            ' 'Dr' and 0 are fixed values. The three branches differ only in the narration text
            ' and in whether lna or cBuy supplies the account name.
            Try
                If rd11.Checked = True Then
                    st = "insert into L" & ledid & " values(?,?,'Dr',?,'Sale',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                    cmd.Parameters.AddWithValue("?", lna.Text)
                Else
                    If rd22.Checked = True Then
                        st = "insert into L" & ledid & " values(?,?,'Dr',?,'Sale Journal',0,?,?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", vno.Text)
                        cmd.Parameters.AddWithValue("?", cdat.Text)
                        cmd.Parameters.AddWithValue("?", lna.Text)
                    Else
                        st = "insert into L" & ledid & " values(?,?,'Dr',?,'Sale Journal',0,?,?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", vno.Text)
                        cmd.Parameters.AddWithValue("?", cdat.Text)
                        cmd.Parameters.AddWithValue("?", cBuy.Text)
                    End If
                End If

                ' The amount and remark parameters are added after the branch because all three
                ' inserts end with them.
                cmd.Parameters.AddWithValue("?", net.Text)
                cmd.Parameters.AddWithValue("?", crem.Text)
                ' A failure in this insert is reported, and the success message below is not
                ' shown.
                cmd.ExecuteNonQuery()
            Catch ex6 As Exception
                ' By this point the SaleItem row has already been inserted and stays in place.
                ' Exit Sub skips the refresh, but the outer Finally still closes the connection.
                MsgBox("Ledger Entry Not Saved." & Environment.NewLine & ex6.ToString)
                Exit Sub
            End Try

            MsgBox(" Successfully Saved Data.")

            ' The challan number is embedded in the query after CDbl, so only a numeric value
            ' reaches the SQL text.
            st = "select  * from SaleItem where Challan=" & CDbl(cNo.Text)
            showItem(st)

            ' The brand is cleared after each save, so the next save asks about a blank brand
            ' unless one is entered again.
            TyNa.Text = ""

        Catch ex As Exception
            ' Every exception from the outer block lands here, whatever its cause, including
            ' failures in the ledger lookup or the SaleItem insert.
            MsgBox("Challan Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally
            ' Finally closes the connection on every path, including the Exit Sub calls inside the
            ' Try.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the SaleItem rows that match the challan, commodity and brand,
    ''' then deletes the ledger rows that carry the current voucher number, and refreshes the list.
    ''' </summary>
    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        Try
            If (MessageBox.Show("Confirm Delete Item?", "Delete", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No) Then
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' All three values must match. A blank TyNa matches only rows that were saved with a
            ' blank brand.
            st = "delete from SaleITEM where Challan=? and Commodity=?  and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.Parameters.AddWithValue("?", Me.comm.Text)
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            r = cmd.ExecuteNonQuery

            Dim lid As Integer = LedgerId(Me.comm.Text)

            ' Ledger rows are removed by voucher number alone, in the table found from the
            ' commodity's ledger id.
            st = "delete from L" & lid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()

            st = "select  * from SaleITEM where Challan=" & CDbl(cNo.Text)
            showItem(st)

        Catch ex As Exception
            MsgBox("Improper Data. " & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adjusts Delivered in the table named "stock" plus chh for the date in cdat. "save" adds qn,
    ''' creating a row for that date if none exists. "delete" subtracts qn only when a row exists.
    ''' Any other oper value does nothing.
    ''' </summary>
    Sub GunnySale(oper As String, chh As String, qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            If oper = "save" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    ' A new row takes the date, qn in the fourth position, and zeros in the other
                    ' numeric positions.
                    st = "insert into stock" & chh & " values(?,0,0,?,0)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                    cmd.Parameters.AddWithValue("?", qn)
                Else
                    st = "update stock" & chh & " set Delivered=Delivered+?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", qn)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                End If
                r = cmd.ExecuteNonQuery
            Else
                If oper = "delete" Then

                    st = "select * from stock" & chh & " where SDate=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
                    ds1 = New DataSet
                    r = adp.Fill(ds1, "cha")
                    If r <> 0 Then
                        st = "update stock" & chh & " set Delivered=Delivered-?  where cdate(SDate)=cdate(?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", qn)
                        cmd.Parameters.AddWithValue("?", cdat.Text)
                        r = cmd.ExecuteNonQuery
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure here, including a missing stock table, is reported as a missing opening
            ' balance.
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' The buyer list is rebuilt on every click: it is cleared, then filled from Ledger column 1 in
    ''' case-insensitive name order, so entries are never duplicated.
    ''' </summary>
    Private Sub cBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBuy.Click
        st = "select * from Ledger order by ucase(Lname)"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        Dim i As Integer

        cBuy.Items.Clear()

        For i = 0 To r - 1
            cBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
        Next i

    End Sub

    ''' <summary>
    ''' Choosing a buyer selects rd33 and copies Ledger column 6 of the exact-name match into cAdd.
    ''' If no ledger has that name, cAdd is cleared.
    ''' </summary>
    Private Sub cBuy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBuy.SelectedIndexChanged
        rd33.Checked = True
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cBuy.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            If r = 0 Then
                MsgBox(" Invalid Buyer Data.")
                cAdd.Text = ""
                Exit Sub
            End If
            cAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' amt is recalculated only when focus leaves the rate box, as rate × quantity.
    ''' </summary>
    Private Sub rat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rat.Leave
        Try
            ' am is a Double, so the product keeps its fractional part when formatted. For
            ' example, 12.5 × 3.3 = 41.25 becomes "41.25".
            Dim am As Double
            am = CDbl(rat.Text) * CDbl(qt.Text)
            amt.Text = Format(am, "0.00")
        Catch ex As Exception
            ' If either box is empty or not numeric, CDbl throws and amt keeps its previous value.
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rat.TextChanged

    End Sub

    ''' <summary>
    ''' Presets the payment fields: the ledger name and group, the bank panel shown, and the buyer
    ''' text set to "Direct Sale".
    ''' </summary>
    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Text = "Cheque-in-Hand"
        lnagrp.Text = "Cash & Bank Balances"
        PanelBnk.Visible = True
        cBuy.Text = "Direct Sale"
    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rd33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.CheckedChanged

    End Sub

    ''' <summary>
    ''' Clears and disables the ledger name, clears the buyer text, and hides both bank panels.
    ''' </summary>
    Private Sub rd33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.Click
        lna.Text = ""
        lna.Enabled = False
        cBuy.Text = ""
        PanelBankto.Visible = False
        PanelBnk.Visible = False
    End Sub
End Class
