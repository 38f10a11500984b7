' Builds a stock ledger for the item named in cnam inside the scratch table RateAmtTemp, then
' opens RepotPRINT to show it. Each button clears the table and writes an opening row from
' CommoLocation dated at the item's start date. It then adds inward movements to Qty and outward
' movements to Amount, either summed per date (balSumm) or one row per transaction (balDetail).
' copyPrint then reads the rows back in date order, works out a running balance into Rate, and
' rewrites the table with the caption fields. copyPrint closes the connection when it ends, so any
' database work after it must reopen the connection.
Imports System.Data.OleDb

Partial Public Class StockRegNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Summary ledger with at most one row per date: each movement first tries an UPDATE on the row
    ''' for its date and INSERTs only when no row matched. An Exit Sub inside the Try still runs the
    ''' Finally, so the connection is closed and the cursor is reset on every exit.
    ''' </summary>
    Private Sub balSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles balSumm.Click
        Try
            ' Unlike balDetail, the name is not trimmed here, so a name made only of spaces passes
            ' this check.
            If cnam.Text = "" Then
                MsgBox("Empty Item Name.")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim i As Integer = 0
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The scratch table is emptied before anything else. If the opening check below fails,
            ' the table is left empty.
            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ds1 = New DataSet
            st = "select * from CommoLocation  " & " where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' Column 3 of the first CommoLocation row for this item becomes the start date.
                ' Every later query only picks up movements dated on or after it.
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present.")
                Exit Sub
            End If
            st = "select * from CommoLocation " & " where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            Dim dss As New DataSet
            Dim c As Integer = adp.Fill(dss, "cha")
            Dim locales As String = ""
            Dim commos As String = cnam.Text
            Dim amountval As Double = 0
            ' The location names are joined with a trailing separator, so locations A and B give
            ' "A, B, ". Column 2 is summed across all locations into the opening balance.
            For i = 0 To c - 1
                locales += dss.Tables("cha").Rows(i).Item(0).ToString & ", "
                amountval += Val(dss.Tables("cha").Rows(i).Item(2).ToString)
            Next
            ' The opening row uses the start date as its iName. A later purchase on that same date
            ' therefore updates this row instead of adding a new one. Its opening amount goes in
            ' Rate, which copyPrint uses as the seed of the running balance.
            st = "Insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & 0 & "," & amountval & ",'Opening Balance',?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", startDat)
            cmd.Parameters.AddWithValue("?", locales)
            cmd.ExecuteNonQuery()
            Dim cm1 As String = "select Purchase_Date,sum(Qty) from PurchaseMaster m,PurchaseItem i where m.PurchaseId=i.PurchaseId " _
                            & " and Commodity=? and CDate(Purchase_Date)>=CDate(?) group by Purchase_Date " _
                            & "order by CDate(Purchase_Date)"
            st = cm1
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", commos)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds2 As New DataSet
            Dim c1 As Integer = adp.Fill(ds2, "cha")
            Dim j, res As Integer
            Dim dat, sname, rate, qty As String
            ' Per-date purchase totals are added to Qty. For example, 5 units bought on date D
            ' with no row for D yet makes the UPDATE affect 0 rows, so a row (D, 5, 0, 0) is
            ' inserted.
            For j = 0 To c1 - 1
                dat = ds2.Tables("cha").Rows(j).Item(0).ToString
                rate = 0
                qty = ds2.Tables("cha").Rows(j).Item(1).ToString
                sname = 0
                rate = 0

                ' The quantity is joined into the SQL text as it came from the query result, while
                ' the date is bound as a parameter.
                st = "Update RateAmtTemp set Qty=Qty+" & qty & " where  iName=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dat)
                res = cmd.ExecuteNonQuery
                If res = 0 Then
                    st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & qty & "," & 0 & "," & 0 & ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dat)
                    cmd.ExecuteNonQuery
                End If
            Next
            cm1 = "select TransferDate,sum(Qty) from SiteToSiteMaster mm, SiteToSiteItem ii where mm.ID=ii.ID and Commodity=? and CDate(TransferDate)>=CDate(?) group by TransferDate order by CDate(TransferDate)"
            st = cm1
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", commos)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds3 As New DataSet
            Dim c4 As Integer = adp.Fill(ds3, "cha")
            Dim k As Integer
            Dim dat4, sname4, rate4 As String
            ' Per-date site-to-site transfer totals are added to Qty in the same way as purchases.
            ' A purchase of 5 and a transfer of 3 on date D leave a single row with Qty 8.
            For k = 0 To c4 - 1
                dat4 = ds3.Tables("cha").Rows(k).Item(0).ToString
                rate4 = 0
                qty = ds3.Tables("cha").Rows(k).Item(1).ToString
                sname4 = 0
                rate4 = 0

                st = "Update RateAmtTemp set Qty=Qty+" & qty & " where  iName=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dat4)
                res = cmd.ExecuteNonQuery
                If res = 0 Then
                    st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & qty & "," & 0 & "," & 0 & ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dat4)
                    cmd.ExecuteNonQuery
                End If
            Next
            cm1 = "select Issue_Date,sum(Qty) from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity=? and CDate(Issue_Date)>=CDate(?) group by Issue_Date order by CDate(Issue_Date)"
            st = cm1
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", commos)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds4 As New DataSet
            Dim c2 As Integer = adp.Fill(ds4, "cha")
            Dim l As Integer
            Dim dat2, sname2, rate2 As String
            ' Per-date issue totals go into Amount, which copyPrint subtracts from the balance.
            For l = 0 To c2 - 1
                dat2 = ds4.Tables("cha").Rows(l).Item(0).ToString
                rate2 = 0
                sname2 = 0
                sname2 = ds4.Tables("cha").Rows(l).Item(1).ToString

                st = "Update RateAmtTemp set Amount=Amount+" & sname2 & " where  iName=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dat2)
                res = cmd.ExecuteNonQuery
                If res = 0 Then
                    st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & sname2 & "," & 0 & ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dat2)
                    cmd.ExecuteNonQuery
                End If
            Next
            cm1 = "select TransferDate,sum(Qty) from SiteToSiteMaster mm, SiteToSiteItem ii where mm.ID=ii.ID and Commodity=? and CDate(TransferDate)>=CDate(?) group by TransferDate order by CDate(TransferDate)"
            st = cm1
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", commos)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds5 As New DataSet
            Dim c3 As Integer = adp.Fill(ds5, "cha")
            Dim m As Integer
            Dim dat3, sname3, rate3 As String
            ' The same site-to-site transfer query is run again, and its per-date totals are added
            ' to Amount this time.
            For m = 0 To c3 - 1
                dat3 = ds5.Tables("cha").Rows(m).Item(0).ToString
                rate3 = 0
                sname3 = ds5.Tables("cha").Rows(m).Item(1).ToString

                st = "Update RateAmtTemp set Amount=Amount+" & sname3 & " where  iName=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dat3)
                res = cmd.ExecuteNonQuery
                If res = 0 Then
                    st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & sname3 & "," & 0 & ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dat3)
                    cmd.ExecuteNonQuery
                End If
            Next
            ' copyPrint closes the connection when it finishes, so the connection is reopened
            ' before the Title and Remark columns are blanked on every row.
            copyPrint()
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update RateAmtTemp set Title='',Remark=''"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are set on the form before the report form is created and shown.
            Type = "summ"
            stPrint = "select * from RateAmtTemp"
            Dim showrep As New RepotPRINT()
            showrep.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds RateAmtTemp with a running balance. It reads every row ordered by date and then
    ''' Title, computes the balance in memory, deletes all rows, and reinserts them in the same
    ''' order. It needs the opening row to carry the starting balance in Rate, inward quantities in
    ''' Qty and outward quantities in Amount. Errors are shown in a message box, and the connection
    ''' is closed in every case.
    ''' </summary>
    Sub copyPrint()
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Array entries are used from index 1 to r. Entry 0 is never filled, so the balance
            ' loop can look back at j - 1 without going out of range.
            Dim ajk(1) As NewStock
            Dim i, j, k As Integer
            ds1 = New DataSet
            ' iName holds a date, so CDate gives chronological order. Title breaks ties between
            ' rows that share a date.
            st = "select iName,Qty,Amount,Rate,Title,Remark from RateAmtTemp order by CDate(iName),Title"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "cha")
            For i = 1 To r
                ReDim Preserve ajk(i)
                ajk(i) = New NewStock
                ajk(i).dat = ds1.Tables("cha").Rows(i - 1).Item(0).ToString
                ajk(i).pur = ds1.Tables("cha").Rows(i - 1).Item(1).ToString
                ajk(i).iss = ds1.Tables("cha").Rows(i - 1).Item(2).ToString
                ajk(i).bal = ds1.Tables("cha").Rows(i - 1).Item(3).ToString
                ajk(i).des = ds1.Tables("cha").Rows(i - 1).Item(4).ToString
                ajk(i).loc = ds1.Tables("cha").Rows(i - 1).Item(5).ToString
            Next
            ' The first row starts from its own Rate, and every later row starts from the balance
            ' of the row before it. For example, an opening of 100, then a date with Qty 20, then
            ' one with Amount 30 gives balances of 100, 120 and 90.
            For j = 1 To r
                If j = 1 Then
                    ajk(j).bal = ajk(j).bal + ajk(j).pur - ajk(j).iss
                Else
                    ajk(j).bal = ajk(j - 1).bal + ajk(j).pur - ajk(j).iss
                End If
            Next
            ' All rows are deleted only after the balances have been computed from the copy in
            ' memory. They are then reinserted with Qty, Amount and Rate joined into the SQL text,
            ' and date, Title and Remark bound as parameters.
            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            For k = 1 To r
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & ajk(k).pur & "," & ajk(k).iss & "," & ajk(k).bal & ",?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", ajk(k).dat)
                cmd.Parameters.AddWithValue("?", ajk(k).des)
                cmd.Parameters.AddWithValue("?", ajk(k).loc)
                cmd.ExecuteNonQuery()
            Next
            ' With no WHERE clause, every row gets the same caption. It holds the item, God.Text
            ' and uni1.Text, plus the dp1 to dp2 period text.
            st = "update RateAmtTemp set Note1=?,FromDate=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cnam.Text & ", " & God.Text & " in " & uni1.Text)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            ' The cursor is reset here as well, so a caller that set the wait cursor gets the
            ' default cursor back as soon as this returns.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Detailed ledger with one row per transaction and no merging by date. Title labels the kind
    ''' of movement and Remark holds the site name. Purchases fill Qty, while issues and shortages
    ''' fill Amount.
    ''' </summary>
    Private Sub balDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles balDetail.Click
        Try
            If cnam.Text.Trim = "" Then
                MsgBox("Empty Item Name.")
                Exit Sub
            End If
            Dim i As Integer = 0
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The wait cursor is only set after the scratch table has been cleared. The Finally
            ' block resets it on every exit.
            Me.Cursor = Cursors.WaitCursor
            ds1 = New DataSet
            st = "select * from CommoLocation  " & " where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present. Set Opening at first.")
                Exit Sub
            End If
            st = "select * from CommoLocation " & " where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            Dim dss As New DataSet
            Dim c As Integer = adp.Fill(dss, "cha")
            Dim locales As String = ""
            Dim commos As String = cnam.Text
            Dim amountval As Double = 0
            For i = 0 To c - 1
                locales += dss.Tables("cha").Rows(i).Item(0).ToString & ", "
                amountval += Val(dss.Tables("cha").Rows(i).Item(2).ToString)
            Next
            ' The opening title starts with a space. When rows are sorted by Title within a date,
            ' this places it ahead of titles that start with a letter.
            st = "Insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & 0 & "," & amountval & ",' Opening Balance',?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", startDat)
            cmd.Parameters.AddWithValue("?", locales)
            cmd.ExecuteNonQuery()
            Dim cm1 As String = "select Purchase_Date,Qty,SiteName from PurchaseMaster m,PurchaseItem i where m.PurchaseId=i.PurchaseId " _
                            & " and Commodity=? and CDate(Purchase_Date)>=CDate(?) " _
                            & " order by CDate(Purchase_Date)"
            st = cm1
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", commos)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds2 As New DataSet
            Dim c1 As Integer = adp.Fill(ds2, "cha")
            Dim j As Integer
            Dim dat, sname, rate, qty As String
            ' Each purchase line becomes its own row. Two purchases on the same date stay as two
            ' rows, and copyPrint applies them one after the other.
            For j = 0 To c1 - 1
                dat = ds2.Tables("cha").Rows(j).Item(0).ToString
                qty = ds2.Tables("cha").Rows(j).Item(1).ToString
                sname = ds2.Tables("cha").Rows(j).Item(2).ToString
                ' The title is stored in the Title column, not in Rate. Its leading period sorts
                ' it ahead of "Issue" and "Shortage-Out" on the same date.
                rate = ".Purchase"
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & qty & "," & 0 & "," & 0 & ",?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dat)
                cmd.Parameters.AddWithValue("?", rate)
                cmd.Parameters.AddWithValue("?", sname)
                cmd.ExecuteNonQuery
            Next
            cm1 = "select Issue_Date,Qty,SiteName from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity=? and CDate(Issue_Date)>=CDate(?) order by CDate(Issue_Date)"
            st = cm1
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", commos)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds3 As New DataSet
            Dim c2 As Integer = adp.Fill(ds3, "cha")
            Dim k As Integer
            Dim dat2, sname2, rate2 As String
            ' Each issue line becomes its own row with its quantity in Amount, so copyPrint lowers
            ' the balance by that amount.
            For k = 0 To c2 - 1
                dat2 = ds3.Tables("cha").Rows(k).Item(0).ToString
                qty = ds3.Tables("cha").Rows(k).Item(1).ToString
                sname2 = ds3.Tables("cha").Rows(k).Item(2).ToString
                rate2 = "Issue"
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & qty & "," & 0 & ",?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dat2)
                cmd.Parameters.AddWithValue("?", rate2)
                cmd.Parameters.AddWithValue("?", sname2)
                cmd.ExecuteNonQuery
            Next
            ' Shortage lines are treated as outward movements like issues, and FromSite goes into
            ' Remark.
            cm1 = "select tDate,Qty,FromSite from ShortageMaster mm, ShortageItem ii where mm.ID=ii.ID and Commodity=? and CDate(tDate)>=CDate(?) order by CDate(tDate)"
            st = cm1
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", commos)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds4 As New DataSet
            Dim c3 As Integer = adp.Fill(ds4, "cha")
            Dim l As Integer
            Dim dat3, sname3, rate3 As String
            For l = 0 To c3 - 1
                dat3 = ds4.Tables("cha").Rows(l).Item(0).ToString
                qty = ds4.Tables("cha").Rows(l).Item(1).ToString
                sname3 = ds4.Tables("cha").Rows(l).Item(2).ToString
                rate3 = "Shortage-Out"
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & qty & "," & 0 & ",?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dat3)
                cmd.Parameters.AddWithValue("?", rate3)
                cmd.Parameters.AddWithValue("?", sname3)
                cmd.ExecuteNonQuery
            Next
            ' Nothing after this call uses the database, so the connection that copyPrint closed
            ' is not reopened here.
            copyPrint()
            Type = "summ"
            stPrint = "select * from RateAmtTemp"
            Dim showrep As New RepotPRINT()
            showrep.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
