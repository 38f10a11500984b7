' Builds two stock reports from an OleDb database and passes two more queries on to allStock2nd.
' Button6 writes one commodity's movements at one site into RateAmtTemp. Button12 works out
' opening, receipt, issue, shortage and closing totals per commodity into CommoStockTemp. Button9
' and Button11 only build a commodity-and-site query string for allStock2nd. The two report
' handlers share the form's connection cn and the scratch fields st, cmd, adp, ds1, r and
' startDat, open cn only when it is closed, close it in Finally, and set Type and stPrint just
' before showing a new RepotPRINT.
Imports System.Data.OleDb
Partial Public Class StockRegNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a site ledger for the commodity in cnam at the site in God: an opening line, then
    ''' purchases, transfers in, issues and transfers out dated on or after the opening date, each
    ''' written as one RateAmtTemp row.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Or evaluates both sides, and either blank field stops the handler before any
            ' database work; Finally still runs.
            If cnam.Text = "" Or God.Text = "" Then
                MsgBox("Empty Item/Site Name.") : Exit Sub
            End If
            Dim cnt As Integer = 0
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The temp table is emptied first so the report shows only this run's rows, since
            ' nothing else in this handler clears it.
            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Me.Cursor = Cursors.WaitCursor
            ds1 = New DataSet
            st = "select * from CommoLocation  where Commodity=? and SiteName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", God.Text)
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' startDat is column 3 of the first matching row, and every later query keeps only
                ' dates at or after it through CDate.
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                ' With no opening row there is no start date, so the handler stops; Finally closes
                ' cn and restores the cursor.
                MsgBox("Opening Data Not Present. Set Opening at first.") : Exit Sub
            End If
            ' The same rows are read again, this time all of them, to build the opening line.
            st = "select * from CommoLocation where Commodity=? and SiteName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", God.Text)
            Dim dsa As New DataSet
            Dim rcnt As Integer = adp.Fill(dsa, "cha")
            Dim qty As String = ""
            Dim com As String = cnam.Text
            Dim amt As Double = 0
            ' qty collects column 0 of each row with a trailing separator, so rows holding 10 and
            ' 4 give "10, 4, ". amt sums column 2 through Val, so text with no leading number adds
            ' 0.
            For i As Integer = 0 To rcnt - 1
                qty = qty & dsa.Tables("cha").Rows(i).Item(0).ToString & ", "
                amt += Val(dsa.Tables("cha").Rows(i).Item(2).ToString)
            Next
            ' Opening line: the start date goes in iName, the summed column 2 in Rate and the
            ' joined column 0 values in Remark, with Qty and Amount zero; amt is written into the
            ' SQL text, not bound as a parameter.
            st = "Insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & 0 & "," & amt & ",' Opening Balance',?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", startDat)
            cmd.Parameters.AddWithValue("?", qty)
            cmd.ExecuteNonQuery()

            ' Purchases at this site on or after startDat, oldest first; CDate makes both the
            ' filter and the sort compare dates rather than text.
            st = "select Purchase_Date,Qty,SiteName from PurchaseMaster m,PurchaseItem i where m.PurchaseId=i.PurchaseId  and Commodity=? and SiteName=? and CDate(Purchase_Date)>=CDate(?)  order by CDate(Purchase_Date)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", com)
            adp.SelectCommand.Parameters.AddWithValue("?", God.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds As New DataSet
            Dim r2 As Integer = adp.Fill(ds, "cha")
            ' Each purchase becomes a receipt row: date in iName, quantity in Qty, zero Amount and
            ' Rate, and the site name in Remark.
            For ii As Integer = 0 To r2 - 1
                Dim d1 As String = ds.Tables("cha").Rows(ii).Item(0).ToString
                Dim amtt As String = ds.Tables("cha").Rows(ii).Item(1).ToString
                Dim price As String = ds.Tables("cha").Rows(ii).Item(2).ToString
                Dim supp As String = ".Purchase"
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & amtt & "," & 0 & "," & 0 & ",'" & supp & "',?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", d1)
                cmd.Parameters.AddWithValue("?", price)
                cmd.ExecuteNonQuery()
            Next

            ' Transfers into this site match on ToSite and are written the same way as purchases,
            ' with the quantity in Qty.
            st = "select TransferDate,Qty,ToSite from SiteToSiteMaster mm, SiteToSiteItem ii where mm.ID=ii.ID and Commodity=? and ToSite=? and CDate(TransferDate)>=CDate(?) order by CDate(TransferDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", God.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds11 As New DataSet
            Dim r11 As Integer = adp.Fill(ds11, "cha")
            For ii As Integer = 0 To r11 - 1
                Dim d1 As String = ds11.Tables("cha").Rows(ii).Item(0).ToString
                Dim amtt As String = ds11.Tables("cha").Rows(ii).Item(1).ToString
                Dim price As String = ds11.Tables("cha").Rows(ii).Item(2).ToString
                Dim supp As String = ".Transfer-In"
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & amtt & "," & 0 & "," & 0 & ",'" & supp & "',?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", d1)
                cmd.Parameters.AddWithValue("?", price)
                cmd.ExecuteNonQuery()
            Next

            st = "select Issue_Date,Qty,SiteName from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity=? and SiteName=? and CDate(Issue_Date)>=CDate(?) order by CDate(Issue_Date)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", God.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds2 As New DataSet
            Dim r3 As Integer = adp.Fill(ds2, "cha")
            For ii As Integer = 0 To r3 - 1
                Dim d1 As String = ds2.Tables("cha").Rows(ii).Item(0).ToString
                Dim amtt As String = ds2.Tables("cha").Rows(ii).Item(1).ToString
                Dim price As String = ds2.Tables("cha").Rows(ii).Item(2).ToString
                Dim supp As String = "Issue"
                ' Outgoing rows put the quantity in Amount and leave Qty at zero, so receipts and
                ' outflows sit in separate columns.
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & amtt & "," & 0 & ",'" & supp & "',?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", d1)
                cmd.Parameters.AddWithValue("?", price)
                cmd.ExecuteNonQuery()
            Next
            ' Transfers out of this site match on FromSite and are stored like issues.
            st = "select TransferDate,Qty,FromSite from SiteToSiteMaster mm, SiteToSiteItem ii where mm.ID=ii.ID and Commodity=? and FromSite=? and CDate(TransferDate)>=CDate(?) order by CDate(TransferDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", God.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", startDat)
            Dim ds12 As New DataSet
            Dim r12 As Integer = adp.Fill(ds12, "cha")
            For ii As Integer = 0 To r12 - 1
                Dim d1 As String = ds12.Tables("cha").Rows(ii).Item(0).ToString
                Dim amtt As String = ds12.Tables("cha").Rows(ii).Item(1).ToString
                Dim price As String = ds12.Tables("cha").Rows(ii).Item(2).ToString
                Dim supp As String = "Transfer-Out"
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values(?," & 0 & "," & amtt & "," & 0 & ",'" & supp & "',?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", d1)
                cmd.Parameters.AddWithValue("?", price)
                cmd.ExecuteNonQuery()
            Next
            ' copyPrint runs only after every row is written; Type and stPrint are assigned before
            ' the RepotPRINT form is created and shown.
            copyPrint()
            Type = "summ"
            stPrint = "select * from RateAmtTemp"
            Dim obj As New RepotPRINT
            obj.Show()

        Catch ex As Exception
            ' Any failure shows the full exception text; rows inserted before it stay in
            ' RateAmtTemp until the next run clears them.
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds a stock summary per commodity across all sites. For each commodity-unit pair it sums
    ''' opening quantity, purchases, issues and shortages since startDat, writes one CommoStockTemp
    ''' row and stores the closing quantity in CommoLocationTemp.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' CommoLocationTemp is refreshed as a full copy of CommoLocation. If the delete or
            ' copy throws, the inner handler tries to create the table from CommoLocation instead,
            ' and a failure there reaches the outer Catch.
            Try
                st = "delete from CommoLocationTemp"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "Insert into CommoLocationTemp select * from CommoLocation"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                st = "CREATE TABLE CommoLocationTemp select * from CommoLocation"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End Try
            ds1 = New DataSet
            st = "select * from CommoLocation"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' Unlike Button6, startDat comes from the first CommoLocation row of any commodity
                ' and site, and that one date filters every commodity below.
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present.") : Exit Sub
            End If
            ' A blank name or "na" in any case selects every commodity-unit pair seen in purchases
            ' or issues. Union drops repeated pairs, but a commodity recorded under two units
            ' still gives two pairs.
            If cnam.Text.Trim = "" Or cnam.Text.ToLower = "na" Then
                st = "select distinct Commodity,Unit  from PurchaseItem Union select distinct Commodity,Unit  from Issue_Item"
                adp = New OleDbDataAdapter(st, cn)
            Else
                st = "select distinct Commodity,Unit  from PurchaseItem where Commodity=? Union select distinct Commodity,Unit  from Issue_Item where Commodity=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
                adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            End If
            Dim ds As New DataSet
            Dim r1 As Integer = adp.Fill(ds, "cha")
            For i As Integer = 0 To r1 - 1
                Dim tot As Double = 0
                Dim rec As Double = 0
                Dim prodQty As Double = 0
                Dim iss As Double = 0
                Dim shortQty As Double = 0
                Dim rate As Double = 0
                Dim locAmt As Double = 0
                Dim com As String = ds.Tables("cha").Rows(i).Item(0).ToString
                Dim unit As String = ds.Tables("cha").Rows(i).Item(1).ToString

                ' Opening quantity is summed over every site that holds the commodity, not over a
                ' single site.
                st = "select sum(OpeningQty) from CommoLocation where Commodity=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", com)
                Dim ds10 As New DataSet
                Dim rr1 As Integer = adp.Fill(ds10, "cha")
                ' An aggregate with no matching rows still returns one row holding NULL, whose
                ' ToString is empty, so the total stays 0; otherwise the string is converted to
                ' Double.
                If ds10.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    tot = ds10.Tables("cha").Rows(0).Item(0).ToString
                End If
                ' Receipts are purchases since startDat, and the highest purchase Rate in that
                ' span becomes the valuation rate.
                st = "select sum(Qty),max(Rate) from PurchaseMaster m,PurchaseItem i where m.PurchaseId=i.PurchaseId  and Commodity=? and cDATE(Purchase_Date)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", com)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds100 As New DataSet
                Dim rr100 As Integer = adp.Fill(ds100, "cha")
                If ds100.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    rec = ds100.Tables("cha").Rows(0).Item(0).ToString
                    rate = ds100.Tables("cha").Rows(0).Item(1).ToString
                End If


                st = "select sum(Qty) from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity=? and CDate(Issue_Date)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", com)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds1000 As New DataSet
                Dim rr1000 As Integer = adp.Fill(ds1000, "cha")
                If ds1000.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    iss = ds1000.Tables("cha").Rows(0).Item(0).ToString
                End If

                ' Shortages recorded since startDat are subtracted from the closing quantity.
                st = "select sum(Qty) from ShortageMaster m,ShortageItem i where m.ID=i.ID  and Commodity=? and CDate(tDate)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", com)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds10000 As New DataSet
                Dim rr100000 As Integer = adp.Fill(ds10000, "cha")
                If ds10000.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    shortQty = ds10000.Tables("cha").Rows(0).Item(0).ToString
                End If
                ' Closing quantity, for example opening 100 + received 50 + 0 - issued 30 - short
                ' 5 = 115.
                Dim cls As Double = tot + rec + prodQty - iss - shortQty
                Dim rt As Single = locAmt
                ' rt keeps locAmt only when no purchase rate was found, because rate stays 0 when
                ' the purchase sum is empty.
                If rate <> 0 Then
                    rt = rate
                End If
                Dim amt As Double = Format(cls * rt, "0.00")


                ' Values are positional, so their order must match CommoStockTemp's columns:
                ' commodity, blank, opening, received, opening plus received, issued, 0, closing,
                ' two blanks, prodQty, unit, shortage, blank. The numbers are spliced into the
                ' text, while commodity and unit bind to the two ? markers in that order.
                st = "insert into CommoStockTemp values(?,'',"
                st &= "" & tot & "," & rec & "," & tot + rec + prodQty & "," & iss & "" & ",0," & tot + rec + prodQty - iss - shortQty & ",'','',"
                st &= "" & prodQty & ",?," & shortQty & ",'')"

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", com)
                cmd.Parameters.AddWithValue("?", unit)
                cmd.ExecuteNonQuery()

                ' Every CommoLocationTemp row of this commodity, whatever its site, gets the
                ' commodity-wide closing quantity as its OpeningQty.
                st = "update CommoLocationTemp set OpeningQty=" & cls & " where Commodity=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", com)
                cmd.ExecuteNonQuery()
            Next
            ' This runs after the loop, so every row gets the same heading and a range such as the
            ' start date, " To " and the dp2 date.
            st = "update CommoStockTemp set ToDate='Stock Report',FromDate=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", startDat & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            ' Rows whose Total and Closing are both zero are removed before the report reads the
            ' table.
            st = "DELETE from CommoStockTemp where Total=0 and Closing=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "openclose"
            ' Type "openclose" and a query sorted by Commodity are set before RepotPRINT is
            ' created, as in Button6.
            stPrint = "select * from CommoStockTemp order by Commodity"
            Dim obj As New RepotPRINT
            obj.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds a site-scoped list of commodity-site pairs from purchases and issues at the site in
    ''' God and passes the query to allStock2nd.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If God.Text = "" Then
            MsgBox("Empty Site Name.") : Exit Sub
        End If
        ' Single quotes are doubled because the site name is placed inside quoted SQL literals
        ' rather than bound as a parameter.
        Dim site As String = God.Text.Replace("'", "''")
        ' Each row's first column joins commodity and site with ", " through the SQL & operator,
        ' for example "Cement, Yard A"; Union removes repeated pairs.
        st = "select Commodity&', '&SiteName,Unit  from PurchaseItem where SiteName='" & site & "' Union select Commodity&', '&SiteName,Unit  from Issue_Item where SiteName='" & site & "'"
        allStock2nd(st)
    End Sub

    ''' <summary>
    ''' Item Summary with Site: the Site based Stock report for every item at every site.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Every CommoLocation row gives one commodity-and-site text column plus Unit, the same
        ' shape Button9 builds, so allStock2nd gets the same kind of query from both buttons.
        st = "select Commodity&', '&SiteName,Unit  from CommoLocation"
        allStock2nd(st)
    End Sub
End Class
