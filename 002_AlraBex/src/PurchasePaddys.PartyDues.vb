' Builds purchase reports for a paddy-buying form from an OleDb database, through the shared
' connection cn and the shared st, cmd, adp and r fields. The dues handler first rebuilds the
' SalePrint table with one row per seller. For each seller it then rebuilds LedgerPrint from that
' seller's L-numbered ledger table and stamps opening balances on it. It writes the period totals
' back into SalePrint before opening RepotPRINT. The listing handler joins receipts with their
' items for one commodity and period, binds them to dg1 and totals bags, quantity and amount, with
' both handlers reading the period from the dp1 and dp2 texts through cdate.
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try

            ' cn is shared across handlers, so it is opened only when closed; the Finally block
            ' closes it however the handler ends.
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' SalePrint and LedgerPrint are scratch tables, and emptying them first keeps rows
            ' from an earlier run out of this report.
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Seeds one row per seller with the summed NetAmount of receipts in the period; a
            ' seller with no receipt in the period gets no row and is not looped over below.
            st = "insert into SalePrint(Buyer,NetAmt) select Seller,sum(NetAmount) from PaddyMaster where " & _
            " cdate(Receipt_Dat) between cdate(?) and cdate(?) group by Seller"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim dschal As DataSet = New DataSet
            Dim s As Integer = adp.Fill(dschal, "cha")
            For j As Integer = 0 To s - 1
                Dim bName As String = dschal.Tables("cha").Rows(j).Item(0).ToString
                ' LedgerId gives the number used in the per-party table name L<id>; 0 is treated
                ' as no ledger, and that seller keeps the NetAmt seeded above.
                Dim bid As Integer = LedgerId(bName)
                If bid = 0 Then
                    MsgBox(bName & " invalid Ledger.")
                    Continue For
                End If
                ' OPENING BALANCE
                If cn.State = ConnectionState.Closed Then cn.Open()
                st = "delete from LedgerPrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' The table name is built from the integer id, so only the two dates can be passed
                ' as parameters.
                st = "insert into LedgerPrint SELECT * from L" & bid & " where cdate(vDate) between cdate(?) and cdate(?)  order by cdate(vDate)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dp1.Text)
                cmd.Parameters.AddWithValue("?", dp2.Text)
                r = cmd.ExecuteNonQuery
                ' With no entries in the period, a single zero placeholder row dated dp2 is added,
                ' so the opening updates below have a row to land on and Rows(0) exists when
                ' totals are read.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,?,'','','',0,0,'')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dp2.Text)
                    cmd.ExecuteNonQuery()
                End If
                Dim ds1 As DataSet = New DataSet
                Dim dr1 As Double
                Dim cr1 As Double
                dr1 = 0
                cr1 = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", bName)
                Dim dschk1 As DataSet = New DataSet
                r = adp.Fill(dschk1, "cha")
                ' Columns 8 and 9 of the Ledger row hold the stored opening amounts; the strings
                ' convert implicitly to Double, and with no Ledger row both stay 0.
                If r <> 0 Then
                    Dim dt1 As String = dschk1.Tables("cha").Rows(0).Item(7).ToString
                    dr1 = dschk1.Tables("cha").Rows(0).Item(8).ToString
                    cr1 = dschk1.Tables("cha").Rows(0).Item(9).ToString
                End If
                ds1 = New DataSet
                st = "SELECT * from L" & bid & " where cdate(vDate)< cdate(?)"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                r = adp.Fill(ds1, "INV")
                Dim vd1 As Double
                Dim vc1 As Double
                vd1 = 0
                vc1 = 0
                ' Sums columns 5 and 6 of every entry dated before dp1, then adds the stored
                ' amounts to give the balance carried into the period.
                For q = 0 To r - 1
                    vd1 += Val(ds1.Tables("INV").Rows(q).Item(5).ToString)
                    vc1 += Val(ds1.Tables("INV").Rows(q).Item(6).ToString)
                Next
                vd1 += dr1
                vc1 += cr1
                Dim bal As Double
                bal = vd1 - vc1
                ' Example: earlier debits 500 and credits 200, plus stored 100 and 0, give bal
                ' 400, written as OpenDebit 400 with OpenDrCr 'Cr'; a bal of 0 takes the Else
                ' branch with 'Dr' and OpenCredit 0. With no where clause, every LedgerPrint row,
                ' all of them this party's, gets the same values.
                If bal > 0 Then
                    st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & bal & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(bal)
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dp1.Text)
                cmd.ExecuteNonQuery()
                ' CURRENT OPENING
                dr1 = 0
                cr1 = 0
                ' When the Ledger's own OpenDate falls on or after dp1, its stored date and
                ' amounts replace the computed opening; errors here are only shown, and the loop
                ' goes on with what the earlier update wrote.
                Try
                    st = "select * from Ledger where LName=? and cdate(?)<=cdate(OpenDate) "
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", bName)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    dschk1 = New DataSet
                    r = adp.Fill(dschk1, "cha")
                    If r <> 0 Then
                        Dim dt1 As String = dschk1.Tables("cha").Rows(0).Item(7).ToString
                        dr1 = dschk1.Tables("cha").Rows(0).Item(8).ToString
                        cr1 = dschk1.Tables("cha").Rows(0).Item(9).ToString
                        ' Only a one-sided amount gets a Dr/Cr label; when both are nonzero they
                        ' are passed as parameters and the label is left blank.
                        If dr1 = 0 And cr1 <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & dt1 & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & cr1
                        ElseIf cr1 = 0 And dr1 <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & dt1 & "',OpenDrCr='Cr',OpenDebit=" & dr1 & ",OpenCredit=0"
                        ElseIf cr1 = 0 And dr1 = 0 Then
                            st = "update LedgerPrint set OpenDate='" & dt1 & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate='" & dt1 & "',OpenDrCr='',OpenDebit=?,OpenCredit=?"
                        End If
                        cmd = New OleDb.OleDbCommand(st, cn)
                        If dr1 <> 0 And cr1 <> 0 Then
                            cmd.Parameters.AddWithValue("?", dr1)
                            cmd.Parameters.AddWithValue("?", cr1)
                        End If
                        cmd.ExecuteNonQuery()
                    End If

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                ds1 = New DataSet
                st = "select * from LedgerPrint order by cdate(vDate)"
                stPrint = st
                adp = New OleDb.OleDbDataAdapter(st, cn)
                r = adp.Fill(ds1, "INV")
                Dim vd As Double
                Dim vc As Double
                vd = 0
                vc = 0
                Dim d As Double
                Try
                    ' Adds the period's columns 5 and 6, then the opening columns 13 and 14 of the
                    ' first row, which hold the same values on every row; any read error is
                    ' swallowed and leaves the partial sums.
                    For q = 0 To r - 1
                        vd += Val(ds1.Tables("INV").Rows(q).Item(5).ToString)
                        vc += Val(ds1.Tables("INV").Rows(q).Item(6).ToString)
                    Next
                    vd += Val(ds1.Tables("INV").Rows(0).Item(13).ToString)
                    vc += Val(ds1.Tables("INV").Rows(0).Item(14).ToString)
                Catch ex As Exception
                End Try
                d = vc - vd
                st = "Update SalePrint set NetAmt=" & vd & ",LessAmt=" & vc & ",Amount=" & d & " where Buyer=?"
                ' Example: credits 1000 and debits 600 store NetAmt 1000, LessAmt 600 and Amount
                ' 400.
                st = "Update SalePrint set NetAmt=" & vc & ",LessAmt=" & vd & ",Amount=" & d & " where Buyer=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", bName)
                cmd.ExecuteNonQuery()
            Next

            ' Stamps the remark and the period text on every SalePrint row once all sellers are
            ' processed.
            st = "update SalePrint set Remark='Dues to Paddy-Party in the Period',BrandName=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are set before the RepotPRINT form is created and shown; the
            ' LedgerPrint query stored in stPrint inside the loop is replaced here.
            Type = "PurDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim rep As New RepotPRINT
            rep.Show()
            ' Exit Sub inside Try still runs Finally, so the connection is closed after the report
            ' form opens.
            Exit Sub

        Catch ex As Exception
            ' Any failure stops the remaining sellers and leaves SalePrint partly updated.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        If cNam1.Text = "" Then
            MsgBox(" Empty Paddy.")
            Exit Sub
        End If

        ' The join repeats each receipt once per item line, so its date and seller appear on every
        ' item row.
        st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from " & _
      "PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO " & _
      "and Commodity=? and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", cNam1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        ' Fill opens and closes cn itself when it is closed, so no explicit Open is needed here.
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170

        Dim a, v, dt As Double
        v = 0
        a = 0
        dt = 0

        ' Columns 4, 5 and 7 are Bags, Qty and Amount by their place in the select list; each
        ' string converts implicitly to Double, so an empty or non-numeric cell throws, and
        ' nothing here catches it.
        For j = 0 To r - 1

            a += dsDepo.Tables("cha").Rows(j).Item(4).ToString
            v += dsDepo.Tables("cha").Rows(j).Item(5).ToString
            dt += dsDepo.Tables("cha").Rows(j).Item(7).ToString
        Next

        totalB.Text = a
        totalQ.Text = v
        totalAmt.Text = dt

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' The report form opens modelessly, so this form stays usable.
        Dim f As New PurchasePaddysReport
        f.Show()

    End Sub

    Private Sub totalAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totalAmt.TextChanged

    End Sub
End Class
