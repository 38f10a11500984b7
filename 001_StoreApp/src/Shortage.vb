' Records stock shortages as a master row in ShortageMaster with item rows in ShortageItem, all
' keyed by a shared integer ID that is chosen in cNo. On load, and whenever new_inv is clicked,
' the commodity and ID lists are reloaded and the next free ID is proposed. Picking an ID loads
' its master fields and item grid, and the save, update, item and delete handlers then work on
' that ID. Other handlers fill the same grid with joined master and item rows by period, site or
' item, and can export it to Excel, send it to a report, or total selected cells.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data
Imports System.Data.OleDb
Public Class Shortage

    ''' <summary>
    ''' Releases one COM reference and forces a collection, so that the Excel objects made by
    ''' exp_excel do not keep Excel running after Quit. Any failure to release is swallowed.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Proposes the next ID as the highest stored ID plus one. For example, a max of 41 puts 42 in
    ''' cNo. With no rows, MAX returns null, which reads as an empty string, so the first ID is 1.
    ''' </summary>
    Sub NextID()
        st = "select max(ID) from ShortageMaster"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")

        If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
            Me.cNo.Text = 1
        Else
            Dim b As Int32 = ds.Tables("cha").Rows(0).Item(0) + 1
            Me.cNo.Text = b
        End If
    End Sub
    ''' <summary>
    ''' Resets the form to new-entry state; it also runs on Load. Binding the grid to an empty
    ''' DataSet clears any rows shown before.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Dim dss1 As New DataSet
        dg1.DataSource = dss1

        Dim ds As New DataSet
        ' Fills both commodity lists from the same query, so the entry and the report filter offer
        ' the same names.
        st = "select distinct Commodity from CommoLocation order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds = New DataSet
        r = adp.Fill(ds, "cha")
        cnam1.Items.Clear()
        Me.poItem.Items.Clear()
        For i = 0 To r - 1 Step 1
            cnam1.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Me.poItem.Items.Add((ds.Tables("cha").Rows(i).Item(0).ToString))
        Next

        ' IDs load in ascending order, which the up and down buttons depend on to walk from one
        ' shortage to the next.
        st = "select  ID from ShortageMaster order by ID"
        adp = New OleDbDataAdapter(st, cn)
        ds = New DataSet
        r = adp.Fill(ds, "cha")
        cNo.Items.Clear()
        For i = 0 To r - 1 Step 1
            cNo.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
        Next
        NextID()
        Me.tranRem.Text = ""
        Me.iBy.Text = ""
        Me.cnam1.Text = ""
        Me.uni1.Text = ""
        ' Starting the quantity at 0 means btnsave refuses to add an item until a quantity is
        ' typed or fetched by Button2.
        Me.qty1.Text = 0
        Me.Rem1.Text = ""
        ' tab1 stays hidden until a master row is saved or loaded.
        Me.tab1.Visible = False

    End Sub
    ''' <summary>
    ''' Steps back one entry in the ID list and wraps round. With items 3, 5, 9 and text 5, index 1
    ''' gives 3. Text 3 (index 0), or text that is not in the list (index -1), jumps to the last
    ''' entry, 9.
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim ind As Integer

        If Me.cNo.Text = "" Or Me.cNo.Items.Count = 0 Then
            Exit Sub
        Else
            ind = Me.cNo.Items.IndexOf(Me.cNo.Text)
            If ind < 1 Then
                Me.cNo.Text = Me.cNo.Items(Me.cNo.Items.Count - 1)
                Exit Sub
            Else
                ind = ind - 1
                Me.cNo.Text = Me.cNo.Items(ind)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steps forward one entry without wrapping. With items 3, 5, 9, an empty text selects 3 and
    ''' text 5 selects 9; text 9 is the last index, so nothing changes.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim ind As Integer = 0

        If Me.cNo.Items.Count = 0 Then
            Exit Sub
        End If
        Select Case Me.cNo.Text
            Case ""
                ind = 0
            Case Else
                ind = Me.cNo.Items.IndexOf(Me.cNo.Text)
                If ind = Me.cNo.Items.Count - 1 Then
                    Exit Sub
                Else
                    ind = ind + 1
                End If
        End Select
        Me.cNo.Text = Me.cNo.Items(ind)
    End Sub
    ''' <summary>
    ''' Loads the master row of the chosen ID and then its items. Columns are read by position (1
    ''' date, 2 location, 3 remark, 4 by), which is the same order save1 inserts them. Text that is
    ''' not a number makes CInt throw, and the catch reports it.
    ''' </summary>
    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        Try
            st = "select  * from ShortageMaster where ID=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Transaction.")
                Exit Sub
            Else

                Me.cdat.Text = ds.Tables("cha").Rows(0).Item(1).ToString
                Me.loc1.Text = ds.Tables("cha").Rows(0).Item(2).ToString
                Me.tranRem.Text = ds.Tables("cha").Rows(0).Item(3).ToString
                Me.iBy.Text = ds.Tables("cha").Rows(0).Item(4).ToString
                Me.tab1.Visible = True

                st = "select * from ShortageItem where ID=" & CInt(Me.cNo.Text)
                dispItem(st)
            End If

        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally

        End Try
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        'Detailed Stock Check

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Stock balance as received minus sold, in bags and in quantity, for one godown, stack and
        ' commodity. Grouping by the single filtered commodity yields at most one row.
        st = "select Commodity,sum(ReceBags)-sum(SaleBags),sum(ReceQty)-sum(SaleQty) from Tran where Godown=? and  StackNo=? and Commodity=? group by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Me.loc1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", Me.staNo1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", Me.cnam1.Text)
        Dim ds As New DataSet
        Dim r As Integer = adp.Fill(ds, "cha")

        ' No row means there are no movements at all for that place and commodity. The fields then
        ' keep their previous values.
        If r = 0 Then
            MsgBox("No. Stock of " + Me.cnam1.Text + ", At Stack No=" + Me.staNo1.Text + ", GoDown= " + Me.loc1.Text)
        Else
            Me.tBag1.Text = ds.Tables("cha").Rows(0).Item(1).ToString
            Me.qty1.Text = ds.Tables("cha").Rows(0).Item(2).ToString
        End If
    End Sub
    ''' <summary>
    ''' Inserts the master row with five positional values; OleDb matches each "?" by the order the
    ''' parameters are added. Any failure shows the exception text, and the connection is closed
    ''' either way.
    ''' </summary>
    Private Sub save1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save1.Click

        If Me.cNo.Text = "" Then
            MsgBox(" Empty Data.")
        Else
            Try
                If cn.State = ConnectionState.Closed Then cn.Open()
                st = "insert into ShortageMaster values(?,?,?,?,?)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
                cmd.Parameters.AddWithValue("?", Me.cdat.Text)
                cmd.Parameters.AddWithValue("?", Me.loc1.Text)
                cmd.Parameters.AddWithValue("?", Me.tranRem.Text)
                cmd.Parameters.AddWithValue("?", Me.iBy.Text)
                cmd.ExecuteNonQuery()
                MsgBox(" Successfully Saved.")
                ' Shows tab1 so items can be entered against the ID that now exists.
                Me.tab1.Visible = True
            Catch ex As Exception
                MsgBox("Transaction Already Exist. Improper Data." + System.Environment.NewLine + ex.ToString)
            Finally
                cn.Close()

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Updates a master row by deleting it and inserting it again with the form values, inside one
    ''' transaction, so a failed insert can roll back the delete.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If Me.cNo.Text = "" Then
            MsgBox(" Empty Data.")
        Else

            Dim tr As OleDbTransaction = Nothing
            Try
                If cn.State = ConnectionState.Closed Then cn.Open()
                tr = cn.BeginTransaction()
                st = "delete from ShortageMaster where ID=?"
                cmd = New OleDb.OleDbCommand(st, cn, tr)
                cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
                r = cmd.ExecuteNonQuery
                ' Zero rows deleted means the ID is not stored, so nothing is inserted.
                If r <> 0 Then
                    st = "insert into ShortageMaster values(?,?,?,?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn, tr)
                    cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
                    cmd.Parameters.AddWithValue("?", Me.cdat.Text)
                    cmd.Parameters.AddWithValue("?", Me.loc1.Text)
                    cmd.Parameters.AddWithValue("?", Me.tranRem.Text)
                    cmd.Parameters.AddWithValue("?", Me.iBy.Text)
                    cmd.ExecuteNonQuery()
                    tr.Commit()
                    MsgBox(" Successfully Update.")
                Else
                    MsgBox(" Invalid Transfer No.")
                End If
            Catch ex As Exception
                ' tr.Connection is Nothing once the transaction has finished, so Rollback is tried
                ' only while it is still pending.
                If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
                MsgBox("Shortage Already Exist. Improper Data." + System.Environment.NewLine + ex.ToString)
            Finally
                cn.Close()

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Binds the item rows from the given query to the grid, shows their count, and totals the
    ''' fourth column, which is the quantity in ShortageItem insert order.
    ''' </summary>
    Sub dispItem(ByVal ss As String)
        Dim ds1 As New DataSet
        st = ss
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "mat_req")
        Me.co1.Text = r
        dg1.DataSource = ds1
        dg1.DataMember = "mat_req"
        'qty total
        Dim tot As Double = 0
        For i = 0 To r - 1
            ' Each cell is turned from text into a Double by implicit conversion. For example, 2.5
            ' and 1.25 total 3.75 and show as 3.750.
            tot = tot + ds1.Tables("mat_req").Rows(i).Item(3).ToString
        Next
        Me.woQty.Text = Format(tot, "0.000")
    End Sub
    ''' <summary>
    ''' Deletes the master row and then every item row of the current ID. The two deletes are
    ''' separate commands, and the confirmation defaults to Yes.
    ''' </summary>
    Private Sub delete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete1.Click
        If MessageBox.Show(" Confirm Delete ? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            If Me.cNo.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from ShortageMaster where ID=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
            cmd.ExecuteNonQuery()

            st = "delete from ShortageItem where ID=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(" Empty Data or Improper Data Enter. Check Properly.")
        Finally
            cn.Close()
        End Try

    End Sub
    Private Sub Shortage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        new_inv_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Writes the grid to a new workbook, with headers in row 1 and data from row 2, saves it as
    ''' report.xls, and then opens it in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim oExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oBook As Excel.Workbook = Nothing
        Dim oSheet As Excel.Worksheet = Nothing
        Try
            Dim i As Integer
            Dim j As Integer
            Dim misValue As Object = System.Reflection.Missing.Value
            oExcel = New Microsoft.Office.Interop.Excel.Application
            'Start Excel and get Application object.
            oBook = oExcel.Workbooks.Add(misValue)
            oSheet = oBook.Sheets("sheet1")
            'Add table headers going cell by cell

            For Col = 0 To dg1.ColumnCount - 1
                oSheet.Cells(1, Col + 1) = dg1.Columns(Col).HeaderText

            Next

            ' Stops at RowCount - 2, so the grid's final row is left out, the same row the
            ' double-click handler rejects.
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1

                    ' A leading apostrophe makes Excel keep the cell as text. Columns whose header
                    ' contains "dat" or "code" therefore keep their exact text instead of being
                    ' turned into dates or numbers.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("dat") Then
                        oSheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString

                    Else
                        oSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString

                    End If
                    If dg1.Columns(j).HeaderText.ToLower.Contains("code") Then
                        oSheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString
                    End If

                Next

            Next

            oSheet.Cells.EntireColumn.AutoFit()

            'Save the Workbook and quit the application
            Dim rptPath As String = System.IO.Path.GetFullPath("report.xls")
            ' GetFullPath resolves report.xls against the current working directory, so the file
            ' is written wherever the process is running.
            oSheet.SaveAs(rptPath)
            oBook.Close()
            oExcel.Quit()
            'end of excel part
            releaseObject(oExcel)
            releaseObject(oBook)
            releaseObject(oSheet)
            oExcel = Nothing
            MsgBox("You can find the file report.xls")
            ' The path is wrapped in quotes so that a folder name with spaces reaches Excel as one
            ' argument.
            Process.Start("excel.Exe", """" + rptPath + """")

        Catch ex As Exception
            ' On any failure, whatever Excel objects were created so far are handed to QuitExcel
            ' before the error is shown.
            QuitExcel(oExcel, oBook, oSheet)
            MsgBox(" Export Error" + System.Environment.NewLine + ex.ToString)
        End Try
    End Sub
    Private Sub cnam1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select * from CommoLocation where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Me.cnam1.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            If r <> 0 Then
                uni1.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            Else
                MsgBox("Invalid Commodity.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try

    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies an item row back into the entry fields, so it can be edited or removed with
    ''' dele_item. Cells 1 to 5 follow the ShortageItem column order used by btnsave: commodity,
    ''' unit, quantity, remark, location.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' RowIndex is -1 for a header click. The last row is rejected as well.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If

            Me.cnam1.Text = dg1.Rows(e.RowIndex).Cells(1).Value
            Me.uni1.Text = dg1.Rows(e.RowIndex).Cells(2).Value
            Me.qty1.Text = dg1.Rows(e.RowIndex).Cells(3).Value
            Me.Rem1.Text = dg1.Rows(e.RowIndex).Cells(4).Value
            Me.loc1.Text = dg1.Rows(e.RowIndex).Cells(5).Value

        Catch ex As Exception
            MsgBox(" Database error")
        Finally

        End Try
    End Sub
    Private Sub allM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allM.Click
        ' Joins every master row with its items, so each item row also carries its master fields.
        st = "select m.*,Commodity,Unit,Qty,ItemRem from ShortageMaster m, ShortageItem i where m.Id=i.Id order by m.Id"
        showMaster(st)
    End Sub
    Private Sub Period_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Period.Click
        ' The dates typed in dat1 and dat2 are converted with cdate and compared to tDate; BETWEEN
        ' includes both end dates.
        st = "select m.*,Commodity,Unit,Qty,ItemRem from ShortageMaster m, ShortageItem i  where cdate(tDate) between cdate('" + Me.dat1.Text + "') and cdate('" + Me.dat2.Text + "') and m.Id=i.Id order by m.Id"
        showMaster(st)
    End Sub
    Private Sub sitebase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sitebase.Click
        If Me.loc3.Text = "" Then
            MsgBox("Site Name not Selected.")
            Exit Sub
        End If
        ' Doubling each quote in the site name keeps a name such as O'Neil inside the SQL literal.
        st = "select m.*,Commodity,Unit,Qty,ItemRem from ShortageMaster m, ShortageItem i  where cdate(tDate) between cdate('" + Me.dat1.Text + "') and cdate('" + Me.dat2.Text + "') and FromSite='" + Replace(Me.loc3.Text, "'", "''") + "'  and m.Id=i.Id order by m.Id"
        showMaster(st)
    End Sub
    Private Sub itemBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemBase.Click
        If Me.poItem.Text = "" Then
            MsgBox("Item not Selected.")
            Exit Sub
        End If
        st = "select m.*,Commodity,Unit,Qty,ItemRem from ShortageMaster m, ShortageItem i  where cdate(tDate) between cdate('" + Me.dat1.Text + "') and cdate('" + Me.dat2.Text + "') and  Commodity='" + Replace(Me.poItem.Text, "'", "''") + "' and m.Id=i.Id order by m.Id"
        showMaster(st)
    End Sub
    ''' <summary>
    ''' Binding the grid to an empty DataSet first clears the old results, so a search that finds
    ''' nothing leaves an empty grid rather than stale rows.
    ''' </summary>
    Sub showMaster(ByVal ss As String)
        Try
            st = ss
            Dim ds1 As New DataSet
            dg1.DataSource = ds1
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "chal")
            If r <> 0 Then
                dg1.DataSource = ds1
                dg1.DataMember = "chal"
                co1.Text = r
            Else
                MsgBox("No Data Found.")
            End If
        Catch ex As Exception
            MsgBox("Duplicate Issue No. or Empty Data or Improper Data Enter. Check Properly." + System.Environment.NewLine + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' ShortagePrint is emptied and then refilled with the joined rows of the current ID only, so
    ''' it never holds more than one shortage.
    ''' </summary>
    Private Sub printItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printItem.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from ShortagePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into ShortagePrint select m.*,Commodity,Unit,Qty,ItemRem from ShortageMaster m, ShortageItem i where m.Id=? AND m.Id=i.Id"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
            cmd.ExecuteNonQuery()
            ' [Type] and stPrint are set before RepotPRINT is created and shown.
            [Type] = "short"
            'For Report
            st = "select  * from ShortagePrint where ID=" & CInt(Me.cNo.Text)
            stPrint = st

            Dim rep As New RepotPRINT
            rep.Show()
        Catch ex As Exception
            MsgBox(" Empty Field / Database / Duplicte Value Error " & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Makes sure the Photo folder exists under the startup path, then opens SetDocumentShortage
    ''' with the current ID in bno.
    ''' </summary>
    Private Sub saveDocu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveDocu.Click
        If Me.cNo.Text.Trim = "" Then
            MsgBox(" Empty Field Data.")
            Exit Sub
        End If
        If Not (Me.cNo.Text = "") Then
            If Not System.IO.Directory.Exists(Application.StartupPath + "\Photo") Then
                System.IO.Directory.CreateDirectory(Application.StartupPath + "\Photo")
            End If
            Dim set_d As New SetDocumentShortage
            set_d.bno = Me.cNo.Text
            set_d.Show()
        Else
            MsgBox("Transfer Id Not Given.")
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Adds up the values of the selected grid cells and lists each one in a Sum_Display window.
    ''' Any value that is not a number lands in the catch and shows Invalid Data.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click

        'Adds values of select cells together
        Dim selcnt As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If selcnt > 0 Then
            MessageBox.Show("No of cells selected=" & selcnt)

            If dg1.AreAllCellsSelected(True) Then

                MessageBox.Show("All cells are selected." & selcnt, "Selected Cells")
                Exit Sub

            Else
                Try
                    Dim cellsSel = New System.Text.StringBuilder
                    Dim sum As Double = 0.0
                    For i = 0 To selcnt - 1
                        cellsSel.Append("Item " & (i + 1) & " : " & dg1.SelectedCells(i).Value.ToString)
                        sum += 0.0 + dg1.SelectedCells(i).Value.ToString
                        cellsSel.Append(Environment.NewLine)
                    Next
                    ' Assigning the formatted string back to a Double rounds to five places, and
                    ' the trailing zeros drop. For example, 1.5 + 2.25 becomes "3.75000" and is
                    ' then shown as 3.75.
                    sum = Format(sum, "0.00000")
                    cellsSel.Append("Total:(" & selcnt & ") = " & sum)
                    Dim st As New Sum_Display
                    st.t1.Text = cellsSel.ToString()
                    st.Text = "Selected Cells Values."
                    st.Show()
                    st.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the proposed ID, for example after another entry has taken the previous one.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        NextID()
    End Sub
    ''' <summary>
    ''' Adds one item row (ID, commodity, unit, quantity, remark, location) to the current ID and
    ''' then reloads the item grid. A quantity of exactly "0" counts as empty. Text that is not a
    ''' number makes CInt or CDbl throw, which the catch reports.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            If Me.cNo.Text = "" Or Me.cnam1.Text.Trim = "" Or Me.qty1.Text.Trim = "0" Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "insert into ShortageItem values (?,?,?,?,?,?)"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
            cmd.Parameters.AddWithValue("?", Me.cnam1.Text)
            cmd.Parameters.AddWithValue("?", Me.uni1.Text)
            cmd.Parameters.AddWithValue("?", CDbl(Me.qty1.Text))
            cmd.Parameters.AddWithValue("?", Me.Rem1.Text)
            cmd.Parameters.AddWithValue("?", Me.loc1.Text)
            cmd.ExecuteNonQuery()
            st = "select * from ShortageItem where Id=" & CInt(Me.cNo.Text)
            dispItem(st)
            ' Focus goes back to the commodity so the next item can be typed straight away.
            Me.cnam1.Focus()

        Catch ex As Exception
            MsgBox(" Duplicate Data. " + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the unit from the fifth column of the first CommoLocation row for the chosen commodity.
    ''' If there are several rows for it, the others are ignored. Any exception shows the same
    ''' opening-balance message.
    ''' </summary>
    Private Sub cnam1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam1.SelectedIndexChanged
        Try
            st = "select * from CommoLocation where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Me.cnam1.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                uni1.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            Else
                MsgBox("Invalid Commodity.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub
    Private Sub dele_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele_item.Click

        ' The dialog defaults to No, and Cancel or No both abort; only Yes goes on.
        If MessageBox.Show("Confirm Deletion. yes/no. Data will not be recover after deletion.", "Delete", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            If Me.cNo.Text = "" Or Me.cnam1.Text.Trim = "" Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            ' Removes every item row of that commodity under the current ID, not only the row that
            ' was double-clicked.
            st = "delete from  ShortageItem where Commodity=? and Id=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Me.cnam1.Text)
            cmd.Parameters.AddWithValue("?", CInt(Me.cNo.Text))
            cmd.ExecuteNonQuery()
            st = "select * from ShortageItem where Id=" & CInt(Me.cNo.Text)
            dispItem(st)

        Catch ex As Exception
            MsgBox("Improper Data" + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

End Class
