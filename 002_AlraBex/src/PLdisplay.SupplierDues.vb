' Computes a ledger closing balance for each party in the bag purchase records or the paddy
' receipts, and totals in a form text box the amounts by which debits exceed credits. Both methods
' follow the same path: SalePrint is emptied and refilled with one 'pay' row per party, and that
' party's ledger table is copied into LedgerPrint. Opening figures are then written onto those
' rows, and the summed debits and credits are written back onto the party's SalePrint row. Both
' use the form's cn connection and the st, cmd, adp, r and stPrint fields, and both use SalePrint
' and LedgerPrint as scratch tables, so running one erases the other's SalePrint rows. Each closes
' cn in its Finally block, whether or not cn was open before the call.
Imports System.Data.OleDb
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds per-buyer figures from PurchaseBagMaster and shows in bagNote the sum of each buyer's
    ''' excess of debit over credit.
    ''' </summary>
    Public Sub creditbagNote()
        Try
            ' The connection is opened only when closed, but the Finally block closes it anyway,
            ' so a caller that had it open finds it closed afterwards.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Clearing SalePrint first means the insert below leaves exactly one row per distinct
            ' buyer from this run.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' The 'pay' tag in BrandName is what the select below and the final update match on.
            st = "insert into SalePrint(Buyer,OtherChargeAmt,BrandName) select Buyer,sum(NetAmount),'pay' from PurchaseBagMaster  group by Buyer"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            st = "select Buyer,OtherChargeAmt from SalePrint where BrandName='pay' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim c As Integer
            ' c is the number of buyers and bounds the loop; with no purchases the loop does
            ' nothing and bagNote shows 0.00.
            c = adp.Fill(ds, "cha")
            Dim creditNote As Double = 0.0

            Dim m As Integer
            Dim ssName As String
            For m = 0 To c - 1
                ssName = ds.Tables("cha").Rows(m).Item(0).ToString
                ' When LedgerId returns 0 the buyer is skipped, so its SalePrint row keeps the
                ' purchase sum from the insert and adds nothing to the total.
                Dim nn As Integer = LedgerId(ssName)
                If nn = 0 Then

                Else
                    ' LedgerPrint is reused for every buyer, so it is emptied before the ledger
                    ' table named L plus the id (for example L12 for id 12) is copied in whole.
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    st = "insert into LedgerPrint SELECT * from L" & nn & ""
                    cmd = New OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                    ' An empty ledger gets one placeholder row of zeros and blanks, so the
                    ' opening-balance updates below have a row to write to and the later read of
                    ' row 0 finds one.
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark)"
                        st = st & " values(0,'','','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                    Dim ds11 As New DataSet
                    Dim OpenD As Double = 0.0
                    Dim OpenC As Double = 0.0
                    ' Columns 7, 8 and 9 of the Ledger row are read as the opening date, debit and
                    ' credit. Their text is converted to Double implicitly, so text that does not
                    ' convert throws here. Because this read sits outside the inner Try, such an
                    ' error ends the whole loop through the outer handler.
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@LName", ssName)
                    Dim ds1 As New DataSet
                    r = adp.Fill(ds1, "cha")
                    If r <> 0 Then
                        Dim oDat As String = ds1.Tables("cha").Rows(0).Item(7).ToString
                        OpenD = ds1.Tables("cha").Rows(0).Item(8).ToString
                        OpenC = ds1.Tables("cha").Rows(0).Item(9).ToString

                    End If

                    ds11 = New DataSet
                    st = "SELECT * from L" & nn & ""
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds11, "INV")
                    Dim TOtdr As Double = 0.0
                    Dim TOtCr As Double = 0.0
                    ' Val turns blank or non-numeric text into 0 rather than throwing.
                    For i As Integer = 0 To r - 1
                        TOtdr = TOtdr + Val(ds11.Tables("INV").Rows(i).Item(5).ToString)
                        TOtCr = TOtCr + Val(ds11.Tables("INV").Rows(i).Item(6).ToString)

                    Next
                    TOtdr = TOtdr + OpenD
                    TOtCr = TOtCr + OpenC
                    ' Example: ledger debits 500 and credits 300, with an opening debit of 100,
                    ' give 600 - 300 = 300, which is written as OpenDebit 300 marked 'Cr'. A
                    ' balance of 0 or less goes to OpenCredit as its absolute value, marked 'Dr'.
                    Dim closeBalance As Double = TOtdr - TOtCr
                    If closeBalance > 0 Then
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & closeBalance & ",OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(closeBalance)
                    End If

                    ' These updates have no WHERE clause, so every LedgerPrint row carries the
                    ' same opening fields.
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    'change already open here.
                    OpenD = 0.0
                    OpenC = 0.0
                    Try
                        st = "select * from Ledger where LName=?"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("@LName", ssName)
                        ds1 = New DataSet
                        r = adp.Fill(ds1, "cha")
                        If r <> 0 Then
                            Dim oDat As String = ds1.Tables("cha").Rows(0).Item(7).ToString

                            OpenD = ds1.Tables("cha").Rows(0).Item(8).ToString
                            OpenC = ds1.Tables("cha").Rows(0).Item(9).ToString

                            ' Only a credit gives 'Dr', only a debit gives 'Cr', and both zero
                            ' give blanks. When both are nonzero, the marking stays blank and the
                            ' two amounts go in as positional parameters.
                            If OpenD = 0.0 And OpenC <> 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & OpenC

                            ElseIf OpenC = 0.0 And OpenD <> 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='Cr',OpenDebit=" & OpenD & ",OpenCredit=0"
                            ElseIf OpenC = 0.0 And OpenD = 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                            Else
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='',OpenDebit=?,OpenCredit=?"
                            End If

                            cmd = New OleDbCommand(st, cn)
                            ' Only the last branch's statement contains ? placeholders. OLE DB
                            ' binds them by position, so OpenD must be added before OpenC.
                            If OpenD <> 0.0 And OpenC <> 0.0 Then
                                cmd.Parameters.AddWithValue("?", OpenD)
                                cmd.Parameters.AddWithValue("?", OpenC)
                            End If
                            cmd.ExecuteNonQuery()
                        End If

                    Catch ex As Exception
                        ' An error here is shown, and the buyer is still totalled from whatever
                        ' LedgerPrint holds.
                        MsgBox(ex.ToString)
                    End Try


                    ds11 = New DataSet
                    ' Rows sort by vDate read as a date, with blank dates mapped to null; the
                    ' query text is also kept in stPrint.
                    st = "select * from LedgerPrint order by iif(vDate='', null, cdate(vDate))"
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)

                    r = adp.Fill(ds11, "INV")
                    Dim Debit As Double = 0
                    Dim Credit As Double = 0
                    ' Any error in this block is swallowed, keeping whatever sums were reached
                    ' before it.
                    Try
                        For i As Integer = 0 To r - 1
                            Debit = Debit + Val(ds11.Tables("INV").Rows(i).Item(5).ToString)
                            Credit = Credit + Val(ds11.Tables("INV").Rows(i).Item(6).ToString)

                        Next
                        ' Columns 13 and 14 are added once, from the first row only, rather than
                        ' once per row.
                        Debit = Debit + Val(ds11.Tables("INV").Rows(0).Item(13).ToString)
                        Credit = Credit + Val(ds11.Tables("INV").Rows(0).Item(14).ToString)
                    Catch ex As Exception

                    End Try

                    ' Example: credits 200 and debits 350 give netAmt -150.
                    Dim netAmt As Double = Credit - Debit
                    st = "Update SalePrint set NetAmt=" & Debit & ",LessAmt=" & Credit & ",Amount=" & netAmt & " where Buyer=?"
                    ' This replaces the purchase sum in the buyer's 'pay' row with the ledger
                    ' credit total, puts the debits in OtherChargeAmt2 and puts the net in
                    ' NetAmount.
                    st = "Update SalePrint set OtherChargeAmt=" & Credit & ",OtherChargeAmt2=" & Debit & ",NetAmount=" & netAmt & " where Buyer=? and BrandName='pay'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Buyer", ssName)
                    cmd.ExecuteNonQuery()

                    ' Negative nets are added as positive amounts, so the -150 above adds 150;
                    ' buyers whose credit is at or above their debit add nothing.
                    If netAmt < 0 Then creditNote = creditNote + Math.Abs(netAmt)
                End If
            Next
            ' Shown with two decimals, for example 150 becomes 150.00.
            Me.bagNote.Text = Format(creditNote, "0.00")
        Catch ex As Exception
            ' Any error not caught inside the loop lands here, shows its message and skips the
            ' remaining buyers, leaving bagNote with its earlier text.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Performs the same computation as creditbagNote, but over sellers from the paddy receipts,
    ''' and shows the total in creNote.
    ''' </summary>
    Public Sub creditNote()
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' This also removes any rows that creditbagNote left in SalePrint.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat),m.Receipt_NO"
            ' Sums Amount per seller across PaddyMaster joined to PaddyItem on Receipt_NO, over
            ' all dates. Sellers are stored in the Buyer column so the rest of the method can
            ' match on it.
            st = "insert into SalePrint(Buyer,OtherChargeAmt,BrandName) select Seller,sum(Amount),'pay' from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO  group by Seller"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            st = "select Buyer,OtherChargeAmt from SalePrint where BrandName='pay' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim c As Integer
            ' c counts the sellers and bounds the loop.
            c = adp.Fill(ds, "cha")
            Dim noteTotal As Double = 0.0

            Dim m As Integer
            Dim ssName As String
            For m = 0 To c - 1
                ssName = ds.Tables("cha").Rows(m).Item(0).ToString
                ' Sellers for which LedgerId returns 0 are skipped and keep the paddy sum in
                ' SalePrint.
                Dim nn As Integer = LedgerId(ssName)
                If nn = 0 Then

                Else
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    st = "insert into LedgerPrint SELECT * from L" & nn & ""
                    cmd = New OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                    ' The placeholder row keeps LedgerPrint non-empty, both for the updates and
                    ' for the row 0 read further on.
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark)"
                        st = st & " values(0,'','','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                    Dim ds11 As New DataSet
                    Dim OpenD As Double = 0.0
                    Dim OpenC As Double = 0.0
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@LName", ssName)
                    Dim ds1 As New DataSet
                    r = adp.Fill(ds1, "cha")
                    If r <> 0 Then
                        Dim oDat As String = ds1.Tables("cha").Rows(0).Item(7).ToString
                        OpenD = ds1.Tables("cha").Rows(0).Item(8).ToString
                        OpenC = ds1.Tables("cha").Rows(0).Item(9).ToString

                    End If
                    ds11 = New DataSet
                    st = "SELECT * from L" & nn & ""
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds11, "INV")
                    Dim TOtdr As Double = 0.0
                    Dim TOtCr As Double = 0.0
                    ' Example: debits 100 and credits 400 with no opening amounts give -300,
                    ' written as OpenCredit 300 marked 'Dr'.
                    For i As Integer = 0 To r - 1
                        TOtdr = TOtdr + Val(ds11.Tables("INV").Rows(i).Item(5).ToString)
                        TOtCr = TOtCr + Val(ds11.Tables("INV").Rows(i).Item(6).ToString)

                    Next
                    TOtdr = TOtdr + OpenD
                    TOtCr = TOtCr + OpenC
                    Dim closeBalance As Double = TOtdr - TOtCr
                    If closeBalance > 0 Then
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & closeBalance & ",OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(closeBalance)
                    End If

                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    'change already open here.
                    OpenD = 0.0
                    OpenC = 0.0
                    ' When a Ledger row is found, this block rewrites the opening columns from
                    ' that row's own opening figures, replacing the closing balance just written.
                    Try
                        st = "select * from Ledger where LName=?"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("@LName", ssName)
                        ds1 = New DataSet
                        r = adp.Fill(ds1, "cha")
                        If r <> 0 Then
                            Dim oDat As String = ds1.Tables("cha").Rows(0).Item(7).ToString

                            OpenD = ds1.Tables("cha").Rows(0).Item(8).ToString
                            OpenC = ds1.Tables("cha").Rows(0).Item(9).ToString

                            If OpenD = 0.0 And OpenC <> 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & OpenC

                            ElseIf OpenC = 0.0 And OpenD <> 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='Cr',OpenDebit=" & OpenD & ",OpenCredit=0"
                            ElseIf OpenC = 0.0 And OpenD = 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                            Else
                                ' With both amounts nonzero, they travel as parameters in the
                                ' order debit, then credit.
                                st = "update LedgerPrint set OpenDate='" & oDat & "',OpenDrCr='',OpenDebit=?,OpenCredit=?"
                            End If

                            cmd = New OleDbCommand(st, cn)
                            If OpenD <> 0.0 And OpenC <> 0.0 Then
                                cmd.Parameters.AddWithValue("?", OpenD)
                                cmd.Parameters.AddWithValue("?", OpenC)
                            End If
                            cmd.ExecuteNonQuery()
                        End If

                    Catch ex As Exception
                        ' Errors are reported, and the seller is still totalled.
                        MsgBox(ex.ToString)
                    End Try
                    ds11 = New DataSet
                    st = "select * from LedgerPrint order by iif(vDate='', null, cdate(vDate))"
                    ' stPrint is overwritten on each pass, so after the loop it holds the query
                    ' from the last seller processed.
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)

                    r = adp.Fill(ds11, "INV")
                    Dim Debit As Double = 0
                    Dim Credit As Double = 0
                    ' The sums cover columns 5 and 6 of every row, plus columns 13 and 14 of the
                    ' first row; a failure here is swallowed and keeps the partial sums.
                    Try
                        For i As Integer = 0 To r - 1
                            Debit = Debit + Val(ds11.Tables("INV").Rows(i).Item(5).ToString)
                            Credit = Credit + Val(ds11.Tables("INV").Rows(i).Item(6).ToString)

                        Next
                        Debit = Debit + Val(ds11.Tables("INV").Rows(0).Item(13).ToString)
                        Credit = Credit + Val(ds11.Tables("INV").Rows(0).Item(14).ToString)
                    Catch ex As Exception

                    End Try
                    ' Example: credits 1000 and debits 1250 give -250.
                    Dim netAmt As Double = Credit - Debit
                    st = "Update SalePrint set NetAmt=" & Debit & ",LessAmt=" & Credit & ",Amount=" & netAmt & " where Buyer=?"
                    ' Writes the totals onto this seller's 'pay' row, matched by the Buyer column.
                    st = "Update SalePrint set OtherChargeAmt=" & Credit & ",OtherChargeAmt2=" & Debit & ",NetAmount=" & netAmt & " where Buyer=? and BrandName='pay'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Buyer", ssName)
                    cmd.ExecuteNonQuery()

                    ' Adds 250 for that example; nets of zero or more add nothing.
                    If netAmt < 0 Then noteTotal = noteTotal + Math.Abs(netAmt)
                End If
            Next
            ' Two-decimal total, for example 250.00.
            Me.creNote.Text = Format(noteTotal, "0.00")
        Catch ex As Exception
            ' An uncaught error skips the remaining sellers and leaves creNote unchanged.
            MsgBox("Already Present." & ex.ToString)
        Finally
            ' Runs after both success and failure.
            cn.Close()
        End Try
    End Sub
End Class
