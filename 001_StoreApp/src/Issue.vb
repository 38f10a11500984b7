' Records stock issues as one Issue_Master row per issue (date, project, issuer, vehicle) plus
' Issue_Item rows that share its Issue_Id. New issue numbers are proposed as max(Issue_Id)+1. Item
' entry in tab1 is enabled only after the master is saved or an existing issue is selected in cno.
' Every item insert, delete or issue selection reloads the grid through disp, which also totals
' the quantity. The handlers reuse the fields st, r and i, along with adp, ds, ds1, cmd and cn, so
' each handler overwrites what the previous one left behind.
Imports system.data.oledb
Public Class Issue
    ''' <summary>
    ''' r holds the row count returned by the latest Fill and drives the list loops; i is the loop
    ''' counter they all share.
    ''' </summary>
    Dim pid, qt, ur, r, pp3, i As Integer
    ''' <summary>
    ''' st holds the SQL text most recently built, and ss holds the text form of max(Issue_Id).
    ''' </summary>
    Dim par, m_t, rema, st, ss, qtyModify As String
    ''' <summary>
    ''' lds is filled only by cno_Click and keeps the issue list used to populate cno.
    ''' </summary>
    Dim dd1, lds As DataSet
    ''' <summary>
    ''' Proposes the next issue number and fills cnam1 with the distinct commodities from
    ''' CommoLocation. A failure in the commodity list is shown in full, while any other failure
    ''' only shows "Initial Entry.".
    ''' </summary>
    Private Sub Issue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            st = "select max(Issue_Id) from Issue_Master"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "Issue_Master")
            ss = ds.Tables("Issue_Master").Rows(0).Item(0).ToString
            ' max() over an empty table returns one row holding DBNull, whose ToString is "", so
            ' numbering starts at 1; a stored maximum of 41 gives 42.
            If ss = "" Then
                cno.Text = 1
            Else
                cno.Text = CDbl(ss) + 1
            End If
            Try
                st = "select distinct Commodity from CommoLocation order by 1"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                cnam1.Items.Clear()
                ' Fill returns the number of rows added, so 0 to r-1 visits each row, and the loop
                ' body never runs when no commodity exists.
                For i = 0 To r - 1
                    cnam1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
                Next
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            cnam1.Focus()
        Catch ex As Exception
            MsgBox(" Initial Entry. ")
        Finally
            cn.Close()
        End Try
    End Sub
    Private Sub cnam1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnam1.Click
    End Sub


    ''' <summary>
    ''' Checks that the chosen commodity exists, takes its unit from column 4 of the first
    ''' CommoLocation row, then lists every site known for that commodity in loc1.
    ''' </summary>
    Private Sub cnam1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam1.SelectedIndexChanged
        Try
            st = "select * from CommoLocation where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam1.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' r is an Integer used as a condition, so any nonzero row count counts as True.
            If r Then
                uni1.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            Else
                MsgBox("Invalid Commodity.")
                Exit Sub
            End If
            ' OleDb binds ? placeholders by position, so the commodity is added once for each
            ' placeholder. UNION drops sites that appear in both tables.
            st = "select distinct SiteName from PurchaseItemPost where Commodity=? union select distinct SiteName from CommoLocation where Commodity=? order by 1"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam1.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            loc1.Items.Clear()
            For i = 0 To r - 1
                loc1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub
    ''' <summary>
    ''' The Enter key walks the entry fields in a chain: qty1 to rem1, rem1 to btnsave, and btnsave
    ''' back to cnam1.
    ''' </summary>
    Private Sub txtrem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rem1.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Adds one item row to the current issue after checking that the location and the commodity
    ''' each appear somewhere in CommoLocation, then reloads the issue's items.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            ' Only a quantity of exactly "0" is rejected here; other quantity text goes on to the
            ' insert.
            If cno.Text = "" Or cnam1.Text.Trim = "" Or qty1.Text.Trim = "0" Then
                MsgBox(" Empty Field Data.")
            Else
                st = "select * from CommoLocation where SiteName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", loc1.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    MsgBox("Invalid Location. Create Item in 'Set Opening Balance'")
                    Exit Sub
                End If
                st = "select * from CommoLocation where Commodity=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cnam1.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    MsgBox("Invalid Item Name. Create Item in 'Set Opening Balance'")
                    Exit Sub
                End If
                ' Fill opens and closes a closed connection on its own, but ExecuteNonQuery needs
                ' cn already open, so it is opened here and closed again in Finally.
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' No column list is given, so the six values must follow the table's column order:
                ' id, commodity, unit, quantity, remark, location. disp and dg1_CellDoubleClick
                ' rely on the same positions.
                st = "insert into Issue_Item values (?,?,?,?,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.Parameters.AddWithValue("?", cnam1.Text)
                cmd.Parameters.AddWithValue("?", uni1.Text)
                cmd.Parameters.AddWithValue("?", qty1.Text)
                cmd.Parameters.AddWithValue("?", rem1.Text)
                cmd.Parameters.AddWithValue("?", loc1.Text)

                cmd.ExecuteNonQuery()

                ' CDbl turns the issue number into a number before it is joined into the SQL;
                ' non-numeric text throws and ends in the Catch.
                st = "select * from Issue_Item where Issue_Id=" & CDbl(cno.Text)
                disp(st)
                cnam1.Focus()
            End If
        Catch ex As Exception
            MsgBox(" Duplicate Data. " + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    Private Sub btnsave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnsave.KeyDown
        If e.KeyCode = Keys.Enter Then
            cnam1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Allows top-row and keypad digits, Backspace, Enter and the period keys. Any other key shows
    ''' a warning and empties the whole field. Keys.Return has the same value as Keys.Enter, so
    ''' Enter passes the check and reaches the focus step below.
    ''' </summary>
    Private Sub txtq1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qty1.KeyDown
        If Not (((e.KeyCode >= Keys.D0) And (e.KeyCode <= Keys.D9)) Or _
        ((e.KeyCode >= Keys.NumPad0) And (e.KeyCode <= Keys.NumPad9)) Or _
        e.KeyCode = Keys.Back Or e.KeyCode = Keys.Return Or e.KeyCode = Keys.OemPeriod Or e.KeyCode = Keys.Decimal) Then
            MsgBox("Enter A Number")
            qty1.Text = ""
        End If

        If e.KeyCode = Keys.Enter Then
            rem1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Each click reloads sit with the distinct projects already used in Issue_Master.
    ''' </summary>
    Private Sub sit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sit.Click
        st = "select distinct IssueToProject from Issue_Master order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        sit.Items.Clear()
        For i = 0 To r - 1
            sit.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub sit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sit.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Saves the issue header with five values plus an empty string for the sixth column. Only on
    ''' success is tab1 enabled, which opens item entry for this number. A repeated Issue_Id ends in
    ''' the Catch.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMast.Click
        Try
            If cno.Text.Trim = "" Or sit.Text.Trim = "" Then
                MsgBox(" Empty Field Project.")
            Else
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                st = "insert into Issue_Master values(?,?,?,?,?,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", cno.Text.Trim)
                cmd.Parameters.AddWithValue("?", cdat.Text.Trim)
                cmd.Parameters.AddWithValue("?", sit.Text.Trim)
                cmd.Parameters.AddWithValue("?", iBy.Text.Trim)
                cmd.Parameters.AddWithValue("?", tno.Text.Trim)
                cmd.ExecuteNonQuery()
                MsgBox("Successful.")
                tab1.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("Duplicate Data. " + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the proposed issue number the same way as Issue_Load, without touching any other
    ''' field.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            st = "select max(Issue_Id) from Issue_Master"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "Issue_Master")
            ss = ds.Tables("Issue_Master").Rows(0).Item(0).ToString
            If ss = "" Then
                cno.Text = 1
            Else
                cno.Text = CDbl(ss) + 1
            End If
        Catch ex As Exception
            MsgBox(" Empty Field. " + ex.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Reloads cno with every issue id in id order; upMemo and downMemo step through this list.
    ''' </summary>
    Private Sub cno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cno.Click
        lds = New DataSet
        st = "select * from issue_Master order by Issue_Id"
        adp = New OleDbDataAdapter(st, cn)
        adp.Fill(lds, "Issue_Master")
        cno.Items.Clear()
        ' The table was filled as "Issue_Master"; the lookup with different casing still finds it
        ' because DataTableCollection falls back to case-insensitive matching.
        For i = 0 To lds.Tables("issue_Master").Rows.Count - 1
            cno.Items.Add(lds.Tables("issue_Master").Rows(i).Item(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Deletes the whole issue, first its master row and then all its item rows, and clears the
    ''' form.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Any answer other than Yes leaves without deleting, and No is the default button.
            ' Exit Sub inside Try still runs Finally, so the cn opened above is closed.
            If MessageBox.Show("Confirm Deletion. yes/no. Data will not be recover after deletion.", "Delete", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                Exit Sub
            End If
            st = "delete from  issue_master where Issue_Id=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cno.Text)
            cmd.ExecuteNonQuery()
            st = "delete from  issue_Item where Issue_Id=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cno.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Successful Delete.")
            sit.Text = ""
            iad.Text = ""
            txtitem.Text = ""
            txtqty.Text = ""
            Dim dd As New DataSet()
            ' Binding an empty DataSet clears the rows shown in dg1.
            dg1.DataSource = dd
        Catch ex As Exception
            MsgBox("Improper Data" + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the header of the selected issue into the form by column position (1 date, 2 project,
    ''' 3 issuer, 4 vehicle), shows its items and enables tab1.
    ''' </summary>
    Private Sub cno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cno.SelectedIndexChanged
        Try
            st = "select * from Issue_Master where Issue_Id=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            ds = New DataSet
            r = adp.Fill(ds, "Issue_Master")
            If r Then
                cdat.Text = ds.Tables("Issue_Master").Rows(0).Item(1).ToString
                sit.Text = ds.Tables("Issue_Master").Rows(0).Item(2).ToString
                iBy.Text = ds.Tables("Issue_Master").Rows(0).Item(3).ToString
                tno.Text = ds.Tables("Issue_Master").Rows(0).Item(4).ToString
            Else
                MsgBox("Invalid Issue No.")
                Exit Sub
            End If

            st = "select * from Issue_Item where Issue_Id=" & CDbl(cno.Text)
            disp(st)
            tab1.Enabled = True
        Catch ex As Exception
            MsgBox(" Empty Field. " + ex.ToString)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Shows the rows of the query ss in dg1 and sets the item count and total quantity labels.
    ''' Binding an empty DataSet first clears the grid, so a failing Fill leaves it empty.
    ''' </summary>
    Sub disp(ByVal ss As String)
        Dim dd As New DataSet()
        dg1.DataSource = dd
        st = ss
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(dd, "Purchase_item")
        dg1.DataSource = dd
        ' DataMember is spelled with a different case from the table name given to Fill; the
        ' DataSet lookup still matches it.
        dg1.DataMember = "Purchase_Item"
        icount.Text = "No. of Item=" & r
        Dim qty As Double = 0, rat As Double = 0

        If r <> 0 Then
            For i = 0 To r - 1
                ' Column 3 is the quantity in Issue_Item's column order. For example, rows holding
                ' 5 and 2.5 give "Total Quantity=7.5".
                qty = qty + dd.Tables("Purchase_item").Rows(i).Item(3)
            Next
        End If
        ' With no rows the loop is skipped and the label shows "Total Quantity=0".
        totq.Text = "Total Quantity=" & qty
    End Sub
    ''' <summary>
    ''' Removes every item row of the current issue whose commodity equals cnam1, including repeats
    ''' of that commodity, after confirmation, and then reloads the grid.
    ''' </summary>
    Private Sub dele_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele_item.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If


            If cno.Text = "" Or cnam1.Text.Trim = "" Then
                MsgBox(" Empty Field Data.")
            Else
                If MessageBox.Show("Confirm Deletion. yes/no. Data will not be recover after deletion.", "Delete", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                    Exit Sub
                End If
                st = "delete from  issue_Item where Commodity=? and Issue_Id=?"
                cmd = New OleDbCommand(st, cn)
                ' The parameter order follows the placeholders: commodity first, then issue id.
                cmd.Parameters.AddWithValue("?", cnam1.Text)
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.ExecuteNonQuery()
                st = "select * from Issue_Item where Issue_Id=" & CDbl(cno.Text)
                disp(st)
            End If
        Catch ex As Exception
            MsgBox("Improper Data" + ex.ToString)

        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the double-clicked row back into the entry fields by position, skipping cell 0, which
    ''' holds the issue id.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Header clicks arrive with RowIndex -1. The last row is also rejected and treated as
            ' the grid's blank new row, which exp_excel skips in the same way.
            If (e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1) Then
                MsgBox("Selection is wrong. Double click on cell")

                Exit Sub
            End If
            cnam1.Text = dg1.Rows(e.RowIndex).Cells(1).Value
            uni1.Text = dg1.Rows(e.RowIndex).Cells(2).Value
            qty1.Text = dg1.Rows(e.RowIndex).Cells(3).Value
            rem1.Text = dg1.Rows(e.RowIndex).Cells(4).Value
            loc1.Text = dg1.Rows(e.RowIndex).Cells(5).Value
        Catch ex As Exception
            MsgBox(" Database error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Updates the issue header by deleting its Issue_Master row and inserting it again from the
    ''' form fields; Issue_Item rows are not touched. The two commands run separately, so if the
    ''' insert fails, the delete is already in effect.
    ''' </summary>
    Private Sub modify_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modify_item.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            If cno.Text.Trim = "" Or sit.Text.Trim = "" Then
                MsgBox(" Empty Field Project.")
            Else
                st = "delete from  issue_master where Issue_Id=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.ExecuteNonQuery()
                st = "insert into Issue_Master values(?,?,?,?,?,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", cno.Text.Trim)
                cmd.Parameters.AddWithValue("?", cdat.Text.Trim)
                cmd.Parameters.AddWithValue("?", sit.Text.Trim)
                cmd.Parameters.AddWithValue("?", iBy.Text.Trim)
                cmd.Parameters.AddWithValue("?", tno.Text.Trim)
                cmd.ExecuteNonQuery()
                MsgBox("Successful Update.")
                tab1.Enabled = True

            End If

        Catch ex As Exception
            MsgBox(" Empty Field. " + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub clForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clForm.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Steps cno back to the previous issue number in its list. An empty number or an empty list
    ''' does nothing.
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim k As Integer
        Select Case cno.Text
            Case ""
            Case Else
                If (cno.Items.Count = 0) Then
                Else
                    k = cno.Items.IndexOf(cno.Text)
                    ' IndexOf returns -1 for text that is not in the list and 0 for the first
                    ' item, so both cases stop here.
                    If k < 1 Then Exit Sub
                    k = k - 1
                    ' Assigning an item's text selects it in the ComboBox, which raises
                    ' cno_SelectedIndexChanged and loads that issue.
                    cno.Text = cno.Items(k)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Steps cno forward. An empty number, or text not in the list (-1 + 1 = 0), selects the first
    ''' item. For the list 1, 2, 3 with "2" shown, k goes from 1 to 2 and "3" is chosen; "3" itself
    ''' stays.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim k As Integer = 0
        If (cno.Items.Count = 0) Then
        Else
            If cno.Text = "" Then
                k = 0
            Else
                k = cno.Items.IndexOf(cno.Text)
                If k = cno.Items.Count - 1 Then Exit Sub
                k = k + 1
            End If
            cno.Text = cno.Items(k)
        End If
    End Sub
    ''' <summary>
    ''' Prepares a new issue: reloads the id list, proposes max+1, disables tab1 until the header is
    ''' saved, and clears the fields, the totals and the grid.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Try
            st = "select  Issue_Id from Issue_Master order by Issue_Id"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            cno.Items.Clear()
            For i = 0 To r - 1
                cno.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next

            ds = New DataSet
            dg1.DataSource = ds
            st = "select max(Issue_Id) from Issue_Master"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "Issue_Master")
            ss = ds.Tables("Issue_Master").Rows(0).Item(0).ToString
            If ss = "" Then
                cno.Text = 1
            Else
                cno.Text = CDbl(ss) + 1
            End If
            tab1.Enabled = False

            sit.Text = ""
            iad.Text = ""
            txtitem.Text = ""
            txtqty.Text = ""
            cnam1.Text = ""

            totq.Text = ""
            Dim dd As New DataSet()
            dg1.DataSource = dd
        Catch ex As Exception
            MsgBox(" Empty Field. " + ex.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Builds the print data for the current issue and opens RepotPRINT. Issue_Print is emptied
    ''' first so that it holds only this issue's joined header-and-item rows. Type and stPrint are
    ''' set before the report window is created.
    ''' </summary>
    Private Sub printItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printItem.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            st = "delete from Issue_Print"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into Issue_Print select m.*,Commodity,Unit,Qty,ItemRem,SiteName from Issue_Master m ,Issue_item i where " + _
                "m.Issue_Id=? AND m.Issue_Id=i.Issue_Id"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cno.Text)
            cmd.ExecuteNonQuery()
            Type = "issue"
            st = "select * from Issue_print order by Commodity"
            stPrint = st
            Dim c As New RepotPRINT
            c.Show()

        Catch ex As Exception
            MsgBox(" Empty Field / Database / Duplicte Value Error " + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub
    ''' <summary>
    ''' Releases a COM reference and forces a collection. obj is passed ByVal, so setting it to
    ''' Nothing clears only the local copy.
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
    ''' <summary>
    ''' Writes the grid to report.xls through Excel automation: headers go in row 1 and data starts
    ''' in row 2. Excel is then closed, its objects are released, and the file is opened in a new
    ''' Excel process. On failure, QuitExcel receives whichever objects were created.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim a, b As Integer
        Dim appExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim wbExcel As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim wsExcel As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            Dim misValue As Object = System.Reflection.Missing.Value
            appExcel = New Microsoft.Office.Interop.Excel.Application()
            wbExcel = _
            appExcel.Workbooks.Add(misValue)
            wsExcel = CType(wbExcel.Sheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
            For a = 0 To (dg1.ColumnCount - 1)
                wsExcel.Cells(1, a + 1) = dg1.Columns(a).HeaderText
            Next
            ' RowCount - 2 stops before the last grid row, the same row dg1_CellDoubleClick treats
            ' as blank.
            For a = 0 To dg1.RowCount - 2
                For b = 0 To (dg1.ColumnCount - 1)
                    ' A leading apostrophe makes Excel store the value as text. For example, a
                    ' column headed "Issue_Date" keeps its date text as typed, and a "code" column
                    ' keeps leading zeros.
                    If dg1.Columns(b).HeaderText.ToLower.Contains("dat") Then
                        wsExcel.Cells(a + 2, b + 1) = "'" + dg1.Item(b, a).Value.ToString()
                    Else
                        wsExcel.Cells(a + 2, b + 1) = dg1.Item(b, a).Value.ToString()
                    End If
                    If dg1.Columns(b).HeaderText.ToLower.Contains("code") Then
                        wsExcel.Cells(a + 2, b + 1) = "'" + dg1.Item(b, a).Value.ToString()
                    End If
                Next
            Next
            wsExcel.Cells.EntireColumn.AutoFit()
            ' GetFullPath resolves "report.xls" against the process's current directory, and the
            ' same full path is passed to excel.exe below.
            wsExcel.SaveAs(IO.Path.GetFullPath("report.xls"), misValue, misValue, misValue, misValue, _
             misValue, misValue, misValue, misValue, misValue)
            wbExcel.Close(misValue, misValue, misValue)
            appExcel.Quit()
            releaseObject(appExcel)
            releaseObject(wbExcel)
            releaseObject(wsExcel)
            appExcel = Nothing
            MsgBox("You can find the file report.xls")
            System.Diagnostics.Process.Start("excel.Exe", """" & IO.Path.GetFullPath("report.xls") & """")
        Catch ex As Exception
            MsgBox(ex.ToString)
            QuitExcel(appExcel, wbExcel, wsExcel)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Fills poItem with the distinct commodities used by the item-based report.
    ''' </summary>
    Private Sub poItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles poItem.Click
        st = "select distinct Commodity from CommoLocation order by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        poItem.Items.Clear()
        For i = 0 To r - 1
            poItem.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub
    Private Sub poItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles poItem.SelectedIndexChanged
    End Sub
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim c As New SetOpening
        c.Show()
    End Sub
    ''' <summary>
    ''' Runs a report query into dg1 under the table name "chal" and shows the row count. With no
    ''' rows, the grid stays empty and a message appears. The parameter st hides the field of the
    ''' same name.
    ''' </summary>
    Sub showMaster(ByVal st As String)
        Try
            Dim dd As New DataSet()
            dg1.DataSource = dd
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(dd, "chal")
            If r Then
                dg1.DataSource = dd
                dg1.DataMember = "chal"
                icount.Text = "No. of Item=" & r
            Else
                MsgBox("No Data Found.")
            End If
        Catch ex As Exception
            MsgBox("Duplicate Issue No. or Empty Data or Improper Data Enter. Check Properly." + Environment.NewLine + ex.ToString)
        End Try

    End Sub
    Private Sub allM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allM.Click

        ' The inner join gives one row per issued item, so issues without items do not appear.
        st = "select m.*,Commodity,Unit,Qty,ItemRem,SiteName from Issue_Master m, Issue_Item i where m.Issue_Id=i.Issue_Id order by m.Issue_Id"
        showMaster(st)
    End Sub
    Private Sub Period_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Period.Click
        ' cdate converts both the stored Issue_Date and the dat1/dat2 text, so the range is
        ' compared as dates rather than as strings.
        st = "select m.*,Commodity,Unit,Qty,ItemRem,SiteName from Issue_Master m, Issue_Item i where cdate(Issue_Date) between cdate('" + dat1.Text + "') and cdate('" + dat2.Text + "') and m.Issue_Id=i.Issue_Id order by m.Issue_Id"
        showMaster(st)
    End Sub

    Private Sub sitebase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sitebase.Click
        If sit.Text = "" Then
            MsgBox("Project Name not Selected.")
            Exit Sub
        End If
        ' Adds the project filter. Doubling single quotes keeps a project name that contains an
        ' apostrophe inside the SQL literal.
        st = "select m.*,Commodity,Unit,Qty,ItemRem,SiteName from Issue_Master m, Issue_Item i where cdate(Issue_Date) between cdate('" + dat1.Text + "') and cdate('" + dat2.Text + "') and IssueToProject='" + sit.Text.Replace("'", "''") + "' and m.Issue_Id=i.Issue_Id order by m.Issue_Id"
        showMaster(st)
    End Sub
    Private Sub itemBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemBase.Click
        If poItem.Text = "" Then
            MsgBox("Item not Selected.")
            Exit Sub
        End If
        ' Same date range as Period, filtered to the commodity chosen in poItem, with single
        ' quotes doubled in the same way.
        st = "select m.*,Commodity,Unit,Qty,ItemRem,SiteName from Issue_Master m, Issue_Item i where cdate(Issue_Date) between cdate('" + dat1.Text + "') and cdate('" + dat2.Text + "') and  Commodity='" + poItem.Text.Replace("'", "''") + "' and m.Issue_Id=i.Issue_Id order by m.Issue_Id"
        showMaster(st)
    End Sub
    ''' <summary>
    ''' Opens SetDocumentIssue for the current issue number, first creating the Photo folder under
    ''' the startup path if it is missing.
    ''' </summary>
    Private Sub saveDocu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveDocu.Click
        Dim bb As SetDocumentIssue
        If cno.Text.Trim = "" Then
            MsgBox(" Empty Field Data.")
            Exit Sub
        End If
        If cno.Text <> "" Then
            If Not System.IO.Directory.Exists(Application.StartupPath + "\Photo") Then System.IO.Directory.CreateDirectory(Application.StartupPath + "\Photo")
            bb = New SetDocumentIssue()
            bb.bno = cno.Text
            bb.Show()
        Else
            MsgBox("Issue ID Not Given.")
        End If
    End Sub

    Private Sub iBy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles iBy.Click
        ' Each click reloads iBy with the issuers already recorded in Issue_Master.
        st = "select distinct IssuedBy from Issue_Master order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        iBy.Items.Clear()
        For i = 0 To r - 1
            iBy.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub
    Private Sub iBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iBy.SelectedIndexChanged

    End Sub
    Private Sub tno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tno.Click
        ' Each click reloads tno with the vehicle values already recorded in Issue_Master.
        st = "select distinct Vehicle from Issue_Master order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        tno.Items.Clear()
        For i = 0 To r - 1
            tno.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub loc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loc1.Click

    End Sub

    Private Sub loc1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loc1.SelectedIndexChanged

    End Sub
End Class
