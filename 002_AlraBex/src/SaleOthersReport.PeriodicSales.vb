' Edits a saved challan, fills drop-downs from the database, works out discount and charge amounts
' when fields lose focus, and builds printable period reports. Every handler uses the form's
' shared connection cn and the shared st, cmd, adp, ds1 and r fields, so each one rebuilds its
' command before using it. The report buttons share one sequence: set the shared [Type] value,
' empty the SalePrint table, refill it for the dp1 to dp2 date range, prune and stamp the rows,
' then set stPrint and open RepotPRINT. SalePrint must be filled and stPrint set before RepotPRINT
' is created. Handlers that open cn close it again in Finally.
Imports System.Data.OleDb

Partial Public Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the master-level oil, FFA, rebate, net and remark figures to the challan in cNo, then
    ''' the GST figures to that challan's item rows, reading every value straight from the text
    ''' boxes as strings.
    ''' </summary>
    Private Sub UpdateBran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateBran.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' OleDb ignores parameter names and binds each "?" by position, so the eight
            ' AddWithValue calls must stay in this order with Challan last.
            st = "update  SaleMaster  set Oil=?,FFA=?,OilPrem=?,OilRebate=?,FFARebate=?,NetAmount=?,Remark=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", foil.Text)
            cmd.Parameters.AddWithValue("?", ffa.Text)
            cmd.Parameters.AddWithValue("?", oilP.Text)
            cmd.Parameters.AddWithValue("?", oilR.Text)
            cmd.Parameters.AddWithValue("?", ffaR.Text)
            cmd.Parameters.AddWithValue("?", net.Text)
            cmd.Parameters.AddWithValue("?", crem.Text)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.ExecuteNonQuery()
            ' The GST rate, GST amount and NetAmt on screen are the shown item's, so only that
            ' commodity's SaleItem rows of the challan get them.
            st = "update  SaleItem  set GSTRate=?,GSTAmt=?,NetAmt=? where Challan=? and Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CGSTrat.Text)
            cmd.Parameters.AddWithValue("?", CGSTamt.Text)
            cmd.Parameters.AddWithValue("?", net.Text)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.ExecuteNonQuery()
            ' net is recomputed only after both updates, so the database keeps the earlier
            ' net.Text value. For example, amt 1000, ttax 50 and net1 20 give 970. A non-numeric
            ' field makes CDbl throw here, after both updates have already run.
            net.Text = CDbl(amt.Text) - CDbl(ttax.Text) + 0 + CDbl(net1.Text)
            fAmt.Text = net.Text
            MsgBox(" Successfully Commodity Updated.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs whether or not an update failed, so cn is always closed after the message box.
            cn.Close()
        End Try
    End Sub

    Private Sub cBuy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBuy.TextChanged
        ' For "Direct Sale", lna keeps whatever it held before rather than being blanked.
        If cBuy.Text <> "Direct Sale" Then
            lna.Text = cBuy.Text
        End If
    End Sub

    Private Sub lessRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lessRat.Leave
        Try
            ' x is Int64, so the percentage is rounded to a whole number when assigned. For
            ' example, amt 1234 and lessRat 2.5 give 30.85, which becomes 31. Empty or non-numeric
            ' input throws, the empty Catch swallows it, and less keeps its old value.
            Dim x As Int64
            x = CDbl(amt.Text) * CDbl(lessRat.Text) / 100
            less.Text = x
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lessRat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lessRat.TextChanged

    End Sub

    ''' <summary>
    ''' Each of the three other-amount boxes calls finalAmt when it loses focus, so totals are
    ''' recomputed after editing, not on every keystroke.
    ''' </summary>
    Private Sub OtherAmt1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OtherAmt1.Leave
        Call finalAmt()
    End Sub

    Private Sub OtherAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherAmt1.TextChanged

    End Sub

    ''' <summary>
    ''' The list is rebuilt from commoBag on every click. r is the row count returned by Fill, so
    ''' zero rows leaves the list empty. This handler has no Try, so a failed query is not caught
    ''' here. Fill opens and closes cn itself when it is closed.
    ''' </summary>
    Private Sub TyNa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TyNa.Click
        st = "select Commodity from commoBag order by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        TyNa.Items.Clear()
        For A As Integer = 0 To r - 1
            TyNa.Items.Add(ds1.Tables("cha").Rows(A).Item(0).ToString)
        Next
    End Sub

    Private Sub TyNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.SelectedIndexChanged

    End Sub

    Private Sub OtherAmt2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OtherAmt2.Leave
        Call finalAmt()
    End Sub

    Private Sub OtherAmt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherAmt2.TextChanged

    End Sub

    Private Sub OtherAmt3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OtherAmt3.Leave
        Call finalAmt()
    End Sub

    Private Sub OtherAmt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherAmt3.TextChanged

    End Sub

    Private Sub OtherLess1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherLess1.Click

    End Sub

    Private Sub OtherLess1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OtherLess1.Leave
        Try
            ' Both boxes must be non-empty. OtherAmt1 becomes the percentage of totB rounded to a
            ' whole number: totB 5000 and OtherLess1 1.5 give 75. Setting the text here does not
            ' call finalAmt; that only happens when OtherAmt1 itself loses focus.
            If totB.Text <> "" And OtherLess1.Text <> "" Then
                OtherAmt1.Text = Format(CDbl(totB.Text) * CDbl(OtherLess1.Text) / 100, "0")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OtherLess1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherLess1.SelectedIndexChanged

    End Sub

    Private Sub OtherLess2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherLess2.Click
        Try
            ' Offers the distinct OtherCharge2 values already saved in SaleMaster. If the query
            ' fails, Clear has not yet run, so the old items stay.
            st = "select distinct OtherCharge2 from SaleMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess2.Items.Clear()
            For A As Integer = 0 To r - 1
                OtherLess2.Items.Add(ds1.Tables("cha").Rows(A).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OtherLess2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherLess2.SelectedIndexChanged

    End Sub

    Private Sub OtherLess3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherLess3.Click
        Try
            ' Same as OtherLess2, but over the OtherCharge3 column.
            st = "select distinct OtherCharge3 from SaleMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess3.Items.Clear()
            For A As Integer = 0 To r - 1
                OtherLess3.Items.Add(ds1.Tables("cha").Rows(A).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Cash-ledger sales in the range are first shown on screen through showItem, with the dp1
        ' and dp2 text placed straight into the SQL. The insert below applies the same filter with
        ' bound parameters. cdate makes both compare the dates as dates rather than as text.
        st = "select ii.*,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger='Cash' and cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        Call showItem(st)
        Try
            [Type] = "BillDetail"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' SalePrint is a scratch table shared by every report button, so it is emptied first
            ' to hold only this report's rows.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date) select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger='Cash' and  cdate(Challan_Date) between cdate(?) and cdate(?) order by cdate(Challan_Date)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            ' Item rows with a zero net amount are removed after the copy so they do not print.
            st = "delete from SalePrint where NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The update has no Where clause, so every row gets the range text in Remark and the
            ' report title in BankDetails.
            st = "update SalePrint set Remark=?,BankDetails='Periodic Cash Sale Report'"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Challan"
            stPrint = st
            Dim report As New RepotPRINT
            report.Show()
        Catch ex As Exception
            ' Any failure, whatever its cause, is reported with the "Already Present." prefix
            ' followed by the full exception text.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Same sequence as the cash report, but for every ledger other than Cash, titled as the
        ' credit report.
        st = "select ii.*,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger<>'Cash' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        Call showItem(st)
        Try
            [Type] = "BillDetail"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date) select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger<>'Cash' and  cdate(Challan_Date) between cdate(?) and cdate(?) order by cdate(Challan_Date)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            st = "delete from SalePrint where NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update SalePrint set Remark=?,BankDetails='Periodic Credit Sale Report'"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Challan"
            stPrint = st
            Dim report As New RepotPRINT
            report.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a payment summary from the L8 ledger rather than from the sale tables.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            [Type] = "PaddySumm"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Copies each L8 entry dated within the range, taking vDate as the date, Lname as the
            ' buyer and Debit as the amount.
            st = "insert into SalePrint(Challan_Date,Buyer,NetAmt) select vDate,Lname,Debit from L8 where cdate(vDate) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            ' Keeps only names that also appear as a Buyer in SaleMaster, so ledger entries for
            ' non-buyers drop out.
            st = "delete from SalePrint where  Buyer not in (select Buyer from SaleMaster)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Removes three fixed names and any zero amounts after the buyer filter.
            st = "delete from SalePrint where  Buyer in('SAMPLE KILN (ARUN)','Donation','Direct Sale') or NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' In this report the date range goes into BrandName, while Remark carries fixed text.
            st = "update SalePrint set BankDetails='Buyer (Rice/Bran/Others) Name',Remark='Received Payment from Buyer Party into Greenfield Agro Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' Rows are ordered by date here; the detail reports order by Challan instead.
            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim report As New RepotPRINT
            report.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            [Type] = "BillSumm"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Produces one row per Challan_Date holding the sum of item NetAmt across all ledgers.
            ' For example, two challans on one day with 500 and 300 give a single row of 800. Zero
            ' totals are not removed in this report.
            st = "insert into SalePrint(Challan_Date,NetAmt) select Challan_Date,sum(NetAmt) from SaleItem ii,SaleMaster mm where  cdate(Challan_Date) between cdate(?) and cdate(?) AND mm.Challan=ii.Challan group by Challan_Date"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            st = "update SalePrint set Remark='Daywise Total Sale in the Period',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' stPrint must be set before RepotPRINT is created, like in the other reports.
            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim report As New RepotPRINT
            report.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Only opens the SetOpeningBag form; no database work happens here.
        Dim report As New SetOpeningBag
        report.Show()
    End Sub
End Class
