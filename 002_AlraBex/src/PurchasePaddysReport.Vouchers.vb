' Drives a paddy purchase form backed by an OleDb database: it lists receipts, shows their item
' rows in a grid with totals, and posts a finished receipt to the ledgers. Each query reuses the
' class-level st, adp and r together with a new DataSet filled under the table name "cha", so
' every method overwrites what the previous query left there. Receipt numbers come from
' PaddyMaster and feed the rNo list, which the up and down buttons step through. Saving a receipt
' updates PaddyMaster first and then rewrites the journal rows in per-ledger tables, using
' LedgerId to find each table.
Imports System.Data.OleDb

Partial Public Class PurchasePaddysReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the SQL text passed in and binds the result to dg1. The totals read columns by position
    ''' (2, 8 and 10), so the caller's query must put bags, quantity and amount at those positions.
    ''' </summary>
    Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            ' Fill returns the number of rows loaded; it is shown in co and bounds the summing
            ' loop below, so an empty result leaves every total at zero.
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
            Dim sqt As Integer = 0
            Dim gq As Single = 0
            Dim ga As Single = 0
            For a = 0 To r - 1
                ' Each cell is read as text and added to a number, so Visual Basic converts it to
                ' a number; a blank or non-numeric cell throws, and the Catch shows the error.
                sqt = sqt + dsDepo.Tables("cha").Rows(a).Item(2).ToString
                gq = gq + dsDepo.Tables("cha").Rows(a).Item(8).ToString
                ga = ga + dsDepo.Tables("cha").Rows(a).Item(10).ToString
            Next
            totalB.Text = Format(sqt, "0")
            ' totalQ and gqty show the same sum at different precisions, for example 123.4567
            ' becomes "123.457" and "123.46".
            totalQ.Text = Format(gq, "0.000")
            gqty.Text = Format(gq, "0.00")
            pamt.Text = Format(ga, "0")
            ' The net amount adds the bag and khoraki charges to the item total and subtracts the
            ' advance and other amount. For example, 10000 + 200 + 150 - 1000 - 50 gives 9300.
            gamt.Text = Format(ga + uCh.Text + kExp.Text - adv.Text - OtherAmt.Text, "0")
            '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every receipt number into rNo and then proposes the next free number.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        st = "select  * from PaddyMaster order by Receipt_No"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rNo.Items.Clear()
        For a = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(a).Item(0).ToString)
        Next
        '************************
        st = "select max(Receipt_No) from PaddyMaster"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' MAX over an empty table returns a null value whose text is "", so the first receipt gets
        ' number 1.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            rNo.Text = 1
        Else
            Dim n As Integer
            ' Otherwise the next number is the maximum plus one, for example 41 becomes 42.
            n = ds1.Tables("cha").Rows(0).Item(0) + 1
            rNo.Text = n
        End If
        '******************************
    End Sub

    ''' <summary>
    ''' Clears the entry fields and unbinds the grid by pointing it at an empty DataSet. It then
    ''' calls cnew_Click so that rNo is refreshed and holds the next receipt number.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Dim ds2 As New DataSet
        dg1.DataSource = ds2
        vno.Text = "0"
        rrem.Text = ""
        tno.Text = ""
        rrem.Text = ""
        gqty.Text = 0
        NetQ.Text = 0
        gamt.Text = 0
        uCh.Text = 0
        kExp.Text = 0
        adv.Text = 0
        ckg.Text = 0
        TRq.Text = 0
        KHq.Text = 0
        vFare.Text = "0"
        cun.Text = "0"
        ctr.Text = "0"
        rShEx.Text = ""
        rd11.Checked = False
        rd22.Checked = False
        rShExQt.Text = "0"
        rShExRat.Text = "0"
        rShExAmt.Text = "0"
        moisAmt.Text = "0"
        moisRat.Text = "0"
        OtherAmt.Text = "0"
        BagTy.Text = ""
        gamt.Text = "0"
        totalQ.Text = "0"
        totalB.Text = 0
        rBuy.Text = ""
        rAdd.Text = ""
        co.Text = 0
        cnew_Click(sender, e)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Close()
    End Sub

    ''' <summary>
    ''' Steps rNo back one entry in list order. It does nothing on the first entry, and it does
    ''' nothing when the text is not in the list, because IndexOf then returns -1.
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        If rNo.Text = "" Or rNo.Items.Count = 0 Then
            Exit Sub
        Else
            Dim a As Integer
            a = rNo.Items.IndexOf(rNo.Text)
            If a < 1 Then
                Exit Sub
            Else
                a = a - 1
                rNo.Text = rNo.Items.Item(a)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steps rNo forward one entry. Blank text starts at the first entry, and the last entry stays
    ''' put. Text that is not in the list gives IndexOf -1, which becomes 0 here, so it also jumps
    ''' to the first entry.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim a As Integer = 0
        If rNo.Items.Count = 0 Then
            Exit Sub
        End If
        Select Case rNo.Text
            Case Is <> ""
                a = rNo.Items.IndexOf(rNo.Text)
                If a = rNo.Items.Count - 1 Then
                    Exit Sub
                Else
                    a = a + 1
                End If
            Case Else
                a = 0
        End Select
        rNo.Text = rNo.Items.Item(a)
    End Sub

    ''' <summary>
    ''' Reloads the ledger names on every click, so ledgers added elsewhere appear without reopening
    ''' the form.
    ''' </summary>
    Private Sub rBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.Click
        st = "select Lname from Ledger order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rBuy.Items.Clear()
        For a = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(a).Item(0).ToString)
        Next
    End Sub

    Private Sub rBuy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.SelectedIndexChanged
        Try
            ' The name is passed as a positional parameter. The address comes from column 6 of the
            ' first matching row, and a missing ledger clears rAdd.
            st = "select * from Ledger where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                MsgBox(" Invalid Seller Data.")
                rAdd.Text = ""
            Else
                rAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Joins each master row with its item rows, so a receipt with three items shows as three
        ' grid rows that repeat the master columns. Totals are not recomputed here.
        st = "select  mm.*,Commodity,Bags,BaseQty,MoisPercent,MoisQty,LessPerQtl,LessQtl,Qty,Rate,Amount,UnderPaddy from PaddyMaster mm,PaddyITEM ii where mm.Receipt_No=ii.Receipt_No"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
    End Sub

    ''' <summary>Fills a form's number-word arrays (units, tens, teens) that the memo's amount in words reads.</summary>
    Shared Sub NumberWords(ByVal u() As String, ByVal t() As String, ByVal teen() As String)
        ' Only indexes 1 to 9 are set, and index 0 is left as it was. teen(n) holds the word for
        ' 10 + n, so teen(1) is Eleven and "Ten" is found in t(1).
        u(1) = " One"
        u(2) = " Two"
        u(3) = " Three"
        u(4) = " Four"
        u(5) = " Five"
        u(6) = " Six"
        u(7) = " Seven"
        u(8) = " Eight"
        u(9) = " Nine"

        t(1) = " Ten"
        t(2) = " Twenty"
        t(3) = " Thirty"
        t(4) = " Fourty"
        t(5) = " Fifty"
        t(6) = " Sixty"
        t(7) = " Seventy"
        t(8) = " Eighty"
        t(9) = " Ninety"

        teen(1) = " Eleven"
        teen(2) = " Twelve"
        teen(3) = " Thirteen"
        teen(4) = " Fourteen"
        teen(5) = " Fifteen"
        teen(6) = " Sixteen"
        teen(7) = " Seventeen"
        teen(8) = " Eighteen"
        teen(9) = " Nineteen"
    End Sub

    Private Sub PurchaseItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Under ANSI wildcards, '_' requires at least one character after "Paddy", so a commodity
        ' named just "Paddy" is not listed.
        st = "select Commodity from commo where Commodity  like 'Paddy_%' order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNam1.Items.Clear()
        For a = 0 To r - 1
            cNam1.Items.Add(ds1.Tables("cha").Rows(a).Item(0).ToString)
        Next
        Try
            ' Fills the u, t and teen arrays once, when the form loads.
            NumberWords(u, t, teen)
            '**************************************************************************
            st = "select  * from PaddyMaster order by Receipt_No"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            rNo.Items.Clear()
            For a = 0 To r - 1
                rNo.Items.Add(ds1.Tables("cha").Rows(a).Item(0).ToString)
                rNo1.Items.Add(ds1.Tables("cha").Rows(a).Item(0).ToString)
                rNo2.Items.Add(ds1.Tables("cha").Rows(a).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged
    End Sub

    ''' <summary>
    ''' Copies the chosen radio button's caption into rShEx, which new_inv_Click later clears.
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        rShEx.Text = rd11.Text
    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged
    End Sub

    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        rShEx.Text = rd22.Text
    End Sub

    Private Sub rShExRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rShExRat.Leave
        Try
            ' Amount is rate times quantity to two decimals, for example 12.5 * 40 gives "500.00".
            ' Non-numeric input throws and shows a message instead.
            rShExAmt.Text = Format(rShExRat.Text * rShExQt.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rShExRat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExRat.TextChanged
    End Sub

    ''' <summary>
    ''' Returns the first column of the first ledger row with that name, converted with Val, so
    ''' non-numeric text gives 0. No matching row also gives 0, and callers then build the table
    ''' name "L0".
    ''' </summary>
    Shared Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds2 As New DataSet
            r = adp.Fill(ds2, "cha")
            If r <> 0 Then
                Return Val(ds2.Tables("cha").Rows(0).Item(0).ToString)
            End If
            Return 0
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    Shared Function VoucherNo() As Long
        Try
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            r = adp.Fill(ds2, "cha")
            If ds2.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            End If
            Dim a As Long
            ' Subtracting 0 forces the text into a number before adding one, so a maximum of 41
            ' yields 42.
            a = ds2.Tables("cha").Rows(0).Item(0).ToString - 0 + 1
            Return a
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ' Shared, with LedgerId and VoucherNo: PurchaseCMR, PurchasePaddys and PurchasePaddysRetu run it on their own vno and rdat.
    Shared Sub VoucherSave(ByVal vno As Control, ByVal rdat As Control)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The number is taken as the current maximum plus one just before the insert, and it
            ' is written back into the caller's vno control.
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Refuses to save until the bag count in NTb equals the summed totalB. The two are compared as
    ''' text, and the difference is computed as a number, for example 50 - 45 shows 5.
    ''' </summary>
    Private Sub finalS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not NTb.Text = totalB.Text Then
            MsgBox("Total Paddy-Bags not Reached. Add bags." & Environment.NewLine & " Bag Difference=" & NTb.Text - totalB.Text)
            Exit Sub
        End If

        ' gamt_Click runs before any write, so gamt.Text below holds whatever that handler leaves.
        Call gamt_Click(sender, e)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            st = "update PaddyMaster set BagCharge=?,NetAmount=?,KhorakiExp=?,Advance=?,Note1=? where Receipt_NO=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", uCh.Text)
            cmd.Parameters.AddWithValue("?", gamt.Text)
            cmd.Parameters.AddWithValue("?", kExp.Text)
            cmd.Parameters.AddWithValue("?", adv.Text)
            ' Note1 stores the other amount to two decimals, and non-numeric text becomes 0
            ' through Val.
            cmd.Parameters.AddWithValue("?", Format(Val(OtherAmt.Text), "0.00"))
            cmd.Parameters.AddWithValue("?", rNo.Text)
            cmd.ExecuteNonQuery()

            ' Each ledger posting has its own Try, so one failing ledger shows its error but does
            ' not stop the later postings or the success message.
            Try
                ' Seller's ledger
                Dim lid As Integer
                lid = LedgerId(rBuy.Text)
                ' Ledger rows live in a table named "L" plus the ledger id. Only this voucher's
                ' Purchase Journal rows are deleted first, so saving again replaces the entry
                ' instead of adding a duplicate.
                st = "delete from L" & lid & " where vNo=? and vType='Purchase Journal'"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.ExecuteNonQuery()
                ' The amount is built into the SQL text. gamt.Text + 0 + adv.Text adds
                ' numerically, so 9300 and 1000 give 11300, which restores the gross amount before
                ' the advance.
                st = "insert into L" & lid & " values(?,?,'Dr',?,'Purchase Journal',0," & gamt.Text + 0 + adv.Text & ",?)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", rdat.Text)
                cmd.Parameters.AddWithValue("?", "Paddy (Rec.No.-" & rNo.Text & "),Veh-" & tno.Text)
                cmd.Parameters.AddWithValue("?", rrem.Text)
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            Try
                Dim lid As Integer
                lid = LedgerId("Khoraki Exp")
                ' For this ledger, every row of the voucher is deleted whatever its type. A row is
                ' reinserted only when the khoraki expense is nonzero.
                st = "delete from L" & lid & " where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.ExecuteNonQuery()

                If Not Val(kExp.Text) = 0 Then
                    ' Negating the absolute value stores the entry as negative whatever sign was
                    ' typed, so 150 and -150 both post -150.
                    st = "insert into L" & lid & " values(?,?,'Dr',?,'Purchase Journal',0," & -1 * Math.Abs(Val(kExp.Text)) & ",?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                    cmd.Parameters.AddWithValue("?", rBuy.Text & "(Rec.No.-" & rNo.Text & ")")
                    cmd.Parameters.AddWithValue("?", rrem.Text)
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            Try
                Dim lid As Integer
                lid = LedgerId("Bag Charge")
                st = "delete from L" & lid & " where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.ExecuteNonQuery()

                If Not Val(uCh.Text) = 0 Then
                    ' The bag charge follows the same rule: zero leaves no row, and any other
                    ' value posts as negative.
                    st = "insert into L" & lid & " values(?,?,'Dr',?,'Purchase Journal',0," & -1 * Math.Abs(Val(uCh.Text)) & ",?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                    cmd.Parameters.AddWithValue("?", rBuy.Text & "(Rec.No.-" & rNo.Text & ")")
                    cmd.Parameters.AddWithValue("?", rrem.Text)
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            Try
                Dim lid As Integer
                lid = LedgerId("Advance Amt")
                ' The advance ledger only has this voucher's rows removed here, and nothing is
                ' inserted into it in this method.
                st = "delete from L" & lid & " where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            Try
                If Not Val(adv.Text) = 0 Then
                    ' A nonzero advance opens a PayToParty window prefilled with the seller, cash
                    ' payment, receipt number, date and amount. Show does not wait for that
                    ' window, so this method goes on to report success.
                    Dim npo As New PayToParty
                    npo.CommonExp_Load(sender, e)
                    npo.Text = "Payment To Party"
                    npo.ti.Text = "Payment To Party"
                    npo.lna.Text = rBuy.Text
                    npo.rd11.Checked = True
                    npo.payTo.Text = "Cash"
                    npo.rema.Text = "(Rec.No.-" & rNo.Text & ")"
                    npo.dDat.Text = rdat.Text
                    npo.lnagrp.Text = "Sundry Creditors"
                    npo.dAmt.Text = adv.Text
                    npo.rd33.Visible = False
                    npo.rd22.Visible = False
                    npo.Show()
                End If

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            ' If the update or opening the connection fails, control skips this line. The outer
            ' Catch shows the error instead.
            MsgBox(" Successfully Saved Data.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
