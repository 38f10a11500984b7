' Runs the sale memo (challan) screen. It loads existing challan numbers into pickers, proposes
' the next number, and fills the form from a SaleMaster row and its SaleItem lines. It saves a new
' memo and prints a commodity-wise summary for a date range. All queries go through fields the
' methods share: the connection cn, the text st, the adapter adp, the row count r and the command
' cmd, so each step reassigns them before use. showItem fills the grid and the line and total
' boxes, and both loading a memo and the report buttons go through it. fun and nct build
' amount-in-words text by appending to the shared field w.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Partial Public Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the form for a fresh entry: it clears the radio choice, calls init, hides pur_gb1 and
    ''' reloads all three challan lists from one query.
    ''' </summary>
    Private Sub new_inv_Click(sender As System.Object, e As System.EventArgs) Handles new_inv.Click
        rd11.Checked = False : rd22.Checked = False : rd33.Checked = False
        init()
        pur_gb1.Visible = False
        Dim ds As New DataSet
        Try
            st = "select  Challan from SaleMaster order by Challan"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet : r = adp.Fill(ds, "cha")
            cNo.Items.Clear() : cNo1.Items.Clear() : cNo2.Items.Clear()
            ' r is the number of rows Fill returned, so an empty SaleMaster leaves the three lists
            ' empty.
            For n = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(n).Item(0).ToString)
                cNo1.Items.Add(ds.Tables("cha").Rows(n).Item(0).ToString)
                cNo2.Items.Add(ds.Tables("cha").Rows(n).Item(0).ToString)
            Next
            ' Binding a new, empty DataSet clears any lines still showing in dg1.
            ds = New DataSet
            dg1.DataSource = ds

        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Proposes the next challan number as the highest stored Challan plus one, after refreshing
    ''' the cNo list.
    ''' </summary>
    Private Sub cnew_Click(sender As System.Object, e As System.EventArgs) Handles cnew.Click
        pur_gb1.Visible = False
        dchno.Text = "" : toBan.Text = "" : toAcno.Text = ""
        st = "select  Challan from SaleMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet : r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For n = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(n).Item(0).ToString)
        Next
        st = "select max(Challan) from SaleMaster"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet : r = adp.Fill(ds1, "cha")
        ' MAX over an empty table still returns one row holding DBNull, whose ToString is "", so
        ' the first memo gets number 1.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            cNo.Text = 1
        Else
            ' The object from MAX is converted implicitly before adding; a stored maximum of 41
            ' gives 42.
            Dim cnn As Integer = (ds1.Tables("cha").Rows(0).Item(0)) + 1
            cNo.Text = cnn
        End If
    End Sub

    Private Sub RiceSupply_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call new_inv_Click(sender, e)
        initItem()
        ' Fills the bank names (column 3) and their ids (column 0) in the same order, so the two
        ' lists stay aligned index for index.
        Try
            st = "select * from BankMaster order by BName"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet : r = adp.Fill(ds1, "cha")
            toBan.Items.Clear() : idno.Items.Clear()

            For aa = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(aa).Item(3))
                idno.Items.Add(ds1.Tables("cha").Rows(aa).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the list on every click, so challans saved since the form opened show up in the
    ''' dropdown.
    ''' </summary>
    Private Sub cNo_Click(sender As System.Object, e As System.EventArgs) Handles cNo.Click

        st = "select  Challan from SaleMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet : r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For n = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(n).Item(0).ToString)
        Next
    End Sub

    Private Sub cNo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cNo.SelectedIndexChanged

        init()
        Try
            Try
                ' The numeric check runs before cNo.Text is joined into the SQL below. It also
                ' rejects typed text that isn't a challan number.
                If Not IsNumeric(cNo.Text) Then
                    MsgBox(" Invalid Challan Code.") : Exit Sub
                End If
                st = "select  * from SaleMaster where Challan=" & cNo.Text
                adp = New OleDbDataAdapter(st, cn)
                Dim ds3 As New DataSet : r = adp.Fill(ds3, "cha")
                If r = 0 Then
                    MsgBox(" Invalid Challan Code.") : Exit Sub
                End If
                ' Columns are read by position 1 to 20, in the same order SAVE_Click writes its
                ' parameters, so the two must change together.
                cdat.Text = ds3.Tables("cha").Rows(0).Item(1).ToString
                cBuy.Text = ds3.Tables("cha").Rows(0).Item(2).ToString
                cAdd.Text = ds3.Tables("cha").Rows(0).Item(3).ToString
                tno.Text = ds3.Tables("cha").Rows(0).Item(4).ToString
                crem.Text = ds3.Tables("cha").Rows(0).Item(5).ToString
                vno.Text = ds3.Tables("cha").Rows(0).Item(6).ToString
                OtherAmt1.Text = ds3.Tables("cha").Rows(0).Item(7).ToString
                fAmt.Text = ds3.Tables("cha").Rows(0).Item(8).ToString
                OtherLess1.Text = ds3.Tables("cha").Rows(0).Item(9).ToString
                lna.Text = ds3.Tables("cha").Rows(0).Item(10).ToString
                dchno.Text = ds3.Tables("cha").Rows(0).Item(11).ToString
                ' The radio choice follows from the buyer and column 10: "Direct Sale" with
                ' anything other than "Cash" selects rd22 and looks up the bank; "Direct Sale"
                ' with "Cash" selects rd11; any other buyer selects rd33. The last two hide both
                ' bank panels.
                If cBuy.Text = "Direct Sale" And Not lna.Text = "Cash" Then
                    rd22.Checked = True
                    Dim so As String
                    Try
                        ' Matches the bank on its Lname column, with quotes doubled. A missing
                        ' match or a query error leaves the bank boxes as they were, because the
                        ' empty Catch swallows it.
                        so = "select * from BankMaster where Lname='" & lna.Text.Replace("'", "''") & "'"
                        adp = New OleDbDataAdapter(so, cn)
                        Dim ds2 As New DataSet : Dim rr As Integer = adp.Fill(ds2, "cha")
                        If Not rr = 0 Then
                            idno.Text = ds2.Tables("cha").Rows(0).Item(0).ToString
                            toBan.Text = ds2.Tables("cha").Rows(0).Item(3).ToString
                            toAcno.Text = ds2.Tables("cha").Rows(0).Item(5).ToString
                        End If
                    Catch ex As Exception
                    End Try
                ElseIf cBuy.Text = "Direct Sale" Then
                    rd11.Checked = True
                    PanelBankto.Visible = False
                    PanelBnk.Visible = False
                Else
                    rd33.Checked = True
                    PanelBankto.Visible = False
                    PanelBnk.Visible = False
                End If

                foil.Text = ds3.Tables("cha").Rows(0).Item(12).ToString
                ffa.Text = ds3.Tables("cha").Rows(0).Item(13).ToString
                oilP.Text = ds3.Tables("cha").Rows(0).Item(14).ToString
                oilR.Text = ds3.Tables("cha").Rows(0).Item(15).ToString
                ffaR.Text = ds3.Tables("cha").Rows(0).Item(16).ToString
                OtherLess2.Text = ds3.Tables("cha").Rows(0).Item(17).ToString
                OtherAmt2.Text = ds3.Tables("cha").Rows(0).Item(18).ToString
                OtherLess3.Text = ds3.Tables("cha").Rows(0).Item(19).ToString
                OtherAmt3.Text = ds3.Tables("cha").Rows(0).Item(20).ToString

                st = "select  * from SaleItem where Challan=" & cNo.Text
                ' showItem recomputes fAmt from the lines, so the lines after it restore the
                ' stored column 7, 8 and 9 values. The saved final amount then wins over the
                ' recomputed one.
                showItem(st)
                OtherAmt1.Text = ds3.Tables("cha").Rows(0).Item(7).ToString
                fAmt.Text = ds3.Tables("cha").Rows(0).Item(8).ToString
                OtherLess1.Text = ds3.Tables("cha").Rows(0).Item(9).ToString
            Catch ex As Exception
                MsgBox(" Selection Error" & ex.ToString)
            End Try
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Steps to the previous challan in the list. It exits when the text is empty, the list is
    ''' empty, the text is the first item, or the text is not in the list (IndexOf gives -1). With
    ''' items 5, 6, 7 and text 6, index 1 becomes 0 and the text becomes "5".
    ''' </summary>
    Private Sub downMemo_Click(sender As System.Object, e As System.EventArgs) Handles downMemo.Click
        Dim n As Integer
        Dim StrLine As String = cNo.Text
        If StrLine = "" Or cNo.Items.Count = 0 Then : Exit Sub : End If
        n = cNo.Items.IndexOf(cNo.Text)
        If n < 1 Then : Exit Sub : End If
        n = n - 1
        cNo.Text = cNo.Items(n)
    End Sub

    ''' <summary>
    ''' Steps to the next challan. Empty text jumps to the first item, and it exits at the last
    ''' item. Text not found gives IndexOf -1, which becomes 0, so it also lands on the first item.
    ''' </summary>
    Private Sub upMemo_Click(sender As System.Object, e As System.EventArgs) Handles upMemo.Click
        Dim n As Integer = 0
        Dim StrLine As String = cNo.Text
        If cNo.Items.Count = 0 Then : Exit Sub : End If
        If StrLine = "" Then : n = 0
        Else : n = cNo.Items.IndexOf(cNo.Text)
            If n = cNo.Items.Count - 1 Then : Exit Sub : End If
            n = n + 1
        End If
        cNo.Text = cNo.Items(n)
    End Sub

    ''' <summary>
    ''' Offers every distinct vehicle already used on a memo, sorted, so a repeat vehicle can be
    ''' picked instead of typed.
    ''' </summary>
    Private Sub tno_Click(sender As System.Object, e As System.EventArgs) Handles tno.Click
        Try
            st = "select distinct Vehicle from SaleMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet : r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            For n = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(n).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Private Sub tno_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub SAVE_Click(sender As System.Object, e As System.EventArgs) Handles SAVE.Click
        Dim d1 As String = (Format(Date.Now.Day, "00")) & "-" & (Format(Date.Now.Month, "00")) & "-" & (Format(Date.Now.Year, "0000"))
        Dim tme1 As String = Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00") & ":" & Now.Second.ToString("00")
        Try
            ' An Exit Sub here still runs the Finally block, so cn is closed even when nothing was
            ' saved.
            If cNo.Text = "" Or cBuy.Text = "" Then
                MsgBox(" Empty Data.") : Exit Sub
            End If

            ' The memo takes the next voucher number, then its SaleMaster row, in the column order cNo_SelectedIndexChanged reads back.
            VoucherSave()
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' OleDb binds "?" placeholders by position, not by name, so the 21 AddWithValue calls
            ' must stay in the table's column order.
            st = "insert into SaleMaster values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.Parameters.AddWithValue("?", cdat.Text)
            cmd.Parameters.AddWithValue("?", cBuy.Text)
            cmd.Parameters.AddWithValue("?", cAdd.Text)
            cmd.Parameters.AddWithValue("?", tno.Text)
            cmd.Parameters.AddWithValue("?", crem.Text)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", OtherAmt1.Text)
            cmd.Parameters.AddWithValue("?", fAmt.Text)
            cmd.Parameters.AddWithValue("?", OtherLess1.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", dchno.Text)
            cmd.Parameters.AddWithValue("?", foil.Text)
            cmd.Parameters.AddWithValue("?", ffa.Text)
            cmd.Parameters.AddWithValue("?", oilP.Text)
            cmd.Parameters.AddWithValue("?", oilR.Text)
            cmd.Parameters.AddWithValue("?", ffaR.Text)
            cmd.Parameters.AddWithValue("?", OtherLess2.Text)
            cmd.Parameters.AddWithValue("?", OtherAmt2.Text)
            cmd.Parameters.AddWithValue("?", OtherLess3.Text)
            cmd.Parameters.AddWithValue("?", OtherAmt3.Text)
            ' Disabling SAVE after a successful insert stops a second click from inserting the
            ' same challan again. pur_gb1 is shown only on success.
            cmd.ExecuteNonQuery() : SAVE.Enabled = False
            MsgBox("Challan Saved.")
            pur_gb1.Visible = True
        Catch ex As Exception
            ' Any exception lands here, not only a duplicate challan, so ex.ToString is appended
            ' to show the real cause.
            MsgBox("Challan No. Already Present. Operation Failure." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adjusts the Delivered quantity in the per-commodity table named "stock" plus chh, for the
    ''' row whose SDate matches cdat. "save" adds qn and "delete" subtracts it. Delivered 100 with
    ''' qn 12.5 becomes 112.5 on save, or 87.5 on delete.
    ''' </summary>
    Sub RiceSale(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            If oper = "save" Then
                st = "select * from stock" & chh & " where SDate='" & cdat.Text.Replace("'", "''") & "'"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet : r = adp.Fill(ds1, "cha")
                ' With no row for that date, "save" inserts one whose fourth column holds qn and
                ' whose other numeric columns are 0.
                If r = 0 Then
                    st = "insert into stock" & chh & " values('" & cdat.Text.Replace("'", "''") & "',0,0," & qn & ",0)"
                Else
                    st = "update stock" & chh & " set Delivered=Delivered+" & qn & "  where cdate(SDate)=cdate('" & cdat.Text.Replace("'", "''") & "')"
                End If
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery()
            ElseIf oper = "delete" Then
                st = "select * from stock" & chh & " where SDate='" & cdat.Text.Replace("'", "''") & "'"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet : r = adp.Fill(ds1, "cha")
                ' "delete" changes nothing when no row exists for the date, so Delivered never
                ' goes below the rows that were recorded.
                If Not r = 0 Then
                    st = "update stock" & chh & " set Delivered=Delivered-" & qn & "  where cdate(SDate)=cdate('" & cdat.Text.Replace("'", "''") & "')"
                    cmd = New OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                End If
            End If


        Catch ex As Exception
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Lists every sale line across all memos with its challan date, sorted as a date through
        ' cdate rather than as text.
        st = "select ii.*,Challan_Date from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    ''' <summary>
    ''' Builds a commodity-wise summary for dp1 to dp2 in the SalePrint table, then opens RepotPRINT
    ''' with the query left in stPrint.
    ''' </summary>
    Private Sub totPeri_Click(sender As System.Object, e As System.EventArgs) Handles totPeri.Click
        Try
            Type = "BillDetail"
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' SalePrint is emptied first, so each run holds only this report's rows.
            st = "delete from SalePrint" : cmd = New OleDbCommand(st, cn) : cmd.ExecuteNonQuery()
            ' Quantities and amounts are summed per commodity, while per-bag weight and rates are
            ' averaged, since rates do not add up across memos.
            st = "insert into SalePrint(Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt) " & _
            "select Commodity,sum(Bags),avg(KgPerBag),sum(Qty),avg(Rate),sum(Amount),avg(GSTRate),avg(LessRate),sum(GSTAmt),sum(LessAmt),sum(NetAmt)  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and  cdate(Challan_Date) between cdate('" & dp1.Text.Replace("'", "''") & "') and cdate('" & dp2.Text.Replace("'", "''") & "') group by Commodity"
            cmd = New OleDbCommand(st, cn) : cmd.ExecuteNonQuery()
            ' Commodities whose summed net comes to zero are dropped from the printout.
            st = "delete from SalePrint where NetAmt=0" : cmd = New OleDbCommand(st, cn) : cmd.ExecuteNonQuery()
            ' Every row gets the same period remark and report title, with the challan fields
            ' blanked, so the report header reads from any row.
            st = "update SalePrint set Remark='" & dp1.Text.Replace("'", "''") & " To " & dp2.Text.Replace("'", "''") & "',BankDetails='Periodic Commodity-Wise Sale Report',Challan_Date='',Challan=0" : cmd = New OleDbCommand(st, cn) : cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by Commodity"
            stPrint = st
            Dim rr As New RepotPRINT : rr.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Lists one buyer's lines in the dp1 to dp2 range. An empty buyer is refused because the
    ''' filter needs a name.
    ''' </summary>
    Private Sub totSeller_Click(sender As System.Object, e As System.EventArgs) Handles totSeller.Click
        If cBuy.Text = "" Then
            MsgBox("Empty Party-Name.") : Exit Sub
        End If
        st = "select ii.*,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Buyer='" & cBuy.Text.Replace("'", "''") & "' and  cdate(Challan_Date) between cdate('" & dp1.Text.Replace("'", "''") & "') and cdate('" & dp2.Text.Replace("'", "''") & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub
    Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            ' co shows the number of lines fetched.
            r = adp.Fill(dsDepo, "cha") : co.Text = r
            dg1.DataSource = dsDepo : dg1.DataMember = "cha"
            ' Setting widths on columns up to index 12 requires at least 13 result columns. A
            ' narrower query raises an error, which the Catch below shows.
            dg1.Columns(0).Width = 50 : dg1.Columns(1).Width = 200 : dg1.Columns(2).Width = 50 : dg1.Columns(3).Width = 60 : dg1.Columns(4).Width = 70
            dg1.Columns(5).Width = 70 : dg1.Columns(7).Width = 70 : dg1.Columns(8).Width = 70 : dg1.Columns(12).Width = 170
            Dim amnt As Double = 0 : Dim qty As Double = 0
            ' Each row overwrites the line boxes, so after the loop they show the last line. qty
            ' and amnt hold running totals of column 4 and column 11.
            For n = 0 To r - 1
                comm.Text = dsDepo.Tables("cha").Rows(n).Item(1).ToString
                qt.Text = dsDepo.Tables("cha").Rows(n).Item(4).ToString
                rat.Text = dsDepo.Tables("cha").Rows(n).Item(5).ToString
                amt.Text = dsDepo.Tables("cha").Rows(n).Item(6).ToString
                CGSTrat.Text = dsDepo.Tables("cha").Rows(n).Item(7).ToString
                lessRat.Text = dsDepo.Tables("cha").Rows(n).Item(8).ToString
                CGSTamt.Text = dsDepo.Tables("cha").Rows(n).Item(9).ToString
                less.Text = dsDepo.Tables("cha").Rows(n).Item(10).ToString
                TyNa.Text = dsDepo.Tables("cha").Rows(n).Item(12).ToString
                ' Adding 0 converts the text to a number, so ttax gets the numeric value. An empty
                ' column makes these conversions throw, which ends the loop with the error shown.
                ttax.Text = CGSTamt.Text + 0
                net.Text = dsDepo.Tables("cha").Rows(n).Item(11).ToString

                qty += dsDepo.Tables("cha").Rows(n).Item(4).ToString
                amnt += dsDepo.Tables("cha").Rows(n).Item(11).ToString
                ' Lines whose commodity contains "bran" in any case show net as amount plus GST.
                ' Other lines show the plain amount.
                If dsDepo.Tables("cha").Rows(n).Item(1).ToString.ToLower.Contains("bran") Then
                    net.Text = amt.Text + 0 + CGSTamt.Text + 0
                    ' fAmt is the running net total plus the three other amounts. After the last
                    ' line it is the memo total; for example, lines of 1000 and 500 with OtherAmt1
                    ' at 50 give 1550.
                    fAmt.Text = amnt + Val(OtherAmt1.Text) + Val(OtherAmt2.Text) + Val(OtherAmt3.Text)
                Else
                    net.Text = amt.Text
                    totB.Text = amnt
                    fAmt.Text = totB.Text + 0 + Val(OtherAmt1.Text) + Val(OtherAmt2.Text) + Val(OtherAmt3.Text)
                    totQ.Text = qty
                End If
            Next
            ' Set again after the loop, so the totals are right even when no line went through the
            ' non-"bran" branch.
            totB.Text = amnt
            totQ.Text = qty

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the words for n from 1 to 99 to w. Values 11 to 19 use teen, 1 to 9 use u, and exact
    ''' tens use t; anything else joins tens and units, so 47 gives t(4) then u(7). The value 10
    ''' falls to the exact-tens branch as t(1).
    ''' </summary>
    Public Sub fun(ByVal n As Integer)

        If n > 10 And n < 20 Then
            w = w & teen(n Mod 10)
        ElseIf (n > 0 And n < 10) Then
            w = w & u(n)
        ElseIf (n Mod 10 = 0) Then
            w = w & t(Int(n / 10))
        Else
            w = w & t(Int(n / 10)) & " " & u(n Mod 10)
        End If
    End Sub
    ''' <summary>
    ''' Appends n in words to w using the crore, lakh, thousand and hundred groups, for n below
    ''' 1,000,000,000. It never clears w, so the caller resets it. For example, 1,234,567 becomes
    ''' fun(12) " Lac ", fun(34) " Thousand ", fun(5) " Hundred ", then fun(67).
    ''' </summary>
    Public Sub nct(ByVal n As Integer)

        If (n > 9999999 And n < 1000000000) Then
            ' Integer division through Int of the Double quotient. Since n is below 1,000,000,000,
            ' the crore count is at most 99 and stays within fun's range.
            fun(Int(n / 10000000))
            w = w & (" Crore ")
            n = n Mod 10000000
        End If
        If (n > 99999 And n < 10000000) Then
            fun(Int(n / 100000))
            w = w & (" Lac ")
            n = n Mod 100000
        End If
        If (n > 999 And n < 100000) Then
            fun(Int(n / 1000))
            w = w & (" Thousand ")
            n = n Mod 1000
        End If
        If (n > 99 And n < 1000) Then
            fun(Int(n / 100))
            w = w & (" Hundred ")
            n = n Mod 100
        End If
        ' The remaining 1 to 99 is written last. A remainder of 0 adds nothing, so round values
        ' end on their group word.
        If (n <> 0) Then fun(n)
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' This fixed name must match a printer installed on the machine, or printing with
        ' PrintDocument1 fails.
        ' Mono (System.Drawing over CUPS) throws when no printer of this name is installed; Windows does not.
        Try
            ' The empty Catch lets the form open even when setting the name throws, leaving the
            ' earlier printer setting in place.
            PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"
        Catch ex As Exception
        End Try

    End Sub


End Class
