' Builds sale reports for the period from dp1 to dp2 by rebuilding the scratch table SalePrint
' with OleDb statements and then opening a RepotPRINT form. Each report button empties SalePrint,
' fills it from SaleItem joined to SaleMaster on Challan, reshapes or stamps the rows, and then
' sets Type and stPrint before showing the form. The two dues reports also walk each buyer: they
' resolve a ledger number, read the per-ledger table L<id>, and write balances back into the
' buyer's SalePrint row. All handlers share cn, st, cmd, adp and r. The report buttons open cn
' when it is closed and close it in Finally, while the combo fillers leave opening to the
' adapter's Fill.
Imports System.Data.OleDb
Partial Public Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dues for every non-cash buyer in the period, including each ledger's opening balance. The
    ''' summed NetAmt inserted first is later overwritten by ledger totals for each buyer whose
    ''' ledger resolves.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            Type = "BillDue"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' SalePrint is shared by every report here, so it is emptied first and holds only this
            ' report's rows.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' One row per buyer with the total NetAmt of non-cash challans whose date falls in the
            ' range. CDate is applied to both sides, so the comparison is by date rather than by
            ' text.
            st = "insert into SalePrint(Buyer,NetAmt) " & _
                "select Buyer,sum(NetAmt) from SaleItem ii,SaleMaster mm where  cdate(Challan_Date) between cdate('" & dp1.Text & _
                "') and cdate('" & dp2.Text & _
                "') AND mm.Challan=ii.Challan and Ledger<>'Cash' group by Buyer"

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim cnt As Integer
            cnt = adp.Fill(ds, "cha")
            Dim j, k, m, id As Integer
            Dim aa As String
            For j = 0 To cnt - 1
                aa = ds.Tables("cha").Rows(j).Item(0).ToString
                id = LedgerId(aa)
                ' LedgerId returning 0 means no ledger. That buyer is only reported in a message,
                ' and its SalePrint row keeps the summed NetAmt with no LessAmt or Amount.
                If id = 0 Then
                    MsgBox(aa & " invalid Ledger.")
                Else
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    ' LedgerPrint is emptied for each buyer, so it only ever holds the current
                    ' buyer's entries when it is read back.
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    st = "insert into LedgerPrint SELECT * from L" & id & _
                       " where cdate(vDate) between cdate('" & dp1.Text & _
                       "') and cdate('" & dp2.Text & _
                       "')  order by cdate(vDate)"
                    cmd = New OleDbCommand(st, cn)
                    ' r is the number of rows copied from L<id>.
                    r = cmd.ExecuteNonQuery()
                    ' With no entries in range, a zero placeholder dated dp2 is added. The
                    ' opening-balance updates below then have a row to land on, and the sum below
                    ' has a row 0 to read.
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If

                    Dim ds1 As New DataSet, oCredit, oDepo As Double
                    oCredit = 0
                    oDepo = 0
                    ' Apostrophes in the buyer name are doubled so the literal stays intact.
                    ' Columns at positions 8 and 9 of the matching Ledger row are the stored
                    ' opening amounts.
                    st = "select * from Ledger where LName='" & aa.Replace("'", "''") & "'"
                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds2 As New DataSet
                    r = adp.Fill(ds2, "cha")
                    If r <> 0 Then
                        Dim str As String
                        str = ds2.Tables("cha").Rows(0).Item(7).ToString
                        oCredit = CDbl(ds2.Tables("cha").Rows(0).Item(8).ToString)
                        oDepo = CDbl(ds2.Tables("cha").Rows(0).Item(9).ToString)
                    End If

                    ds1 = New DataSet
                    ' Every entry dated before dp1 is carried into the opening balance, together
                    ' with the stored amounts.
                    st = "SELECT * from L" & id & _
                     " where cdate(vDate)< cdate('" & dp1.Text & _
                     "')"
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds1, "INV")
                    Dim TotalCredit = 0.0, TotalDeb = 0.0, dr As Double
                    For k = 0 To r - 1
                        TotalCredit = TotalCredit + Val(ds1.Tables("INV").Rows(k).Item(5).ToString)   'DEBIT
                        TotalDeb = TotalDeb + Val(ds1.Tables("INV").Rows(k).Item(6).ToString)   'CREDIT
                    Next

                    TotalCredit = TotalCredit + oCredit
                    TotalDeb = TotalDeb + oDepo
                    ' Worked example: column-5 sum 500 plus stored 100 gives 600, and column-6 sum
                    ' 200 plus stored 0 gives 200. Then dr is 400, so the first branch writes
                    ' OpenDrCr 'Cr' with OpenDebit 400 and OpenCredit 0.
                    dr = TotalCredit - TotalDeb
                    If dr > 0.0 Then
                        ' These updates have no WHERE clause, so the opening columns are set on
                        ' every LedgerPrint row, and row 0 is what gets read back.
                        st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & dr & ",OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(dr)
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    oCredit = 0
                    oDepo = 0
                    Try
                        ' This only matches when the ledger's OpenDate is on or after dp1. In that
                        ' case the stored opening amounts replace the computed balance, and
                        ' OpenDate takes the text of Ledger column 7.
                        st = "select * from Ledger where LName='" & aa.Replace("'", "''") & "' and cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                        adp = New OleDbDataAdapter(st, cn)
                        ds2 = New DataSet
                        r = adp.Fill(ds2, "cha")
                        If r <> 0 Then
                            Dim str As String
                            str = ds2.Tables("cha").Rows(0).Item(7).ToString
                            oCredit = CDbl(ds2.Tables("cha").Rows(0).Item(8).ToString)
                            oDepo = CDbl(ds2.Tables("cha").Rows(0).Item(9).ToString)

                            ' When both stored opening amounts are nonzero, both are written.
                            If oCredit = 0.0 And oDepo <> 0.0 Then
                                ' Only column 9 nonzero gives Dr with OpenCredit set to it. Only
                                ' column 8 nonzero gives Cr with OpenDebit set to it. Both zero
                                ' blanks the side.
                                st = "update LedgerPrint set OpenDate='" & str & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & oDepo
                            ElseIf oDepo = 0.0 And oCredit <> 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & str & "',OpenDrCr='Cr',OpenDebit=" & oCredit & ",OpenCredit=0"
                            ElseIf oDepo = 0.0 And oCredit = 0.0 Then
                                st = "update LedgerPrint set OpenDate='" & str & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                            Else
                                ' With both amounts nonzero, the values go in through positional
                                ' placeholders instead of being concatenated.
                                st = "update LedgerPrint set OpenDate='" & str & "',OpenDrCr='',OpenDebit=?,OpenCredit=?"
                            End If

                            cmd = New OleDbCommand(st, cn)
                            ' Parameters are added only in the one case whose statement has
                            ' placeholders. OleDb binds them by position, so OpenDebit gets
                            ' oCredit and OpenCredit gets oDepo.
                            If oCredit <> 0.0 And oDepo <> 0.0 Then
                                cmd.Parameters.AddWithValue("?", oCredit)
                                cmd.Parameters.AddWithValue("?", oDepo)
                            End If
                            cmd.ExecuteNonQuery()
                        End If

                    Catch ex As Exception
                        ' A failure in the stored-opening override is shown, but the computed
                        ' opening balance written above stays and the buyer is still totalled.
                        MsgBox(ex.ToString)
                    End Try

                    ds1 = New DataSet
                    st = "select * from LedgerPrint order by cdate(vDate)"
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds1, "INV")
                    Dim CC As Double = 0.0, DB As Double = 0.0
                    Try

                        ' Val turns empty or non-numeric cells into 0, so blank amounts in the
                        ' placeholder row add nothing.
                        For m = 0 To r - 1
                            CC = CC + Val(ds1.Tables("INV").Rows(m).Item(5).ToString)   'DEBIT
                            DB = DB + Val(ds1.Tables("INV").Rows(m).Item(6).ToString)   'CREDIT
                        Next
                        ' The opening amounts are taken once, from row 0, because the updates
                        ' above put the same values on every row. Any error here is swallowed, and
                        ' CC and DB keep whatever was summed so far.
                        CC = CC + Val(ds1.Tables("INV").Rows(0).Item(13).ToString) 'OpenDebit
                        DB = DB + Val(ds1.Tables("INV").Rows(0).Item(14).ToString) 'OpenCredit
                    Catch ex As Exception

                    End Try
                    Dim net1 As Double
                    net1 = CC - DB
                    ' Worked example: in-period column-5 total 1,100 plus OpenDebit 400 gives CC
                    ' 1,500. With DB 300, the buyer row gets NetAmt 1,500, LessAmt 300 and Amount
                    ' 1,200.
                    st = "Update SalePrint set NetAmt=" & CC & _
                 ",LessAmt=" & DB & _
                 ",Amount=" & net1 & " where Buyer='" & aa.Replace("'", "''") & "'"

                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                End If
            Next
            ' Applied after the loop and without a WHERE clause, so every buyer row carries the
            ' same title and the same period text.
            st = "update SalePrint set Remark='Dues from Rice-Party & Other in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "BillDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()
        Catch ex As Exception
            ' Any failure in the chain ends the report here. SalePrint may be left partly built,
            ' and cn is still closed by Finally.
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' The remark list is reloaded from SaleMaster on each click, so it reflects the table's
    ''' current distinct values.
    ''' </summary>
    Private Sub crem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles crem.Click
        Try
            st = "select distinct Remark from SaleMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            Dim i As Integer
            crem.Items.Clear()
            For i = 0 To r - 1
                crem.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub crem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles crem.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Dues limited to rice sales. Each buyer's summed NetAmt is kept, and only in-period credits
    ''' from its ledger are subtracted, with no opening balance.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Try
            Type = "BillDue"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' In these LIKE patterns _ matches any one character and % any run of characters. So
            ' commodities of RICE plus at least one more character are kept, minus those matching
            ' RICE?BRAN at the start.
            st = "insert into SalePrint(Buyer,NetAmt) " & _
                       "select Buyer,sum(NetAmt) from SaleItem ii,SaleMaster mm where Commodity LIKE 'RICE_%' and Commodity not LIKE 'RICE_BRAN%' and  " & _
                       " cdate(Challan_Date) between cdate('" & dp1.Text & _
                       "') and cdate('" & dp2.Text & _
                       "') AND mm.Challan=ii.Challan and Ledger<>'Cash' group by Buyer"

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim cnt As Integer
            cnt = adp.Fill(ds, "cha")
            Dim j, k, id As Integer
            Dim aa As String
            For j = 0 To cnt - 1
                aa = ds.Tables("cha").Rows(j).Item(0).ToString
                ' The summed sale amount is read before the buyer's ledger is consulted and is
                ' written back unchanged as NetAmt.
                Dim net = CDbl(ds.Tables("cha").Rows(j).Item(1).ToString)
                id = LedgerId(aa)
                If id = 0 Then
                    MsgBox(aa & " invalid Ledger.")
                Else
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    st = "insert into LedgerPrint SELECT * from L" & id & _
                       " where cdate(vDate) between cdate('" & dp1.Text & _
                       "') and cdate('" & dp2.Text & _
                       "')  order by cdate(vDate)"
                    cmd = New OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If

                    Dim ds1 As New DataSet, ds2 As DataSet, DEBIT, CREDIT As Double
                    DEBIT = 0
                    CREDIT = 0

                    ds2 = New DataSet
                    ds1 = New DataSet
                    ' Only ledger entries inside the same date range are summed, with nothing from
                    ' before dp1.
                    st = "SELECT * from L" & id & _
                     " where cdate(vDate) between cdate('" & dp1.Text & _
                     "') and cdate('" & dp2.Text & _
                     "')"
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds1, "INV")


                    Dim Lt, Gt As Double
                    Gt = 0
                    Lt = 0
                    For k = 0 To r - 1
                        Gt = Gt + Val(ds1.Tables("INV").Rows(k).Item(5).ToString)   'DEBIT
                        Lt = Lt + Val(ds1.Tables("INV").Rows(k).Item(6).ToString)   'CREDIT
                    Next
                    Gt = Gt + DEBIT
                    Lt = Lt + CREDIT

                    Dim dd As Double
                    ' Worked example: net 10,000 with in-period column-6 total 6,000 gives LessAmt
                    ' 6,000 and Amount 4,000.
                    dd = net - Lt

                    st = "Update SalePrint set NetAmt=" & net & _
                  ",LessAmt=" & Lt & _
                  ",Amount=" & dd & " where Buyer='" & aa.Replace("'", "''") & "'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                End If
            Next
            ' Every row gets the rice-dues title and the period text once all buyers are
            ' processed.
            st = "update SalePrint set Remark='Dues from Rice-Party in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "BillDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()
        Catch ex As Exception
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub comm1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comm1.Click
        ' Commodities whose names start or end with PADDY joined by one character are left out.
        ' The list is refilled on each click.
        st = "select Commodity from commo where not(Commodity like '%_PADDY' or Commodity like 'PADDY_%') order by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        Dim i As Integer
        comm1.Items.Clear()
        For i = 0 To r - 1
            comm1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub comm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Line-by-line sale detail for the chosen commodity, whether cash or credit, ordered by
    ''' challan date.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' An empty selection stops here before any table is touched.
        If comm1.Text = "" Then MsgBox("Empty Commodity") : Exit Sub

        st = "select ii.*,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and  Commodity='" & comm1.Text.Replace("'", "''") & _
                   "' and  cdate(Challan_Date) between cdate('" & dp1.Text & _
                   "') and cdate('" & dp2.Text & _
                   "')  order by cdate(Challan_Date)"
        showItem(st)

        Try
            Type = "BillDetail"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Each matching SaleItem line is copied with its challan date. The column lists on
            ' both sides must stay in the same order, because the insert maps by position.
            st = "insert into SalePrint(Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date) " & "select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and  Commodity='" & comm1.Text.Replace("'", "''") & _
                "' and  cdate(Challan_Date) between cdate('" & dp1.Text & _
                "') and cdate('" & dp2.Text & _
                "') order by cdate(Challan_Date)"

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Lines with zero net amount are dropped before printing.
            st = "delete from SalePrint where NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' In this report Remark holds the period and BankDetails holds the title, unlike the
            ' dues reports, which use BrandName for the period.
            st = "update SalePrint set Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='Periodic Sale Report'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by Challan"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()
        Catch ex As Exception
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Day-by-day totals of cash sales of the chosen commodity. Each row is one challan date with
    ''' its summed NetAmt.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If comm1.Text = "" Then MsgBox("Empty Commodity") : Exit Sub

        Try
            Type = "BillSumm"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan_Date,NetAmt) " & _
                "select Challan_Date,sum(NetAmt) from SaleItem ii,SaleMaster mm where  cdate(Challan_Date) between cdate('" & dp1.Text & _
                "') and cdate('" & dp2.Text & _
                "') AND mm.Challan=ii.Challan and Ledger='Cash' and  Commodity='" & comm1.Text.Replace("'", "''") & _
                "'   group by Challan_Date"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Days whose cash total comes to zero are removed.
            st = "delete from SalePrint where NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update SalePrint set Remark='Daywise Cash Sale in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "',Commodity='" & comm1.Text.Replace("'", "''") & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Sorting uses CDate so days order by date rather than by their text.
            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()
        Catch ex As Exception
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Day-by-day totals of non-cash sales of the chosen commodity. Unlike the cash report, days
    ''' that sum to zero are kept.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If comm1.Text = "" Then MsgBox("Empty Commodity") : Exit Sub

        Try
            Type = "BillSumm"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan_Date,NetAmt) " & _
                "select Challan_Date,sum(NetAmt) from SaleItem ii,SaleMaster mm where  cdate(Challan_Date) between cdate('" & dp1.Text & _
                "') and cdate('" & dp2.Text & _
                "') AND mm.Challan=ii.Challan and Ledger<>'Cash' and Commodity='" & comm1.Text.Replace("'", "''") & _
                "'  group by Challan_Date"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The commodity is stamped on every row, with apostrophes doubled.
            st = "update SalePrint set Remark='Daywise Credit Sale in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "', Commodity='" & comm1.Text.Replace("'", "''") & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()
        Catch ex As Exception
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

End Class
