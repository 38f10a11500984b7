' Rebuilds a per-commodity stock register from the ledger tables in one confirmed click. Opening
' figures are read from the commo table. For each commodity the handler recreates a dedicated
' Stock table and seeds it with an opening row dated at the first commodity row's start date. It
' then folds in day-grouped purchase, milling, return, sale and milling-consumption totals. Each
' day is written by updating the row for that date, or inserting one when no row matched. The
' processed names are collected in arr, passed to stockCommNew one by one, and finally rewritten
' into the stock table as one row per commodity.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop

Partial Public Class stock
    Inherits System.Windows.Forms.Form


    Private Sub newLocaStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newLocaStock.Click

        ' Any answer other than Yes leaves before any table is touched.
        If MessageBox.Show("Stock Register Creation Takes Few Minutes, Confirm Create?", "Create", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim aData As Double
        ' Slot 0 of arr is never filled; names are stored from index 1 upward, which is why both
        ' later loops start at 1.
        ReDim arr(0)
        Dim opeQty, opeRat As Double
        Dim n As Int32 = 0

        Dim cha, st1 As String
        Dim cnt, cnt1 As Int32
        Dim i As Int32

        If (cn.State = ConnectionState.Closed) Then cn.Open()
        ds1 = New DataSet
        st = "select * from Commo"
        ' Because _ is a single-character wildcard here, this excludes names ending in PADDY
        ' preceded by at least one character, while names such as PADDY_X stay in.
        st = "select * from commo where Commodity NOT like '%_PADDY' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        ' Fill returns the number of rows added, so zero means commo has no rows and the handler
        ' stops before creating anything.
        If r <> 0 Then
            ' Every commodity's opening row and every date-range query below uses this single
            ' start date from column 3 of the first commo row.
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString()
        Else
            MsgBox("Opening Data Not Present.")
            Exit Sub
        End If

        Try

            st = "select * from Commo"
            st = "select * from commo where Commodity NOT like '%_PADDY' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Int32
            r = adp.Fill(ds, "cha")
            For i = 0 To r - 1

                cha = ds.Tables("cha").Rows(i).Item(0).ToString()
                ' Each ToString result is converted implicitly to Double; an empty or non-numeric
                ' cell throws, and the outer Catch then ends the whole loop.
                aData = ds.Tables("cha").Rows(i).Item(2).ToString()
                opeQty = ds.Tables("cha").Rows(i).Item(1).ToString()
                opeRat = ds.Tables("cha").Rows(i).Item(4).ToString()

                ' These names never get a Stock table, are not added to arr, and are dropped from
                ' the stock list rebuilt at the end.
                If cha = "AGRA" Or cha = "PACHA_AGRA" Or cha = "DHULA" Or cha = "REJECT_BAGS" Or cha = "CHITA" Or cha = "KOMA_KHUD" Then Continue For

                Me.Cursor = Cursors.WaitCursor

                Try
                    ' If the table already exists, CREATE fails and the Catch drops and recreates
                    ' it, so every run starts from an empty table; if the drop also fails, the
                    ' exception reaches the outer Catch and no later commodity is processed.
                    st = "CREATE TABLE Stock" & cha & "(SDate text primary key,OpeBag number,OpeQty number,OpeRat number,OpeAmt number,PurBag number,PurQty number,PurRat number,PurAmt number,IssBag number,IssQty number,IssRat number,IssAmt number)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "Drop Table Stock" & cha
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    st = "CREATE TABLE Stock" & cha & "(SDate text primary key,OpeBag number,OpeQty number,OpeRat number,OpeAmt number,PurBag number,PurQty number,PurRat number,PurAmt number,IssBag number,IssQty number,IssRat number,IssAmt number)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                ' Values map by position to SDate, OpeBag, OpeQty, OpeRat, OpeAmt: OpeBag gets
                ' column 4, OpeQty column 2, OpeRat column 1, and OpeAmt their product. For
                ' example, column 1 = 25 and column 2 = 100 gives OpeAmt 2500.
                st = "insert into Stock" + cha + " values(?," & opeRat & "," & aData & "," & opeQty & "," & opeQty * aData & ",0,0,0,0,0,0,0,0)"

                ' Only SDate is a parameter; the numbers are already embedded in the SQL text.
                cmd = CreateStockCommand(st, startDat)

                ' Purchases dated on the start date later update this opening row rather than
                ' inserting a second one, because SDate is the primary key.
                cnt = cmd.ExecuteNonQuery()

                ' Names containing PADDY_ take their purchases from the paddy receipt tables,
                ' matched on UnderPaddy; all other names use rice purchase challans matched on
                ' Commodity.
                If cha.Contains("PADDY_") Then
                    st = "select mm.Receipt_Dat,sum(Bags),sum(Qty),format(sum(Amount)/sum(Qty),'0.00'),sum(Amount) from PaddyMaster mm,PaddyItem ii  where mm.Receipt_NO =ii.Receipt_NO and Commodity=? and cdate(mm.Receipt_Dat)>=cdate(?) and cdate(mm.Receipt_Dat)<=cdate(?) group by mm.Receipt_Dat"
                    st = "select mm.Receipt_Dat,sum(Bags),sum(Qty),format(sum(Amount)/sum(Qty),'0.00'),sum(Amount) from PaddyMaster mm,PaddyItem ii  where mm.Receipt_NO =ii.Receipt_NO and UnderPaddy=? and cdate(mm.Receipt_Dat)>=cdate(?) and cdate(mm.Receipt_Dat)<=cdate(?) group by mm.Receipt_Dat"

                Else
                    ' Rows are grouped by date, and the rate is the day's amount divided by its
                    ' quantity. For example, challans of 10 qty for 200 and 30 qty for 900 on one
                    ' day give 1100/40 = 27.50.
                    st = "select Challan_Date,sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from PurchaseRiceMaster mm,PurchaseRiceItem ii  where mm.Challan = ii.Challan and Commodity=? and cdate(mm.Challan_Date)>=cdate(?) and cdate(mm.Challan_Date)<=cdate(?) group by Challan_Date"
                End If
                ' OleDb placeholders are positional, so the values must stay in query order:
                ' commodity, lower date, then the upper date from dp.Text.
                adp = New OleDbDataAdapter(CreateStockCommand(st, cha, startDat, dp.Text))
                Dim ds0 As New DataSet
                cnt = adp.Fill(ds0, "cha")
                For k = 0 To cnt - 1

                    Dim PDat As String = ds0.Tables("cha").Rows(k).Item(0).ToString()
                    Dim PBag As String = ds0.Tables("cha").Rows(k).Item(1).ToString()
                    Dim PQty As String = ds0.Tables("cha").Rows(k).Item(2).ToString()
                    Dim PRat As String = ds0.Tables("cha").Rows(k).Item(3).ToString()
                    Dim PAmt As String = ds0.Tables("cha").Rows(k).Item(4).ToString()

                    ' Purchases are the first source for the Pur columns, so they overwrite; the
                    ' milling and sales-return passes below add on top and must run after this
                    ' one.
                    st = "Update Stock" + cha + " set PurBag=" + PBag + ",PurQty=" + PQty + ",PurRat=" + PRat + ",PurAmt=" + PAmt + " where  SDate=?"

                    cmd = CreateStockCommand(st, PDat)
                    cnt1 = cmd.ExecuteNonQuery()
                    ' Zero affected rows means no row exists for that date yet, so a new row is
                    ' inserted with the purchase figures and zeros elsewhere.
                    If cnt1 = 0 Then
                        st = "insert into Stock" + cha + " values(?,0,0,0,0," & PBag & "," & PQty & "," & PRat & "," & PAmt & ",0,0,0,0)"
                        cmd = CreateStockCommand(st, PDat)
                        cmd.ExecuteNonQuery()
                    End If
                Next
                Dim ADD As Int32 = 0
                ' The milling queries other than rice have only the two date placeholders, so this
                ' default list is used for them.
                Dim millParams As Object() = {startDat, dp.Text}

                ' RICE names other than bran and broken take their quantity from RiceName matches.
                ' The *0 expressions force bags, rate and amount to zero while keeping the
                ' five-column shape the loop below expects.
                If cha.Contains("RICE") And Not cha.Contains("BRAN") And Not cha.Contains("BROKEN") Then
                    st = "select SDate,sum(RiceQty)*0 as bag,sum(RiceQty),count(*)*0,count(*)*0 from MillingMaster mm  where RiceName=? and cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                    ' Rice needs a third leading value because its query filters on RiceName
                    ' before the two dates.
                    millParams = New Object() {cha, startDat, dp.Text}
                ElseIf cha = "SILKY_BRAN" Then
                    st = "select SDate,sum(SilkyBranBag),sum(SilkyBranQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "RICE_BRAN" Then
                    st = "select SDate,sum(OilBranBag),sum(OilBranQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "BROKEN_RICE" Then
                    st = "select SDate,sum(BrokenBag),sum(BrokenQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "HUSK" Then
                    st = "select SDate,sum(HuskBag),sum(HuskQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "KOMA_KHUD" Then
                    st = "select SDate,sum(KomaKhudBag),sum(KomaKhudQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "KHUD" Then
                    st = "select SDate,sum(BhaloKhudBag),sum(BhaloKhudQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "REJECTION" Then
                    st = "select SDate,sum(RejectionBag),sum(RejectionQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "KURA" Then
                    st = "select SDate,sum(KuraBag),sum(KuraQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "PACHA_AGRA" Then
                    st = "select SDate,sum(PachaAgraBag),sum(PachaAgraQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "AGRA" Then
                    st = "select SDate,sum(AgraBag),sum(AgraQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "CHITA" Then
                    st = "select SDate,sum(ChitaBag),sum(ChitaQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                ElseIf cha = "DHULA" Then
                    st = "select SDate,sum(DhulaBag),sum(DhulaQty),count(*)*0,count(*)*0 from MillingMaster mm where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"
                Else
                    ' A commodity with no milling-output column gets no milling rows and skips the
                    ' block below.
                    ADD = 1
                End If

                If ADD = 0 Then

                    ' Passing an Object array to a ParamArray parameter hands the array over as
                    ' the whole value list, so millParams becomes the command's parameters in
                    ' order.
                    adp = New OleDbDataAdapter(CreateStockCommand(st, millParams))
                    Dim ds6 As New DataSet
                    cnt = adp.Fill(ds6, "cha")
                    For k = 0 To cnt - 1
                        Dim DAT As String = ds6.Tables("cha").Rows(k).Item(0).ToString()
                        Dim BAG As String = ds6.Tables("cha").Rows(k).Item(1).ToString()
                        Dim QTY As String = ds6.Tables("cha").Rows(k).Item(2).ToString()
                        Dim RAT As String = ds6.Tables("cha").Rows(k).Item(3).ToString()
                        Dim AMT As String = ds6.Tables("cha").Rows(k).Item(4).ToString()
                        ' Milling output is added onto any purchase figures already in the day's
                        ' row; the Pur columns therefore hold purchases plus production.
                        st = "Update Stock" + cha + " set PurBag=PurBag+" + BAG + ",PurQty=PurQty+" + QTY + ",PurRat=PurRat+" + RAT + ",PurAmt=PurAmt+" + AMT + " where  SDate=?"
                        cmd = CreateStockCommand(st, DAT)
                        cnt1 = cmd.ExecuteNonQuery()
                        If cnt1 = 0 Then
                            st = "insert into Stock" + cha + " values(?,0,0,0,0," & BAG & "," & QTY & "," & RAT & "," & AMT & ",0,0,0,0)"
                            cmd = CreateStockCommand(st, DAT)
                            cmd.ExecuteNonQuery()
                        End If
                    Next
                End If

                ' Sales returns are also added into the Pur columns, after purchases and milling
                ' output.
                st = "select Challan_Date,sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from SaleMasterRetu mm,SaleItemRetu ii  where mm.Challan = ii.Challan and Commodity=? and cdate(mm.Challan_Date)>=cdate(?) and cdate(mm.Challan_Date)<=cdate(?) group by Challan_Date"
                adp = New OleDbDataAdapter(CreateStockCommand(st, cha, startDat, dp.Text))
                Dim ds5 As New DataSet
                cnt = adp.Fill(ds5, "cha")
                For k = 0 To cnt - 1
                    Dim DAT As String = ds5.Tables("cha").Rows(k).Item(0).ToString()
                    Dim BAG As String = ds5.Tables("cha").Rows(k).Item(1).ToString()
                    Dim QTY As String = ds5.Tables("cha").Rows(k).Item(2).ToString()
                    Dim RAT As String = ds5.Tables("cha").Rows(k).Item(3).ToString()
                    Dim AMT As String = ds5.Tables("cha").Rows(k).Item(4).ToString()
                    st = "Update Stock" + cha + " set PurBag=PurBag+" + BAG + ",PurQty=PurQty+" + QTY + ",PurRat=PurRat+" + RAT + ",PurAmt=PurAmt+" + AMT + " where  SDate=?"
                    cmd = CreateStockCommand(st, DAT)
                    cnt1 = cmd.ExecuteNonQuery()
                    If cnt1 = 0 Then
                        st = "insert into Stock" + cha + " values(?,0,0,0,0," & BAG & "," & QTY & "," & RAT & "," & AMT & ",0,0,0,0)"
                        cmd = CreateStockCommand(st, DAT)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' Sales are the first source to write the Iss columns and use plain assignment.
                ' They must run before purchase returns and the second sales source, which add
                ' on top.
                st = "select Challan_Date,sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from SaleMaster mm,SaleItem ii  where mm.Challan = ii.Challan and Commodity=? and cdate(mm.Challan_Date)>=cdate(?) and cdate(mm.Challan_Date)<=cdate(?) group by Challan_Date"
                adp = New OleDbDataAdapter(CreateStockCommand(st, cha, startDat, dp.Text))
                Dim ds1 As New DataSet
                cnt = adp.Fill(ds1, "cha")
                For k = 0 To cnt - 1
                    Dim DAT As String = ds1.Tables("cha").Rows(k).Item(0).ToString()
                    Dim BAG As String = ds1.Tables("cha").Rows(k).Item(1).ToString()
                    Dim QTY As String = ds1.Tables("cha").Rows(k).Item(2).ToString()
                    Dim RAT As String = ds1.Tables("cha").Rows(k).Item(3).ToString()
                    Dim AMT As String = ds1.Tables("cha").Rows(k).Item(4).ToString()
                    st = "Update Stock" + cha + " set IssBag=" + BAG + ",IssQty=" + QTY + ",IssRat=" + RAT + ",IssAmt=" + AMT + " where  SDate=?"
                    cmd = CreateStockCommand(st, DAT)
                    cnt1 = cmd.ExecuteNonQuery()
                    If cnt1 = 0 Then
                        st = "insert into Stock" + cha + " values(?,0,0,0,0,0,0,0,0," & BAG & "," & QTY & "," & RAT & "," & AMT & ")"
                        cmd = CreateStockCommand(st, DAT)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' Purchase returns count as issues and are added to whatever the sales pass left
                ' in the Iss columns.
                st = "select Challan_Date,sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from PurchaseRiceMasterRetu mm,PurchaseRiceItemRetu ii  where mm.Challan = ii.Challan and Commodity=? and cdate(mm.Challan_Date)>=cdate(?) and cdate(mm.Challan_Date)<=cdate(?) group by Challan_Date"
                adp = New OleDbDataAdapter(CreateStockCommand(st, cha, startDat, dp.Text))
                Dim ds2 As New DataSet
                cnt = adp.Fill(ds2, "cha")
                For k = 0 To cnt - 1
                    Dim DAT As String = ds2.Tables("cha").Rows(k).Item(0).ToString()
                    Dim BAG As String = ds2.Tables("cha").Rows(k).Item(1).ToString()
                    Dim QTY As String = ds2.Tables("cha").Rows(k).Item(2).ToString()
                    Dim RAT As String = ds2.Tables("cha").Rows(k).Item(3).ToString()
                    Dim AMT As String = ds2.Tables("cha").Rows(k).Item(4).ToString()
                    st = "Update Stock" + cha + " set IssBag=IssBag+" + BAG + ",IssQty=IssQty+" + QTY + ",IssRat=IssRat+" + RAT + ",IssAmt=IssAmt+" + AMT + " where  SDate=?"
                    cmd = CreateStockCommand(st, DAT)
                    cnt1 = cmd.ExecuteNonQuery()
                    If cnt1 = 0 Then
                        st = "insert into Stock" + cha + " values(?,0,0,0,0,0,0,0,0," & BAG & "," & QTY & "," & RAT & "," & AMT & ")"
                        cmd = CreateStockCommand(st, DAT)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' The second sales source adds on top of sales and purchase returns for the same
                ' date.
                st = "select Challan_Date,sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from SaleMasterComp mm,SaleItemComp ii  where mm.Challan = ii.Challan and Commodity=? and cdate(mm.Challan_Date)>=cdate(?) and cdate(mm.Challan_Date)<=cdate(?) group by Challan_Date"
                adp = New OleDbDataAdapter(CreateStockCommand(st, cha, startDat, dp.Text))
                Dim ds3 As New DataSet
                cnt = adp.Fill(ds3, "cha")
                For k = 0 To cnt - 1
                    Dim DAT As String = ds3.Tables("cha").Rows(k).Item(0).ToString()
                    Dim BAG As String = ds3.Tables("cha").Rows(k).Item(1).ToString()
                    Dim QTY As String = ds3.Tables("cha").Rows(k).Item(2).ToString()
                    Dim RAT As String = ds3.Tables("cha").Rows(k).Item(3).ToString()
                    Dim AMT As String = ds3.Tables("cha").Rows(k).Item(4).ToString()
                    st = "Update Stock" + cha + " set IssBag=IssBag+" + BAG + ",IssQty=IssQty+" + QTY + ",IssRat=IssRat+" + RAT + ",IssAmt=IssAmt+" + AMT + " where  SDate=?"
                    cmd = CreateStockCommand(st, DAT)
                    cnt1 = cmd.ExecuteNonQuery()
                    If cnt1 = 0 Then
                        st = "insert into Stock" + cha + " values(?,0,0,0,0,0,0,0,0," & BAG & "," & QTY & "," & RAT & "," & AMT & ")"
                        cmd = CreateStockCommand(st, DAT)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' Only names containing PADDY get milling consumption as an issue, summed from
                ' milling items by PaddyName.
                If cha.Contains("PADDY") Then

                    ' A failure here only shows the message; the commodity is still recorded in
                    ' arr and the outer loop continues.
                    Try

                        st = "select mm.SDate,sum(ii.Bag),sum(ii.Qty),count(*)*0,count(*)*0 from MillingMaster mm, MillingItem ii  where mm.BatchNo=ii.BatchNo and ii.PaddyName=? and cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?) group by SDate"

                        adp = New OleDbDataAdapter(CreateStockCommand(st, cha, startDat, dp.Text))
                        Dim ds4 As New DataSet
                        cnt = adp.Fill(ds4, "cha")
                        For k = 0 To cnt - 1
                            Dim DAT As String = ds4.Tables("cha").Rows(k).Item(0).ToString()
                            Dim BAG As String = ds4.Tables("cha").Rows(k).Item(1).ToString()
                            Dim QTY As String = ds4.Tables("cha").Rows(k).Item(2).ToString()
                            Dim RAT As String = ds4.Tables("cha").Rows(k).Item(3).ToString()
                            Dim AMT As String = ds4.Tables("cha").Rows(k).Item(4).ToString()
                            st = "Update Stock" + cha + " set IssBag=IssBag+" + BAG + ",IssQty=IssQty+" + QTY + ",IssRat=IssRat+" + RAT + ",IssAmt=IssAmt+" + AMT + " where  SDate=?"
                            cmd = CreateStockCommand(st, DAT)
                            cnt1 = cmd.ExecuteNonQuery()
                            If cnt1 = 0 Then
                                st = "insert into Stock" + cha + " values(?,0,0,0,0,0,0,0,0," & BAG & "," & QTY & "," & RAT & "," & AMT & ")"
                                cmd = CreateStockCommand(st, DAT)
                                cmd.ExecuteNonQuery()
                            End If
                        Next

                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try


                End If

                n = n + 1

                ' Preserve keeps names already collected while the array grows by one slot per
                ' completed commodity.
                ReDim Preserve arr(n)
                arr(n) = cha

            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed whether the loop finished or failed, so arr may hold only
            ' the commodities completed before an error.
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try


        ' The wait cursor is set again because the Finally above restored the default.
        Me.Cursor = Cursors.WaitCursor

        For i = 1 To arr.Length - 1

            Try
                st1 = arr(i)
                ' Each commodity is passed to stockCommNew on its own. An exception is swallowed,
                ' so one failing name does not stop the rest or the list rebuild below.
                stockCommNew(st1)
            Catch ex As Exception

            End Try
        Next

        Try


            ' stockCommNew may leave the connection in either state, so it is opened only if
            ' closed.
            If (cn.State = ConnectionState.Closed) Then cn.Open()

            ' The whole stock list is cleared and rebuilt from arr, so names not processed in this
            ' run disappear from it.
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            For i = 1 To arr.Length - 1

                st1 = arr(i)
                ' Each row holds the commodity name, an empty text column and three zeros.
                st = "insert into stock values(?,'',0,0,0)"

                cmd = CreateStockCommand(st, st1)
                cmd.ExecuteNonQuery()

            Next

            ' This message appears once every insert has succeeded; a failure jumps to the Catch,
            ' and the Finally below still restores the cursor.
            MsgBox("Successfully Stock Register Created.")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Adds one parameter per value in argument order. The "?" name is ignored by OleDb, so values
    ''' bind to placeholders purely by position, and the caller must supply exactly as many as the
    ''' SQL contains.
    ''' </summary>
    Private Function CreateStockCommand(ByVal sql As String, ByVal ParamArray values() As Object) As OleDbCommand
        Dim command As New OleDbCommand(sql, cn)
        For Each value As Object In values
            command.Parameters.AddWithValue("?", value)
        Next
        Return command
    End Function

End Class
