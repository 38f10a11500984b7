' Builds two party statements, one for receivables and one for payables, by staging rows in the
' SalePrint and LedgerPrint tables before opening report forms. Both button handlers follow the
' same path. They clear SalePrint and seed one row per party, then loop over those parties. For
' each party they copy its L-prefixed ledger table into LedgerPrint, compute opening and running
' totals, and write the totals back into that party's SalePrint row. They share the class-level
' connection, command, adapter, row-count and SQL-string fields, so each handler must run to
' completion before the other is used. The remaining handlers only open other forms.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces the receivable statement: one SalePrint row per credit buyer, tagged 'rec', holding
    ''' debit total, credit total and balance; then the dashboard and report are shown.
    ''' </summary>
    Private Sub Button72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button72.Click
        Try
            ' The connection is opened only if closed; the Finally block closes it whether the
            ' work succeeds or fails.
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Seeds SalePrint with one row per buyer, summing NetAmt over sale items joined to
            ' their master by Challan and excluding Cash ledgers, so GROUP BY guarantees at most
            ' one row per buyer for the later per-buyer update.
            st = "insert into SalePrint(Buyer,NetAmt,BrandName) select Buyer,sum(NetAmt),'rec' from SaleItem ii,SaleMaster mm where  mm.Challan=ii.Challan and Ledger<>'Cash' group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim Bu As String, BuId As Integer

            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            ' Fill returns the number of rows loaded, which is used directly as the loop bound;
            ' zero buyers means the loop body never runs.
            Dim Count As Integer = adp.Fill(ds, "cha")
            For i As Integer = 0 To Count - 1
                Bu = ds.Tables("cha").Rows(i)(0).ToString()
                BuId = LedgerId(Bu)
                ' LedgerId returning 0 means no ledger table can be addressed, so the buyer keeps
                ' only the seeded NetAmt and no Dr/Cr breakdown.
                If BuId = 0 Then
                    Continue For
                End If


                st = "delete from LedgerPrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' SELECT * into LedgerPrint relies on LedgerPrint having the same column count and
                ' order as each L table.
                st = "insert into LedgerPrint SELECT * from L" & BuId
                cmd = New OleDb.OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery()
                ' An empty ledger still gets one blank placeholder row, so the opening-balance
                ' updates below have a row to set and the first-row read further down does not
                ' fail.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'','','','',0,0,'')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If

                Dim Dst As New DataSet
                Dim Open As Double = 0
                Dim Crd As Double = 0

                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", Bu)
                Dim dst5 As New DataSet
                r = adp.Fill(dst5, "cha")
                Dim Id As String

                ' Positions 7, 8 and 9 of the first matching Ledger row are read as an id, an
                ' opening debit-side amount and an opening credit-side amount; the Double targets
                ' convert the strings implicitly.
                If r <> 0 Then
                    Id = dst5.Tables("cha").Rows(0)(7).ToString()
                    Open = dst5.Tables("cha").Rows(0)(8).ToString()
                    Crd = dst5.Tables("cha").Rows(0)(9).ToString()

                End If
                Dst = New DataSet
                st = "SELECT * from L" & BuId
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(Dst, "INV")
                Dim Drr As Double = 0
                Dim CrR As Double = 0
                For J As Integer = 0 To r - 1
                    Drr = Drr + Val(Dst.Tables("INV").Rows(J)(5).ToString())
                    CrR = CrR + Val(Dst.Tables("INV").Rows(J)(6).ToString())
                Next
                ' The opening amounts are folded into the ledger totals. Example: opening 1000,
                ' entries debit 4000 and credit 2500 give Drr 5000, CrR 2500 and AAmt 2500.
                Drr = Drr + Open
                CrR = CrR + Crd
                Dim AAmt As Double = Drr - CrR
                ' A positive AAmt is written as OpenDebit with OpenDrCr 'Cr'; zero or negative
                ' goes to the other branch, so a net of exactly 0 stores 'Dr' with OpenCredit 0.
                ' No WHERE clause means every LedgerPrint row gets the same values.
                If AAmt > 0 Then
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & AAmt & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(AAmt)
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                Open = 0
                Crd = 0

                ' When the Ledger row exists, this block overwrites the opening fields just
                ' written with the raw opening amounts and the id from position 7 as OpenDate; the
                ' order of the two updates decides which values survive.
                Try
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@LName", Bu)
                    Dim dst51 As New DataSet
                    r = adp.Fill(dst51, "cha")
                    Dim OpId As String
                    If r <> 0 Then
                        OpId = dst51.Tables("cha").Rows(0)(7).ToString()
                        Open = dst51.Tables("cha").Rows(0)(8).ToString()
                        Crd = dst51.Tables("cha").Rows(0)(9).ToString()

                        ' Exactly one non-zero side picks a fixed Dr or Cr label; when both are
                        ' zero or both are non-zero, the last form binds both amounts with an
                        ' empty label.
                        If Open = 0 And Crd <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Crd
                        ElseIf Crd = 0 And Open <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & Open & ",OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=?,OpenCredit=?"
                        End If
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@OpenDate", OpId)
                        ' OleDb binds "?" placeholders by position, so OpenDate must be added
                        ' first and Open before Crd; only the third statement form ends with the
                        ' extra two placeholders.
                        If st.EndsWith("OpenCredit=?") Then cmd.Parameters.AddWithValue("?", Open) : cmd.Parameters.AddWithValue("?", Crd)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try


                Dst = New DataSet
                ' Blank vDate values, such as the placeholder row's, become Null instead of
                ' reaching cdate, which keeps the sort from failing on an empty string.
                st = "select * from LedgerPrint order by IIf(vDate='', Null, cdate(vDate))"
                stPrint = st
                adp = New OleDb.OleDbDataAdapter(st, cn)
                r = adp.Fill(Dst, "INV")
                Dim Dr As Double = 0.0
                Dim Cr As Double = 0.0
                Try
                    For J As Integer = 0 To r - 1
                        Dr = Dr + Val(Dst.Tables("INV").Rows(J)(5).ToString())
                        Cr = Cr + Val(Dst.Tables("INV").Rows(J)(6).ToString())
                    Next
                    ' The values at positions 13 and 14 of the first row are added once, not per
                    ' row; the empty Catch keeps any failure here from aborting the buyer, leaving
                    ' whatever totals were reached.
                    Dr = Dr + Val(Dst.Tables("INV").Rows(0)(13).ToString())
                    Cr = Cr + Val(Dst.Tables("INV").Rows(0)(14).ToString())
                Catch ex As Exception

                End Try


                ' Receivable balance is debit minus credit, e.g. Dr 5000 and Cr 3000 give Amount
                ' 2000.
                Dim Bal As Double = Dr - Cr

                ' The totals are concatenated into the SQL text while the buyer name is bound as a
                ' parameter, matching the single seeded row for that buyer.
                st = "Update SalePrint set NetAmt=" & Dr & ",LessAmt=" & Cr & ",Amount=" & Bal & " where Buyer=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", Bu)
                cmd.ExecuteNonQuery()

            Next

            st = "update SalePrint set Remark='Statement of Rice, Bran and Others Party.'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The dashboard's sale handler is invoked directly before the form is shown, so it
            ' runs without a user click.
            Dim ob As New DashBoardSelect
            ob.sale_Click(sender, e)
            ob.Show()

            ' Type and stPrint are assigned before RepotPRINT is created and shown.
            Type = "DrCr1st"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim otj As New RepotPRINT
            otj.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Produces the payable statement from paddy purchases: one SalePrint row per seller, tagged
    ''' 'pay', with totals stored in the OtherCharge columns instead of NetAmt/LessAmt.
    ''' </summary>
    Private Sub Button73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button73.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Seller names go into the Buyer column so both statements share one layout; the
            ' initial OtherChargeAmt is the seller's summed NetAmount.
            st = "insert into SalePrint(Buyer,OtherChargeAmt,BrandName) select Seller,sum(NetAmount),'pay' from PaddyMaster  group by Seller"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim Bu As String, BuId As Integer

            st = "select Buyer,OtherChargeAmt from SalePrint where BrandName='pay' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim Count As Integer = adp.Fill(ds, "cha")

            For i As Integer = 0 To Count - 1
                Bu = ds.Tables("cha").Rows(i)(0).ToString()
                BuId = LedgerId(Bu)
                If BuId = 0 Then
                    Continue For
                End If


                st = "delete from LedgerPrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                st = "insert into LedgerPrint SELECT * from L" & BuId
                cmd = New OleDb.OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery()
                ' Unlike the receivable path, an empty ledger is skipped outright, so no blank
                ' placeholder row exists and the plain cdate sort below never meets an empty vDate
                ' from one.
                If r = 0 Then
                    Continue For
                End If

                Dim Dst As New DataSet
                Dim Open As Double = 0
                Dim Crd As Double = 0

                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", Bu)
                Dim dst5 As New DataSet
                r = adp.Fill(dst5, "cha")
                Dim Id As String

                If r <> 0 Then
                    Id = dst5.Tables("cha").Rows(0)(7).ToString()
                    Open = dst5.Tables("cha").Rows(0)(8).ToString()
                    Crd = dst5.Tables("cha").Rows(0)(9).ToString()

                End If
                Dst = New DataSet
                st = "SELECT * from L" & BuId
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(Dst, "INV")
                Dim Drr As Double = 0
                Dim CrR As Double = 0
                For J As Integer = 0 To r - 1
                    Drr = Drr + Val(Dst.Tables("INV").Rows(J)(5).ToString())
                    CrR = CrR + Val(Dst.Tables("INV").Rows(J)(6).ToString())
                Next
                Drr = Drr + Open
                CrR = CrR + Crd
                Dim AAmt As Double = Drr - CrR
                If AAmt > 0 Then
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & AAmt & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(AAmt)
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                Open = 0
                Crd = 0
                Try
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@LName", Bu)
                    Dim dst51 As New DataSet
                    r = adp.Fill(dst51, "cha")
                    Dim OpId As String
                    If r <> 0 Then
                        OpId = dst51.Tables("cha").Rows(0)(7).ToString()
                        Open = dst51.Tables("cha").Rows(0)(8).ToString()
                        Crd = dst51.Tables("cha").Rows(0)(9).ToString()

                        If Open = 0 And Crd <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Crd
                        ElseIf Crd = 0 And Open <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & Open & ",OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=?,OpenCredit=?"
                        End If
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@OpenDate", OpId)
                        If st.EndsWith("OpenCredit=?") Then cmd.Parameters.AddWithValue("?", Open) : cmd.Parameters.AddWithValue("?", Crd)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                Dst = New DataSet
                st = "select * from LedgerPrint order by cdate(vDate)"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                r = adp.Fill(Dst, "INV")
                Dim Dr As Double = 0.0
                Dim Cr As Double = 0.0
                Try
                    For J As Integer = 0 To r - 1
                        Dr = Dr + Val(Dst.Tables("INV").Rows(J)(5).ToString())
                        Cr = Cr + Val(Dst.Tables("INV").Rows(J)(6).ToString())
                    Next
                    Dr = Dr + Val(Dst.Tables("INV").Rows(0)(13).ToString())
                    Cr = Cr + Val(Dst.Tables("INV").Rows(0)(14).ToString())
                Catch ex As Exception

                End Try


                ' Payable balance is credit minus debit, e.g. Cr 8000 and Dr 2000 give NetAmount
                ' 6000.
                Dim Bal As Double = Cr - Dr


                st = "Update SalePrint set NetAmt=" & Dr & ",LessAmt=" & Cr & ",Amount=" & Bal & " where Buyer=?"
                ' Credit total goes into OtherChargeAmt and debit total into OtherChargeAmt2; the
                ' BrandName filter restricts the update to this statement's rows.
                st = "Update SalePrint set OtherChargeAmt=" & Cr & ",OtherChargeAmt2=" & Dr & ",NetAmount=" & Bal & " where Buyer=? and BrandName='pay'"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", Bu)
                cmd.ExecuteNonQuery()
            Next

            ' Removes sellers whose OtherChargeAmt is zero after the loop. Sellers skipped earlier
            ' keep their seeded purchase sum, so they are removed only if that sum was zero.
            st = "delete from SalePrint where OtherChargeAmt=0"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set Remark='Statement of Paddy Party.'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim ob As New DashBoardSelect
            ob.Purchase_Click(sender, e)
            ob.Show()

            Type = "DrCr2nd"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim otj As New RepotPRINT
            otj.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' This and the handlers below each create a new form instance and show it modelessly, so
    ''' repeated clicks open separate windows.
    ''' </summary>
    Private Sub DailySheetToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailySheetToolStripMenuItem1.Click
        Dim ob As New DailySheet
        ob.Show()
    End Sub

    Private Sub Button74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button74.Click
        Dim ob As New CashRecExpVehicle
        ob.Show()
    End Sub

    Private Sub BillsReceivableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillsReceivableToolStripMenuItem.Click
        Dim ob As New DueRece
        ob.Show()
    End Sub

    Private Sub BillsPayableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillsPayableToolStripMenuItem.Click
        Dim ob As New DuePay
        ob.Show()
    End Sub

    Private Sub Button103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button103.Click
        Dim ob As New CreditNote
        ob.Show()
    End Sub

    Private Sub Button104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button104.Click
        Dim ob As New DebitNote
        ob.Show()
    End Sub

End Class
