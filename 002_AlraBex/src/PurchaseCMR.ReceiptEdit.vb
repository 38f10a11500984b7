' PurchaseCMR: receipt look-up, commodity list, New Commo., item and receipt delete, update.
Imports System.Data.OleDb
Partial Public Class PurchaseCMR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the chosen receipt's master row into the header fields, then lists its items through
    ''' showItemRows. Only the first matching master row is read.
    ''' </summary>
    Private Sub rNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo.SelectedIndexChanged
        Try
            st = "select  * from CMRPaddyMaster where Receipt_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rNo.Text)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            ' With no master row, Exit Sub leaves the header fields and item grid showing whatever
            ' they held before.
            If r = 0 Then MsgBox(" Invalid Receipt_NO.") : Exit Sub
            ' CMRPaddyMaster by position, as saveMaster writes it: column 5 (Remark) holds the ledger/agent.
            rdat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            rBuy.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
            rAdd.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
            tno.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            lna.Text = ds1.Tables("cha").Rows(0).Item(5).ToString
            ' Column 6 is not read; saveMaster writes an empty string in that position. Column 9,
            ' read next, is the VNo that saveMaster sets after VoucherSave.
            fna.Text = ds1.Tables("cha").Rows(0).Item(7).ToString
            fadd.Text = ds1.Tables("cha").Rows(0).Item(8).ToString
            vno.Text = ds1.Tables("cha").Rows(0).Item(9).ToString
            st = "select  * from CMRPaddyItem where Receipt_NO=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' Items are keyed by the stored Receipt_NO from column 0 of the master row, not by the
            ' typed rNo text.
            adp.SelectCommand.Parameters.AddWithValue("?", ds1.Tables("cha").Rows(0).Item(0))
            showItemRows(adp)

        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        End Try
    End Sub

    Private Sub cNam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNam.Click
        ' The list is rebuilt on every click, so it reflects commodities added since the form
        ' opened, and it holds only names containing PADDY, sorted by name.
        st = "select Commodity from commo where Commodity  like '%PADDY%' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNam.Items.Clear()
        For i As Integer = 0 To r - 1
            cNam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub cNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNam.SelectedIndexChanged
        Try
            st = "select * from Commo where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cNam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' Column 1 of the first matching Commo row goes into crat, which crat_Leave
                ' multiplies by totQ to give the item amount.
                crat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            Else
                MsgBox("Invalid Commodity. Create New Commo..")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim opn As SetOpening = New SetOpening
        ' Each click opens a new SetOpening window without waiting for it to close.
        opn.Show()
    End Sub

    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        Try
            ' Answering No leaves through Exit Sub, and the Finally below still closes cn.
            If (MessageBox.Show("Confirm Delete Item?", "Delete", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No) Then
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Every item row of this receipt with that commodity name is removed, so a commodity
            ' entered twice on one receipt loses both rows. CDbl throws on non-numeric receipt
            ' text before anything is deleted.
            st = "delete from CMRPaddyITEM where Receipt_NO=? and Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
            cmd.Parameters.AddWithValue("?", cNam.Text)
            cmd.ExecuteNonQuery()

            ' The item's Purchase Journal line in the commodity ledger goes with it.
            Dim lid As Integer = LedgerId(cNam.Text)
            ' The ledger table is "L" plus the id found for the commodity name, and every line
            ' there carrying this voucher number is removed.
            st = "delete from L" & lid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()

            st = "select  * from CMRPaddyITEM where Receipt_NO=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            ' The grid is reloaded before finalS_Click reposts, so it shows the items that remain.
            showItemRows(adp)
            ' The seller's ledger is posted again with the new receipt total, as Save Item does.
            finalS_Click(sender, e)
        Catch ex As Exception
            MsgBox("Improper Data. " & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the receipt in rNo: its voucher from the seller's ledger and its items' commodity ledgers, its
    ''' items, the master row and the Voucher row.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Try
            If (MessageBox.Show("Confirm Delete Receipt?", "Delete", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No) Then
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Commodity names are read before the items are deleted, because the item rows are the
            ' only source for finding each commodity ledger below.
            st = "select Commodity from CMRPaddyItem where Receipt_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            Dim ds2 As New DataSet
            r = adp.Fill(ds2, "cha")
            Dim lid As Integer = LedgerId(rBuy.Text)
            ' The seller's ledger is found from rBuy, so rBuy must still name the seller loaded
            ' with this receipt.
            st = "delete from L" & lid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            ' A commodity that appears on two item rows is looked up and deleted twice; the second
            ' delete finds no rows.
            For i As Integer = 0 To ds2.Tables("cha").Rows.Count - 1
                lid = LedgerId(ds2.Tables("cha").Rows(i).Item(0).ToString)
                st = "delete from L" & lid & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.ExecuteNonQuery()
            Next

            ' Each statement takes effect on its own, so an exception partway keeps the deletes
            ' already run. The order is ledgers, items, master, then Voucher.
            st = "delete from CMRPaddyItem where Receipt_NO=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()
            st = "delete from CMRPaddyMaster where Receipt_NO=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()

            MsgBox("Successfully Deleted.")
            new_inv_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the header fields of the receipt in rNo. Receipt_NO, VNo, the item rows and the
    ''' ledger postings are left as they were.
    ''' </summary>
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update CMRPaddyMaster set Receipt_Dat=?,Seller=?,SellerAddress=?,Vehicle=?,Remark=?,fName=?,fAddress=? where Receipt_NO=?"
            cmd = New OleDbCommand(st, cn)
            ' Parameters bind by position: the seven SET values in column order, then the WHERE
            ' receipt number. As in saveMaster, only seller, address and vehicle are trimmed.
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", rBuy.Text.Trim)
            cmd.Parameters.AddWithValue("?", rAdd.Text.Trim)
            cmd.Parameters.AddWithValue("?", tno.Text.Trim)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", fna.Text)
            cmd.Parameters.AddWithValue("?", fadd.Text)
            cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Receipt Updated.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
