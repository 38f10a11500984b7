' Three handlers load paddy purchase data for the date range in dp1 and dp2 into a new dsDepo
' table named "cha", bind it to dg1 and show the row count in co, while btnsave recomputes rice
' quantities from the grid. The shared fields st, adp, dsDepo and r are replaced by each query, so
' btnsave works on whichever result is currently shown and assumes the column order that Button11
' produces.
Partial Public Class PurchasePaddysReport
    Inherits System.Windows.Forms.Form

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' OleDb binds the ? placeholders by position, so d1 and d2 must be added in this order;
        ' their names are ignored.
        st = "select UnderPaddy,format(sum(Qty),'0.00') as PurchaseQtyKg, sum(MoisPercent) as RicePercent, sum(MoisQty) as RiceQty from PaddyItem  where Receipt_NO in(select Receipt_NO from PaddyMaster where cdate(Receipt_Dat) between cdate(?) and cdate(?)) group by UnderPaddy"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        ' Column 2 is RicePercent, the value btnsave multiplies by column 1.
        dg1.Columns(2).DefaultCellStyle.BackColor = Color.LightGreen

    End Sub


    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim i As Integer = 0
            Dim sss As Double = 0
            Dim sss1 As Double = 0

            For Each row As DataGridViewRow In dg1.Rows
                Try
                    ' An empty cell counts as zero, but any other value that fails to convert
                    ' throws, and the inner Catch skips that row so it adds nothing to either
                    ' total.
                    Dim d As Double = IIf(row.Cells(1).Value.ToString = "", 0, row.Cells(1).Value.ToString)
                    Dim dx As Double = IIf(row.Cells(2).Value.ToString = "", 0, row.Cells(2).Value.ToString)

                    ' For example, 250 kg at 64 percent gives 160.00.
                    row.Cells(3).Value = Format((d * dx) / 100, "0.00")

                    sss += d
                    ' The two-decimal string stored above is added back as a Double, so totalR
                    ' sums rounded values.
                    sss1 += row.Cells(3).Value
                    i += 1
                Catch ex As Exception

                End Try

            Next
            totalQ.Text = sss
            totalR.Text = sss1
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed even if it was already open before this handler ran.
            cn.Close()
        End Try

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170
        Dim amnt1 As Double = 0
        ' r is the row count returned by Fill, and column 7 is Amount.
        For i As Integer = 0 To r - 1
            amnt1 += dsDepo.Tables("cha").Rows(i).Item(7).ToString
        Next
        totalAmt.Text = Format(amnt1, "0.00")
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' With no vehicle, nothing is queried and the grid keeps its earlier result.
        If tno.Text = "" Then
            MsgBox(" Empty Vehicle.")

        Else
            st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMaster m,PaddyItem i where Vehicle=? and m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' Vehicle is the first placeholder in the SQL, so it must be added before the dates.
            adp.SelectCommand.Parameters.AddWithValue("@vehicle", tno.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            dg1.Columns(2).Width = 170
            Dim bag As Double = 0
            Dim qty As Double = 0
            Dim amnt1 As Double = 0
            For i As Integer = 0 To r - 1
                bag += dsDepo.Tables("cha").Rows(i).Item(4).ToString
                qty += dsDepo.Tables("cha").Rows(i).Item(5).ToString
                amnt1 += dsDepo.Tables("cha").Rows(i).Item(7).ToString
            Next
            ' Unlike Button13, these totals are shown without two-decimal formatting.
            totalB.Text = bag
            totalQ.Text = qty
            totalAmt.Text = amnt1
        End If

    End Sub


End Class
