' Computes opening, purchase, sale and closing stock figures for a date range taken from the dp1
' and dp2 texts, and stores them as formatted strings in commo.openS, commo.Pur, commo.Sal and
' commo.closeS. StockBalance values a group of commodities, and StockBalanceRice values a single
' commodity. StockBalanceRice deletes and refills a commodity's stock...Temp table with one row
' per day. StockBalance later reads those same Temp tables for its closing quantities, so its
' closing value depends on when each commodity's ledger was last rebuilt. Errors inside
' StockBalance's per-commodity loop and anywhere in StockBalanceRice are shown in message boxes
' instead of being thrown.
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ' *** Member variables for Commodity Table ***

    Private Shared Function StockTable(ByVal name As String) As String
        ' A "]" would end the quoted identifier early and let the rest of the name run on as SQL,
        ' so such names are refused before any query is built.
        If name.Contains("]") Then
            Throw New ArgumentException("Invalid table name.")
        End If
        Return "[" + name + "]"
    End Function

    ''' <summary>
    ''' Chooses a commodity list by group code, then adds up opening value, closing value, purchases
    ''' and sales. Each query depends on the group: codes other than RICE, BAG, BRAN, OTHER and
    ''' PADDY get only opening and closing figures.
    ''' </summary>
    Public Sub StockBalance(ByVal ss As String)
        ds1 = New DataSet()
        Dim commLike As String = Nothing

        ' In the LIKE patterns, _ matches any single character and % any run of characters, so
        ' "RICE_%" needs at least one character after RICE; bran, broken, agra and husk names are
        ' then excluded.
        If ss = "RICE" Then
            st = "select * from Commo where Commodity like ? and not(Commodity like '%BRAN%' or Commodity like '%BROKEN%'  or Commodity like '%AGRA%'   or Commodity like '%HUSK%')"
            commLike = ss + "_%"
        Else
            If ss = "BAG" Then
                st = "select Commodity,Rate,OpeningBag from CommoBAG"
            Else
                If ss = "BRAN" Then
                    st = "select * from Commo where Commodity in('RICE_BRAN','SILKY_BRAN')"
                Else
                    If ss = "OTHER" Then
                        st = "select * from Commo where not (Commodity like '%PADDY%' or Commodity like '%BRAN%' or Commodity like '%RICE_%')"
                    Else
                        ' Any other code, PADDY included, selects commodities whose names begin
                        ' with the code and have at least one more character after it.
                        st = "select * from Commo where Commodity like ?"
                        commLike = ss + "_%"
                    End If
                End If
            End If
        End If

        adp = New OleDb.OleDbDataAdapter(st, cn)
        ' Only the RICE branch and the default branch put a ? in their SQL, so only they bind the
        ' pattern.
        If commLike IsNot Nothing Then
            adp.SelectCommand.Parameters.AddWithValue("@ss", commLike)
        End If

        ' X is the number of commodity rows and bounds the valuation loop.
        Dim X As Integer = adp.Fill(ds1, "cha")
        Dim PP As String
        Dim rqty As Double
        Dim pp1 As Double
        Dim pp2 As Double
        Dim RR As Double
        Dim TR As Integer
        Dim i, j As Integer
        Dim TSTOCK As Long
        Dim ds As DataSet
        Dim nn As Integer

        RR = 0
        rqty = 0
        pp1 = 0
        pp2 = 0
        PP = ""

        For j = 0 To X - 1
            ' A failure for one commodity, such as a missing stock table or a non-numeric field,
            ' skips the rest of that commodity with a message and continues with the next.
            Try
                PP = ds1.Tables("cha").Rows(j).Item(0).ToString
                ' Opening value is the sum over all listed commodities of the second column times
                ' the third, for example 25 × 100 adds 2500; this also covers the names skipped
                ' just below.
                RR = RR + CDbl(ds1.Tables("cha").Rows(j).Item(1).ToString) * CDbl(ds1.Tables("cha").Rows(j).Item(2).ToString)
                ' These commodities add to opening value but are never given a closing value.
                If PP = "AGRA" Or PP = "PACHA_AGRA" Or PP = "DHULA" Or PP = "REJECT_BAGS" Or PP = "CHITA" Or PP = "KOMA_KHUD" Then
                Else

                    ' Both sides go through cdate so that SDate and the two date texts are
                    ' compared as dates, not as text; rows are in date order, so the last row is
                    ' the latest day in the range.
                    st = "select * from " + StockTable("stock" + PP + "Temp") + " where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?)  order by cdate(SDate)"

                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
                    ds = New DataSet()
                    nn = adp.Fill(ds, "cha")
                    If nn <> 0 Then

                        ' PADDY is tested before BAG, so a name that contains both takes its rate
                        ' from paddy receipts.
                        If PP.Contains("PADDY") = True Then
                            st = "select avg(Rate) from PaddyItem where UnderPaddy=? and Receipt_NO in(select Receipt_NO from PaddyMaster where cdate(Receipt_Dat) between cdate(?) and cdate(?))"
                        ElseIf PP.Contains("BAG") = True Then
                            st = "select avg(Rate) from PurchaseBagItem where Commodity=? and Challan in(select Challan from PurchaseBagMaster where cdate(Challan_Date) between cdate(?) and cdate(?))"
                        Else
                            st = "select avg(Rate) from SaleItem where Commodity=? and Challan in(select Challan from SaleMaster where cdate(Challan_Date) between cdate(?) and cdate(?))"
                        End If
                        adp = New OleDb.OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("@item", PP)
                        adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
                        adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
                        Dim ds55 As DataSet = New DataSet
                        Dim i22 As Integer = adp.Fill(ds55, "cha")
                        Dim avrate As Single = 0
                        ' avg with no GROUP BY gives one row even when nothing matches; the result
                        ' is then null, the empty text fails to convert, and the catch reports
                        ' this commodity as not valued.
                        If i22 > 0 Then
                            avrate = ds55.Tables("cha").Rows(0).Item(0).ToString
                        End If

                        If PP.Contains("PADDY") = True Then
                            MsgBox("Item=" + PP + ", Rate=" + Format(avrate, "0.00"))
                        End If

                        ' The closing quantity comes from the fifteenth column of the last row in
                        ' the range, or from the fourteenth for bags; the conversion to Long
                        ' rounds any fraction.
                        TSTOCK = (ds.Tables("cha").Rows(nn - 1).Item(14).ToString)


                        If ss = "BAG" Then
                            TSTOCK = (ds.Tables("cha").Rows(nn - 1).Item(13).ToString)
                        End If

                        ' A negative quantity is clamped to zero so that it cannot lower the total
                        ' closing value.
                        If TSTOCK < 0 Then
                            TSTOCK = 0
                        End If
                        ' For example, a rate of 12.5 and 400 in stock add 5000 to the closing
                        ' value.
                        pp2 = pp2 + avrate * TSTOCK
                    End If
                End If
            Catch ex As Exception
                MsgBox(PP + " Closing Stock Not Valued." + Environment.NewLine + ex.ToString)
            End Try
        Next

        ' For paddy, purchases are the sum of Amount, which is index 7 in this select list, over
        ' receipts dated in the range; paddy has no sales query, so Sal stays 0.
        If ss = "PADDY" Then
            st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            TR = adp.Fill(ds, "cha")
            i = 0

            For i = 0 To TR - 1

                ' Adding a Double and a String converts the text to a number; a non-numeric value
                ' throws here, outside the per-commodity Try.
                rqty = rqty + ds.Tables("cha").Rows(i).Item(7).ToString

            Next


        End If

        ' For bags, purchases are the sum of the ninth column of each purchase challan in the
        ' range; no sales are summed.
        If ss = "BAG" Then
            st = "select * from PurchaseBagMaster where  cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?)  order by cdate(Challan_Date)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            TR = adp.Fill(ds, "cha")
            i = 0
            For i = 0 To TR - 1

                rqty = rqty + ds.Tables("cha").Rows(i).Item(8).ToString

            Next

        End If

        If ss = "RICE" Then


            ' The filter works at challan level, so each matching challan is counted once, even
            ' when it has several matching rice items.
            st = "select * from PurchaseRiceMaster where Challan in(select Challan from PurchaseRiceItem where Commodity like ? and  not (Commodity like 'RICE_BRAN'  or Commodity like 'BROKEN_RICE')) and cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?)  order by cdate(Challan_Date)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@ss", "%" + ss + "%")
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            TR = adp.Fill(ds, "cha")
            i = 0
            For i = 0 To TR - 1

                rqty = rqty + ds.Tables("cha").Rows(i).Item(8).ToString

            Next

            ' Rice sales are the sum of the twelfth SaleItem column over non-bran rice items on
            ' sale challans in the range.
            st = "select * from SaleItem where Commodity like 'RICE_%' and Commodity NOT like '%BRAN%' and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?))"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            TR = adp.Fill(ds, "cha")
            i = 0
            For i = 0 To TR - 1

                pp1 = pp1 + ds.Tables("cha").Rows(i).Item(11).ToString

            Next

        End If

        If ss = "BRAN" Then
            ' Bran purchases count each challan in the range that has any item matching %BRAN%.
            st = "select * from PurchaseRiceMaster where Challan in(select Challan from PurchaseRiceItem where Commodity like ?) and cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?)  order by cdate(Challan_Date)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@ss", "%" + ss + "%")
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            TR = adp.Fill(ds, "cha")
            i = 0
            For i = 0 To TR - 1

                rqty = rqty + ds.Tables("cha").Rows(i).Item(8).ToString

            Next
            st = "select * from SaleMaster where Challan in(select Challan from SaleItem where Commodity like ?) and  cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?)  order by cdate(Challan_Date)"

            ' Only this statement reaches the adapter, so bran sales come from RICE_BRAN and
            ' SILKY_BRAN sale items.
            st = "select * from SaleItem where  (Commodity='RICE_BRAN' or Commodity='SILKY_BRAN') and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?))"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            TR = adp.Fill(ds, "cha")
            i = 0
            For i = 0 To TR - 1

                pp1 = pp1 + ds.Tables("cha").Rows(i).Item(11).ToString

            Next

        End If

        ' OTHER sums sales of items that are neither bran nor rice; no purchase query runs, so Pur
        ' stays 0.
        If ss = "OTHER" Then

            st = "select * from SaleItem where  not (Commodity like '%_BRAN'  or Commodity like 'RICE_%')  and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?))"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            TR = adp.Fill(ds, "cha")
            i = 0
            For i = 0 To TR - 1

                pp1 = pp1 + ds.Tables("cha").Rows(i).Item(11).ToString

            Next


        End If


        ' Math.Abs makes all four stored figures non-negative, each with two decimals.
        commo.openS = Format(Math.Abs(RR), "0.00")
        commo.Pur = Format(Math.Abs(rqty), "0.00")
        commo.Sal = Format(Math.Abs(pp1), "0.00")

        commo.closeS = Format(Math.Abs(pp2), "0.00")

    End Sub

    ''' <summary>
    ''' Builds a running daily ledger for one commodity from its opening date up to today, writes it
    ''' to the commodity's Temp table, then totals the dp1 to dp2 range and scales the totals by the
    ''' second Commo column.
    ''' </summary>
    Public Sub StockBalanceRice(ByVal cnam As String)


        ' The figures are reset first, so every early exit below leaves zeros instead of results
        ' from an earlier call.
        commo.openS = 0
        commo.Pur = 0
        commo.Sal = 0

        commo.closeS = 0
        Try
            Dim j As Integer
            Dim s1 As String
            Dim tdat As String
            Dim c1, c2, c3 As String
            Dim comm() As comm
            Dim ds As DataSet
            Dim amt, stock, cstk As Double
            Dim l As Integer
            Dim v As Integer
            Dim k As Integer
            Dim stk As Double
            stock = 0
            Dim adat, edat, iiiidate As Date
            If cnam = "" Then
                MsgBox("Commodity Name Empty.")
                Exit Sub
            End If
            ds1 = New DataSet
            st = "select * from Commo where Commodity=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@cnam", cnam)
            ' When no Commo row matches, startDat and stock are not set here, and stock stays 0.
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
                stock = CDbl(ds1.Tables("cha").Rows(0).Item(1).ToString)
            End If

            If startDat <> vbNullString Then
            Else
                MsgBox("First Set Opening Balance Date from 'Set Date for Opening Balance' Option.")
                Exit Sub
            End If
            ds = New DataSet()
            Try
                ' ExecuteNonQuery needs an open connection, unlike adapter Fill, which opens and
                ' closes a closed connection by itself.
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' The Temp table is emptied before it is refilled, so rows from earlier runs do
                ' not pile up.
                st = "delete from " + StockTable("stock" + cnam + "Temp")
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                If startDat = "" Then
                    st = "select * from " + StockTable("stock" + cnam) + " order by cdate(SDate)"
                Else
                    st = "select * from " + StockTable("stock" + cnam) + " where cdate(SDate)>=cdate(?)  order by cdate(SDate)"
                End If
                adp = New OleDb.OleDbDataAdapter(st, cn)
                If startDat <> "" Then
                    adp.SelectCommand.Parameters.AddWithValue("@start", startDat)
                End If
                ds = New DataSet
                r = adp.Fill(ds, "cha")
                If r = 0 Then
                    MsgBox("" + cnam + " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If




            Catch ex As Exception
                MsgBox("" + cnam + "  has not been set with Opening Balance. At first Set Opening Balance.")
                Exit Sub


            End Try

            ' Today's date is built as dd-MM-yyyy text, and CDate parses it by the current
            ' culture's rules.
            tdat = Format(DateTime.Now.Day, "00") + "-" + Format(DateTime.Now.Month, "00") + "-" + Format(DateTime.Now.Year, "0000")
            adat = CDate(ds.Tables("cha").Rows(0).Item(0).ToString)
            edat = CDate(tdat)
            ' The count is inclusive of both days: an opening day of 1 April and today as 3 April
            ' give DateDiff 2, so v is 3 and days 0 to 2 are filled.
            v = 1 + DateDiff(DateInterval.Day, adat, edat)
            ReDim comm(v)

            ' Day 0 comes straight from the first stock row: with opening 100, receipt 20 and
            ' delivery 30, total is 120 and close is 90.
            comm(0).sdat = ds.Tables("cha").Rows(0).Item(0).ToString
            comm(0).open = CDbl(ds.Tables("cha").Rows(0).Item(1).ToString)
            comm(0).rece = CDbl(ds.Tables("cha").Rows(0).Item(2).ToString)
            comm(0).tota = comm(0).open + comm(0).rece
            comm(0).deli = CDbl(ds.Tables("cha").Rows(0).Item(3).ToString)
            comm(0).clos = comm(0).tota - comm(0).deli
            ' p is a cursor into the stock rows and k is their count; day 1 starts at row 1.
            p = 1
            k = r
            For j = 1 To v - 1
                iiiidate = adat.AddDays(j)
                ' s1 is the first ten characters of the culture's date text. A stock row matches
                ' only if its SDate text is identical to s1, and the cursor moves on only after a
                ' match.
                s1 = (iiiidate.ToString).Substring(0, 10)
                ' The merge therefore assumes that stock rows are in date order with at most one
                ' row per day.
                If p < k Then
                    c1 = ds.Tables("cha").Rows(p).Item(0).ToString
                    c2 = ds.Tables("cha").Rows(p).Item(2).ToString
                    c3 = ds.Tables("cha").Rows(p).Item(3).ToString
                Else
                    ' Once the stock rows run out, c1 is set equal to s1 and the amounts to zero,
                    ' so later days take the match branch with nothing received or delivered.
                    c1 = s1
                    c2 = 0
                    c3 = 0
                End If
                comm(j).sdat = s1
                ' Each day opens with the previous day's close, which carries the running balance
                ' forward.
                comm(j).open = comm(j - 1).clos
                If s1 = c1 Then
                    comm(j).rece = CDbl(c2)
                    comm(j).tota = comm(j).open + comm(j).rece
                    comm(j).deli = CDbl(c3)
                    comm(j).clos = comm(j).tota - comm(j).deli
                    p = p + 1
                Else
                    comm(j).rece = 0
                    comm(j).tota = comm(j).open + comm(j).rece
                    comm(j).deli = 0
                    comm(j).clos = comm(j).tota - comm(j).deli

                End If

            Next

            For j = 0 To v - 1
                ' With no column list, the values must follow the table's column order: date,
                ' opening, receipt, total, delivery, close, then two empty text columns.
                st = "insert into " + StockTable("stock" + cnam + "Temp") + " values(?,?,?,?,?,?,'','')"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@sdat", comm(j).sdat)
                cmd.Parameters.AddWithValue("@open", comm(j).open)
                cmd.Parameters.AddWithValue("@rece", comm(j).rece)
                cmd.Parameters.AddWithValue("@tota", comm(j).tota)
                cmd.Parameters.AddWithValue("@deli", comm(j).deli)
                cmd.Parameters.AddWithValue("@clos", comm(j).clos)
                cmd.ExecuteNonQuery()
            Next

            st = "select * from " + StockTable("stock" + cnam + "Temp") + " where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            ds = New DataSet()
            l = adp.Fill(ds, "cha")
            ' The opening balance for the range is the second column of its first day; an empty
            ' range throws here and is caught below.
            stk = ds.Tables("cha").Rows(0).Item(1).ToString
            Dim sum1, sum2 As Double
            sum1 = 0
            sum2 = 0
            For k = 0 To l - 1
                sum1 = sum1 + CDbl(ds.Tables("cha").Rows(k).Item(2).ToString)
                ' Index 2 is the receipt and index 4 the delivery in the inserted layout; Val
                ' returns 0 for text that is not numeric.
                sum2 = sum2 + Val(ds.Tables("cha").Rows(k).Item(4).ToString)
            Next
            ' For example, an opening of 90, receipts of 50 and deliveries of 40 close at 100;
            ' each figure is then multiplied by stock, with five decimals and no Abs.
            amt = stk + sum1
            cstk = amt - sum2

            commo.openS = Format(stk * stock, "0.00000")
            commo.Pur = Format(sum1 * stock, "0.00000")
            commo.Sal = Format(sum2 * stock, "0.00000")

            commo.closeS = Format(cstk * stock, "0.00000")

        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)


        End Try


    End Sub

End Class
