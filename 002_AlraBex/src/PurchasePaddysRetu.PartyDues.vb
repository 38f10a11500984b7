' Builds purchase-return reports for paddy sellers from an OLE DB database and loads individual
' receipts into the form. The party-dues button fills the scratch table SalePrint with one row per
' seller and, for each seller, rebuilds the scratch table LedgerPrint from that seller's ledger
' table. It then stores debit, credit and net totals back into the seller's SalePrint row before
' opening the report form. All handlers share the connection cn and the fields st, cmd, adp and r,
' so each step overwrites the previous command and count.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dates travel as the text of dp1 and dp2 and are converted by cdate inside each query, so
    ''' both pickers must hold text the database can parse as dates.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try


            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' SalePrint is emptied first so each run reports only the current period's sellers.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' Grouping by Seller gives one SalePrint row per seller, with Buyer holding the seller
            ' name and NetAmt that seller's summed NetAmount for the period.
            st = "insert into SalePrint(Buyer,NetAmt) select Seller,sum(NetAmount) from PaddyMasterRetu where  cdate(Receipt_Dat) between cdate(?) and cdate(?) group by Seller"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim cnt As Integer = adp.Fill(ds, "cha")
            For i As Integer = 0 To cnt - 1
                Dim LName As String = ds.Tables("cha").Rows(i).Item(0).ToString
                ' A result of 0 is treated as no matching ledger, and that seller is skipped with
                ' a message.
                Dim LId As Integer = LedgerId(LName)
                If LId = 0 Then
                    MsgBox(LName & " invalid Ledger.")
                Else
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    ' LedgerPrint is cleared for every seller so one party's entries never mix
                    ' with the previous party's.
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()


                    ' Each ledger lives in its own table named L followed by the id, so id 12
                    ' reads table L12.
                    st = "insert into LedgerPrint SELECT * from L" & LId & " where cdate(vDate) between cdate(?) and cdate(?)  order by cdate(vDate)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.Parameters.AddWithValue("?", dp2.Text)
                    r = cmd.ExecuteNonQuery()
                    ' With no entries in the period, a placeholder row dated dp2 is inserted so
                    ' the opening-balance updates and the row-0 read below still have a row to
                    ' work on.
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,?,'','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", dp2.Text)
                        cmd.ExecuteNonQuery()
                    End If

                    Dim ds1 As New DataSet
                    Dim oDebit As Double = 0
                    Dim oCredit As Double = 0
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", LName)
                    Dim ds2 As New DataSet
                    r = adp.Fill(ds2, "cha")
                    ' Columns 8 and 9 of the Ledger row are read by position as the stored opening
                    ' debit and credit, converted from text to Double.
                    If r <> 0 Then
                        Dim opDate As String = ds2.Tables("cha").Rows(0).Item(7).ToString
                        oDebit = ds2.Tables("cha").Rows(0).Item(8).ToString
                        oCredit = ds2.Tables("cha").Rows(0).Item(9).ToString
                    End If
                    ds1 = New DataSet
                    st = "SELECT * from L" & LId & " where cdate(vDate)< cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    r = adp.Fill(ds1, "INV")
                    Dim OSDr As Double = 0
                    Dim OSCr As Double = 0
                    ' Columns 5 and 6 of every entry dated before dp1 are summed; Val turns blank
                    ' cells into 0.
                    For k As Integer = 0 To r - 1
                        OSDr += Val(ds1.Tables("INV").Rows(k).Item(5).ToString)
                        OSCr += Val(ds1.Tables("INV").Rows(k).Item(6).ToString)
                    Next
                    OSDr += oDebit
                    OSCr += oCredit

                    ' Example: stored opening debit 500, earlier debits 1200 and credits 300 give
                    ' OSDr 1700 and OSCr 300, so bal is 1400 and the first branch writes OpenDebit
                    ' 1400 with OpenDrCr 'Cr'. A bal of 0 takes the second branch and writes
                    ' OpenCredit 0.
                    Dim bal As Double = OSDr - OSCr
                    If bal > 0 Then
                        ' The update has no WHERE clause, so the opening values go onto every
                        ' LedgerPrint row, including a placeholder.
                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & bal & ",OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(bal)
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.ExecuteNonQuery()



                    oDebit = 0
                    oCredit = 0
                    Try
                        ' This second lookup only finds the ledger when its OpenDate falls on or
                        ' after dp1; in that case it replaces the opening values just computed
                        ' with the stored ones and the stored date.
                        st = "select * from Ledger where LName=? and cdate(?)<=cdate(OpenDate) "
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", LName)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                        ds2 = New DataSet
                        r = adp.Fill(ds2, "cha")
                        If r <> 0 Then
                            Dim opDate As String = ds2.Tables("cha").Rows(0).Item(7).ToString
                            oDebit = ds2.Tables("cha").Rows(0).Item(8).ToString
                            oCredit = ds2.Tables("cha").Rows(0).Item(9).ToString
                            If oDebit = 0 And oCredit <> 0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & oCredit
                            ElseIf oCredit = 0 And oDebit <> 0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & oDebit & ",OpenCredit=0"
                            ElseIf oCredit = 0 And oDebit = 0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                            Else
                                ' Only the case with both amounts nonzero uses placeholders, which
                                ' is why two extra parameters are added below only under the same
                                ' condition, keeping the parameter count equal to the question
                                ' marks.
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=?,OpenCredit=?"
                            End If
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", opDate)
                            If oDebit <> 0 And oCredit <> 0 Then
                                cmd.Parameters.AddWithValue("?", oDebit)
                                cmd.Parameters.AddWithValue("?", oCredit)
                            End If
                            cmd.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        ' A failure here is shown but does not stop the seller's totals.
                        MsgBox(ex.ToString)
                    End Try

                    ds1 = New DataSet()
                    st = "select * from LedgerPrint order by cdate(vDate)"
                    ' stPrint keeps this query text in the shared field.
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds1, "INV")

                    Dim TAmt, Bamt As Double
                    TAmt = 0 : Bamt = 0
                    Try
                        For k As Integer = 0 To r - 1
                            TAmt += Val(ds1.Tables("INV").Rows(k).Item(5).ToString)
                            BamT += Val(ds1.Tables("INV").Rows(k).Item(6).ToString)
                        Next


                        ' Row 0's columns 13 and 14 carry the opening debit and credit copied onto
                        ' every row, so they are added once. The empty catch lets a missing row or
                        ' column leave the sums as far as they got.
                        TAmt += Val(ds1.Tables("INV").Rows(0).Item(13).ToString)
                        BamT += Val(ds1.Tables("INV").Rows(0).Item(14).ToString)
                    Catch ex As Exception

                    End Try
                    ' Example: entry debits 200, entry credits 900 and an opening debit of 1400
                    ' give TAmt 1600 and BamT 900, so netB is -700.
                    Dim netB As Double = BamT - TAmt
                    st = "Update SalePrint set NetAmt=" & BamT & ",LessAmt=" & TAmt & ",Amount=" & netB & " where Buyer=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", LName)
                    cmd.ExecuteNonQuery()

                End If

            Next


            ' Without a WHERE clause, the remark and the period text such as "from To to" are
            ' written on every SalePrint row.
            st = "update SalePrint set Remark='Dues to Paddy-Party in the Period',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are left in the shared fields before the report form is created.
            Type = "PurDue"

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim Print As New RepotPRINT
            Print.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            ' The connection is closed whether the run succeeded or failed.
            cn.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Lists return lines for one commodity in the period and totals bags, quantity and amount in
    ''' the grid's footer boxes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If cNam1.Text = "" Then
            MsgBox(" Empty Paddy.")
            Exit Sub
        End If
        ' Joining master and item tables on Receipt_NO gives one row per item line, ordered by
        ' date and then receipt number.
        st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMasterRetu m,PaddyITEMRetu i where m.Receipt_NO=i.Receipt_NO and Commodity=? and cdate(Receipt_Dat) between cdate(?) and cdate(?) order by cdate(Receipt_Dat),m.Receipt_NO"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", cNam1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        ' co shows how many item lines matched.
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170



        Dim tb As Double = 0
        Dim tq As Double = 0

        Dim tr As Double = 0
        For RCounter As Integer = 0 To r - 1 Step 1


            ' Indexes 4, 5 and 7 follow the select list above: Bags, Qty and Amount.
            tb = tb + CDbl(dsDepo.Tables("cha").Rows(RCounter).Item(4).ToString)

            tq = tq + CDbl(dsDepo.Tables("cha").Rows(RCounter).Item(5).ToString)

            tr = tr + CDbl(dsDepo.Tables("cha").Rows(RCounter).Item(7).ToString)


        Next
        totalB.Text = tb
        totalQ.Text = tq

        totalAmt.Text = tr
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim Print As New PurchasePaddysReport
        Print.Show()
    End Sub

    Private Sub rNo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Loads one receipt from PaddyMaster by the number in rNo1 into the entry fields and its items
    ''' into the grid.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        st = "select  * from PaddyMaster where Receipt_NO=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rNo1.Text)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        ' An unknown number stops here, so the fields keep whatever they showed before.
        If r = 0 Then
            MsgBox(" Invalid Receipt_NO.")
            Exit Sub
        End If
        ' Fields are taken by column position; positions 6 and 13 are not copied to any box.
        rdat1.Text = ds.Tables("cha").Rows(0).Item(1).ToString
        rBuy.Text = ds.Tables("cha").Rows(0).Item(2).ToString
        rAdd.Text = ds.Tables("cha").Rows(0).Item(3).ToString
        tno.Text = ds.Tables("cha").Rows(0).Item(4).ToString
        rrem.Text = ds.Tables("cha").Rows(0).Item(5).ToString

        TRq.Text = ds.Tables("cha").Rows(0).Item(7).ToString
        NTb.Text = ds.Tables("cha").Rows(0).Item(8).ToString
        ckg.Text = ds.Tables("cha").Rows(0).Item(9).ToString
        uCh.Text = ds.Tables("cha").Rows(0).Item(10).ToString
        NetQ.Text = ds.Tables("cha").Rows(0).Item(11).ToString
        gamt.Text = ds.Tables("cha").Rows(0).Item(12).ToString
        KHq.Text = ds.Tables("cha").Rows(0).Item(14).ToString
        BGq.Text = ds.Tables("cha").Rows(0).Item(15).ToString
        kExp.Text = ds.Tables("cha").Rows(0).Item(16).ToString
        adv.Text = ds.Tables("cha").Rows(0).Item(17).ToString
        OtherAmt.Text = ds.Tables("cha").Rows(0).Item(18).ToString

        st = "select  * from PaddyITEM where Receipt_NO=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rNo1.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        ' Panel1 is hidden once the receipt has loaded.
        Panel1.Visible = False
    End Sub
End Class
