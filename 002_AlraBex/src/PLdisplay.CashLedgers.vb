' Builds the DueRecePrint table of ledger balances for a date range and then calls balanceShow.
' Button4 clears the table, writes a row for each account name found in the Cash ledger between
' the dates in dp11 and dp22, then a row for each account name in every bank ledger listed in
' BankMaster. Button7 does only the cash part. Each row holds the balance brought forward before
' the start date in OverdueDay and the period's debit and credit in RecAmt and NetAmt, and a final
' update turns PendingAmt into the closing balance. Both handlers share the form-level cn, cmd,
' adp and st, and both close cn when they finish.
Imports System.Data.OleDb
Imports System.IO.Directory
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Four Double amounts grouped as one value type, so assigning it copies all four fields.
    ''' </summary>
    Structure commodity
        Dim openS As Double
        Dim Pur As Double
        Dim Sal As Double
        Dim closeS As Double
    End Structure


    ''' <summary>
    ''' Rebuilds DueRecePrint from the Cash ledger first and then from each bank ledger. The bank
    ''' pass depends on the cash rows already being in the table.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim lId As Integer
            Dim lName As String
            Dim openingAmt As Double
            Dim openingAmt1 As Double
            Dim dr As Double
            Dim cr As Double
            Dim exp As String
            Dim exp1 As String
            Dim ds, ds1, ds2, ds3, ds4, ds5 As DataSet

            Dim r As Integer
            Dim opening As Double
            Dim pendingAmt As Double, credit As Double, debit As Double
            Dim i As Integer, j As Integer, k As Integer, lid1 As Integer
            ' The Finally block closes cn whether or not it was open on entry, so the connection
            ' is always closed after this handler.
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Clearing the table first leaves only this run's rows, which the duplicate lookup in
            ' the bank loop relies on.
            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            lid1 = LedgerId("Cash")
            st = "SELECT Lname, sum(Debit), sum(Credit) from L" & lid1 & " where cdate(vDate) between cdate(?) and cdate(?) group by Lname "
            ' Only this query runs, and it leaves out 'MILL OWNER A/c', so that account gets no
            ' row from the cash pass.
            st = "SELECT Lname, sum(Debit), sum(Credit) from L" & lid1 & " where cdate(vDate) between cdate(?) and cdate(?) and Lname<>'MILL OWNER A/c' group by Lname "
            adp = New OleDbDataAdapter(st, cn)
            ' OleDb binds ? placeholders by position, not by name, so the from date must be added
            ' before the to date.
            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp11.Text)
            adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp22.Text)

            ds = New DataSet
            r = adp.Fill(ds, "cha")

            For i = 0 To r - 1
                lName = ds.Tables("cha").Rows(i).Item(0).ToString
                debit = sum_value(ds.Tables("cha").Rows(i).Item(1))
                credit = sum_value(ds.Tables("cha").Rows(i).Item(2))
                ' This is the net movement inside the period, not an opening balance. It is
                ' written to PendingAmt and later overwritten by the update at the end.
                opening = debit - credit

                lid = LedgerId(lName)
                ds1 = New DataSet
                openingAmt = 0
                openingAmt1 = 0

                ' Ledger columns 8 and 9 hold the account's opening debit and credit. If no Ledger
                ' row matches, both stay 0. A blank value makes CDbl throw, which ends the whole
                ' run in the outer Catch.
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", lName)
                ds2 = New DataSet
                Dim rr As Integer
                rr = adp.Fill(ds2, "cha")
                If rr <> 0 Then
                    exp = ds2.Tables("cha").Rows(0).Item(7).ToString
                    openingAmt = CDbl(ds2.Tables("cha").Rows(0).Item(8).ToString)
                    openingAmt1 = CDbl(ds2.Tables("cha").Rows(0).Item(9).ToString)
                End If

                ds1 = New DataSet
                ' Rows dated strictly before the start date, added to the Ledger opening amounts,
                ' give the balance brought forward into the period.
                st = "SELECT * from L" & lid & " where cdate(vDate)< cdate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp11.Text)
                Dim inv As Integer = adp.Fill(ds1, "INV")

                dr = 0
                cr = 0
                For j = 0 To inv - 1
                    ' Val reads only leading numeric text, so a blank or non-numeric cell adds 0
                    ' instead of throwing.
                    dr = dr + Val(ds1.Tables("INV").Rows(j).Item(5).ToString)
                    cr = cr + Val(ds1.Tables("INV").Rows(j).Item(6).ToString)
                Next
                dr = dr + openingAmt
                cr = cr + openingAmt1

                ' Format rounds to two decimals as text, for example 300.456 becomes "300.46",
                ' which then converts back to Double.
                pendingAmt = Format((dr - cr), "0.00")
                ' The brought-forward balance goes into OverdueDay as text, and the period debit,
                ' credit and net are concatenated in as literals. For example, brought forward
                ' 300, debit 1000 and credit 400 store '300', 1000, 400, 600.
                st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('" & pendingAmt & "',?," & debit & "," & credit & "," & opening & ",0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", lName)
                cmd.ExecuteNonQuery()
            Next
            ' Column 0 of each BankMaster row is used as the number of that bank's ledger table,
            ' and column 3 as the label prefixed to account names.
            st = "select * from BankMaster order by BName"
            adp = New OleDbDataAdapter(st, cn)
            ds3 = New DataSet
            Module1.r = adp.Fill(ds3, "cha")

            For p = 0 To Module1.r - 1
                ' A failure in one bank is shown and the loop moves on to the next bank, keeping
                ' the rows already inserted.
                Try
                    lid = ds3.Tables("cha").Rows(p).Item(0).ToString
                    exp = ds3.Tables("cha").Rows(p).Item(3).ToString
                    ' Unlike the cash query, this one keeps 'MILL OWNER A/c' rows.
                    st = "SELECT Lname, sum(Debit), sum(Credit) from L" & lid & " where cdate(vDate) between cdate(?) and cdate(?) group by Lname "
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp11.Text)
                    adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp22.Text)
                    ds = New DataSet
                    i = adp.Fill(ds, "cha")
                    For j = 0 To i - 1
                        lName = ds.Tables("cha").Rows(j).Item(0).ToString
                        debit = sum_value(ds.Tables("cha").Rows(j).Item(1))
                        credit = sum_value(ds.Tables("cha").Rows(j).Item(2))
                        opening = debit - credit
                        pendingAmt = 0

                        ' An existing row for the name, whether plain from the cash pass or
                        ' prefixed from an earlier bank, means the brought-forward balance has
                        ' already been counted. In that case pendingAmt stays 0 and only this
                        ' bank's period figures are added.
                        st = "select * from DueRecePrint where Buyer=? or Buyer like ?"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("@Buyer", lName)
                        adp.SelectCommand.Parameters.AddWithValue("@Suffix", "% - " & lName)
                        ds5 = New DataSet
                        k = adp.Fill(ds5, "cha")
                        ' Only the first appearance of a name computes its brought-forward
                        ' balance. For example, an account seen in cash with 300 brought forward
                        ' gets 0 here in each bank row.
                        If k = 0 Then

                            lid1 = LedgerId(lName)
                            ds4 = New DataSet
                            openingAmt = 0
                            openingAmt1 = 0

                            st = "select * from Ledger where LName=?"
                            adp = New OleDbDataAdapter(st, cn)
                            adp.SelectCommand.Parameters.AddWithValue("@LName", lName)
                            ds5 = New DataSet
                            k = adp.Fill(ds5, "cha")
                            If k <> 0 Then
                                exp1 = ds5.Tables("cha").Rows(0).Item(7).ToString
                                openingAmt = CDbl(ds5.Tables("cha").Rows(0).Item(8).ToString)
                                openingAmt1 = CDbl(ds5.Tables("cha").Rows(0).Item(9).ToString)
                            End If

                            ds4 = New DataSet
                            st = "SELECT * from L" & lid1 & " where cdate(vDate)< cdate(?)"
                            adp = New OleDbDataAdapter(st, cn)
                            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp11.Text)
                            Dim inv As Integer = adp.Fill(ds4, "INV")

                            dr = 0
                            cr = 0
                            ' r is reused as a counter here; its cash-pass row count is no longer
                            ' needed at this point.
                            For r = 0 To inv - 1
                                dr = dr + Val(ds4.Tables("INV").Rows(r).Item(5).ToString)
                                cr = cr + Val(ds4.Tables("INV").Rows(r).Item(6).ToString)
                            Next
                            dr = dr + openingAmt
                            cr = cr + openingAmt1

                            pendingAmt = Format((dr - cr), "0.00")
                        End If

                        st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('" & pendingAmt & "',?," & debit & "," & credit & "," & opening & ",0)"
                        cmd = New OleDbCommand(st, cn)
                        ' Adding the bank text in front keeps the same account in different banks
                        ' on separate rows. The lookup above also matches on this suffix.
                        cmd.Parameters.AddWithValue("@Buyer", exp & " - " & lName)
                        cmd.ExecuteNonQuery()
                    Next
                Catch ex As Exception
                    ' The exception text is shown, and the outer For continues with the next
                    ' BankMaster row.
                    MsgBox(ex.ToString)
                End Try
            Next

            ' Runs after every row is written. It sets the closing balance as brought forward plus
            ' debit minus credit, for example 300 + 1000 − 400 = 900, replacing the period net
            ' stored earlier.
            st = "update DueRecePrint set PendingAmt=Val(OverdueDay)+RecAmt-NetAmt"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Called only after DueRecePrint is complete, including the closing-balance update.
            balanceShow()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub PLdisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Does the same as the cash pass of Button4_Click with no bank pass, so every row holds an
    ''' unprefixed account name and its own brought-forward balance.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim lId As Integer
            Dim lName As String
            Dim openingAmt As Double
            Dim openingAmt1 As Double
            Dim dr As Double
            Dim cr As Double
            Dim exp As String
            Dim ds, ds1, ds2 As DataSet

            Dim r As Integer
            Dim opening As Double
            Dim pendingAmt As Double, credit As Double, debit As Double
            Dim i As Integer, j As Integer
            ' As in Button4, the Finally block closes cn afterwards even if it was already open
            ' here.
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            lid = LedgerId("Cash")
            st = "SELECT Lname, sum(Debit), sum(Credit) from L" & lid & " where cdate(vDate) between cdate(?) and cdate(?) group by Lname "
            ' This query replaces the one above it, so 'MILL OWNER A/c' is again left out.
            st = "SELECT Lname, sum(Debit), sum(Credit) from L" & lid & " where cdate(vDate) between cdate(?) and cdate(?) and Lname<>'MILL OWNER A/c' group by Lname "
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp11.Text)
            adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp22.Text)

            ds = New DataSet
            r = adp.Fill(ds, "cha")

            For i = 0 To r - 1
                lName = ds.Tables("cha").Rows(i).Item(0).ToString
                debit = sum_value(ds.Tables("cha").Rows(i).Item(1))
                credit = sum_value(ds.Tables("cha").Rows(i).Item(2))
                opening = debit - credit

                lid = LedgerId(lName)
                ds1 = New DataSet
                openingAmt = 0
                openingAmt1 = 0

                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", lName)
                ds2 = New DataSet
                Dim rr As Integer
                rr = adp.Fill(ds2, "cha")
                If rr <> 0 Then
                    exp = ds2.Tables("cha").Rows(0).Item(7).ToString
                    openingAmt = CDbl(ds2.Tables("cha").Rows(0).Item(8).ToString)
                    openingAmt1 = CDbl(ds2.Tables("cha").Rows(0).Item(9).ToString)
                End If

                ds1 = New DataSet
                ' lid here is the current account's ledger number, set just above from LedgerId.
                ' Its rows before the start date build that account's brought-forward balance.
                st = "SELECT * from L" & lid & " where cdate(vDate)< cdate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp11.Text)
                Dim inv As Integer = adp.Fill(ds1, "INV")

                dr = 0
                cr = 0
                For j = 0 To inv - 1
                    dr = dr + Val(ds1.Tables("INV").Rows(j).Item(5).ToString)
                    cr = cr + Val(ds1.Tables("INV").Rows(j).Item(6).ToString)
                Next
                dr = dr + openingAmt
                cr = cr + openingAmt1

                pendingAmt = Format((dr - cr), "0.00")
                st = "insert into DueRecePrint(OverdueDay, Buyer, RecAmt, NetAmt, PendingAmt, Invoice) values('" & pendingAmt & "',?," & debit & "," & credit & "," & opening & ",0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", lName)
                cmd.ExecuteNonQuery()
            Next

            ' Converts PendingAmt from the period net into the closing balance, as in Button4,
            ' before balanceShow runs.
            st = "update DueRecePrint set PendingAmt=Val(OverdueDay)+RecAmt-NetAmt"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            balanceShow()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
