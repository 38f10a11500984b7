' Runs a caller-supplied query into the grid and shows its row count and column totals. It then
' rebuilds the CMRPaddyPrint table from master and item rows for the chosen seller and date range.
' The print control is shown only when that rebuild succeeds.
Imports System.Data.OleDb
Partial Public Class PurchaseCMR
    Inherits System.Windows.Forms.Form

    Sub DisplayRepo(ByVal sss As String)
        Dim amt, qty As Double
        st = sss
        adp = New OleDb.OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")

        co.Text = r

        qty = 0 : amt = 0
        ' r is the row count returned by Fill; columns 4 and 5 are summed as quantity and amount,
        ' e.g. two rows holding 2.5 and 3 give qty 5.5.
        For i As Integer = 0 To r - 1
            qty += dsDepo.Tables("cha").Rows(i)(4).ToString
            amt += dsDepo.Tables("cha").Rows(i)(5).ToString
        Next
        totalB.Text = Format(0, "0")
        totalQ.Text = Format(qty, "0.00000")
        gamt.Text = Format(amt, "0.00")


        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Emptying the table first means it holds only this run's rows once the insert below
            ' completes.
            st = "delete from CMRPaddyPrint"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into CMRPaddyPrint SELECT m.*,i.Commodity,i.Bags,i.KgPerBag,i.Qty,i.Rate,i.Amount from CMRPaddyMaster m, CMRPaddyItem i where m.Seller=? and  m.Receipt_NO =i.Receipt_NO and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat)"
            cmd = New OleDb.OleDbCommand(st, cn)
            ' OleDb binds each ? marker by position, not by name, so these three values must stay
            ' in Seller, FromDate, ToDate order.
            cmd.Parameters.AddWithValue("@Seller", rBuy.Text)
            cmd.Parameters.AddWithValue("@FromDate", dp1.Text)
            cmd.Parameters.AddWithValue("@ToDate", dp2.Text)
            cmd.ExecuteNonQuery()

            printPur.Visible = True

        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            cn.Close()
        End Try

    End Sub

End Class
