' Posts a purchase challan's weighed material into stock and manages the challan's items and
' header from this form. Posting first checks that the weight staged in mat_posting_tmp equals the
' challan's total weighment. It then uses one OleDb transaction on the shared connection cn to
' copy the staged rows into mat_posting and add each row's weight to the matching stock_mat row
' and to the workshop's stock_work row. stock_flag records whether posting went through, and the
' exit button reads it before it empties the staging table. Deleting an item or a whole challan is
' refused once mat_posting holds rows for that challan, and all handlers reuse the form-level adp,
' cmd, qu, rs and cn.
Imports System.Data.OleDb
Partial Public Class fMat_purchase
    Inherits System.Windows.Forms.Form

#Region "POSTING"
    ''' <summary>
    ''' Posting runs only when the staged and challan totals agree to three decimals. For example, a
    ''' challan weighing 12.500 with 10.000 staged gives a remaining weight of 2.5, and the method
    ''' returns before cn is opened or anything is written.
    ''' </summary>
    Private Sub post_end_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles post_end.Click
        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Dim x, j As Integer
        Dim tr As OleDbTransaction = Nothing
        Dim qu As String = "select Format(SUM(weight),'0.000') from mat_posting_tmp"
        adp = New OleDb.OleDbDataAdapter(qu, cn)
        adp.Fill(ds, "com")
        qu = "select Format(SUM(weighment),'0.000') from mat_challan_item where challan_no=?"
        adp = New OleDb.OleDbDataAdapter(qu, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
        adp.Fill(ds1, "com")
        ' Any nonzero difference blocks posting, so staging more than the challan weight is
        ' rejected just like staging too little.
        If sum_value(ds1.Tables("com").Rows(0).Item(0)) - sum_value(ds.Tables("com").Rows(0).Item(0)) <> 0 Then
            MsgBox(" Posting Not Completed. Remaining Weight=" & CStr(sum_value(ds1.Tables("com").Rows(0).Item(0)) - sum_value(ds.Tables("com").Rows(0).Item(0))) & ". Post Now or Cancel for Fresh Posting. ")
            Return
        End If
        Try
            ' The two totals above were filled while cn was closed, which the data adapter handles
            ' by opening and closing the connection itself. From here on cn stays open so that
            ' every command can share the one transaction.
            cn.Open()
            tr = cn.BeginTransaction()
            ' Every temporary row is copied to mat_posting before stock is touched. On an error the
            ' catch block rolls the copy and the stock changes back.
            qu = "insert into mat_posting select * from mat_posting_tmp"
            cmd = New OleDb.OleDbCommand(qu, cn)
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            qu = "select * from mat_posting_tmp"
            adp = New OleDb.OleDbDataAdapter(qu, cn)
            adp.SelectCommand.Transaction = tr
            ds = New DataSet
            ' Staged rows are re-read inside the transaction and their columns are used by
            ' position: 2 is the section, 3 the workshop, 4 the weight and 7 the spec. x is the
            ' row count that drives the loop.
            x = adp.Fill(ds, "com")
            For j = 0 To x - 1
                Dim sec As Object = ds.Tables("com").Rows(j).Item(2).ToString
                Dim wigh As Object = ds.Tables("com").Rows(j).Item(3).ToString
                ' A staged weight of 1.25 becomes 1250, and that is the amount both stock tables
                ' receive. An empty or non-numeric weight makes CDbl throw, which sends control to
                ' the rollback below.
                Dim achi As Double = CDbl(ds.Tables("com").Rows(j).Item(4).ToString) * 1000  ' $$$$$$$ KG TO GRAM $$$$$
                Dim spec As Object = ds.Tables("com").Rows(j).Item(7).ToString
                ' Stock is kept as one row per section, workshop and spec combination. A new
                ' combination gets an insert and an existing one gets its weight increased.
                qu = "select * from stock_mat where sec=? and work_shop=? and spec=?"
                adp = New OleDb.OleDbDataAdapter(qu, cn)
                adp.SelectCommand.Transaction = tr
                adp.SelectCommand.Parameters.AddWithValue("?", sec)
                adp.SelectCommand.Parameters.AddWithValue("?", wigh)
                adp.SelectCommand.Parameters.AddWithValue("?", spec)
                ds1 = New DataSet
                Dim row As Integer = adp.Fill(ds1, "mat")
                If row = 0 Then
                    ' The values are positional, so they must follow the table's column order:
                    ' workshop, section, spec, weight. The lookup above matches by column name
                    ' instead.
                    qu = "insert into stock_mat values(?,?,?,?)"
                    cmd = New OleDb.OleDbCommand(qu, cn)
                    cmd.Transaction = tr
                    cmd.Parameters.AddWithValue("?", wigh)
                    cmd.Parameters.AddWithValue("?", sec)
                    cmd.Parameters.AddWithValue("?", spec)
                    cmd.Parameters.AddWithValue("?", achi)
                    cmd.ExecuteNonQuery()
                Else
                    ' The existing weight is in column 3. For example, 500 already held plus 1250
                    ' staged gives "1750.000", which is stored back as 1750.
                    Dim wei As Double = Format(ds1.Tables("mat").Rows(0).Item(3) + 0 + achi, "0.000")
                    ' OleDb placeholders bind by position, so the parameters below must be added
                    ' in the order weight, spec, sec, work_shop to match the SQL.
                    qu = "update stock_mat set weight=? where spec=? and sec=? and work_shop=?"
                    cmd = New OleDb.OleDbCommand(qu, cn)
                    cmd.Transaction = tr
                    cmd.Parameters.AddWithValue("?", wei)
                    cmd.Parameters.AddWithValue("?", spec)
                    cmd.Parameters.AddWithValue("?", sec)
                    cmd.Parameters.AddWithValue("?", wigh)
                    cmd.ExecuteNonQuery()
                End If
                ' stock_flag is set as soon as the first stock row changes, before the commit. The
                ' catch block clears it again if any later step fails.
                stock_flag = 1
                ' Workshop totals follow the same insert-or-add pattern, keyed only by workshop,
                ' with the weight held in column 1.
                qu = "select * from stock_work where work_shop=?"
                adp = New OleDb.OleDbDataAdapter(qu, cn)
                adp.SelectCommand.Transaction = tr
                adp.SelectCommand.Parameters.AddWithValue("?", wigh)
                ds1 = New DataSet
                row = adp.Fill(ds1, "mat")
                If row = 0 Then
                    qu = "insert into stock_work values(?,?)"
                    cmd = New OleDb.OleDbCommand(qu, cn)
                    cmd.Transaction = tr
                    cmd.Parameters.AddWithValue("?", wigh)
                    cmd.Parameters.AddWithValue("?", achi)
                    cmd.ExecuteNonQuery()
                Else
                    Dim wei As Double = Format(ds1.Tables("mat").Rows(0).Item(1) + 0 + achi, "0.000")
                    qu = "update stock_work set weight=? where work_shop=?"
                    cmd = New OleDb.OleDbCommand(qu, cn)
                    cmd.Transaction = tr
                    cmd.Parameters.AddWithValue("?", wei)
                    cmd.Parameters.AddWithValue("?", wigh)
                    cmd.ExecuteNonQuery()
                End If
            Next j
            ' Only after a commit is the purchase group re-enabled and the posting group locked.
            tr.Commit()
            pur_gb1.Enabled = True
            post_gb.Enabled = False
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
            MsgBox(" Data Not Properly Entered. " & ex.ToString)
            ' The rollback takes this run's rows back out of mat_posting and stock.
            stock_flag = 0
            ' The staging table is emptied outside the transaction, so after a failure the user
            ' must stage the rows again. Errors during this cleanup only change the status text.
            Try
                If tr IsNot Nothing Then tr.Rollback()
                qu = "delete from mat_posting_tmp"
                cmd = New OleDb.OleDbCommand(qu, cn)
                cmd.ExecuteNonQuery()
            Catch ex2 As Exception
                ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
            End Try
        Finally
            ' The Finally block closes cn after both a commit and a failure. The early return
            ' above happens before the Try, so it never reaches here.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Exiting without a completed posting asks for confirmation, because the staged rows are
    ''' deleted whatever happens. The grid is unbound by giving it an empty DataSet before the
    ''' staging table is cleared.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If stock_flag = 0 Then
            If MessageBox.Show("Stock is not Updated." & Environment.NewLine &
                               "If exit, Posting and Stock will not be Saved." & Environment.NewLine &
                               "Want to Exit?", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If
        Dim ds As New DataSet
        post_dg.DataSource = ds
        cn.Open()
        qu = "delete from mat_posting_tmp"
        cmd = New OleDb.OleDbCommand(qu, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        bsave_1.Enabled = True
        post_gb.Enabled = False
        clear_challan()
    End Sub

    Private Sub lid_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lid_1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The workshop list is rebuilt from the database on every click, so workshops added elsewhere
    ''' show up without reopening the form.
    ''' </summary>
    Private Sub wsh_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wsh_1.Click
        Dim ds As New DataSet
        Dim com As String = ("select distinct work_shop from workshop order by work_shop")
        Try
            adp = New OleDb.OleDbDataAdapter(com, cn)
            rs = adp.Fill(ds, "master_loca")
            wsh_1.Items.Clear()
            For i = 0 To rs - 1
                wsh_1.Items.Add(ds.Tables("master_loca").Rows(i).Item(0))
            Next i
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
        End Try
    End Sub

    Private Sub wsh_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wsh_1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Landmarks depend on both the workshop and the direction, so the list is refilled from the
    ''' current text of both boxes whenever the direction changes.
    ''' </summary>
    Private Sub dir_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dir_1.SelectedIndexChanged
        Dim ds As New DataSet
        Dim com As String = ("select distinct land_mark from master_loca where work_shop=? and direction=?")
        Try
            adp = New OleDb.OleDbDataAdapter(com, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", wsh_1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dir_1.Text)
            adp.Fill(ds, "master_loca")
            lmk_1.DataSource = ds.Tables("master_loca")
            lmk_1.DisplayMember = "land_mark"
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
        End Try
    End Sub

    ''' <summary>
    ''' lid_1 takes column 3 of the first matching location row. When nothing matches, Rows(0)
    ''' throws and only the status text changes.
    ''' </summary>
    Private Sub lmk_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lmk_1.SelectedIndexChanged
        Dim ds As New DataSet
        Dim com As String = ("select * from master_loca where work_shop=? and direction=? and land_mark=?")
        Try
            adp = New OleDb.OleDbDataAdapter(com, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", wsh_1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dir_1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", lmk_1.Text)
            adp.Fill(ds, "master_loca")
            lid_1.Text = CStr(ds.Tables("master_loca").Rows(0).Item(3))
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
        End Try
    End Sub
    ''' <summary>
    ''' Choosing "0" disables saving. Other values do not re-enable it here.
    ''' </summary>
    Private Sub wei_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wei.SelectedIndexChanged
        If wei.Text = "0" Then
            save.Enabled = False
        End If
    End Sub
