' Looks up material inward receipts (challans) in an OleDb database and shows their header,
' postings and purchased items, and also reverses postings from stock, saves a corrected total
' weight, lists challans by period and loads purchase order data. Most handlers share class-level
' fields (cn, adp, ds, ds1, qu, st, rs, cmd, tw, pds, iwei), so each one replaces what the last
' one left there. The receipt list in inw_no is filled by enabl_Click, and picking an entry runs
' the main lookup. The twei box is written by the lookup, showChall, the PO handler and showSec,
' and save_wei_Click_1 saves whatever it holds at that moment.
Imports System.Data.OleDb
Partial Public Class fMat_purchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one receipt in three passes, all keyed on the selected inward number: the mat_challan
    ''' header row, then its mat_posting rows, then its mat_challan_item rows. It ends by comparing
    ''' the header's stored total weight with the sum of item weights.
    ''' </summary>
    Private Sub inw_no_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inw_no.SelectedIndexChanged

        ' Fill adds rows to an existing table rather than replacing them, so without this clear
        ' Rows(0) below could still be the previously shown receipt.
        ds.Clear()
        Dim qu As String = "select * from mat_challan where inward_no=?"
        Dim rs As Integer

        Dim ds1, ds2 As DataSet
        Dim j, k As Integer
        Dim wei1, wei2, sum As Double
        Try
            adp = New OleDbDataAdapter(qu, cn)
            ' CDbl throws on text that is not a number; the Catch below then reports it as a read
            ' error.
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(inw_no.Text))
            rs = adp.Fill(ds, "challan")
            If rs Then
                ' Only row 0 is read. Columns 0 to 8 are assigned without ToString, so a null in
                ' any of them throws and lands in the Catch.
                cno.Text = ds.Tables("challan").Rows(0)(0)
                rd.Text = ds.Tables("challan").Rows(0)(1)
                ei.Text = ds.Tables("challan").Rows(0)(2)
                itype = ds.Tables("challan").Rows(0)(3)
                ' The issue type is trimmed and lowercased, so "Self Purchase " still matches. Any
                ' other value unchecks both options but leaves the group boxes as they were.
                If itype.ToLower.Trim = "self purchase" Then
                    sp.Checked = True
                    GroupBox2.Visible = True
                    GroupBox3.Visible = False
                ElseIf itype.ToLower.Trim = "free issue" Then
                    fi.Checked = True
                    GroupBox2.Visible = False
                    GroupBox3.Visible = True
                Else
                    sp.Checked = False
                    fi.Checked = False
                End If
                rf.Text = ds.Tables("challan").Rows(0)(4)
                ra.Text = ds.Tables("challan").Rows(0)(5)
                inn.Text = ds.Tables("challan").Rows(0)(6)
                sn.Text = ds.Tables("challan").Rows(0)(7)
                sa.Text = ds.Tables("challan").Rows(0)(8)
                twei.Text = ds.Tables("challan").Rows(0)(11).ToString
                po_no.Text = ds.Tables("challan").Rows(0)(12).ToString
                po_ty.Text = ds.Tables("challan").Rows(0)(13).ToString
                ' The date boxes change only when the column has a value, so a null date leaves
                ' the previous receipt's date on screen.
                If ds.Tables("challan").Rows(0)(14).ToString <> "" Then
                    po_dat.Text = ds.Tables("challan").Rows(0)(14).ToString
                End If
                billAmt.Text = ds.Tables("challan").Rows(0)(15).ToString
                If ds.Tables("challan").Rows(0)(16).ToString <> "" Then
                    billDate.Text = ds.Tables("challan").Rows(0)(16).ToString
                End If
                l1.Text = "Material Posted:"

                qu = "select * from mat_posting where inward_no=?"
                adp = New OleDbDataAdapter(qu, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", CDbl(inw_no.Text))
                ds1 = New DataSet
                k = adp.Fill(ds1, "mat_posting")
                ' Fill returns a row count, and any non-zero count counts as true. When a receipt
                ' has postings, item deletion is hidden for it.
                If k Then
                    MsgBox("The challan's  Materials are already posted. Posted Material can not be edited.")
                    delete_item.Visible = False
                Else
                    delete_item.Visible = True
                End If
                ' A fresh DataSet is used so post_dg is bound to a set that holds only the "com"
                ' table.
                ds = New DataSet

                qu = "select Inward_No,mat_id,spec,location_id,weight from mat_posting where Inward_No=?"
                adp = New OleDbDataAdapter(qu, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", CDbl(inw_no.Text))
                rs = adp.Fill(ds, "com")
                post_dg.DataSource = ds
                post_dg.DataMember = "com"
                wei2 = 0
                ' Sums the weight column of the postings, e.g. postings of 1.5 and 0.25 show
                ' "1.750" with a count of 2. An empty weight gives "" here, which CType cannot
                ' convert, so it throws.
                For j = 0 To rs - 1
                    wei2 += CType(ds.Tables("com").Rows(j)(4).ToString, Double)
                Next j

                twei_1.Text = Format(wei2, "0.000")
                co.Text = rs
                qu = "select * from mat_challan_item where inward_no=?"
                adp = New OleDbDataAdapter(qu, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", CDbl(inw_no.Text))
                ds2 = New DataSet
                rs = adp.Fill(ds2, "mat_purchase")
                dg1.DataSource = ds2
                dg1.DataMember = "mat_purchase"
                wei2 = 0
                sum = 0
                ' jid_1 ends up holding the last item's column 1. Column 7 is summed as the item
                ' weight and column 6 is summed separately for tchWt.
                For j = 0 To rs - 1
                    jid_1.Text = ds2.Tables("mat_purchase").Rows(j)(1).ToString
                    wei2 += CType(ds2.Tables("mat_purchase").Rows(j)(7).ToString, Double)
                    sum += CType(ds2.Tables("mat_purchase").Rows(j)(6).ToString, Double)
                Next j
                ' The stored total has to be read before twei is overwritten on the next line;
                ' otherwise the check below would always find the two equal.
                wei1 = CType(twei.Text, Double)
                twei.Text = Format(wei2, "0.000")
                tchWt.Text = Format(sum, "0.000")
                ' The stored value is compared unrounded against the item total rounded to three
                ' places. For example, stored 10.5 against items of 4 and 6 shows "10.000" and the
                ' warning.
                If wei1 <> CType(twei.Text, Double) Then
                    MsgBox(" Total Weight in challan=" & wei1 & ", in Mat-purchase=" & twei.Text & ". Check the challan.")
                End If
            Else
                MsgBox(" Inward No Not Found")
            End If

        Catch ex As Exception
            MsgBox("  Database Read Error :" & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Enables the receipt picker and refills it with every inward number in ascending order. The
    ''' list is cleared first so repeated clicks add no duplicates. Replaces the class-level ds.
    ''' </summary>
    Private Sub enabl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enabl.Click
        Dim i As Integer
        Try
            inw_no.Enabled = True
            qu = "select inward_no from mat_challan order by 1"
            adp = New OleDbDataAdapter(qu, cn)
            ds = New DataSet
            rs = adp.Fill(ds, "cha")
            inw_no.Items.Clear()
            For i = 0 To rs - 1
                inw_no.Items.Add(ds.Tables("cha").Rows(i)(0))
            Next
        Catch ex As Exception
            MsgBox("  Database Read Error. " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the value shown in twei into the challan's Total_Wt, matched on challan number, and
    ''' enables post_bt only after the update succeeds.
    ''' </summary>
    Private Sub save_wei_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save_wei.Click
        Dim qu As String
        Dim rs As Integer
        Try
            ' ExecuteNonQuery needs an open connection, unlike the adapter Fills elsewhere, which
            ' open and close it themselves. The Finally closes it on every path, including the
            ' Exit Sub below.
            cn.Open()
            qu = "update mat_challan set Total_Wt=? where Challan_no=?"
            cmd = New OleDbCommand(qu, cn)
            cmd.Parameters.AddWithValue("?", CDbl(twei.Text))
            cmd.Parameters.AddWithValue("?", cno.Text)
            rs = cmd.ExecuteNonQuery()
            ' Zero rows changed means no challan has that number, so post_bt keeps its previous
            ' state.
            If rs = 0 Then
                MsgBox(" Challan No Not Found.")
                Exit Sub
            End If
            MsgBox("Successfully Saved.")

            post_bt.Enabled = True

        Catch ex As Exception
            MsgBox("  Database Read Error. " + ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        draw("test", "test")
    End Sub

    ''' <summary>
    ''' Fills spe with the specification of the chosen section (mat_id) on the current receipt, and
    ''' wei with that section's summed item weight, formatted in SQL to three places.
    ''' </summary>
    Private Sub sec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sec.SelectedIndexChanged
        iwei = -1
        ' This local DataSet hides the class-level ds, so the lookup's data is left untouched.
        Dim ds As New DataSet
        Dim qu As String
        qu = "select Spec,Format(sum(weighment),'0.000') from mat_challan_item where inward_no=?" + _
        " and mat_id=? group by mat_id,spec"
        Dim inw As Double
        ' A receipt number that is not a number ends the handler quietly. This handler has no Try,
        ' so a database error here is not caught in it.
        If Not Double.TryParse(inw_no.Text, inw) Then Exit Sub
        adp = New OleDbDataAdapter(qu, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", inw)
        adp.SelectCommand.Parameters.AddWithValue("?", sec.Text)
        rs = adp.Fill(ds, "com")
        spe.Items.Clear()
        If rs Then
            ' Only the first grouped row is used. If the section has several specs on the receipt,
            ' spe lists just one of them.
            spe.Items.Add(ds.Tables("com").Rows(0)(0))
            wei.Text = ds.Tables("com").Rows(0)(1)
            If Val(iwei) = -1 Then
                iwei = wei.Text
            Else
                wei.Text = iwei
            End If
            spe.SelectedIndex = 0
        End If
    End Sub


    Private Sub spe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spe.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shows postings matched by challan number, whereas the lookup matches them by inward number.
    ''' The total goes into the class-level tw. When nothing is found, post_dg keeps what it showed
    ''' before.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            qu = "select * from mat_posting where challan_no=?"
            adp = New OleDbDataAdapter(qu, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            Dim ds As New DataSet
            rs = adp.Fill(ds, "com")
            If rs Then
                MsgBox("The challan's  Materials are already posted. Posted Material can not be edited.")
                delete_item.Visible = False
                post_dg.DataSource = ds
                post_dg.DataMember = "com"
                tw = 0
                For i = 0 To rs - 1
                    tw += CType(ds.Tables("com").Rows(i)(4).ToString, Double)
                Next
                twei_1.Text = Format(tw, "0.000")
                co.Text = rs
            Else
                MsgBox("No Posting Items.")
            End If

        Catch ex As Exception
            MsgBox("  Database Read Error. " & ex.ToString)
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    ''' <summary>
    ''' Reverses every posting of the challan inside one transaction. For each posting it lowers the
    ''' matching stock_mat row and the workshop total, then deletes the challan's rows from
    ''' mat_posting_tmp and mat_posting. Any exception rolls all of it back.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim tr As OleDbTransaction = Nothing
        Try
            cn.Open()
            tr = cn.BeginTransaction()
            qu = "select * from mat_posting where challan_no=?"
            adp = New OleDbDataAdapter(qu, cn)
            ' While a transaction is pending, OleDb requires every command on the connection to
            ' carry it, so each adapter and command below is given tr.
            adp.SelectCommand.Transaction = tr
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            Dim ds1, ds2 As DataSet
            Dim rs As Integer
            Dim sec, spec, sql, wei_st As String
            Dim k1 As Integer
            Dim k2, weight As Double
            ds1 = New DataSet
            rs = adp.Fill(ds1, "com")
            For i = 0 To rs - 1
                sec = ds1.Tables("com").Rows(i)(2).ToString
                spec = ds1.Tables("com").Rows(i)(3).ToString
                weight = CType(ds1.Tables("com").Rows(i)(4).ToString, Double)
                wei_st = ds1.Tables("com").Rows(i)(7).ToString


                sql = "select * from stock_mat where sec=? and work_shop=? and spec=?"
                adp = New OleDbDataAdapter(sql, cn)
                adp.SelectCommand.Transaction = tr
                adp.SelectCommand.Parameters.AddWithValue("?", sec)
                adp.SelectCommand.Parameters.AddWithValue("?", spec)
                adp.SelectCommand.Parameters.AddWithValue("?", wei_st)
                ds2 = New DataSet
                k1 = adp.Fill(ds2, "mat")
                ' When no stock row matches, the loop carries on. That posting is still deleted
                ' below, so its weight is not returned to stock.
                If k1 = 0 Then
                    MsgBox(" Section not Availabe in Stock item.")
                Else
                    ' The reversal subtracts each posted weight, ×1000 as post_end adds it, from the
                    ' stock row's weight and rounds to three places, so stock 5000 with a posting of
                    ' 2.250 becomes 2750. Nothing stops the result going below zero.
                    k2 = Format(CType(ds2.Tables("mat").Rows(0)(3).ToString, Double) + 0 - weight * 1000, "0.000")
                    sql = "update stock_mat set weight=? where spec=? and sec=? and work_shop=?"
                    cmd = New OleDbCommand(sql, cn)
                    cmd.Transaction = tr
                    cmd.Parameters.AddWithValue("?", k2)
                    cmd.Parameters.AddWithValue("?", wei_st)
                    cmd.Parameters.AddWithValue("?", sec)
                    cmd.Parameters.AddWithValue("?", spec)
                    cmd.ExecuteNonQuery()
                    ' The workshop's running total in stock_work, which post_end adds to, loses it
                    ' too; spec here holds the posting's location_id, the workshop.
                    sql = "update stock_work set weight=weight-? where work_shop=?"
                    cmd = New OleDbCommand(sql, cn)
                    cmd.Transaction = tr
                    cmd.Parameters.AddWithValue("?", weight * 1000)
                    cmd.Parameters.AddWithValue("?", spec)
                    cmd.ExecuteNonQuery()
                End If
            Next

            ' The posting grid is rebound to an empty set so it no longer shows rows that are
            ' about to be deleted.
            ds1 = New DataSet
            post_dg.DataSource = ds1
            qu = "delete from mat_posting_tmp where challan_no=?"
            cmd = New OleDbCommand(qu, cn)
            cmd.Transaction = tr
            cmd.Parameters.AddWithValue("?", cno.Text)
            cmd.ExecuteNonQuery()
            qu = "delete from mat_posting where challan_no=?"
            cmd = New OleDbCommand(qu, cn)
            cmd.Transaction = tr
            cmd.Parameters.AddWithValue("?", cno.Text)
            cmd.ExecuteNonQuery()
            tr.Commit()
            MsgBox("Posting Data Successfully Deleted from stock. ")
        Catch ex As Exception
            ' Commit clears tr.Connection, and tr is Nothing if the transaction never began, so
            ' this only rolls back a transaction that is still open.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            MsgBox(" Data Error." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists every challan ordered by inward number.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim qu As String
        qu = "select * from mat_challan ch order by Inward_No"
        showChall(qu)
    End Sub

    ''' <summary>
    ''' Lists the challans whose Receive_date falls in the entered period. The two dates are placed
    ''' as text inside the SQL, and cdate on both sides makes the database compare them as dates
    ''' rather than strings.
    ''' </summary>
    Private Sub Period_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Period.Click
        Dim qu As String
        ' The range runs from dat1 up to dat2 inclusive.
        qu = "select * from mat_challan ch where  cdate(Receive_date) between cdate('" + dat1.Text + "')" + _
        " and cdate('" + dat2.Text + "') order by Inward_No"
        showChall(qu)
    End Sub
    ''' <summary>
    ''' Runs the given select on mat_challan, binds the result to dg1, and shows the sum of column
    ''' 11 (total weight) in twei along with the row count. Column 11 is added without conversion,
    ''' so a null there throws into the Catch, which writes the error to the status bar as well.
    ''' </summary>
    Sub showChall(ByVal st As String)
        Try
            Dim qu As String
            Dim tw As Double
            Dim i As Integer
            Dim ds1 As DataSet
            Dim dt As Double
            ds1 = New DataSet
            qu = st
            adp = New OleDbDataAdapter(qu, cn)
            rs = adp.Fill(ds1, "mat_purchase")
            dg1.DataSource = ds1
            dg1.DataMember = "mat_purchase"
            delete_item.Visible = True
            tw = 0
            dt = 0
            For i = 0 To rs - 1
                tw += ds1.Tables("mat_purchase").Rows(i)(11)
            Next i
            twei.Text = Format(tw, "0.000")
            tchWt.Text = Format(dt, "0.000")
            co.Text = rs

        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error " & ex.ToString
            MsgBox(" Empty/Duplicate Field." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Refills the PO number list with every distinct PO number, clearing it first. Uses the
    ''' class-level ds1 and st.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim rs As Integer
        Try
            st = "select distinct mPO_NO from Material_PO_Master"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            rs = adp.Fill(ds1, "bill")
            po_no.Items.Clear()
            For i = 0 To rs - 1
                po_no.Items.Add(ds1.Tables("bill").Rows(i)(0))
            Next i

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen PO's master row for its date, then binds its items to dg1. The item weights
    ''' (column 6) are summed into twei with two decimals, whereas other handlers use three. A PO
    ''' number that is not a number throws into the Catch.
    ''' </summary>
    Private Sub po_no_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles po_no.SelectedIndexChanged
        Try
            Dim i, rs As Integer
            Dim tw As Double
            ds1 = New DataSet
            st = "select * from Material_PO_Master where mPo_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(po_no.Text))
            rs = adp.Fill(ds1, "chal")
            If rs Then
                po_dat.Text = ds1.Tables("chal").Rows(0)(2).ToString
                st = "select * from Material_PO_item where mpo_NO=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", CDbl(po_no.Text))
                ds1 = New DataSet
                dg1.DataSource = ds1
                rs = adp.Fill(ds1, "item")
                dg1.DataSource = ds1
                dg1.DataMember = "item"
                ' With no items the grid is left bound to the empty set and twei keeps its old
                ' value.
                If rs = 0 Then
                    MsgBox("Material PO  Details Not Created.")
                    Exit Sub
                End If
                tw = 0
                For i = 0 To rs - 1
                    tw += CType(ds1.Tables("item").Rows(i)(6).ToString, Double)
                Next
                twei.Text = Format(tw, "0.00")
                co.Text = rs
            Else
                MsgBox(" Invalid material PO NO.")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Duplicate WO No. or Empty Data or Improper Data Enter. Check Properly." & Environment.NewLine & ex.ToString)
        End Try

    End Sub
    Private Sub twei_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles twei.TextChanged

    End Sub

    ''' <summary>
    ''' Builds the PO type prefix from the chosen year, e.g. a year text of X gives "ME/PO/X/", and
    ''' keeps it in ty. The PO list it reloads is not filtered by year.
    ''' </summary>
    Private Sub bYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bYear.SelectedIndexChanged
        po_ty.Text = "ME/PO/" & bYear.Text & "/"
        ty = po_ty.Text
        Dim rs As Integer
        Try
            st = "select distinct mPO_NO from Material_PO_Master"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            rs = adp.Fill(ds1, "bill")
            po_no.Items.Clear()
            For i = 0 To rs - 1
                po_no.Items.Add(ds1.Tables("bill").Rows(i)(0))
            Next i

        Catch ex As Exception
            MsgBox(" Empty Field / Database / Duplicte Value Error " & ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Lists every challan item, across all receipts, whose section and spec both match the entered
    ''' text, and totals their weight in twei.
    ''' </summary>
    Private Sub showSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showSec.Click
        Try
            If sec_1.Text = "" Or spe_1.Text = "" Then
                MsgBox(" Section/Specification not selected/Matched.")
                Exit Sub
            End If
            Dim sql As String
            Dim rs, j As Integer
            Dim tw As Double
            ' The grid is bound to the new empty set before the query, so it shows nothing when no
            ' rows are found.
            pds = New DataSet
            dg1.DataSource = pds
            sql = ""
            sql = "select * from mat_challan_item where mat_id=? and spec=?"
            adp = New OleDbDataAdapter(sql, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", sec_1.Text.Trim)
            adp.SelectCommand.Parameters.AddWithValue("?", spe_1.Text.Trim)
            rs = adp.Fill(pds, "job")
            If rs = 0 Then
                MsgBox("No Data Found.")
                Exit Sub
            End If
            dg1.DataSource = pds
            dg1.DataMember = "job"
            ' Column 1 is kept in the bound data but hidden in the grid (a width of 0 is below the
            ' column's MinimumWidth and throws).
            dg1.Columns(1).Visible = False

            tw = 0
            For j = 0 To rs - 1
                ' Val, unlike the CType used elsewhere, does not throw on text that is not a
                ' number: it reads the leading number, so "abc" adds 0.
                tw = tw + Val(pds.Tables("job").Rows(j)(7))
            Next j
            twei.Text = Format(tw, "0.000")
            co.Text = rs

        Catch ex As Exception
            MsgBox(" Record Not Found. ")
            ' Any error in this handler is reported as "Record Not Found", and the class-level ds
            ' left by the lookup or list handlers is cleared.
            ds.Clear()
        End Try
    End Sub

End Class
