' Rebuilds two working tables from scratch on each Button5 click and then shows a
' cost-per-kilogram estimate for each rice commodity. The first pass reads each rice commodity's
' dated stock table up to the date in dp, totals its movements, and writes one summary row per
' commodity into CommoStockTemp. The second pass reads those summaries back and derives, from
' milling history, the paddy needed for each closing rice quantity. It then prices that paddy,
' adds an expense scaled by a day count, and writes the results to CostPerKg, which is bound to
' dg1. Both passes share the form-level connection, command, adapter and dataset fields, and the
' second pass depends on the rows the first pass writes.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class stock
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ds, ds2, ds5, ds20 As DataSet
        Dim r1, r2, r5, r20, i, k, klm As Integer
        Dim j, Fed, scomm, scommqty As String
        Dim ob, cb, tr, tt, tq, ts, tot, c2, chall, shall, mpq, mpr, dr As Double
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Both working tables are emptied first so each click starts from no rows; a failure
            ' part way through leaves them partly filled.
            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "delete from CostPerKg"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select * from commo where Commodity  like 'RICE_%' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r1 = adp.Fill(ds, "cha")
            For i = 0 To r1 - 1
                Try
                    j = ds.Tables("cha").Rows(i).Item(0).ToString
                    If j = "AGRA" Or j = "RICE_BRAN" Or j = "PACHA_AGRA" Or j = "DHULA" Or j = "REJECT_BAGS" Or j = "CHITA" Or j = "KOMA_KHUD" Then

                    Else
                        ' The commodity name is spliced into the table name, so each commodity
                        ' needs its own stock table; a missing table raises an error that the
                        ' inner Catch shows before moving on to the next commodity.
                        st = "select * from Stock" & j & "Temp where cdate(SDate) <= cdate(?) order by cdate(SDate)"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp.Text)
                        ds5 = New DataSet
                        r5 = adp.Fill(ds5, "cha")
                        If r5 = 0 Then

                        Else
                            ' The query is ordered by date, so the opening figures are taken from
                            ' the earliest row only.
                            ob = CDbl(ds5.Tables("cha").Rows(0).Item(1).ToString)
                            cb = CDbl(ds5.Tables("cha").Rows(0).Item(2).ToString)
                            tr = 0 : tt = 0 : tq = 0 : ts = 0
                            ' Columns 5 and 6 go through CDbl, which throws on a blank cell, while
                            ' columns 9 and 10 go through Val, which treats a blank as 0.
                            For k = 0 To r5 - 1
                                tr = tr + CDbl(ds5.Tables("cha").Rows(k).Item(5).ToString)
                                tt = tt + CDbl(ds5.Tables("cha").Rows(k).Item(6).ToString)
                                tq = tq + Val(ds5.Tables("cha").Rows(k).Item(9).ToString)
                                ts = ts + Val(ds5.Tables("cha").Rows(k).Item(10).ToString)

                            Next
                            ' Example: ob 100, tr 40 and tq 30 give tot 140 and chall 110; the cb,
                            ' tt and ts columns combine the same way into c2 and shall.
                            tot = ob + tr
                            c2 = cb + tt
                            chall = tot - tq
                            shall = c2 - ts
                            scomm = ""
                            scommqty = ""
                            ' The fourteen values are bound by position, so their order must
                            ' follow the column order of CommoStockTemp.
                            st = "Insert into CommoStockTemp values(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", j)
                            cmd.Parameters.AddWithValue("?", dp1.Text)
                            cmd.Parameters.AddWithValue("?", cb)
                            cmd.Parameters.AddWithValue("?", tt)
                            cmd.Parameters.AddWithValue("?", c2)
                            cmd.Parameters.AddWithValue("?", ts)
                            cmd.Parameters.AddWithValue("?", CDbl(Format(ob, "0")))
                            cmd.Parameters.AddWithValue("?", shall)
                            cmd.Parameters.AddWithValue("?", scomm & " [B/g:" & scommqty & "]")
                            cmd.Parameters.AddWithValue("?", dp2.Text)
                            cmd.Parameters.AddWithValue("?", CDbl(Format(tr, "0")))
                            cmd.Parameters.AddWithValue("?", Format(tot, "0"))
                            cmd.Parameters.AddWithValue("?", CDbl(Format(tq, "0")))
                            cmd.Parameters.AddWithValue("?", Format(chall, "0"))
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally

                End Try
            Next
            Fed = dp1.Text & " To " & dp.Text
            ' Rows with no total and no sale are removed, and every remaining row's SDate is then
            ' overwritten with the range text, the dp1 date followed by "To" and the dp date.
            st = "delete from CommoStockTemp where total=0 and sale=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update CommoStockTemp set SDate=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Fed)
            cmd.ExecuteNonQuery()
            st = "select SDate as Week,Commodity,format(Opening,'0.00000') as OpeningQty,format(Received,'0.00000') as ReceivedQty,format(InTransfer,'0.00000') as TransferIn,FromCommo,format(Total,'0.00000') as TotalQty,format(Sale,'0.00000') as SaleQty,format(OutTransfer,'0.00000') as TransferOut,ToCommo,format(Shortage,'0.00000') as ShortageQty,format(Closing,'0.00000') as ClosingQty from CommoStockTemp order by commodity"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' ReDim to r creates r+1 slots, and at most r rows are stored, so klm never runs past
            ' the array.
            ReDim arrCom(r)
            klm = 0
            for i = 0 to r-1
                if  ds1.Tables("cha").Rows(i).Item(1).ToString = "RICE_HUSK" then
                 
                else
                    arrCom(klm).Rna= ds1.Tables("cha").Rows(i).Item(1).ToString
                    arrCom(klm).Rqty=format(val(ds1.Tables("cha").Rows(i).Item(11).ToString),"0.000")
                    ' RICE_RATNA maps to a fixed paddy name; any other name loses its first five
                    ' characters, so RICE_ABC becomes PADDY_ABC.
                    if arrCom(klm).Rna="RICE_RATNA" then
                        arrCom(klm).Pna="PADDY_36"
                    else
                    arrCom(klm).Pna="PADDY_" & arrCom(klm).Rna.Substring(5)
                    end if
                      
                    st = "select sum(PaddyQty),sum(RiceQty) from MillingMaster where PaddyQty>0 and RiceQty>0 and RiceName=? and cdate(SDate) <= cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", arrCom(klm).Rna)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp.Text)
                    ds2 = New DataSet
                    r2 = adp.Fill(ds2, "cha")
                    mpq=0
                    mpr=0
                    Try
                        ' The sum query returns one row even when nothing matches, with blank
                        ' sums, so this blank check decides whether milling history exists;
                        ' without history, Pqty is 0.
                        If ds2.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                            mpq = CDbl(ds2.Tables("cha").Rows(0).Item(0).ToString)
                            mpr = CDbl(ds2.Tables("cha").Rows(0).Item(1).ToString)
                            ' Example: 1000 paddy milled into 650 rice, with 130 rice on hand,
                            ' gives Pqty 1000*130/650 = 200.000 and a milling percent of 65.000.
                            arrCom(klm).Pqty= format(( mpq*arrCom(klm).Rqty)/mpr,"0.000")
                        else
                            arrCom(klm).Pqty= 0
                        end if
		                ' With no milling history, or if any step in this block throws, the
		                ' milling percent falls back to the value typed in RpercM.
		                If mpq = 0 Then
		                    arrCom(klm).millingPercent = CDbl(RpercM.Text)
		                Else
		                    arrCom(klm).millingPercent= format((mpr*100)/mpq,"0.000")
		                End If
                    Catch ex As Exception
                        arrCom(klm).millingPercent = CDbl(RpercM.Text)
                    End Try
                    st = "select avg(Rate) from PaddyItem where UnderPaddy=? and Receipt_NO in ( select Receipt_NO from PaddyMaster where cdate(Receipt_Dat)<=cdate(?))"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", arrCom(klm).Pna)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp.Text)
                    ds2 = New DataSet
                    r2 = adp.Fill(ds2, "cha")
                    ' The average receipt rate up to the dp date is preferred; failing that,
                    ' column 1 of the paddy's commo row is used, and 0 if that row is absent too.
                    If ds2.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        arrCom(klm).Prat= format(Val(ds2.Tables("cha").Rows(0).Item(0).ToString),"0.00")
                    else
                        st = "select * from commo where Commodity=?"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", arrCom(klm).Pna)
                        ds20 = New DataSet
                        r20 = adp.Fill(ds20, "cha")
                        If r20 <> 0 Then
                            arrCom(klm).Prat= CDbl(ds20.Tables("cha").Rows(0).Item(1).ToString)
                        else
                            arrCom(klm).Prat=0
                        end if
                    end if
		            arrCom(klm).Pcost= format(arrCom(klm).Pqty*arrCom(klm).Prat,"0.00")
                    ' Example: Pqty 200 with MperD 10 and PperM 5 gives dr 200/50 = 4.00; with
                    ' EavgPerDay 500, DaysExp is 2000.00.
                    dr= arrCom(klm).Pqty/((CDbl(MperD.text) *CDbl(PperM.Text)))
                    arrCom(klm).DayReq= format(dr,"0.00")
		            arrCom(klm).DaysExp= format(dr*CDbl(EavgPerDay.text),"0.00")
		            arrCom(klm).TotCost= arrCom(klm).Pcost+ arrCom(klm).DaysExp
		            ' Continuing the example with Prat 20: Pcost is 4000.00, TotCost is 6000, and
		            ' RatePerKg is 6000/(100*130) = 0.462.
		            arrCom(klm).RatePerKg= format(arrCom(klm).TotCost/(100* arrCom(klm).Rqty),"0.000")
                    ' The eleven values are bound by position in CostPerKg's column order.
                    st = "Insert into CostPerKg values(?,?,?,?,?,?,?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).Rna)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).Rqty)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).Pna)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).Pqty)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).Prat)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).Pcost)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).millingPercent)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).DayReq)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).DaysExp)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).TotCost)
                    cmd.Parameters.AddWithValue("?", arrCom(klm).RatePerKg)
                    cmd.ExecuteNonQuery()
                    ' klm advances only when a row is stored, so skipped RICE_HUSK rows leave no
                    ' gaps in arrCom.
                    klm = klm+1
                end if


            Next
            ' The grid shows CostPerKg exactly as stored, and co shows its row count.
            st = "select * from CostPerKg"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' This runs whether or not an error message was shown, so the shared connection is
            ' closed at the end of every click.
            cn.Close()
        End Try
    End Sub

End Class