#End Region

#Region "DELETE ITEM AND CHALLAN"
    ''' <summary>
    ''' An item can be removed only while mat_posting has no row for this challan, section and spec.
    ''' The Return inside the Try still runs the Finally block, which closes cn.
    ''' </summary>
    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        Dim k As Integer
        Try
            cn.Open()
            qu = "select * from mat_posting where challan_no=? and mat_id=? and spec=?"
            adp = New OleDb.OleDbDataAdapter(qu, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", sec_1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", spe_1.Text)
            Dim ds1 As New DataSet
            Dim row As Integer = adp.Fill(ds1, "mat_posting")
            If row <> 0 Then
                MsgBox("Material is already Posted. It can not be modified/deleted.")
                Return
            End If
            ' The delete also matches on job_id, so only the item under the current job is
            ' removed.
            qu = "delete from mat_challan_item where challan_no=? and job_id=? and mat_id=?  and spec=?"
            cmd = New OleDb.OleDbCommand(qu, cn)
            cmd.Parameters.AddWithValue("?", cno.Text)
            cmd.Parameters.AddWithValue("?", jid_1.Text)
            cmd.Parameters.AddWithValue("?", sec_1.Text)
            cmd.Parameters.AddWithValue("?", spe_1.Text)
            cmd.ExecuteNonQuery()
            Dim ds As New DataSet
            Dim com As String = "select * from mat_challan_item where challan_no=?"
            adp = New OleDb.OleDbDataAdapter(com, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            ' After the delete, the grid is rebound to the challan's remaining items and the total
            ' weight is recomputed from column 7. For example, items of 2.5 and 1.25 give "3.750".
            rs = adp.Fill(ds, "mat_purchase")
            dg1.DataSource = ds
            dg1.DataMember = "mat_purchase"
            jid_1.Text = ""
            Dim we As Double = 0
            For k = 0 To rs - 1
                we += ds.Tables("mat_purchase").Rows(k).Item(7)
            Next k
            twei.Text = Format(we, "0.000")
        Catch ex As Exception
            MsgBox(" Database error")
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A whole challan can be deleted only when none of its sections have been posted, and the user
    ''' must confirm twice. The items are deleted before the challan header.
    ''' </summary>
    Private Sub dele_challan_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles challan_del.Click
        Dim k As Integer
        Try
            qu = "select * from mat_posting where challan_no=?"
            adp = New OleDb.OleDbDataAdapter(qu, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            Dim ds1 As New DataSet
            Dim row As Integer = adp.Fill(ds1, "com")
            If row <> 0 Then
                MsgBox("Challan Sections have been posted and saved in Stock." & Environment.NewLine & "At first, Delete Posted Sections from Stock.")
                Return
            End If
            cn.Open()
            If MessageBox.Show(" All Challan/Inward Data including Materials Stock will be deleted Permanently.", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                If MessageBox.Show(" Confirm.", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If
                qu = "delete from mat_challan_item where challan_no=?"
                cmd = New OleDb.OleDbCommand(qu, cn)
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.ExecuteNonQuery()
                qu = "delete from mat_challan where challan_no=?"
                cmd = New OleDb.OleDbCommand(qu, cn)
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.ExecuteNonQuery()
                MsgBox("All Challan Data have been Deleted")
                ' Once the challan is gone, it is dropped from the challan list and the
                ' inward-number list is rebuilt from the challans that remain.
                cno.Items.Remove(cno.Text)
                qu = "select inward_no from mat_challan order by 1"
                adp = New OleDb.OleDbDataAdapter(qu, cn)
                ds = New DataSet
                rs = adp.Fill(ds, "cha")
                inw_no.Items.Clear()
                For k = 0 To rs - 1
                    inw_no.Items.Add(ds.Tables("cha").Rows(k).Item(0))
                Next k
            End If
            ' The grid is cleared both after a deletion and when the first prompt is cancelled.
            ' Cancelling the second prompt returns before this point, so the grid is left as it
            ' was.
            ds = New DataSet
            dg1.DataSource = ds
        Catch ex As Exception
            MsgBox(" Database error")
        Finally
            cn.Close()
        End Try
    End Sub

#End Region

#Region "MANAGING CHALLAN"
    ''' <summary>
    ''' Supplier names are collected from existing challans, so a supplier appears here only after a
    ''' challan has been saved for them.
    ''' </summary>
    Private Sub sn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sn.Click
        Dim ds As New DataSet
        Dim com As String = ("select DISTINCT supplier_name from mat_challan ORDER BY supplier_name")
        Dim k As Integer
        Try
            adp = New OleDb.OleDbDataAdapter(com, cn)
            Dim row As Integer = adp.Fill(ds, "challan")
            sn.Items.Clear()
            For k = 0 To row - 1
                sn.Items.Add(ds.Tables("challan").Rows(k).Item(0))
            Next k
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
        End Try
    End Sub

    ''' <summary>
    ''' When several challans share a supplier name, the address comes from the first row returned.
    ''' </summary>
    Private Sub sn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sn.SelectedIndexChanged
        Dim ds As New DataSet
        Dim com As String = ("select supplier_address from mat_challan where supplier_name=?")
        Try
            adp = New OleDb.OleDbDataAdapter(com, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", sn.Text)
            adp.Fill(ds, "challan")
            sa.Text = CStr(ds.Tables("challan").Rows(0).Item(0))
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
        End Try
    End Sub
    ''' <summary>
    ''' The refresh button simply resets the challan fields through clear_challan.
    ''' </summary>
    Private Sub refres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r.Click
        clear_challan()
    End Sub

    ''' <summary>
    ''' The header is updated only when the challan number already exists. The purchase group is
    ''' enabled and item deletion is shown whether or not an update took place.
    ''' </summary>
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles challan_upda.Click
        Dim ds As New DataSet
        Dim com As String = ("select * from mat_challan where challan_no=?")
        Try
            adp = New OleDb.OleDbDataAdapter(com, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            rs = adp.Fill(ds, "challan")
            If rs <> 0 Then
                ' All thirteen placeholders bind by position. rd.Text fills both receive_date and
                ' inward_date, and the challan number goes last to match the WHERE clause.
                com = ("update  mat_challan set receive_date=?, excise_info=?, issue_type=?, receive_from=?, receive_address=?, invoice_no=?, supplier_name=?, supplier_address=?, inward_date=?,mPO_NO=?,mPO_DATE=?,Inward_No=?  where challan_no=?")
                cn.Open()
                cmd = New OleDb.OleDbCommand(com, cn)
                cmd.Parameters.AddWithValue("?", rd.Text)
                cmd.Parameters.AddWithValue("?", ei.Text)
                cmd.Parameters.AddWithValue("?", itype)
                cmd.Parameters.AddWithValue("?", rf.Text)
                cmd.Parameters.AddWithValue("?", ra.Text)
                cmd.Parameters.AddWithValue("?", inn.Text)
                cmd.Parameters.AddWithValue("?", sn.Text)
                cmd.Parameters.AddWithValue("?", sa.Text)
                cmd.Parameters.AddWithValue("?", rd.Text)
                ' The PO and inward numbers are converted with CDbl, so an empty or non-numeric
                ' entry throws and produces the error message instead of an update.
                cmd.Parameters.AddWithValue("?", CDbl(po_no.Text))
                cmd.Parameters.AddWithValue("?", po_dat.Text)
                cmd.Parameters.AddWithValue("?", CDbl(inw_no.Text))
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.ExecuteNonQuery()
                cn.Close()
                MsgBox("Updated Done")
            End If
            pur_gb1.Enabled = True
            delete_item.Visible = True
        Catch ex As Exception
            MsgBox("Empty/Duplicate Field or Database  Read/write Error " & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
#End Region

End Class
