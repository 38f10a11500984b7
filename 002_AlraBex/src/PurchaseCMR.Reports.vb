' Runs the purchase reports and the quantity and amount entry steps for paddy receipts. Each
' report joins CMRPaddyMaster to CMRPaddyItem on Receipt_NO and keeps receipts whose dates fall
' between the dp1 and dp2 texts. The results go into a DataSet table "cha" shown in dg1, and co
' shows the row count. The period and seller reports also rebuild CMRPaddyPrint and reveal
' printPur, which opens RepotPRINT on that table. The entry boxes chain on Leave from bags and kg
' to quantity, net quantity and amount, and Button4 writes the last two back. The handlers share
' the same st, adp, cmd, cn, r and DataSet members, so each call overwrites what the previous one
' left there.
Imports System
Imports Microsoft.VisualBasic
Imports System.Drawing.Color
Imports System.Drawing.Font
Imports System.Data.OleDb
Partial Public Class PurchaseCMR
    Inherits System.Windows.Forms.Form

    Private Sub dg1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' Row index -1 is the header. The last row is rejected as well. Either click shows the
            ' message and leaves the entry fields as they were.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            ' Cells are read by column name, so a row of any listing that holds the item columns
            ' (the receipt's items, the seller details, all receipts) fills the fields.
            cNam.Text = dg1.Rows(e.RowIndex).Cells("Commodity").Value
            totQ.Text = dg1.Rows(e.RowIndex).Cells("Qty").Value
            camt.Text = dg1.Rows(e.RowIndex).Cells("Amount").Value
            rNo.Text = dg1.Rows(e.RowIndex).Cells("Receipt_NO").Value
        Catch ex As Exception
            ' A missing column or a cell value that cannot be assigned to Text ends up here.
            MsgBox(" Database error." & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckg.Leave
        Try
            ' Late binding turns the texts into numbers. For example, 10 bags at 50 kg gives 10 *
            ' 50 / 100 = 5. Text that is not numeric throws and is reported, and cqt keeps its old
            ' value.
            cqt.Text = cbag.Text * ckg.Text / 100
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try

    End Sub

    Private Sub ckg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckg.TextChanged

    End Sub

    Private Sub crat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles crat.Leave
        Try
            ' Uses totQ, which lessQt_Leave sets, so leaving the boxes in order (kg, less, rate)
            ' gives a current amount. For example, 4.5 * 2000 is shown as "9000.00".
            camt.Text = Format(totQ.Text * crat.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try

    End Sub

    Private Sub crat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles crat.TextChanged

    End Sub

    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totSeller.Click
        If rBuy.Text = "" Then
            MsgBox("Seller Not Selected.")
            Exit Sub
        End If

        ' The seller is bound to the positional ? marker. The two date texts are placed in the SQL
        ' and parsed by CDate, and BETWEEN includes both ends. Ordering by receipt number keeps
        ' the item rows of one receipt together.
        st = "select mm.*,Commodity,Bags,KgPerBag,Qty,Rate,Amount from CMRPaddyMaster mm,CMRPaddyItem ii  where mm.Receipt_NO =ii.Receipt_NO and seller=? and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by ii.Receipt_NO"

        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@seller", rBuy.Text)
        dsDepo = New DataSet()
        dg1.DataSource = dsDepo
        ' Fill returns the number of rows added, which is also the loop bound used by the other
        ' reports.
        r = adp.Fill(dsDepo, "cha")
        co.Text = r

        ' DataMember is needed because the grid is bound to a DataSet, not to a single table.
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
    End Sub

    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        st = "select mm.Receipt_NO,mm.Receipt_Dat,mm.Seller,mm.fName,Qty,Amount from CMRPaddyMaster mm,CMRPaddyItem ii  where mm.Receipt_NO =ii.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat)"

        adp = New OleDb.OleDbDataAdapter(st, cn)
        dsDepo = New DataSet()
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r

        ' Totals are summed from the loaded rows, so an empty result gives 0 for quantity and
        ' amount. Double precision is kept throughout.
        Dim ri As Integer
        Dim sumQty, amt As Double
        sumQty = 0
        amt = 0
        For ri = 0 To r - 1
            ' Each cell is turned to text and converted back to Double by the addition. For
            ' example, 2.5 + "1.25" gives 3.75.
            sumQty = sumQty + dsDepo.Tables("cha").Rows(ri).Item("Qty").ToString
            amt = amt + dsDepo.Tables("cha").Rows(ri).Item("Amount").ToString
        Next

        ' The bag total is always shown as 0 because this query selects no Bags column.
        totalB.Text = Format(0, "0")
        totalQ.Text = Format(sumQty, "0.00000")
        gamt.Text = Format(amt, "0.00")

        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' CMRPaddyPrint is emptied first, so it holds only the rows of this report. The insert
            ' then copies every master column plus the item columns for the same date range.
            st = "delete from CMRPaddyPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into CMRPaddyPrint SELECT m.*,i.Commodity,i.Bags,i.KgPerBag,i.Qty,i.Rate,i.Amount from CMRPaddyMaster m, CMRPaddyItem i where m.Receipt_NO =i.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' printPur becomes visible only after both statements succeed. A failure leaves it
            ' hidden.
            printPur.Visible = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed whatever its state was before this block ran.
            cn.Close()
        End Try
    End Sub

    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        ' The vehicle list is reloaded on every click, so it includes vehicles from receipts saved
        ' since the form opened.
        st = "select distinct Vehicle from CMRPaddyMaster order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet()
        r = adp.Fill(ds1, "cha")
        tno.Items.Clear()
        Dim ri As Integer
        For ri = 0 To r - 1
            tno.Items.Add(ds1.Tables("cha").Rows(ri).Item(0).ToString)
        Next
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        ' Opens a new ledger form with the seller as the ledger name under Sundry Creditors.
        ' Update and remove are hidden, so the form can only add the entry.
        Dim ledger As New LedgerEntry
        ledger.rIn.Checked = True
        ledger.leg.Text = rBuy.Text
        ledger.grp.Text = "Sundry Creditors"
        ledger.updat.Visible = False
        ledger.remov.Visible = False
        ledger.Show()
    End Sub

    Private Sub printPur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printPur.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Every row in the print table gets the two date texts joined by " To " in fAddress,
            ' overwriting the farmer address copied from the master.
            st = "update CMRPaddyPrint set fAddress='" & dp1.Text & " To " & dp2.Text & "'"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

        Dim dsinv As New DataSet
        st = "select * from CMRPaddyPrint order by cdate(Receipt_Dat)"
        ' stPrint and [Type] are set before RepotPRINT is created and shown.
        stPrint = st
        adp = New OleDb.OleDbDataAdapter(st, cn)
        r = adp.Fill(dsinv, "INV")
        co.Text = r

        dg1.DataSource = dsinv
        dg1.DataMember = "INV"
        [Type] = "CMRPaddyPurchase"
        Dim Rep As New RepotPRINT
        Rep.Show()
        ' The button is hidden again, so a further print needs a new period or seller report to
        ' refill CMRPaddyPrint.
        printPur.Visible = False
    End Sub

    Private Sub gamt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gamt.Click
        Try
            Dim totamt As Double
            Dim amt As Single
            totamt = 0

            st = "select  * from CMRPaddyItem where Receipt_NO=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' CDbl throws on a receipt number that is not numeric, and the error is shown by the
            ' Catch below.
            adp.SelectCommand.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            dsDepo = New DataSet()
            r = adp.Fill(dsDepo, "cha")
            Dim id As Integer
            amt = 0
            For id = 0 To r - 1
                ' Column 6 is taken by position from the item row. A Single accumulator keeps
                ' fewer digits than the Double totals used in the reports.
                amt = amt + dsDepo.Tables("cha").Rows(id).Item(6).ToString
            Next
            finalS.Visible = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub gamt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gamt.TextChanged

    End Sub

    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        Panel1.Visible = True
        Try
            ' Receipt number, seller and ledger name are required. Panel1 is already visible even
            ' when this check fails.
            If rNo.Text.Trim = "" Or rBuy.Text = "" Or lna.Text = "" Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Values go in by table column order. The ledger name is sixth, the seventh column
            ' gets an empty string, the farmer name and address are eighth and ninth, and the
            ' tenth column gets 0.
            st = "INSERT INTO CMRPaddyMaster VALUES(?,?,?,?,?,?,'',?,?,0)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            cmd.Parameters.AddWithValue("@rdat", rdat.Text)
            cmd.Parameters.AddWithValue("@seller", rBuy.Text.Trim)
            cmd.Parameters.AddWithValue("@address", rAdd.Text.Trim)
            cmd.Parameters.AddWithValue("@vehicle", tno.Text.Trim)
            cmd.Parameters.AddWithValue("@ledger", lna.Text)
            cmd.Parameters.AddWithValue("@fname", fna.Text)
            cmd.Parameters.AddWithValue("@faddress", fadd.Text)
            cmd.ExecuteNonQuery()

            VoucherSave()

            ' The connection state is checked again after VoucherSave, so the VNo update runs even
            ' if the connection was closed in between.
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update CMRPaddyMaster set VNo=? where Receipt_NO=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            ' vno.Text is read only after VoucherSave has returned, and it is stored against the
            ' same receipt number.
            cmd.Parameters.AddWithValue("@vno", vno.Text)
            cmd.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()

            Panel1.Visible = True
            ' Hiding saveMaster stops a second insert of the same master row and leaves bsave_1 as
            ' the next step.
            saveMaster.Visible = False
            bsave_1.Visible = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rBuy.Text = "" Then
            MsgBox("Empty Data.")
            Exit Sub
        End If

        ' Same report as totPeri, restricted to one seller through the positional parameter.
        st = "select mm.Receipt_NO,mm.Receipt_Dat,mm.Seller,mm.fName,Qty,Amount from CMRPaddyMaster mm,CMRPaddyItem ii  where mm.Seller=? and  mm.Receipt_NO =ii.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat)"

        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@seller", rBuy.Text)
        dsDepo = New DataSet()
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r

        Dim ri As Integer
        Dim sumQty, amt As Double
        sumQty = 0
        amt = 0
        For ri = 0 To r - 1
            sumQty = sumQty + dsDepo.Tables("cha").Rows(ri).Item("Qty").ToString
            amt = amt + dsDepo.Tables("cha").Rows(ri).Item("Amount").ToString
        Next

        totalB.Text = Format(0, "0")
        totalQ.Text = Format(sumQty, "0.00000")
        gamt.Text = Format(amt, "0.00")

        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from CMRPaddyPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into CMRPaddyPrint SELECT m.*,i.Commodity,i.Bags,i.KgPerBag,i.Qty,i.Rate,i.Amount from CMRPaddyMaster m, CMRPaddyItem i where m.Seller=? and  m.Receipt_NO =i.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat)"
            cmd = New OleDb.OleDbCommand(st, cn)
            ' The insert is a new command, so the seller has to be bound to it again.
            cmd.Parameters.AddWithValue("@seller", rBuy.Text)
            cmd.ExecuteNonQuery()
            printPur.Visible = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub rd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd1.CheckedChanged
    End Sub

    Private Sub rd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd1.Click
        ' Filling in the seller as well as the cash ledger lets the seller and save checks pass
        ' for a direct purchase.
        lna.Text = "Cash"
        lnagrp.Text = "Cash & Bank Balances"
        rBuy.Text = "Direct Purchase"
    End Sub

    Private Sub rd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd2.CheckedChanged

    End Sub

    Private Sub rd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd2.Click
        ' Only the ledger changes, and the seller entered before is kept.
        lna.Text = "Cheque-in-Hand"
        lnagrp.Text = "Cash & Bank Balances"
    End Sub

    Private Sub cqt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cqt.Leave

    End Sub

    Private Sub cqt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cqt.TextChanged

    End Sub

    Private Sub toBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.Click
        Try
            st = "select distinct BName from BankMaster order by BName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet()
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            Dim ri As Integer
            For ri = 0 To r - 1
                ' The bank names are distinct, so the account list filled next depends on the name
                ' chosen here.
                toBan.Items.Add(ds1.Tables("cha").Rows(ri)(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub toBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@bname", toBan.Text)
            ds1 = New DataSet()
            r = adp.Fill(ds1, "cha")

            If r <> 0 Then
                toAcno.Items.Clear()
                Dim ri As Integer
                For ri = 0 To r - 1
                    ' Column 5 of each BankMaster row with that name is listed as an account
                    ' number.
                    toAcno.Items.Add(ds1.Tables("cha").Rows(ri)(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")
            End If

        Catch ex As Exception
            ' Any failure in the lookup shows this one message.
            MsgBox("Opening Balance not set.")
        End Try

    End Sub

    Private Sub toAcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim strsql As String = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(strsql, cn)
        adp.SelectCommand.Parameters.AddWithValue("@bname", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("@acno", toAcno.Text)
        Dim ds3 As New DataSet()
        r = adp.Fill(ds3, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        End If

        ' Only the first matching row is used. Column 0 goes to idno, and column 2 holds the
        ' account type. For example, bank "X" with account "12" of type "OD" gives the ledger
        ' "X-OD, 12".
        idno.Text = ds3.Tables("cha").Rows(0)(0).ToString
        If ds3.Tables("cha").Rows(0)(2).ToString = "OD" Then
            trd1.Checked = True
            lna.Text = toBan.Text & "-OD, " & toAcno.Text
        ElseIf ds3.Tables("cha").Rows(0)(2).ToString = "C/A" Then
            trd2.Checked = True
            lna.Text = toBan.Text & "-C/A, " & toAcno.Text
        Else
            ' For any other type lna keeps its previous text, and that text is still passed to
            ' calBalance.
            MsgBox("A/C Type Not Given.")
        End If
        calBalance(lna.Text)
    End Sub

    Public Sub calBalance(ByVal le As String)

    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Close()
    End Sub

    Private Sub lessQt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lessQt.Leave
        Try
            ' For example, 5 - 0.5 puts 4.5 into totQ, which crat_Leave then multiplies by the
            ' rate.
            totQ.Text = cqt.Text - lessQt.Text
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub lessQt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lessQt.TextChanged

    End Sub

    Private Sub camt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles camt.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The WHERE clause matches on the receipt number only, so every item row of that
            ' receipt gets the same Qty and Amount.
            st = "update  CMRPaddyItem  set Qty=?,Amount=? where Receipt_NO=?"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@qty", CDbl(totQ.Text))
            cmd.Parameters.AddWithValue("@amount", CDbl(camt.Text))
            cmd.Parameters.AddWithValue("@rno", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()
            cn.Close()
            Panel1.Visible = True
            MsgBox(" Successfully Commodity Updated.")
        Catch ex As Exception
            MsgBox("Wrond Data Input." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub fna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fna.Click

    End Sub

    Private Sub fna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fna.SelectedIndexChanged
        st = "select * from CMRPaddyMaster where fName=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@fname", fna.Text)
        Dim ds2 As New DataSet()
        r = adp.Fill(ds2, "cha")
        If r = 0 Then
            Exit Sub
        End If
        ' Index 8 is the ninth column, where saveMaster stores the farmer address. The first saved
        ' receipt for that farmer name supplies it, and no match leaves fadd unchanged.
        fadd.Text = ds2.Tables("cha").Rows(0)(8).ToString
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rB.CheckedChanged

    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rB.Click
        ' Sets the ledger name that saveMaster stores and that Button6 filters on.
        lna.Text = "BENFED A/C"
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rN.CheckedChanged

    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rN.Click
        lna.Text = "NAFED A/C"
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If lna.Text = "" Then
            MsgBox("Empty Data.")
            Exit Sub
        End If

        ' Single quotes in the ledger name are doubled before it is placed in the SQL text. Remark
        ' is returned under the column name Agent.
        st = "select mm.Receipt_NO,mm.Receipt_Dat,mm.Seller,mm.fName,Qty,Amount,Remark as Agent from CMRPaddyMaster mm,CMRPaddyItem ii  where mm.Remark='" & lna.Text.Replace("'", "''") & "' and  mm.Receipt_NO =ii.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat)"
        ' The SQL text is handed to DisplayRepo, and this report does not touch CMRPaddyPrint.
        DisplayRepo(st)
    End Sub
End Class
