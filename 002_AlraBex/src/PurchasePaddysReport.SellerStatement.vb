' Records paddy purchases and produces seller and period reports from an OLE DB database whose SQL
' uses cdate for date comparisons. Choosing a receipt number loads that receipt's master row into
' the form and hands an item query to showItem. The report buttons empty and refill a staging
' table (PaddyPrint or SalePrint), set Type and stPrint, and then open RepotPRINT. RicePurchase
' adjusts a stock table for the date held in rdat, and PrintHeader builds receipt text into
' TextToPrint. The methods share cn, st, adp, cmd, r and the datasets, so each call overwrites
' whatever the previous one left in them.
Imports System.Data.OleDb
Partial Public Class PurchasePaddysReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The stock table name is "stock" followed by chh. "save" adds qn to Production for the date
    ''' in rdat.Text and inserts a new row when that date has none. "delete" subtracts qn only when
    ''' a row exists for the date. Any other oper value does nothing. Example: if a row for the date
    ''' exists and qn is 12.5, Production rises by 12.5.
    ''' </summary>
    Sub RicePurchase(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            If oper = "save" Then
                ' The number of rows returned, r, decides below whether the save path inserts a
                ' row or updates one.
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    ' The VALUES list has no column names, so it relies on the table's column
                    ' order. The date parameter comes first and qn is the third value.
                    st = "insert into stock" & chh & " values(?,0," & qn & ",0,0)"
                Else : st = "update stock" & chh & " set Production=Production+" & qn & "  where cdate(SDate)=cdate(?)"
                End If
                ' The insert and the update each have exactly one placeholder, so the single date
                ' parameter added next serves either statement.
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", rdat.Text)
                r = cmd.ExecuteNonQuery()
            ElseIf oper = "delete" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' If there is no row for the date there is nothing to subtract from, so the delete
                ' path leaves the table unchanged.
                If r = 0 Then

                Else : st = "update stock" & chh & " set Production=Production-" & qn & "  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If
        Catch ex As Exception
            ' Every failure is reported as a missing opening balance for chh, including a stock
            ' table that does not exist, and the exception text is appended.
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Fills the form's fields from PaddyMaster columns 1 to 18 by position, skipping column 6. The
    ''' positions depend on the table's column order. It then builds an item query from column 0 and
    ''' passes it to showItem.
    ''' </summary>
    Private Sub rNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo.SelectedIndexChanged

        Try
            st = "select  * from PaddyMaster where Receipt_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rNo.Text)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then MsgBox(" Invalid Receipt_NO.") : Exit Sub
            ' RicePurchase later reads rdat.Text as the stock date, so that date comes from
            ' whichever receipt was loaded here.
            rdat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            rBuy.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
            rAdd.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
            tno.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            rrem.Text = ds1.Tables("cha").Rows(0).Item(5).ToString
            TRq.Text = ds1.Tables("cha").Rows(0).Item(7).ToString
            NTb.Text = ds1.Tables("cha").Rows(0).Item(8).ToString
            ckg.Text = ds1.Tables("cha").Rows(0).Item(9).ToString
            uCh.Text = ds1.Tables("cha").Rows(0).Item(10).ToString
            NetQ.Text = ds1.Tables("cha").Rows(0).Item(11).ToString
            gamt.Text = ds1.Tables("cha").Rows(0).Item(12).ToString
            vno.Text = ds1.Tables("cha").Rows(0).Item(13).ToString
            KHq.Text = ds1.Tables("cha").Rows(0).Item(14).ToString
            BGq.Text = ds1.Tables("cha").Rows(0).Item(15).ToString
            kExp.Text = ds1.Tables("cha").Rows(0).Item(16).ToString
            adv.Text = ds1.Tables("cha").Rows(0).Item(17).ToString
            OtherAmt.Text = ds1.Tables("cha").Rows(0).Item(18).ToString
            ' The receipt number is placed in the SQL without quotes, so the comparison is
            ' numeric.
            st = "select  * from PaddyItem where Receipt_NO=" & ds1.Tables("cha").Rows(0).Item(0).ToString
            showItem(st)

        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally

        End Try
    End Sub
    Private Sub rShExAmt_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rShExAmt.Click
        Try
            ' Amount is rate times quantity, formatted to two decimals. For example, 25 × 4 gives
            ' "100.00". Non-numeric text makes CDbl throw, and the Catch below handles it.
            rShExAmt.Text = Format(CDbl(rShExRat.Text) * CDbl(rShExQt.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rShExAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExAmt.TextChanged

    End Sub
    ''' <summary>
    ''' Deletes the rows with VNo equal to vn from each table named in tables. Each delete has its
    ''' own Try, so a table that fails does not stop the remaining tables.
    ''' </summary>
    Shared Sub deleteLedgerEntry(ByVal vn As Integer)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            For i = 0 To tables.Length - 1
                Try
                    st = "delete from " & tables(i) & " where VNo=" & vn
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
        Finally
            ' The connection is closed here whether or not the deletes succeeded.
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a seller statement for rBuy between dp1 and dp2. The grid first shows the joined
    ''' rows. PaddyPrint is then rebuilt from the same rows and stamped with the period, the receipt
    ''' count and a net amount. Finally the grid is reloaded from PaddyPrint and the report form
    ''' opens.
    ''' </summary>
    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totSeller.Click
        If rBuy.Text = "" Then MsgBox("Seller Not Selected.") : Exit Sub
        Try


            st = "select mm.*,i.Commodity,i.Bags,i.BaseQty,i.MoisPercent,i.MoisQty,i.LessPerQtl,i.LessQtl,i.Qty,i.Rate,i.Amount,i.UnderPaddy " & _
                               " from PaddyMaster mm,PaddyItem i " & _
                               " where mm.Receipt_NO =i.Receipt_NO and mm.seller=? and cdate(mm.Receipt_Dat) between cdate(?) and cdate(?) order by cdate(mm.Receipt_Dat)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            dsDepo = New DataSet
            ' DataSource is assigned before the fill and again afterwards together with
            ' DataMember, so the grid ends up bound to the "cha" table.
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            Me.co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Emptying PaddyPrint first means it holds only this statement's rows.
            st = "delete from PaddyPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The insert has no column list, so PaddyPrint's columns must match mm.* followed by
            ' the listed item columns, in that order.
            st = "insert into PaddyPrint select mm.*,i.Commodity,i.Bags,i.BaseQty,i.MoisPercent,i.MoisQty,i.LessPerQtl,i.LessQtl,i.Qty,i.Rate,i.Amount,i.UnderPaddy " & _
                " from PaddyMaster mm,PaddyItem i " & _
                " where mm.Receipt_NO =i.Receipt_NO and seller=? and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(mm.Receipt_Dat)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", rBuy.Text)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Every staged row receives the same period text, made from dp1 and dp2 joined by " To
            ' ".
            st = "update PaddyPrint set note1=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' This counts receipts, not item rows. For example, 3 receipts holding 5 items give
            ' VNo = 3 on all 5 staged rows.
            st = "select count(*)  from PaddyMaster where seller=? and cdate(Receipt_Dat) between cdate(?) and cdate(?)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds2 As New DataSet
            adp.Fill(ds2, "cha")
            Dim recPNo As Single = 0
            If Not ds2.Tables("cha").Rows(0).Item(0).ToString = "" Then recPNo = ds2.Tables("cha").Rows(0).Item(0).ToString
            st = "update PaddyPrint set VNo=" & recPNo
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' The count protects the sums. When no receipts match, the sums come back empty, so
            ' the three totals are skipped and stay 0.
            st = "select count(*),sum(BagCharge),sum(KhorakiExp),sum(Advance)  from PaddyMaster where seller=? and cdate(Receipt_Dat) between cdate(?) and cdate(?)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As New DataSet
            adp.Fill(ds, "cha")
            Dim othAmt As Double = 0, totkExp As Double = 0, totadv As Double = 0
            If Not ds.Tables("cha").Rows(0).Item(0).ToString = "0" Then
                othAmt = ds.Tables("cha").Rows(0).Item(1).ToString
                totkExp = ds.Tables("cha").Rows(0).Item(2).ToString
                totadv = ds.Tables("cha").Rows(0).Item(3).ToString
            End If
            st = "select sum(i.Amount)  from PaddyMaster mm,PaddyItem i  where mm.Receipt_NO =i.Receipt_NO and seller=? and cdate(Receipt_Dat) between cdate(?) and cdate(?)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds1 As New DataSet
            adp.Fill(ds1, "cha")
            Dim totAmt As Double = 0
            If Not ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then totAmt = ds1.Tables("cha").Rows(0).Item(0).ToString
            ' The net amount is item amounts plus bag charge plus khoraki expense minus advance,
            ' rounded to a whole number. For example, 10000 + 200 + 150 − 1000 gives 9350. The
            ' same figure is written to every staged row.
            st = "update PaddyPrint set NetAmount=" & Format(totAmt + othAmt + totkExp - totadv, "0")
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' stPrint keeps this ordered query, and Type keeps the report kind, both set before
            ' RepotPRINT is opened.
            st = "select * from PaddyPrint order by cdate(Receipt_Dat),Receipt_NO"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            Me.co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
        ' These lines run after Finally, so the report form opens even after an error message has
        ' been shown.
        Type = "PaddyPurchaseDate"
        Dim fr As New RepotPRINT
        fr.Show()
    End Sub
    ''' <summary>
    ''' Lists every purchase item in the dp1–dp2 period and totals bags (column 4), quantity (column
    ''' 5) and amount (column 7). It then refills SalePrint from the same rows, mapping the receipt
    ''' number to Challan and the seller to Buyer.
    ''' </summary>
    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click


        st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy,Vehicle from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        Me.co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170
        Dim totbg As Double = 0, totqt As Double = 0, totam As Double = 0
        ' The loop runs over the r rows returned by the fill. For example, rows with 10 and 15
        ' bags give totalB = 25.
        For i = 0 To r - 1
            totbg = totbg + dsDepo.Tables("cha").Rows(i).Item(4).ToString
            totqt = totqt + dsDepo.Tables("cha").Rows(i).Item(5).ToString
            totam = totam + dsDepo.Tables("cha").Rows(i).Item(7).ToString
        Next
        totalB.Text = totbg
        totalQ.Text = totqt
        totalAmt.Text = Format(totam, "0.00")

        Try
            Type = "BillDetail"

            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrint(Challan,Challan_Date,Buyer,Commodity,Bags,Qty,Rate,Amount,Vehicle)" & _
                " select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,Vehicle " & _
                " from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            ' The SalePrint columns that have no purchase equivalent are set to zero or to a fixed
            ' label, and Remark takes the period text.
            st = "update SalePrint set KgPerBag=0,GSTAmt=0,LessAmt=0,NetAmt=0,Remark=?,BankDetails='ALL Purchase Detail Report'"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Challan"
            stPrint = st
            Dim fr As New RepotPRINT
            fr.Show()
        Catch ex As Exception
            ' Every failure shows this same message followed by the exception text.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' On each click the vehicle list is rebuilt from the distinct Vehicle values, sorted by that
    ''' column.
    ''' </summary>
    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        st = "select distinct Vehicle from PaddyMaster order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        tno.Items.Clear()
        For i = 0 To r - 1
            tno.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub
    Private Sub cun_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cun.TextChanged

    End Sub
    ''' <summary>
    ''' Opens a ledger entry preset to the current seller under Sundry Creditors. Update and remove
    ''' are hidden, so only a new entry can be made.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim fr As New LedgerEntry
        fr.rLi.Checked = True
        fr.leg.Text = rBuy.Text
        fr.grp.Text = "Sundry Creditors"
        fr.updat.Visible = False
        fr.remov.Visible = False
        fr.Show()
    End Sub
    Private Sub moisAmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moisAmt.Click

    End Sub

    Private Sub moisAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moisAmt.TextChanged

    End Sub

    ''' <summary>
    ''' Selects the receipt printer by a fixed name when the form loads. If that throws, the printer
    ''' setting is left as it was.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono (System.Drawing over CUPS) throws when no printer of this name is installed; Windows does not.
        Try
            PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds TextToPrint from scratch in this order: centred title, header block, the details of
    ''' the receipt in rNo.Text, then column headings. If the receipt is not found it shows a
    ''' message and exits, so TextToPrint keeps only the title and header lines.
    ''' </summary>
    Public Sub PrintHeader()
        TextToPrint = ""
        Dim x As Integer
        Dim fname0 As String = ""
        Dim Space As String
        Dim sName As String = ""
        x = sName.Length

        st = "Purchase Receipt of Paddy"
        x = st.Length
        ' The title is centred within 40 characters. "Purchase Receipt of Paddy" is 25 characters,
        ' so (40 − 25) / 2 = 7.5, and Math.Round rounds half to even, giving 8 spaces.
        Space = New String(" "c, CInt(Math.Round(((40 - x) / 2))))
        TextToPrint += Space & st + Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine
        st = "Greenfield Grain Traders"
        TextToPrint += st + Environment.NewLine
        st = "Riverside, Eastmarket"
        TextToPrint += st + Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine
        ' The explicit column list fixes positions 0 to 12, and the assignments below read those
        ' positions.
        st = "select  Receipt_NO, Receipt_Dat, Seller, SellerAddress, Vehicle, Remark, TotalBag, BagIssued, TRqty, KhadLess, BagLess, NetQty, NetAmount " & _
             " from PaddyMaster mm where Receipt_NO=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rNo.Text)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")


        If r <> 0 Then
            ' This local rNo hides the combo box of the same name inside this block. Val drops
            ' leading zeros, so "0012" becomes "12".
            Dim tbg As String, tkg As String, rNo As String = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Dim sDate As String = ds1.Tables("cha").Rows(0).Item(1).ToString
            Dim Add As String
            Dim [Rem] As String, Ncost As String, gam As String, vno As String, khadQty As String, bagQty As String, BgL As String, expAmt As String, advAmt As String, othamt As String, Nmoi As String, noq As String, gstm As String, Netamt As String
            Dim buyer As String = ds1.Tables("cha").Rows(0).Item(2).ToString
            Add = ds1.Tables("cha").Rows(0).Item(3).ToString
            Dim vehno As String = ds1.Tables("cha").Rows(0).Item(4).ToString
            [Rem] = ds1.Tables("cha").Rows(0).Item(5).ToString
            tbg = ds1.Tables("cha").Rows(0).Item(6).ToString
            bagQty = ds1.Tables("cha").Rows(0).Item(7).ToString
            Ncost = ds1.Tables("cha").Rows(0).Item(8).ToString
            khadQty = ds1.Tables("cha").Rows(0).Item(9).ToString
            BgL = ds1.Tables("cha").Rows(0).Item(10).ToString
            noq = ds1.Tables("cha").Rows(0).Item(11).ToString
            Netamt = ds1.Tables("cha").Rows(0).Item(12).ToString

            st = "Receipt No.: " & rNo & ",    Date: " & sDate
            TextToPrint += st + Environment.NewLine + Environment.NewLine
            st = "Seller Name: " & buyer
            TextToPrint += st + Environment.NewLine
            st = "Address : " & Add
            TextToPrint += st + Environment.NewLine
            st = "Vehicle : " & vehno
            TextToPrint += st + Environment.NewLine
            st = "----------------------------------------^--"
            TextToPrint += st + Environment.NewLine
            ' Val returns 0 for empty or non-numeric text, so these lines print "0.00" instead of
            ' throwing.
            st = "T.R.Qty in Qtl  : " & Format(Val(Ncost), "0.00") & ",  Bags: " & tbg
            TextToPrint += st + Environment.NewLine
            st = "Khad Less in Qtl: " & Format(Val(khadQty), "0.00")
            TextToPrint += st + Environment.NewLine
            st = "Bags Less in Qtl: " & Format(Val(BgL), "0.00") & ",  Empty Bags: " & bagQty
            TextToPrint += st + Environment.NewLine
            st = "Net Quantity    : " & Format(Val(noq), "0.00")
            TextToPrint += st + Environment.NewLine

        Else
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If

        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine
        ' The column headings are left-aligned in fields 22, 10 and 10 characters wide to line up
        ' with the receipt text.
        forma = "{0,-22} {1,-10} {2,-10}"
        st = String.Format(forma, "ITEM", "QTY", "AMT.")
        TextToPrint += st + Environment.NewLine
        st = "BAG, RATE"
        TextToPrint += st + Environment.NewLine
        forma3 = "{0,-22}"
        st = String.Format(forma3, "Kg/BAG")
        TextToPrint += st + Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine

    End Sub
End Class
