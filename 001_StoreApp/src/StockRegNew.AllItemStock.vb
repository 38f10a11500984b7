' Builds an opening and closing stock report into CommoStockTemp and opens a report form on it.
' Both routines clear the temp tables, copy CommoLocation into CommoLocationTemp and read a start
' date from the first CommoLocation row. Then, for each row of a query supplied by the caller,
' they sum opening quantity, purchases, issues and inter-site transfers dated on or after that
' date. allStock2nd works per "Commodity, Site" key, while allStock3rd, reached from Button10,
' works per commodity across all sites. Each ends by stamping the date range, dropping rows with
' zero Total and Closing, setting type and stPrint and showing RepotPRINT, and Finally closes the
' connection on every exit path.
Imports System.Data.OleDb

Partial Public Class StockRegNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' stt must return the "Commodity, Site" key in column 0 and the site name in column 1. The key
    ''' is compared with Commodity &amp; ', ' &amp; SiteName, so it must use exactly a comma
    ''' followed by one space.
    ''' </summary>
    Sub allStock2nd(ByVal stt As String)
        Try
            Cursor = Cursors.WaitCursor
            ' cn is opened only if it is closed, but Finally always closes it, so the method
            ' leaves cn closed even when the caller had it open.
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Cleared first so that the report holds only the rows from this run.
            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Any failure while clearing or copying goes to the Catch, which tries to create
            ' CommoLocationTemp from CommoLocation. If that also fails, control goes to the outer
            ' Catch.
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
            ' Column 3 of the first returned row becomes startDat, the lower bound for every dated
            ' query below. With no rows the method stops after a message, and Finally still closes
            ' the connection and restores the cursor.
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present.")
                Exit Sub
            End If

            st = stt
            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            Dim i As Integer
            Dim con As Integer = adp.Fill(ds2, "cha")


            For i = 0 To con - 1


                Dim openAmount As Double = 0 : Dim solidOpenAmount As Double = 0 : Dim purchase As Double = 0 : Dim openQty As Double = 0 : Dim br As Double = 0
                Dim issue As Double = 0 : Dim totalAmount As Double = 0

                Dim commoLoca As String = ds2.Tables("cha").Rows(i).Item(0).ToString
                Dim site As String = ds2.Tables("cha").Rows(i).Item(1).ToString
                ' The key is split at the first comma, and the comma and the space after it are
                ' skipped, so "Cement, Yard" gives "Cement" and "Yard". A key with no comma makes
                ' IndexOf return -1, Substring then throws, and the whole run ends in the outer
                ' Catch.
                Dim toComm As String = commoLoca.Substring(0, commoLoca.IndexOf(","))
                Dim toSite1 As String = commoLoca.Substring(commoLoca.IndexOf(",") + 2)

                st = "select sum(OpeningQty) from CommoLocation where Commodity & ', ' & SiteName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                Dim ds As New DataSet
                Dim cn4 As Integer = adp.Fill(ds, "cha")
                ' SUM over no matching rows returns DBNull, whose ToString is empty, so the test
                ' keeps the zero default. Otherwise the string is converted to Double implicitly.
                If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    openQty = ds.Tables("cha").Rows(0).Item(0).ToString

                    st = "select * from CommoNot where Commodity=?"
                    adp = New OleDbDataAdapter(st, cn)
                    ' The fallback rate br is column 1 of the first CommoNot row for the
                    ' commodity. It is looked up only when an opening quantity exists, and
                    ' otherwise stays 0.
                    adp.SelectCommand.Parameters.AddWithValue("?", commoLoca.Substring(0, commoLoca.IndexOf(", ")))
                    Dim ds7 As New DataSet
                    Dim asfdf As Integer = adp.Fill(ds7, "cha")
                    If asfdf <> 0 Then
                        br = ds7.Tables("cha").Rows(0).Item(1).ToString
                    End If

                End If


                ' max(Rate) goes into openAmount and later replaces br as the valuation rate when
                ' it is non-zero. Both dates pass through CDate, so startDat must be text the
                ' database can read as a date.
                st = "select sum(Qty),max(Rate) from PurchaseMaster m,PurchaseItem i where m.PurchaseId=i.PurchaseId  and Commodity & ', ' & SiteName=? and CDate(Purchase_Date)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds1 As New DataSet
                Dim cn5 As Integer = adp.Fill(ds1, "cha")
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    purchase = ds1.Tables("cha").Rows(0).Item(0).ToString
                    openAmount = ds1.Tables("cha").Rows(0).Item(1).ToString

                End If

                st = "select sum(Qty) from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity & ', ' & SiteName=? and CDate(Issue_Date)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds2a As New DataSet
                Dim cn6 As Integer = adp.Fill(ds2a, "cha")
                If ds2a.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    issue = ds2a.Tables("cha").Rows(0).Item(0).ToString
                End If

                ' Transfers out of this site since startDat go into solidOpenAmount and reduce
                ' closing. Incoming transfers are not queried in this routine, and totalAmount
                ' stays 0.
                st = "select sum(Qty) from SiteToSiteMaster m,SiteToSiteItem i where m.ID=i.ID  and Commodity=? and FromSite=? and CDate(TransferDate)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", toComm)
                adp.SelectCommand.Parameters.AddWithValue("?", toSite1)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds2c As New DataSet
                Dim cn8 As Integer = adp.Fill(ds2c, "cha")
                If ds2c.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    solidOpenAmount = ds2c.Tables("cha").Rows(0).Item(0).ToString
                End If


                ' Closing quantity: for example opening 100 + purchases 40 + 0 − issues 30 −
                ' transfers out 10 = 100.
                Dim openCommo As Double = openQty + purchase + totalAmount - issue - solidOpenAmount
                Dim rate1 As Single = br
                If openAmount <> 0 Then
                    rate1 = openAmount
                End If
                Dim value As Double = Format(openCommo * rate1, "0.00")

                ' The insert is positional, so the order must match CommoStockTemp's columns: key,
                ' blank, opening, purchase, opening+purchase+totalAmount, issue, 0, closing, two
                ' blanks, totalAmount, site, transfers out, blank. Numbers are joined into the
                ' text, while the key and the site fill the two ? placeholders in the order the
                ' parameters are added, because OleDb binds by position.
                st = "insert into CommoStockTemp values(?,''," & openQty & "," & purchase & "," & openQty + purchase + totalAmount & "," & issue & ",0," & openQty + purchase + totalAmount - issue - solidOpenAmount & ",'',''," & totalAmount & ",?," & solidOpenAmount & ",'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", commoLoca)
                cmd.Parameters.AddWithValue("?", site)
                cmd.ExecuteNonQuery()

                ' Stores the computed closing as OpeningQty in the temp copy for this key.
                ' CommoLocation itself is not changed.
                st = "update CommoLocationTemp set OpeningQty=" & openCommo & " where Commodity & ', ' & SiteName=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", commoLoca)
                cmd.ExecuteNonQuery()

            Next

            ' Applies to every row inserted above. FromDate becomes startDat, then " To ", then
            ' the text of dp2.
            st = "update CommoStockTemp set ToDate='Stock Report',FromDate=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", startDat & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' Items with zero in both Total and Closing are removed, so commodities with no stock
            ' and no movement do not appear.
            st = "DELETE from CommoStockTemp where Total=0 and Closing=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' type and stPrint are assigned before the report form is created and shown.
            type = "openclose"
            stPrint = "select * from CommoStockTemp order by Commodity"
            Dim obj As New RepotPRINT()
            obj.Show()

        Catch ex As Exception

            ' Any failure, including one from the inner Catch, is shown as the full exception text
            ' and the rest of the run is skipped. Rows already inserted stay in CommoStockTemp.
            MsgBox(ex.ToString)

        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the per-commodity report over each distinct commodity in CommoLocation.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        st = "select Commodity,Unit  from CommoLocation"
        st = "select distinct Commodity  from CommoLocation"
        allStock3rd(st)

    End Sub

    ''' <summary>
    ''' Follows the same flow as allStock2nd, but stt returns bare commodity names in column 0 and
    ''' every query filters on Commodity alone, so sums cover all sites.
    ''' </summary>
    Sub allStock3rd(ByVal stt As String)
        ' site is declared outside the loop, so a commodity with no CommoLocation row keeps the
        ' site from the previous pass (Nothing on the first pass).
        Dim site As String
        Try
            Cursor = Cursors.WaitCursor
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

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
            st = "select * from CommoLocation "
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present.")
                Exit Sub
            End If

            st = stt
            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            Dim i As Integer
            Dim con As Integer = adp.Fill(ds2, "cha")


            For i = 0 To con - 1


                Dim openAmount As Double = 0 : Dim solidOpenAmount As Double = 0 : Dim purchase As Double = 0 : Dim openQty As Double = 0 : Dim br As Double = 0
                Dim issue As Double = 0 : Dim totalAmount As Double = 0

                Dim commoLoca As String = ds2.Tables("cha").Rows(i).Item(0).ToString
                ds1 = New DataSet

                st = "select * from CommoLocation where Commodity=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    ' The site shown on the report is column 4 of the first CommoLocation row for
                    ' the commodity.
                    site = ds1.Tables("cha").Rows(0).Item(4).ToString
                End If

                st = "select sum(OpeningQty) from CommoLocation where Commodity=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                Dim ds As New DataSet
                Dim cn4 As Integer = adp.Fill(ds, "cha")
                If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    openQty = ds.Tables("cha").Rows(0).Item(0).ToString
                End If

                st = "select sum(Qty),max(Rate) from PurchaseMaster m,PurchaseItem i where m.PurchaseId=i.PurchaseId  and Commodity=? and CDate(Purchase_Date)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds1a As New DataSet
                Dim cn5 As Integer = adp.Fill(ds1a, "cha")
                If ds1a.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    purchase = ds1a.Tables("cha").Rows(0).Item(0).ToString
                    openAmount = ds1a.Tables("cha").Rows(0).Item(1).ToString
                End If

                ' This transfer sum is added as totalAmount, and the identical query further down
                ' is subtracted as solidOpenAmount, so the two cancel in closing. For example 100
                ' + 40 + 10 − 30 − 10 = 120, while the total value stored is 150.
                st = "select sum(Qty) from SiteToSiteMaster m,SiteToSiteItem i where m.ID=i.ID  and Commodity=? and CDate(TransferDate)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds2b As New DataSet
                Dim cn7 As Integer = adp.Fill(ds2b, "cha")
                If ds2b.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    totalAmount = ds2b.Tables("cha").Rows(0).Item(0).ToString
                End If

                st = "select sum(Qty) from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity=? and CDate(Issue_Date)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds2a As New DataSet
                Dim cn6 As Integer = adp.Fill(ds2a, "cha")
                If ds2a.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    issue = ds2a.Tables("cha").Rows(0).Item(0).ToString
                End If

                st = "select sum(Qty) from SiteToSiteMaster m,SiteToSiteItem i where m.ID=i.ID  and Commodity=? and CDate(TransferDate)>=CDate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", commoLoca)
                adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                Dim ds2c As New DataSet
                Dim cn8 As Integer = adp.Fill(ds2c, "cha")
                If ds2c.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    solidOpenAmount = ds2c.Tables("cha").Rows(0).Item(0).ToString
                End If

                Dim openCommo As Double = openQty + purchase + totalAmount - issue - solidOpenAmount
                ' br is never assigned in this routine, so the rate is the highest purchase rate,
                ' or 0 when there are no purchases.
                Dim rate1 As Single = br
                If openAmount <> 0 Then
                    rate1 = openAmount
                End If
                Dim value As Double = Format(openCommo * rate1, "0.00")

                st = "insert into CommoStockTemp values(?,''," & openQty & "," & purchase & "," & openQty + purchase + totalAmount & "," & issue & ",0," & openQty + purchase + totalAmount - issue - solidOpenAmount & ",'',''," & totalAmount & ",?," & solidOpenAmount & ",'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", commoLoca)
                cmd.Parameters.AddWithValue("?", site)
                cmd.ExecuteNonQuery()

                ' Every site row of the commodity in CommoLocationTemp gets the same closing
                ' figure for all sites together.
                st = "update CommoLocationTemp set OpeningQty=" & openCommo & " where Commodity=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", commoLoca)
                cmd.ExecuteNonQuery()

            Next

            st = "update CommoStockTemp set ToDate='Stock Report',FromDate=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", startDat & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' Applies the same zero Total and Closing filter as the per-site report.
            st = "DELETE from CommoStockTemp where Total=0 and Closing=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            type = "openclose"
            stPrint = "select * from CommoStockTemp order by Commodity"
            Dim obj As New RepotPRINT()
            obj.Show()

        Catch ex As Exception

            MsgBox(ex.ToString)

        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
