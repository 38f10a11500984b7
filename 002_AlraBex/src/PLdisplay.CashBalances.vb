' Builds a cash and bank balance summary for the period between the dp11 and dp22 dates. Each
' button handler empties the DueRecePrint work table. It then runs cashBalance, bankBalance or
' both, which insert an opening-balance row and one row per voucher type summed over the period.
' The full run also calls cashBalanceMillOwner, which stamps a cumulative mill-owner figure onto
' every row already inserted. balanceShow then writes the period text, binds the rows to the grid
' with a totals line and opens the report form. All steps share the connection cn and the reused
' st, adp, cmd and r fields, so they must run in this order on an open connection.
Imports System.Data.OleDb
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the cash ledger's rows to DueRecePrint: one opening-balance row, then one row per
    ''' voucher type for the period. Rows whose Lname is 'MILL OWNER A/c' are left out of both
    ''' queries; cashBalanceMillOwner reports them separately.
    ''' </summary>
    Sub cashBalance()
        Try
            ' When called from a button handler the connection is already open, so this only opens
            ' it on other paths.
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim ledId As Integer = LedgerId("Cash")
            Dim ds As New DataSet
            Dim obcash As Double = 0
            Dim obBank As Double = 0
            st = "select * from Ledger where LName='Cash'"
            adp = New OleDbDataAdapter(st, cn)

            Dim dsLed = New DataSet

            r = adp.Fill(dsLed, "cha")
            If r <> 0 Then
                Dim a As String = dsLed.Tables("cha").Rows(0).Item(7).ToString
                ' Columns 8 and 9 of the Ledger row hold the opening amounts, later added to the
                ' credit and debit sides. If a cell is empty, the string-to-Double conversion
                ' throws, and the Catch below abandons the rest of this method.
                obcash = (dsLed.Tables("cha").Rows(0).Item(8).ToString)
                obBank = (dsLed.Tables("cha").Rows(0).Item(9).ToString)
            End If
            ds = New DataSet
            ' The ledger's own table is named L followed by its id. Everything dated strictly
            ' before the start date makes up the opening balance.
            st = "SELECT * from L" & ledId & " where cdate(vDate)< cdate(?)  and Lname<>'MILL OWNER A/c'"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp11.Text)
            r = adp.Fill(ds, "INV")
            Dim cre As Double, deb As Double
            Dim bal As Double

            '''''''balanceshow'''''''''
            cre = 0
            deb = 0
            ' Val turns blank or non-numeric cells into 0. Example: column 5 values 100 and 50,
            ' column 6 value 30, obcash 20 and obBank 0 give cre 170, deb 30 and bal 140.
            For j As Integer = 0 To r - 1
                cre = cre + Val(ds.Tables("INV").Rows(j).Item(5).ToString)
                deb = deb + Val(ds.Tables("INV").Rows(j).Item(6).ToString)
            Next
            cre = cre + obcash
            deb = deb + obBank
            bal = cre - deb


            ' Invoice is used only as a sort key here: 0 places the cash opening row first, 1 to 5
            ' the cash voucher types, and 6 to 9 the bank rows. The balance is also stored as text
            ' in OverdueDay, which balanceShow shows as the OB column.
            st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('" & bal & "','Cash - O/B'," & 0 & "," & 0 & "," & bal & ",0)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' BETWEEN includes both end dates. Grouping yields one row per distinct vType in the
            ' period.
            st = "SELECT vType, sum(Debit), sum(Credit) from L" & ledId & " where cdate(vDate) between cdate(?) and cdate(?)  and Lname<>'MILL OWNER A/c' group by vType "
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp11.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp22.Text)
            Dim coun As Integer
            Dim ds11 As New DataSet
            coun = 0
            coun = adp.Fill(ds11, "cha")
            Dim dbb, crr, balc As Double
            For jj As Integer = 0 To coun - 1
                Dim entryType As String = ds11.Tables("cha").Rows(jj).Item(0).ToString
                ' crr takes the summed Debit column and dbb the summed Credit column, and balc is
                ' their difference.
                crr = ds11.Tables("cha").Rows(jj).Item(1).ToString
                dbb = ds11.Tables("cha").Rows(jj).Item(2).ToString
                balc = crr - dbb
                ' Each known type gets its own label and sort number. Any other vType falls into
                ' 'Cash Others' with 5.
                If entryType = "Receipt" Then
                    st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0','Cash Received'," & crr & "," & dbb & "," & balc & ",1)"
                ElseIf entryType = "Payment" Then
                    st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0','Cash Payment'," & crr & "," & dbb & "," & balc & ",2)"
                ElseIf entryType = "Sale" Then
                    st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0','Cash Sale'," & crr & "," & dbb & "," & balc & ",3)"
                ElseIf entryType = "Purchase" Then
                    st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0','Cash Purchase'," & crr & "," & dbb & "," & balc & ",4)"
                Else
                    st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0','Cash Others'," & crr & "," & dbb & "," & balc & ",5)"
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the cash logic for each BankMaster entry, in bank-name order, using that bank's own
    ''' L table. It does not open cn itself, so the caller must open it first.
    ''' </summary>
    Sub bankBalance()
        Try
            st = "select * from BankMaster order by BName"
            adp = New OleDbDataAdapter(st, cn)

            Dim dsbank = New DataSet

            r = adp.Fill(dsbank, "cha")
            For p = 0 To r - 1
                ' Column 0 is the id that selects the L table, and column 3 (the branch) is what
                ' the row labels show. The opening amounts come from the Ledger row whose name
                ' matches the bank name.
                Dim bId As Integer = dsbank.Tables("cha").Rows(p).Item(0).ToString
                Dim bname As String = dsbank.Tables("cha").Rows(p).Item(1).ToString
                Dim bbranch As String = dsbank.Tables("cha").Rows(p).Item(3).ToString

                Dim ds1 = New DataSet
                Dim obBank As Double = 0
                Dim obcash As Double = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", bname)
                Dim dsLed = New DataSet
                Dim r1 As Integer = adp.Fill(dsLed, "cha")
                If r1 <> 0 Then
                    Dim a As String = dsLed.Tables("cha").Rows(0).Item(7).ToString
                    obcash = (dsLed.Tables("cha").Rows(0).Item(8).ToString)
                    obBank = (dsLed.Tables("cha").Rows(0).Item(9).ToString)
                End If
                Dim ds = New DataSet
                ' Unlike the cash query, no Lname is excluded here.
                st = "SELECT * from L" & bId & " where cdate(vDate)< cdate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", dp11.Text)
                Dim coun As Integer
                coun = adp.Fill(ds, "INV")
                Dim deb, cre, bal As Double

                '''''''balanceshow'''''''''
                cre = 0
                deb = 0
                For j As Integer = 0 To coun - 1
                    cre = cre + Val(ds.Tables("INV").Rows(j).Item(5).ToString)
                    deb = deb + Val(ds.Tables("INV").Rows(j).Item(6).ToString)
                Next
                cre = cre + obcash
                deb = deb + obBank
                bal = cre - deb


                ' Sort number 6 is shared by every bank, so in balanceShow all bank opening rows
                ' appear together, ordered by their branch label.
                st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('" & bal & "',?," & 0 & "," & 0 & "," & bal & ",6)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", "(" & bbranch & ") - O/B")
                cmd.ExecuteNonQuery()
                st = "SELECT vType, sum(Debit), sum(Credit) from L" & bId & " where cdate(vDate) between cdate(?) and cdate(?) group by vType "

                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", dp11.Text)
                adp.SelectCommand.Parameters.AddWithValue("?", dp22.Text)
                Dim coun1 As Integer
                Dim ds11 As New DataSet
                coun1 = 0
                coun1 = adp.Fill(ds11, "cha")
                Dim dbb, crr, balc As Double
                For jj As Integer = 0 To coun1 - 1
                    Dim entryType As String = ds11.Tables("cha").Rows(jj).Item(0).ToString
                    crr = ds11.Tables("cha").Rows(jj).Item(1).ToString
                    dbb = ds11.Tables("cha").Rows(jj).Item(2).ToString
                    balc = crr - dbb
                    Dim buyer As String
                    ' Only the two journal types are told apart. Every other vType, Receipt or
                    ' Payment included, goes into the Others row with 9.
                    If entryType = "Receipt Journal" Then
                        st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0',?," & crr & "," & dbb & "," & balc & ",7)"
                        buyer = bbranch & "- Received"
                    ElseIf entryType = "Payment Journal" Then
                        st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0',?," & crr & "," & dbb & "," & balc & ",8)"
                        buyer = bbranch & "- Payment"

                    Else
                        st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('0',?," & crr & "," & dbb & "," & balc & ",9)"
                        buyer = bbranch & "- Others"

                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", buyer)
                    cmd.ExecuteNonQuery()
                Next

            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Computes the mill-owner ledger's balance cumulatively up to and including the end date, with
    ''' no period split. The figure is written into DueDate on every DueRecePrint row, so this must
    ''' run after the insert steps; rows added later would not carry it.
    ''' </summary>
    Sub cashBalanceMillOwner()
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim ledId As Integer = LedgerId("MILL OWNER A/c")
            Dim ds As New DataSet
            Dim obcash As Double = 0
            Dim obBank As Double = 0
            st = "select * from Ledger where LName='MILL OWNER A/c'"
            adp = New OleDbDataAdapter(st, cn)

            Dim dsLed = New DataSet

            r = adp.Fill(dsLed, "cha")
            If r <> 0 Then
                Dim a As String = dsLed.Tables("cha").Rows(0).Item(7).ToString
                obcash = (dsLed.Tables("cha").Rows(0).Item(8).ToString)
                obBank = (dsLed.Tables("cha").Rows(0).Item(9).ToString)
            End If
            ds = New DataSet
            ' Uses <= the end date, so the opening amounts plus all entries to date form the
            ' balance.
            st = "SELECT * from L" & ledId & " where cdate(vDate)<= cdate(?)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp22.Text)
            r = adp.Fill(ds, "INV")
            Dim cre As Double, deb As Double
            Dim bal As Double

            '''''''balanceshow'''''''''
            cre = 0
            deb = 0
            For j As Integer = 0 To r - 1
                cre = cre + Val(ds.Tables("INV").Rows(j).Item(5).ToString)
                deb = deb + Val(ds.Tables("INV").Rows(j).Item(6).ToString)
            Next
            cre = cre + obcash
            deb = deb + obBank
            bal = cre - deb


            ' The update has no WHERE clause and so touches every row; the balance is formatted
            ' with group separators and two decimals.
            st = "Update DueRecePrint set DueDate='Cash Receive-Balance from MILL-OWNER-A/c upto the period :" & Format(bal, "##,##,##,##0.00") & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stamps the period on all rows, shows them in dg1 with a totals row, and opens the report
    ''' form. The rows are ordered by sort number, then label.
    ''' </summary>
    Sub balanceShow()
        st = "update DueRecePrint set Period=?"
        cmd = New OleDbCommand(st, cn)
        cmd.Parameters.AddWithValue("?", dp11.Text & " To " & dp22.Text)
        cmd.ExecuteNonQuery()

        st = "Select Buyer as Descreiption, OverdueDay as OB, RecAmt as ReceiveAmount, NetAmt as PaymentAmount,  PendingAmt as Balance from DueRecePrint order by Invoice,Buyer"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds = New DataSet
        dg1.DataSource = ds
        r = adp.Fill(ds, "cha")
        ' co shows the count of fetched rows, taken before the totals row is added.
        co.Text = r
        dg1.DataSource = ds
        dg1.DataMember = "cha"
        dg1.Columns(0).Width = 250

        ' The column totals go into a blank row added at the end of the table, above the grid's
        ' new-row placeholder (Mono's grid takes no values in the placeholder).
        ds.Tables("cha").Rows.Add()
        Dim line As DataGridViewRow = dg1.Rows(dg1.Rows.Count - 2)
        Dim sub1 As Double = 0
        Dim sub2 As Double = 0
        line.Cells(0).Value = "Balance  TOTAL ="
        line.DefaultCellStyle.BackColor = Color.LightPink
        line.DefaultCellStyle.Font = New Font("Tahoma", 9)

        ' Column 0 is the label column, so totals start at column 1. A column's own total cell is
        ' still empty while that column is summed, so it adds nothing to the sum.
        For j As Integer = 1 To dg1.ColumnCount - 1

            sub1 = 0
            For p = 0 To dg1.RowCount - 1
                Try
                    ' Blank cells are skipped. A cell whose Value is Nothing throws, and the empty
                    ' Catch ignores it, so it counts as zero.
                    If dg1.Rows(p).Cells(j).Value.ToString <> "" Then
                        sub1 = sub1 + Val(dg1.Rows(p).Cells(j).Value.ToString)
                    End If
                Catch ex As Exception

                End Try

            Next

            line.Cells(j).Value = Format(sub1, "##,##,##,##0.00")
        Next
        ' The report query and a type tag go into the shared stPrint and Type fields before
        ' RepotPRINT is shown.
        Type = "PLsumm"
        st = "select * from DueRecePrint order by Invoice,Buyer"
        stPrint = st
        Dim rpt As New RepotPRINT
        rpt.Show()

    End Sub

    ''' <summary>
    ''' Full run: cash, then banks, then the mill-owner stamp. The table is emptied first so rows
    ''' from an earlier run do not add up. Finally closes the connection whether or not a step
    ''' failed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            cashBalance()
            bankBalance()
            cashBalanceMillOwner()

            balanceShow()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cash-only variant: bank rows are skipped, but the mill-owner stamp still follows the cash
    ''' rows.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            cashBalance()
            cashBalanceMillOwner()

            balanceShow()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Bank-only variant: no cash rows and no mill-owner DueDate text are produced.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            bankBalance()

            balanceShow()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

End Class
