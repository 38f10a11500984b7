' Runs a sales entry form. Quantity, rate and amount boxes feed the oil and ffa adjustments, tax
' and deductions into a net figure through chained TextChanged, Leave and Click handlers. Combo
' handlers look up commodities, banks and accounts over the OleDb connection cn. Many handlers
' write into boxes whose own handlers recompute in turn, so one edit can ripple through net1, ttax
' and net. The database helpers reuse the class-level st, adp and r, so each query replaces the
' previous statement, adapter and row count. Choosing a bank account sets a ledger name, and
' calBalance turns that ledger's opening and dated entries into a balance.
Imports System.Text

Partial Public Class SaleOthersReport
    Inherits Form

    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, parsed with Val. It
    ''' returns 0 when no row matches. After a caught exception the function also returns its
    ''' default of 0, once the message box has shown.
    ''' </summary>
    Function LedgerId(ln As String) As Integer
        Try
            Dim ds As DataSet
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, ""))
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' r is the number of rows Fill returned, so any nonzero value means at least one
            ' ledger has this name.
            If r <> 0 Then
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString())
            Else
                LedgerId = 0
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Gives the next voucher number as the largest vNo plus one. For example, a maximum of 41
    ''' gives 42.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim ds As DataSet
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' On an empty Voucher table, max(vNo) is null and its ToString is empty, so numbering
            ' starts at 1. After a caught exception the result is the default 0.
            If ds.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                VoucherNo = 1
            Else
                Return ds.Tables("cha").Rows(0).Item(0) + 1
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Opens cn if it is closed and takes the next number before inserting. The Finally closes cn
    ''' whether or not it was already open on entry.
    ''' </summary>
    Sub VoucherSave()
        Try
            If (cn.State = ConnectionState.Closed) Then
                cn.Open()
            End If
            ' The number is shown in vno and then read back from vno.Text to build the insert, so
            ' the row stores the number that is displayed.
            vno.Text = VoucherNo()
            st = "insert into Voucher values(" & vno.Text & ",?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VDate", cdat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally : cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens a LedgerEntry form prefilled with the name in cBuy and the group Sundry Debtors, with
    ''' its updat and remov controls hidden.
    ''' </summary>
    Private Sub creaSunCr_Click(sender As Object, e As EventArgs) Handles creaSunCr.Click
        Dim ln As LedgerEntry = New LedgerEntry
        ln.rAs.Checked = True
        ln.leg.Text = cBuy.Text
        ln.grp.Text = "Sundry Debtors"
        ln.updat.Visible = False
        ln.remov.Visible = False
        ln.Show()
    End Sub

    Private Sub rd11_CheckedChanged(sender As Object, e As EventArgs) Handles rd11.CheckedChanged
    End Sub

    ''' <summary>
    ''' Fixes the ledger to Cash, locks lna and hides both bank panels.
    ''' </summary>
    Private Sub rd11_Click(sender As Object, e As EventArgs) Handles rd11.Click
        lna.Text = "Cash"
        lna.Enabled = False
        lnagrp.Text = "Cash & Bank Balances"
        PanelBankto.Visible = False
        PanelBnk.Visible = False
        cBuy.Text = "Direct Sale"
    End Sub

    Private Sub comm_Click(sender As Object, e As EventArgs) Handles comm.Click
        ' Refills the list on every click, sorted by name, leaving out commodities that match
        ' either PADDY pattern.
        st = "select Commodity from commo where not(Commodity like '%_PADDY' or Commodity like 'PADDY_%') order by Commodity"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        comm.Items.Clear()
        For i As Integer = 0 To r - 1
            comm.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next
    End Sub

    ''' <summary>
    ''' Takes the rate from column 1 of the matching Commo row and resets less to 0. Any name
    ''' containing bran, in any letter case, shows PanBran and sets CGSTrat to 5; every other name
    ''' sets it to 0.
    ''' </summary>
    Private Sub comm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comm.SelectedIndexChanged
        Try
            st = "select * from Commo where Commodity=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                rat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
                less.Text = "0"
            Else
                MsgBox("Invalid Commodity. Create New Commo..")
            End If
            If comm.Text.ToLower.Contains("bran") Then
                PanBran.Visible = True
                CGSTrat.Text = 5
            Else
                PanBran.Visible = False
                CGSTrat.Text = 0
            End If
        Catch ex As Exception
            ' Any exception in the lookup or the settings above ends here with this message.
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub dg1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellContentClick
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim opn As SetOpening = New SetOpening
        opn.Show()
    End Sub

    ''' <summary>
    ''' qt is bags times ckg over 100. For example, 50 bags at 75 gives 37.5. Non-numeric input
    ''' raises and shows the message instead.
    ''' </summary>
    Private Sub ckg_Leave(sender As Object, e As EventArgs) Handles ckg.Leave
        Try
            qt.Text = bag.Text * ckg.Text / 100
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try

    End Sub

    Private Sub ckg_TextChanged(sender As Object, e As EventArgs) Handles ckg.TextChanged
    End Sub

    ''' <summary>
    ''' Shows the count of selected cells first. When every cell is selected, it stops after the
    ''' count message; otherwise it lists and sums the selected values.
    ''' </summary>
    Private Sub dgSum_Click(sender As Object, e As EventArgs) Handles dgSum.Click
        Dim count As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If count > 0 Then
            MessageBox.Show("No of cells selected=" & count)
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & count, "Selected Cells")
            Else
                Try
                    Dim display As StringBuilder = New StringBuilder
                    Dim sum As Double = 0
                    For i As Integer = 0 To count - 1
                        display.Append("Item " & (i + 1) & " : " & dg1.SelectedCells(i).Value.ToString())
                        ' CDbl raises on any empty or non-numeric cell, so one bad cell cancels
                        ' the whole total and shows Invalid Data.
                        sum += 0 + CDbl(dg1.SelectedCells(i).Value.ToString())
                        display.Append(Environment.NewLine)
                    Next
                    ' Assigning the formatted text back to a Double rounds the sum to five places
                    ' and drops trailing zeros. For example, 1.5 and 2.25 show as Total:(2) =
                    ' 3.75.
                    sum = (Format(sum, "0.00000"))
                    display.Append("Total:" & "(" & count & ")" & " = " & sum)
                    Dim sumDis As Sum_Display = New Sum_Display
                    sumDis.t1.Text = display.ToString()
                    sumDis.Text = "Selected Cells Values."
                    sumDis.Show()
                    sumDis.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up the name currently in cBuy. It returns 1 when the Ledger has that name; otherwise
    ''' it clears cAdd and returns 0.
    ''' </summary>
    Function LedgerPresent(lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@Lname", cBuy.Text)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If r = 0 Then
            cAdd.Text = ""
            Return 0
        Else
            Return 1
        End If
    End Function
    Private Sub toBan_Click(sender As Object, e As EventArgs) Handles toBan.Click

    End Sub

    Private Sub rd22_CheckedChanged_1(sender As Object, e As EventArgs) Handles rd22.CheckedChanged
    End Sub

    ''' <summary>
    ''' Clears lna and shows the bank panels. lna is filled later, when an account is picked in
    ''' toAcno.
    ''' </summary>
    Private Sub rd22_Click1(sender As Object, e As EventArgs) Handles rd22.Click
        lna.Text = ""
        lna.Enabled = False
        PanelBankto.Visible = True
        PanelBnk.Visible = True
        cBuy.Text = "Direct Sale"
    End Sub
    ''' <summary>
    ''' brQ is one tenth of qt, so 37.5 gives 3.75. Unparsable text leaves brQ unchanged.
    ''' </summary>
    Private Sub qt_TextChanged(sender As Object, e As EventArgs) Handles qt.TextChanged
        Try
            brQ.Text = CDbl(qt.Text) / 10
        Catch ex As Exception
        End Try
    End Sub

    Private Sub foil_TextChanged(sender As Object, e As EventArgs) Handles foil.TextChanged
        ' oil is always foil minus 0.5 to three decimals, so 24.3 gives 23.800. Setting it runs
        ' oil_TextChanged.
        oil.Text = Format(Val(foil.Text) - 0.5, "0.000")
    End Sub
    ''' <summary>
    ''' Computes the oil adjustment brQ × rat × 10 × (oil − 23) / 23. Positive results go to oilP
    ''' and negative ones, as a magnitude, to oilR. With brQ 3.75, rat 2000 and oil 23.8 the value
    ''' is 2608.7, stored as 2609.
    ''' </summary>
    Private Sub oil_TextChanged(sender As Object, e As EventArgs) Handles oil.TextChanged
        Try
            Dim oilVal As Single = Format(Val(oil.Text), "0.00")
            Dim vl As Single = brQ.Text * rat.Text * 10 * (oilVal - 23) / 23
            ' Converting Single to Integer rounds to the nearest whole number rather than
            ' truncating.
            Dim ivl As Integer = vl
            If vl > 0 Then
                oilP.Text = ivl
                oilR.Text = 0
            ElseIf vl < 0 Then
                oilP.Text = 0
                oilR.Text = Math.Abs(ivl)
            Else
                oilP.Text = 0
                oilR.Text = 0
            End If
            net1.Text = oilP.Text - oilR.Text - ffaR.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' No deduction applies below an ffa of 4. From 4 up, ffaR is amt × (ffa − 4) / 100, rounded to
    ''' a whole number. For example, amt 75000 and ffa 5.5 give 1125.
    ''' </summary>
    Private Sub ffa_TextChanged(sender As Object, e As EventArgs) Handles ffa.TextChanged
        Try
            Dim fa As Single = Format(Val(ffa.Text), "0.00")
            Dim ivl As Integer
            If fa < 4 Then
                ffaR.Text = 0
            Else
                Dim vl As Single = (amt.Text * (fa - 4) / 100)
                ivl = vl

                ffaR.Text = ivl
            End If
            ' net1 is oilP − oilR − ffaR. For example, 2609 − 0 − 1125 = 1484. Changing net1 then
            ' triggers netCalcu.
            net1.Text = oilP.Text - oilR.Text - ffaR.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reruns both adjustments so that net1 reflects the current oil, ffa, brQ, rat and amt.
    ''' </summary>
    Private Sub net1_Click(sender As Object, e As EventArgs) Handles net1.Click
        oil_TextChanged(sender, e)
        ffa_TextChanged(sender, e)
    End Sub
    Private Sub net1_TextChanged(sender As Object, e As EventArgs) Handles net1.TextChanged
        netCalcu()
    End Sub

    Private Sub amt_Click(sender As Object, e As EventArgs) Handles amt.Click
        Try
            ' amt is rate times quantity to two decimals. For example, 2000 × 37.5 gives 75000.00.
            amt.Text = Format(rat.Text * qt.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub CGSTamt_Leave(sender As Object, e As EventArgs) Handles CGSTamt.Leave
        netCalcu()
    End Sub

    Private Sub CGSTamt_TextChanged(sender As Object, e As EventArgs) Handles CGSTamt.TextChanged
        Try
            ' Adding 0.0 forces a numeric conversion of the text. Setting ttax then runs netCalcu
            ' through ttax_TextChanged.
            ttax.Text = CGSTamt.Text + 0.0
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Also runs when CGSTamt is clicked. Tax is amt × CGSTrat / 100, rounded into a Long, so 75000
    ''' at 5 gives 3750. Writing CGSTamt then flows on to ttax and net.
    ''' </summary>
    Private Sub CGSTrat_Leave(sender As Object, e As EventArgs) Handles CGSTrat.Leave, CGSTamt.Click
        Try
            Dim rt As Long
            rt = amt.Text * CGSTrat.Text / 100
            CGSTamt.Text = rt
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ttax_Click(sender As Object, e As EventArgs) Handles ttax.Click

    End Sub
    ''' <summary>
    ''' net is amt + ttax + net1 − less. The Long rounds away any fraction, so the result always
    ''' ends in .00; for example, 75000 + 3750 + 1484 − 0 gives 80234.00. Any blank or non-numeric
    ''' box leaves net unchanged.
    ''' </summary>
    Sub netCalcu()
        Try

            Dim vl As Long = amt.Text + 0.0 + ttax.Text + 0.0 + net1.Text - less.Text
            net.Text = Format(vl, "0.00")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ttax_TextChanged(sender As Object, e As EventArgs) Handles ttax.TextChanged
        netCalcu()
    End Sub

    Private Sub net_Click(sender As Object, e As EventArgs) Handles net.Click
        netCalcu()
    End Sub
    Private Sub net_TextChanged(sender As Object, e As EventArgs) Handles net.TextChanged
    End Sub
    ''' <summary>
    ''' fAmt is totB minus OtherAmt1 plus OtherAmt2 and OtherAmt3. For example, 1000 − 50 + 20 + 0
    ''' gives 970.00. Val treats blank extra amounts as 0, but a blank totB raises and leaves fAmt
    ''' unchanged.
    ''' </summary>
    Sub finalAmt()
        Try
            fAmt.Text = Format(totB.Text + 0 - Val(OtherAmt1.Text) + Val(OtherAmt2.Text) + Val(OtherAmt3.Text), "0.00")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub less_Leave(sender As Object, e As EventArgs) Handles less.Leave
        netCalcu()
    End Sub

    Private Sub less_TextChanged(sender As Object, e As EventArgs) Handles less.TextChanged
    End Sub


    Private Sub fAmt_Click(sender As Object, e As EventArgs) Handles fAmt.Click
        finalAmt()
    End Sub

    Private Sub fAmt_TextChanged(sender As Object, e As EventArgs) Handles fAmt.TextChanged
    End Sub

    Private Sub CGSTrat_TextChanged(sender As Object, e As EventArgs) Handles CGSTrat.TextChanged
    End Sub

    ''' <summary>
    ''' Copies amt straight into net, replacing any figure netCalcu produced, until the next
    ''' recalculation.
    ''' </summary>
    Private Sub amt_Leave(sender As Object, e As EventArgs) Handles amt.Leave
        net.Text = amt.Text
    End Sub

    Private Sub amt_TextChanged(sender As Object, e As EventArgs) Handles amt.TextChanged
    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Rejects the header row (index −1) and the grid's last row.
            If e.RowIndex < 0 Or e.RowIndex() = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            Else
                cNo.Text = (dg1.Rows(e.RowIndex).Cells(0).Value).ToString
                comm.Text = (dg1.Rows(e.RowIndex).Cells(1).Value).ToString
                bag.Text = (dg1.Rows(e.RowIndex).Cells(2).Value).ToString
                ckg.Text = (dg1.Rows(e.RowIndex).Cells(3).Value).ToString
                qt.Text = (dg1.Rows(e.RowIndex).Cells(4).Value).ToString
                rat.Text = (dg1.Rows(e.RowIndex).Cells(5).Value).ToString
                amt.Text = (dg1.Rows(e.RowIndex).Cells(6).Value).ToString
                CGSTrat.Text = (dg1.Rows(e.RowIndex).Cells(7).Value).ToString
                lessRat.Text = (dg1.Rows(e.RowIndex).Cells(8).Value).ToString
                ' CGSTamt is set before net, so its ttax-to-netCalcu chain runs first. The net
                ' stored in column 11 is written last and therefore wins.
                CGSTamt.Text = (dg1.Rows(e.RowIndex).Cells(9).Value).ToString
                less.Text = (dg1.Rows(e.RowIndex).Cells(10).Value).ToString
                net.Text = (dg1.Rows(e.RowIndex).Cells(11).Value).ToString
                TyNa.Text = (dg1.Rows(e.RowIndex).Cells(12).Value).ToString

            End If
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub oilP_Click(sender As Object, e As EventArgs) Handles oilP.Click
    End Sub

    ''' <summary>
    ''' Shared by the oilP, oilR and ffaR boxes, so a change to any one of them recomputes net1.
    ''' </summary>
    Private Sub oilP_TextChanged(sender As Object, e As EventArgs) Handles oilP.TextChanged, oilR.TextChanged, ffaR.TextChanged
        Try
            net1.Text = oilP.Text - oilR.Text - ffaR.Text
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Fills toAcno with column 5 of every BankMaster row for the chosen bank, replacing the
    ''' previous list.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@BName", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                toAcno.Items.Clear()
                For I As Integer = 0 To r - 1
                    toAcno.Items.Add(ds1.Tables("cha").Rows(I).Item(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    ''' <summary>
    ''' Matches both bank and account and puts column 0 of the row into idno. Column 2 decides the
    ''' radio button and the ledger name: OD with bank B and account 123 gives B-OD, 123.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toAcno.SelectedIndexChanged
        Dim st As String = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@BName", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("@AcNo", toAcno.Text)
        Dim ds As DataSet = New DataSet

        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
        Else
            idno.Text = ds.Tables("cha").Rows(0).Item(0).ToString()
            If ds.Tables("cha").Rows(0).Item(2).ToString() = "OD" Then
                rd1.Checked = True
                lna.Text = toBan.Text & "-OD, " & toAcno.Text
            ElseIf ds.Tables("cha").Rows(0).Item(2).ToString() = "C/A" Then
                rd2.Checked = True
                lna.Text = toBan.Text & "-C/A, " & toAcno.Text
            Else
                MsgBox("A/C Type Not Given.")
            End If
            ' Runs even when the account type is neither OD nor C/A. In that case lna keeps its
            ' earlier text.
            calBalance(lna.Text)
        End If
    End Sub
    ''' <summary>
    ''' The balance is the opening debit plus the debit column (5), minus the opening credit plus
    ''' the credit column (6), over this ledger's entries dated up to cdat. bal then adds fAmt. For
    ''' example, opening 1000, entries 500 debit and 300 credit, and fAmt 970 give toBal 1200 and
    ''' bal 2170.
    ''' </summary>
    Sub calBalance(le As String)
        Dim ds1 As DataSet
        Dim lo As Integer
        Dim cd, ocd As Double
        Try
            lo = LedgerId(le)
            If lo = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            ocd = LedgerOpenDebit(le)
            cd = LedgerOpenCredit(le)

            ' Each ledger's entries sit in a table named L followed by its id, so id 7 reads table
            ' L7. Both sides are converted with cdate, so the comparison is by date rather than by
            ' text.
            st = "select * from L" & lo & " where cdate(VDate) <= cdate(?) " & " order by cdate(VDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@VDate", cdat.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            For i As Integer = 0 To r - 1
                ocd = ocd + Val(ds1.Tables("cha").Rows(i).Item(5).ToString())
                cd = cd + Val(ds1.Tables("cha").Rows(i).Item(6).ToString())
            Next
            toBal.Text = ocd - cd
            bal.Text = Val(toBal.Text) + Val(fAmt.Text)
        Catch ex As Exception
            MsgBox("Error." & ex.ToString)
        End Try

    End Sub



    ''' <summary>
    ''' Returns column 8 of the matching Ledger row, or 0 when the name is not found.
    ''' </summary>
    Public Function LedgerOpenDebit(ln As String) As Double
        Try
            Dim ds As DataSet
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, ""))
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenDebit = Val(ds.Tables("cha").Rows(0).Item(8).ToString())
            Else
                LedgerOpenDebit = 0.0
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Same lookup as LedgerOpenDebit but reads column 9. calBalance starts the credit side from
    ''' this value.
    ''' </summary>
    Public Function LedgerOpenCredit(ln As String) As Double
        Try
            Dim ds As DataSet
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, ""))
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenCredit = Val(ds.Tables("cha").Rows(0).Item(9).ToString())
            Else
                LedgerOpenCredit = 0.0
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Recomputes bal from the current toBal and fAmt without querying the ledger again.
    ''' </summary>
    Private Sub bal_Click(sender As Object, e As EventArgs) Handles bal.Click
        bal.Text = Val(toBal.Text) + Val(fAmt.Text)
    End Sub

    Private Sub bal_TextChanged(sender As Object, e As EventArgs) Handles bal.TextChanged

    End Sub

    Private Sub idno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idno.SelectedIndexChanged

    End Sub

End Class
