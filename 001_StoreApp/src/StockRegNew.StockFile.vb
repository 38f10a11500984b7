Imports System.Data.OleDb
Partial Public Class StockRegNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the stock register for one site (lnam) and one item (lchh) in a table named from
    ''' both. It then folds in each date's purchases, transfers in, issues, transfers out and
    ''' shortages from startDat up to dp.Text. Each date is first tried as an Update of that date's
    ''' row, and a new row is inserted only when nothing matched, so every SDate appears once. It
    ''' relies on the shared cn being open and on the shared st, cmd, adp, ds1, r and startDat
    ''' fields.
    ''' </summary>
    Public Sub createStockFile(ByVal lnam As String, ByVal lchh As String)
        Dim ds3 As DataSet
        Dim opBags As Double = 0
        Dim oprat As Double = 0
        Dim ocqty As Double = 0
        Dim rc As Integer
        Dim irc As Integer
        ds1 = New DataSet
        st = "select * from CommoLocation  where Commodity=? and SiteName=?"
        adp = New OleDbDataAdapter(st, cn)
        ' OleDb binds each ? by position, so "@comm" and "@site" are only labels. What matters is
        ' that the commodity is added before the site.
        adp.SelectCommand.Parameters.AddWithValue("@comm", lchh)
        adp.SelectCommand.Parameters.AddWithValue("@site", lnam)
        r = adp.Fill(ds1, "cha")
        ' When no location row matches, opBags stays 0 and startDat keeps whatever value the
        ' shared field already held.
        If Not r = 0 Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            opBags = CDbl(ds1.Tables("cha").Rows(0).Item(2).ToString)
        End If
        Dim ii As Integer
        ' The register's name comes from the site and item names, so it is quoted to keep spaces in it.
        Dim stockTable As String = New OleDbCommandBuilder().QuoteIdentifier("Stock" & lnam & "_" & lchh, cn)

        Me.Cursor = Cursors.WaitCursor

        ' CREATE TABLE throws when the table already exists. The Catch then empties it, so a rerun
        ' rebuilds the register from nothing.
        Try
            st = "CREATE TABLE " & stockTable & "(SDate text primary key,OpeBag number,OpeQty number,OpeRat number,OpeAmt number,PurBag number,PurQty number,PurRat number,PurAmt number,IssBag number,IssQty number,IssRat number,IssAmt number)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            st = "delete from " & stockTable
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        End Try
        ' ocqty and oprat stay 0, so the opening row puts opBags in OpeQty and 0 in OpeBag, OpeRat
        ' and OpeAmt. For example, an opening of 100 gives ('startDat',0,100,0,0,0,…).
        st = "insert into " & stockTable & " values('" & startDat & "'," & ocqty & "," & opBags & "," & oprat & "," & (oprat * opBags) & ",0,0,0,0,0,0,0,0)"
        cmd = New OleDbCommand(st, cn)
        ii = cmd.ExecuteNonQuery()

        Dim totQyt As String
        Dim RRat As String
        Dim dt As String
        Dim itmnam As String
        Dim Billam As String
        Dim BillQty As String
        Dim rdt As String

        'purchase
        st = "select Purchase_Date,sum(Qty) from PurchaseItemPost where Commodity=? and SiteName=? and CDate(Purchase_Date)>=CDate(?) and CDate(Purchase_Date)<=CDate(?) group by Purchase_Date"
        ' Group by returns one total per distinct Purchase_Date. CDate on both sides makes the
        ' range test compare dates, not text.
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@comm", lchh)
        adp.SelectCommand.Parameters.AddWithValue("@site", lnam)
        adp.SelectCommand.Parameters.AddWithValue("@from", startDat)
        adp.SelectCommand.Parameters.AddWithValue("@to", dp.Text)
        ds3 = New DataSet
        rc = adp.Fill(ds3, "cha")
        For i = 0 To rc - 1
            rdt = ds3.Tables("cha").Rows(i).Item(0).ToString
            RRat = 0
            BillQty = ds3.Tables("cha").Rows(i).Item(1).ToString
            Dim ocbag As String
            Billam = 0
            ocbag = 0
            ' ExecuteNonQuery returns the number of rows changed, and 0 means no row exists for
            ' that date yet. The day's total is added to both PurQty and PurAmt.
            st = "Update " & stockTable & " set PurQty=PurQty+" & BillQty & ",PurAmt=PurAmt+" & (BillQty) & " where  SDate='" & rdt & "'"
            cmd = New OleDbCommand(st, cn)
            ii = cmd.ExecuteNonQuery
            If ii = 0 Then
                ' The values follow the CREATE TABLE column order: SDate, four opening columns,
                ' PurBag, PurQty, PurRat, PurAmt, then the four issue columns.
                st = "insert into " & stockTable & " values('" & rdt & "',0,0,0,0," & 0 & "," & BillQty & "," & 0 & "," & BillQty & ",0,0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
        Next
        'transfer in

        st = "select TransferDate,sum(Qty) from SiteToSiteMaster m, SiteToSiteItem i  where m.Id=i.Id and Commodity=? and ToSite=? and CDate(TransferDate)>=CDate(?) and CDate(TransferDate)<=CDate(?) group by TransferDate"
        ' A transfer counts as inward when this site is the ToSite.
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@comm", lchh)
        adp.SelectCommand.Parameters.AddWithValue("@site", lnam)
        adp.SelectCommand.Parameters.AddWithValue("@from", startDat)
        adp.SelectCommand.Parameters.AddWithValue("@to", dp.Text)
        ds3 = New DataSet
        rc = adp.Fill(ds3, "cha")
        For i = 0 To rc - 1
            dt = ds3.Tables("cha").Rows(i).Item(0).ToString
            totQyt = 0
            rdt = ds3.Tables("cha").Rows(i).Item(1).ToString
            BillQty = 0
            Billam = 0
            ' Transfers in add to PurQty and PurRat, and PurAmt is left alone. For example, a date
            ' with a purchase of 30 and a transfer in of 20 ends with PurQty 50, PurAmt 30 and
            ' PurRat 20.
            st = "Update " & stockTable & " set PurQty=PurQty+" & rdt & ",PurRat=PurRat+" & rdt & " where  SDate='" & dt & "'"
            cmd = New OleDbCommand(st, cn)
            ii = cmd.ExecuteNonQuery
            If ii = 0 Then
                st = "insert into " & stockTable & " values('" & dt & "',0,0,0,0," & 0 & "," & rdt & "," & rdt & "," & 0 & ",0,0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
        Next
        'IssueAdd

        st = "select Issue_Date,sum(Qty) from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity=? and SiteName=?  and CDate(Issue_Date)>=CDate(?) and CDate(Issue_Date)<=CDate(?) group by Issue_Date"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@comm", lchh)
        adp.SelectCommand.Parameters.AddWithValue("@site", lnam)
        adp.SelectCommand.Parameters.AddWithValue("@from", startDat)
        adp.SelectCommand.Parameters.AddWithValue("@to", dp.Text)
        Dim ds2 As New DataSet
        irc = adp.Fill(ds2, "cha")
        For i = 0 To irc - 1
            dt = ds2.Tables("cha").Rows(i).Item(0).ToString
            totQyt = 0
            rdt = 0
            rdt = ds2.Tables("cha").Rows(i).Item(1).ToString
            ' Issues add to IssQty and IssAmt.
            st = "Update " & stockTable & " set IssQty=IssQty+" & rdt & ",IssAmt=IssAmt+" & rdt & " where  SDate='" & dt & "'"
            cmd = New OleDbCommand(st, cn)
            ii = cmd.ExecuteNonQuery
            If ii = 0 Then
                st = "insert into " & stockTable & " values('" & dt & "',0,0,0,0,0,0,0,0," & 0 & "," & rdt & "," & 0 & "," & rdt & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
        Next
        'transfer out

        st = "select TransferDate,sum(Qty) from SiteToSiteMaster m, SiteToSiteItem i  where m.Id=i.Id and Commodity=? and FromSite=? and CDate(TransferDate)>=CDate(?) and CDate(TransferDate)<=CDate(?) group by TransferDate"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@comm", lchh)
        adp.SelectCommand.Parameters.AddWithValue("@site", lnam)
        adp.SelectCommand.Parameters.AddWithValue("@from", startDat)
        adp.SelectCommand.Parameters.AddWithValue("@to", dp.Text)
        ds3 = New DataSet
        rc = adp.Fill(ds3, "cha")
        For i = 0 To rc - 1
            rdt = ds3.Tables("cha").Rows(i).Item(0).ToString
            RRat = 0
            itmnam = ds3.Tables("cha").Rows(i).Item(1).ToString
            BillQty = 0
            Billam = 0
            ' Transfers out add to IssQty and IssRat.
            st = "Update " & stockTable & " set IssQty=IssQty+" & itmnam & ",IssRat=IssRat+" & itmnam & " where  SDate='" & rdt & "'"
            cmd = New OleDbCommand(st, cn)
            ii = cmd.ExecuteNonQuery
            If ii = 0 Then
                st = "insert into " & stockTable & " values('" & rdt & "',0,0,0,0,0,0,0,0," & 0 & "," & itmnam & "," & itmnam & "," & 0 & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
        Next
        'shortage

        st = "select tDate,sum(Qty) from ShortageMaster m, ShortageItem i  where m.Id=i.Id and Commodity=? and FromSite=? and CDate(tDate)>=CDate(?) and CDate(tDate)<=CDate(?) group by tDate"
        ' Shortages are matched to this site through the FromSite column of the shortage tables.
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@comm", lchh)
        adp.SelectCommand.Parameters.AddWithValue("@site", lnam)
        adp.SelectCommand.Parameters.AddWithValue("@from", startDat)
        adp.SelectCommand.Parameters.AddWithValue("@to", dp.Text)
        ds3 = New DataSet
        rc = adp.Fill(ds3, "cha")
        For i = 0 To rc - 1
            rdt = ds3.Tables("cha").Rows(i).Item(0).ToString
            RRat = 0
            itmnam = ds3.Tables("cha").Rows(i).Item(1).ToString
            BillQty = 0
            Billam = 0
            ' Shortages add to IssBag and IssQty. For example, a date with an issue of 10, a
            ' transfer out of 4 and a shortage of 1 ends with IssQty 15, IssAmt 10, IssRat 4 and
            ' IssBag 1.
            st = "Update " & stockTable & " set IssBag=IssBag+" & itmnam & ",IssQty=IssQty+" & itmnam & " where  SDate='" & rdt & "'"
            cmd = New OleDbCommand(st, cn)
            ii = cmd.ExecuteNonQuery
            If ii = 0 Then
                st = "insert into " & stockTable & " values('" & rdt & "',0,0,0,0,0,0,0,0," & (itmnam) & "," & itmnam & "," & 0 & "," & 0 & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
        Next

    End Sub

    ''' <summary>
    ''' For the item in cnam, builds one register per site that has a location row for it. Each
    ''' "site_item" name is collected in arr, passed to stockCommNew, and the stock table is
    ''' rewritten with one row per name.
    ''' </summary>
    Private Sub StockItemBased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockItemBased.Click
        If cnam.Text = "" Then
            MsgBox("Empty Item Name.")
            Exit Sub
        End If
        ' arr is reset to a single slot. Slot 0 is never filled, so names start at index 1 and the
        ' later loops run from 1 to Length-1.
        ReDim arr(0)
        Dim ind As Integer = 0
        Dim ds2 As DataSet
        Dim lnam As String
        Dim lchh As String
        Dim i, j As Integer
        If cn.State = ConnectionState.Closed Then
            cn.Open()
        End If
        ds1 = New DataSet
        st = "select * from CommoLocation  where Commodity=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@comm", cnam.Text)
        r = adp.Fill(ds1, "cha")
        If Not r = 0 Then
            ' This start date comes from the item's first location row at any site. Each
            ' createStockFile call then reloads startDat for its own site.
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Data Not Present.")
            ' The connection is closed here by hand because this exit comes before the Try whose
            ' Finally would close it.
            cn.Close()
            Exit Sub
        End If


        Try
            ' Distinct gives each site one register even when it has several location rows for the
            ' item.
            st = "select distinct SiteName from CommoLocation where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@comm", cnam.Text)
            ds2 = New DataSet
            j = adp.Fill(ds2, "cha")
            For i = 0 To j - 1
                lnam = ds2.Tables("cha").Rows(i).Item(0).ToString
                lchh = cnam.Text
                createStockFile(lnam, lchh)
                ind = ind + 1
                ReDim Preserve arr(ind)
                ' The name matches the table suffix built in createStockFile, without the "Stock"
                ' prefix. For example, site "S1" and item "Rice" give "S1_Rice".
                arr(ind) = lnam + "_" + lchh
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
            ' After a failure none of the later steps run. Registers built before the failure stay
            ' in place, and Finally still closes cn and resets the cursor.
            Exit Sub
        Finally
            cn.Close()

            Me.Cursor = Cursors.Default
        End Try

        ' The Finally above reset the cursor, so it is set to wait again for the next stage.
        Me.Cursor = Cursors.WaitCursor

        Dim str As String
        For i = 1 To arr.Length - 1
            Try
                str = arr(i)

                ' An exception for one name is discarded, and the loop goes on with the remaining
                ' registers.
                stockCommNew(str)
            Catch ex As Exception
            End Try
        Next

        Try

            ' The connection was closed by the earlier Finally, so it is reopened here.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' stock is emptied first so that it lists only this run's registers.
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            For i = 1 To arr.Length - 1
                str = arr(i)
                ' The name is the only parameter. The fixed '' and zeros fill the rest by the
                ' table's column order.
                st = "insert into stock values(?,'',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@nam", str)
                cmd.ExecuteNonQuery()
            Next

            MsgBox("Successfully Stock Register Created.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
