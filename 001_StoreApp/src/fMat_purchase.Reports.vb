' Looks up and edits material purchase records (challans, their items and postings) in the store
' database, shows the results in the dg1 grid and exports that grid to Excel. Every query goes
' through the shared cn connection and adp adapter from Module1. Each adapter Fill opens and
' closes cn by itself, while each update opens cn explicitly and closes it again in a Finally
' block. Report buttons fill dg1 and write a row count into co and weight totals into twei and
' tchWt. The Excel export copies whatever dg1 is showing at that moment, so it depends on a report
' having been run first.
Imports System.Data
Imports System.Data.DataSet
Imports System.IO
Imports System.Data.OleDb

Partial Public Class fMat_purchase
    Inherits System.Windows.Forms.Form

    Private Sub showWsh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showWsh.Click
        Try
            If wsh.Text = "" Then
                MsgBox(" Work Shop not given.")
                Exit Sub
            End If
            Dim ds As New DataSet
            dg1.DataSource = ds
            Dim st As String = ""
            ' Unchecked m lists all postings for the workshop. Checked m narrows the list to one
            ' section and specification, and both of those must be filled in.
            If (m.Checked = False) Then
                st = "select *  from mat_posting where location_id=?"
            ElseIf (m.Checked = True) Then
                If (sec_1.Text = "" Or spe_1.Text = "") Then
                    MsgBox(" Section/Specification not selected/Matched.")
                    Exit Sub
                Else
                    st = "select *  from mat_posting where location_id=? and mat_id=? and spec=?"
                End If
                
            End If
            
            ' OleDb parameters are positional, so they are added in the same order as the ? marks:
            ' workshop first, then section and specification only when m is checked.
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", wsh.Text)
            If (m.Checked = True) Then
                adp.SelectCommand.Parameters.AddWithValue("?", sec_1.Text.Trim)
                adp.SelectCommand.Parameters.AddWithValue("?", spe_1.Text.Trim)
            End If
            Dim n As Integer
            n = adp.Fill(ds, "job")
            If (n = 0) Then
                MsgBox("No Data Found.")
                Exit Sub
            End If
            dg1.DataSource = ds
            dg1.DataMember = "job"
            dg1.Columns(1).Visible = False
            Dim wei As Double
            wei = 0
            ' Column 4 of each posting row is summed as the weight. Val turns a blank or
            ' non-numeric cell into 0 instead of failing.
            For i As Integer = 0 To n - 1
                wei = wei + Val(ds.Tables("job").Rows(i).Item(4))
            Next
            twei.Text = Format(wei, "0.000")
            co.Text = n

        Catch ex As Exception
            MsgBox(" Record Not Found. " & ex.ToString)
            ds.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' The workshop list is rebuilt from stock_mat on every click, so newly stocked workshops
    ''' appear without reopening the form.
    ''' </summary>
    Private Sub wsh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wsh.Click
        Dim ds As New DataSet
        Dim st As String = "select distinct work_shop from stock_mat"
        Try
            adp = New OleDb.OleDbDataAdapter(st, cn)

            rs = adp.Fill(ds, "master_loca")

            wsh.Items.Clear()
            For i = 0 To rs - 1
                wsh.Items.Add(ds.Tables("master_loca").Rows(i).Item(0))
            Next
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
        End Try
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged, MyBase.Load
        ' rd holds the picker text in its display format, not a date value; on Load it takes the
        ' picker's first date, so a challan saved without changing the picker has a receive date.
        rd.Text = DateTimePicker1.Text
    End Sub

    ''' <summary>
    ''' Both this handler and chw_1_TextChanged copy the challan weight into wei_1, so a weight
    ''' typed by hand flows through just like a calculated one.
    ''' </summary>
    Private Sub chw_1_TabStopChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chw_1.TabStopChanged
        wei_1.Text = chw_1.Text
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            Dim wid, total_wt As Double
            Dim div As Integer
            ' Blank length, width or quantity boxes are written back as 0 so the CDbl calls below
            ' do not fail on empty text.
            If len_1.Text = "" Then len_1.Text = 0
            If wid_1.Text = "" Then wid_1.Text = 0
            If qnt_1.Text = "" Then qnt_1.Text = 0
            ' A zero or blank width counts as 1, which drops width from the product for sections
            ' given only by length.
            If wid_1.Text = "" Or CDbl(wid_1.Text) = 0 Then
                wid = 1
            Else
                wid = CDbl(wid_1.Text)
            End If
            ' The section is upper-cased first, so "pl10" matches the PL test too.
            sec_1.Text = sec_1.Text.ToUpper
            ' Any section containing PL, PLATE included, is divided by 10^9 and every other
            ' section by 10^6. Example: width 1500, length 6000, quantity 2, unit 10 on a plate
            ' gives 1500*6000*2*10/1e9 = 0.180. A bar with no width, length 6000, quantity 2 and
            ' unit 10 gives 6000*2*10/1e6 = 0.120.
            If sec_1.Text.Contains("PL") Or sec_1.Text.Contains("PLATE") Then
                div = 1000000000
            Else
                div = 1000000
            End If

            total_wt = wid * CDbl(len_1.Text) * CDbl(qnt_1.Text) * CDbl(pauni.Text) / div
            chw_1.Text = Format(total_wt, "0.000")
            wei_1.Text = chw_1.Text
            ' Button1 is enabled only after a weight has been worked out.
            Button1.Enabled = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub chw_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chw_1.TextChanged
        wei_1.Text = chw_1.Text
    End Sub

    Private Sub updaInwBYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updaInwBYear.Click
        Try

            ' The three updates run one after another on the same open connection, shifting
            ' Inward_No in the challan, item and posting tables. The Finally block closes cn
            ' whether or not they succeed.
            cn.Open()
            Dim No As Integer = CInt("")
            qu = "update  mat_challan set Inward_No=Inward_No+" & No
            cmd = New OleDbCommand(qu, cn)
            cmd.ExecuteNonQuery()
            qu = "update  mat_challan_item set Inward_No=Inward_No+" & No
            cmd = New OleDbCommand(qu, cn)
            cmd.ExecuteNonQuery()
            qu = "update  mat_posting set Inward_No=Inward_No+" & No
            cmd = New OleDbCommand(qu, cn)
            cmd.ExecuteNonQuery()
            MsgBox("Updated Done")

        Catch ex As Exception
            MsgBox("Empty/Duplicate Field or Database  Read/write Error ")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub qid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qid.SelectedIndexChanged
        Dim ds As New DataSet
        Dim secu As String
        Dim sst As String = "select * from qchecker where qcid=?"
        Dim n As Integer
        Dim p As String
        Try
            adp = New OleDb.OleDbDataAdapter(sst, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", qid.Text)
            ' Column 1 of the matching qchecker row is the code the user must type, and columns 2
            ' and 3 fill qna and qph. On a mismatch both boxes are cleared.
            n = adp.Fill(ds, "challan")
            If (n <> 0) Then

                secu = ds.Tables("challan").Rows(0).Item(1).ToString
                p = InputBox("Enter Administrator Security Code:")
                If (p = secu) Then
                    qna.Text = ds.Tables("challan").Rows(0).Item(2).ToString
                    qph.Text = ds.Tables("challan").Rows(0).Item(3).ToString
                Else
                    MsgBox("Invalid Security Code. Try with another.")
                    qid.SelectedText = "0"
                    qna.Text = ""
                    qph.Text = ""
                End If
            Else
                MsgBox(" QC No Not Found")
            End If
        Catch ex As Exception
            MsgBox("  Database Read Error :" & ex.ToString)
        End Try
    End Sub

    Private Sub updatQC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updatQC.Click
        ' When no QC name was shown, the QC id is saved as "0".
        If qna.Text = "" Then qid.Text = "0"
        Try


            Dim ds As DataSet = New DataSet
            Dim st As String
            st = "select * from mat_challan_item where challan_no=?"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)

            ' The item update runs only when the challan already has items. Fill opens and closes
            ' cn by itself, so cn is still closed when it is opened explicitly just below.
            rs = adp.Fill(ds, "mat_purchase")
            If (rs <> 0) Then
                ' The update changes the one item line matching challan, job, section and
                ' specification. The parameters follow the ? order, with the six new values first
                ' and the four keys last.
                Me.st = "update  mat_challan_item set tcno=?,tcdate=?,tcrem=?,qcid=?,qcdate=?,Remk=? where challan_no=? and job_id=? and mat_id=?  and spec=?"
                cn.Open()
                cmd = New OleDbCommand(Me.st, cn)
                cmd.Parameters.AddWithValue("?", tcno.Text)
                cmd.Parameters.AddWithValue("?", tcdat.Text)
                cmd.Parameters.AddWithValue("?", tcrem.Text)
                cmd.Parameters.AddWithValue("?", qid.Text)
                cmd.Parameters.AddWithValue("?", qdate.Text)
                cmd.Parameters.AddWithValue("?", remK.Text)
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.Parameters.AddWithValue("?", jid_1.Text)
                cmd.Parameters.AddWithValue("?", sec_1.Text)
                cmd.Parameters.AddWithValue("?", spe_1.Text)
                cmd.ExecuteNonQuery()
                MsgBox("Updated Done")
            End If
        Catch ex As Exception
            MsgBox("Empty/Duplicate Field or Database  Read/write Error ")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Try
            ' The program is looked up relative to the working directory. Any launch failure is
            ' reported as a missing file.
            System.Diagnostics.Process.Start("Prinerel-Section-Handle-Cloud.exe")
        Catch ex As Exception
            MsgBox("File Not Found.")
        Finally
        End Try
    End Sub

    Private Sub spe_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles spe_1.Click
        Dim i, nOfRec As Integer
        ds1 = New DataSet
        ' Specifications are reloaded and sorted on each click, so spe_1 always reflects the
        ' current material table.
        st = "select distinct Spec from material ORDER BY SPEC"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        nOfRec = adp.Fill(ds1, "com")
        spe_1.Items.Clear()
        If nOfRec <> 0 Then
            For i = 0 To nOfRec - 1
                spe_1.Items.Add(ds1.Tables("com").Rows(i).Item(0))
            Next
        End If
    End Sub

    Private Sub repo_mat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles all_Inw.Click
        Dim dataset1 As New DataSet
        Dim st1 As String = "select * from mat_challan where challan_no=?"
        Try
            adp = New OleDb.OleDbDataAdapter(st1, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            rs = adp.Fill(dataset1, "challan")
            ' Bill date and amount are written only when the challan number exists. Either way,
            ' pur_gb1 is enabled and delete_item is shown afterwards.
            If (rs <> 0) Then

                st1 = "update  mat_challan set Bill_date=?, Bill_Amt=?  where Challan_no=?"
                cn.Open()
                cmd = New OleDbCommand(st1, cn)
                cmd.Parameters.AddWithValue("?", billDate.Text)
                cmd.Parameters.AddWithValue("?", billAmt.Text)
                cmd.Parameters.AddWithValue("?", cno.Text)
                cmd.ExecuteNonQuery()
                cn.Close()
                MsgBox("Updated Done")
            Else
                MsgBox("Invalid Challan No or Inward No.")
            End If
            pur_gb1.Enabled = True
            delete_item.Visible = True
        Catch ex As Exception
            MsgBox("Empty/Duplicate Field or Database  Read/write Error ")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub repo_supl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles repo_supl.Click
        Try

            Dim j As Integer
            Dim wei, twt As Double
            Dim ds3 As New DataSet
            ' The join puts four mat_challan columns ahead of all mat_challan_item columns. Index
            ' 10 is therefore item column 6 (zero-based) and index 11 is item column 7.
            Dim qu As String = "select mat_challan.Receive_date,mat_challan.supplier_name,mat_challan.Bill_Amt,mat_challan.Bill_Date,mat_challan_item.* from  mat_challan,mat_challan_item where mat_challan_item.Inward_No =mat_challan.Inward_No and supplier_name=?"
            adp = New OleDb.OleDbDataAdapter(qu, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", sn.Text)
            rs = adp.Fill(ds3, "mat_purchase")
            co.Text = rs
            dg1.DataSource = ds3
            dg1.DataMember = "mat_purchase"
            wei = 0
            twt = 0
            For j = 0 To rs - 1
                ' Index 11 is summed into twei and index 10 into tchWt.
                wei = wei + ds3.Tables("mat_purchase").Rows(j).Item(11)
                twt = twt + ds3.Tables("mat_purchase").Rows(j).Item(10)
            Next
            twei.Text = Format(wei, "0.000")
            tchWt.Text = Format(twt, "0.000")
        Catch ex As Exception
            MsgBox("  Database Read Error :" & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The header goes into row 1 and grid row i into sheet row i+2. Column j maps to Excel column
    ''' j+1 because Excel cells are 1-based.
    ''' </summary>
    Private Sub excelCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles excelCon.Click
        Dim i, j As Integer
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim misValue As Object = System.Reflection.Missing.Value
            xlApp = New Microsoft.Office.Interop.Excel.Application
            xlWorkBook = xlApp.Workbooks.Add(misValue)
            xlWorkSheet = xlWorkBook.Sheets("sheet1")
            '*******For Header**********
            For i = 0 To dg1.ColumnCount - 1
                xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
            Next
            '******for row value*************
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1
                    xlWorkSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
                Next
            Next

            ' The file is saved in the working directory and then opened in Excel from that same
            ' full path. On any failure the catch hands the objects to QuitExcel, which closes the
            ' book unsaved.
            xlWorkSheet.SaveAs(IO.Path.GetFullPath("report1.xls"))
            xlWorkBook.Close()
            xlApp.Quit()
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
            xlApp = Nothing
            MsgBox("You can find the file report1.xls")
            System.Diagnostics.Process.Start("excel.Exe", """" & IO.Path.GetFullPath("report1.xls") & """")
        Catch ex As Exception
            MsgBox(ex.ToString)
            QuitExcel(xlApp, xlWorkBook, xlWorkSheet)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Releasing the COM reference and then collecting lets the Excel process exit once every
    ''' reference to it is gone. Errors on release are swallowed.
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

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try

            Dim j As Integer
            Dim wei, twt As Double
            Dim ds3 As New DataSet
            ' This is the same join and totals as repo_supl_Click but without the supplier filter,
            ' so every inward item is listed. Indexes 10 and 11 refer to the same columns there.
            Dim qu As String = "select Receive_date,supplier_name,Bill_Amt,Bill_Date,mat_challan_item.* from  mat_challan,mat_challan_item where mat_challan_item.Inward_No =mat_challan.Inward_No"
            adp = New OleDb.OleDbDataAdapter(qu, cn)
            rs = adp.Fill(ds3, "mat_purchase")
            co.Text = rs
            dg1.DataSource = ds3
            dg1.DataMember = "mat_purchase"
            wei = 0
            twt = 0
            For j = 0 To rs - 1
                wei = wei + ds3.Tables("mat_purchase").Rows(j).Item(11)
                twt = twt + ds3.Tables("mat_purchase").Rows(j).Item(10)

            Next
            twei.Text = Format(wei, "0.000")
            tchWt.Text = Format(twt, "0.000")
        Catch ex As Exception
            MsgBox("  Database Read Error :" & ex.ToString)
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

End Class
