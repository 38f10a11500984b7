' Handles the item and posting steps of a material purchase challan. It can draw a plate as a
' rectangular DXF outline and open it in a CAD program. It also saves challan item rows to
' mat_challan_item through OleDb and then rebuilds the grid and weight totals. Once the items are
' saved, the post button switches to a posting panel. There, a material's weight is split across
' locations in mat_posting_tmp until the remaining weight in iwei reaches zero, and then
' post_end_Click is called. The form-level fields cn, adp, cmd and rs are reused by every handler,
' and the save and post handlers close cn in their Finally blocks.
Imports System.IO
Partial Public Class fMat_purchase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects siz in the form "heightxwidth"; for example, "100x50" gives ht=100 and wd=50. If
    ''' there is no "x", IndexOf returns -1, Substring throws, and the catch reports "Data Error".
    ''' </summary>
    Sub draw(ByVal mna As String, ByVal siz As String)
        Dim e As Integer
        Dim i As Integer

        Dim x1, y1 As Double
        Dim x2, y2 As Double
        Dim ht, wd, a, c1 As Double
        Try
            ' Or evaluates both sides, so an empty size is rejected even when the name contains
            ' "plate".
            If mna.ToLower.Trim.Contains("plate") = False Or siz.Trim = "" Then
                ss1.Items(0).Text = " Accessable only for Plate or proper value not specified."
                Exit Sub
            End If

            ' fn first serves as the DXF file name, and later it becomes the command line passed
            ' to Shell.
            fn = "p" & "-" & cno.Text & "-" & siz & ".dxf"
            ss = siz.ToLower
            ' a and c1 offset the rectangle by 2 units from the origin on both axes.
            a = 2
            c1 = 2
            e = ss.IndexOf("x")
            ht = CDbl(ss.Substring(0, e))
            e = e + 1
            wd = CDbl(ss.Substring(e, ss.Length - e))
            ' The message is shown before start_part and the line writing run, so it appears even
            ' if writing later fails.
            MsgBox(fn & "- file created.")
            Call start_part()

            ' Each pass emits one edge of the rectangle. With 100x50, the edges run (2,2)-(102,2),
            ' (102,2)-(102,52), (102,52)-(2,52) and (2,52)-(2,2), which closes the outline.
            For i = 1 To 4

                Select Case i
                    Case 1

                        x1 = a
                        y1 = c1
                        x2 = ht + a
                        y2 = c1

                    Case 2
                        x1 = ht + a
                        y1 = c1
                        x2 = ht + a
                        y2 = wd + c1

                    Case 3
                        x1 = ht + a
                        y1 = wd + c1
                        x2 = a
                        y2 = wd + c1

                    Case 4
                        x1 = a
                        y1 = wd + c1
                        x2 = a
                        y2 = c1

                End Select
                ' Writes DXF group code/value pairs: 0 starts a LINE entity, 8 sets layer "0",
                ' 10/20/30 give the start x/y/z and 11/21/31 give the end x/y/z, with z fixed at
                ' 0.
                sw.WriteLine(0)
                sw.WriteLine("LINE")
                sw.WriteLine(8)
                sw.WriteLine(0)
                sw.WriteLine(10)
                sw.WriteLine(x1)
                sw.WriteLine(20)
                sw.WriteLine(y1)
                sw.WriteLine(30)
                sw.WriteLine(0)
                sw.WriteLine(11)
                sw.WriteLine(x2)
                sw.WriteLine(21)
                sw.WriteLine(y2)
                sw.WriteLine(31)
                sw.WriteLine(0)

            Next
            ' end_part runs before the CAD launch so the file is finished when the program opens
            ' it.
            Call end_part()
            fn = "C:\AutoCAD 2007\acad.exe  " & fn
            Shell(fn, 1)
        Catch ex As Exception
            ss1.Items(0).Text = " Data Error "
        End Try
    End Sub
    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        Dim s As String
        Dim row As Integer
        Dim ds As DataSet
        Dim ra As Integer
        Dim t, ch As Double
        Try
            Dim c As String

            ' A challan number and an inward number are both required, because every item row is
            ' keyed by them.
            If cno.Text = "" Or cno.Text = "0" Or inw_no.Text = "" Then
                ss1.Items(0).Text = " Fields are Empty."
                MsgBox("Challan No. is invalid.")
                Exit Sub
            End If
            ' Blank numeric fields are set to "0" so the insert never passes empty strings for
            ' those columns.
            If qnt_1.Text.Trim = "" Then
                qnt_1.Text = 0
            End If
            If len_1.Text.Trim = "" Then
                len_1.Text = "0"
            End If
            If wid_1.Text.Trim = "" Then
                wid_1.Text = 0
            End If
            If jid_1.Text = "" Then
                jid_1.Text = "0"
            End If
            If chw_1.Text.Trim = "" Then
                chw_1.Text = "0"
            End If
            ' Weighment is the only numeric field that may not be blank or zero; the totals below
            ' are summed from it.
            If wei_1.Text.Trim = "" Or wei_1.Text.Trim = "0" Then
                MsgBox("Weighment is empty.")
                Exit Sub
            End If

            c = "insert into mat_challan_item values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cn.Open()
            cmd = New OleDb.OleDbCommand(c, cn)
            ' OleDb binds "?" markers by position, so this array order must match the column order
            ' of mat_challan_item. Weighment is at index 7 and chw_1 at index 6, and the totals
            ' loop below relies on those indexes.
            For Each v As String In New String() {cno.Text, jid_1.Text, sec_1.Text, qnt_1.Text, len_1.Text, wid_1.Text, chw_1.Text, wei_1.Text, inw_no.Text, rd.Text, spe_1.Text, tcno.Text, tcdat.Text, tcrem.Text, qid.Text, qdate.Text, remK.Text}
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
            ss1.Items(0).Text = " Material " & sec_1.Text & "  saved."
            ds = New DataSet
            s = "select * from mat_challan_item where challan_no=?"

            adp = New OleDb.OleDbDataAdapter(s, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            ' Fill returns the number of rows loaded, and rs then serves as the loop bound and the
            ' item count shown in co.
            rs = adp.Fill(ds, "mat_purchase")
            co.Text = rs
            dg1.DataSource = ds
            dg1.DataMember = "mat_purchase"
            delete_item.Visible = True
            ch = 0 : t = 0
            ' Column 7 (weighment) is summed into twei and column 6 (chw_1) into tchWt. For
            ' example, two rows weighing 1.5 and 2.25 give twei "3.750".
            For row = 0 To rs - 1
                ch = ch + ds.Tables("mat_purchase").Rows(row).Item(7)
                t = t + ds.Tables("mat_purchase").Rows(row).Item(6)
            Next
            twei.Text = Format(ch, "0.000")
            tchWt.Text = Format(t, "0.000")
            ' The header's Total_Wt is overwritten with the freshly summed weighment, so it always
            ' reflects every saved item.
            c = "update mat_challan set Total_Wt=? where Challan_no=?"
            cmd = New OleDb.OleDbCommand(c, cn)
            cmd.Parameters.AddWithValue("?", twei.Text)
            cmd.Parameters.AddWithValue("?", cno.Text)
            ra = cmd.ExecuteNonQuery()
            ' Posting becomes available only after a successful save.
            post_bt.Enabled = True
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error " & ex.ToString
            MsgBox(" Empty/Duplicate Field." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Switches the form from item entry to posting, then reloads the posting grid, the challan
    ''' item totals and the list of materials that can be posted.
    ''' </summary>
    Private Sub bpost_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles post_bt.Click
        Dim s As String
        Dim row As Integer
        Dim ds1, ds, ds2 As DataSet
        Dim t, ch As Double
        Try
            cn.Open()
            pur_gb1.Enabled = False
            post_gb.Enabled = True
            ds1 = New DataSet
            post_dg.DataSource = ds1
            sec.Enabled = True
            lid_1.Text = ""
            ds = New DataSet

            s = "select Inward_No,mat_id,spec,location_id,weight from mat_posting_tmp where Inward_No=?"
            adp = New OleDb.OleDbDataAdapter(s, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", inw_no.Text)
            ' Leftover temporary postings for this inward number are shown, and their weights
            ' (column 4) are summed into twei_1.
            rs = adp.Fill(ds, "com")
            post_dg.DataSource = ds
            post_dg.DataMember = "com"

            ch = 0

            For row = 0 To rs - 1
                ch = ch + ds.Tables("com").Rows(row).Item(4)
            Next
            twei_1.Text = Format(ch, "0.000")

            co.Text = rs
            ds = New DataSet
            s = "select * from mat_challan_item where challan_no=?"

            adp = New OleDb.OleDbDataAdapter(s, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            rs = adp.Fill(ds, "mat_purchase")

            dg1.DataSource = ds
            dg1.DataMember = "mat_purchase"
            delete_item.Visible = True
            ch = 0 : t = 0
            For row = 0 To rs - 1
                ch = ch + ds.Tables("mat_purchase").Rows(row).Item(7)
                t = t + ds.Tables("mat_purchase").Rows(row).Item(6)
            Next
            twei.Text = Format(ch, "0.000")
            tchWt.Text = Format(t, "0.000")
            ' dg1 is rebound to every item under the inward number, which replaces the
            ' challan-only view loaded just above; the totals still come from the challan query.
            s = "select * from mat_challan_item where inward_no=?"
            adp = New OleDb.OleDbDataAdapter(s, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", inw_no.Text)
            ds2 = New DataSet
            rs = adp.Fill(ds2, "com")
            dg1.DataSource = ds2
            dg1.DataMember = "com"

            ch = 0
            ' Grouping by mat_id gives one entry per material, and those entries fill the sec list
            ' used for posting.
            s = "select mat_id,sum(weighment) from mat_challan_item where inward_no=? group by mat_id"
            adp = New OleDb.OleDbDataAdapter(s, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", inw_no.Text)
            ds2 = New DataSet
            rs = adp.Fill(ds2, "com")
            sec.Items.Clear()
            For row = 0 To rs - 1
                sec.Items.Add(ds2.Tables("com").Rows(row).Item(0))
            Next

            ' Has no WHERE clause, so every row in mat_posting_tmp is removed; the grid keeps
            ' showing the rows already loaded because the DataSet is disconnected.
            s = "delete from mat_posting_tmp"
            cmd = New OleDb.OleDbCommand(s, cn)
            cmd.ExecuteNonQuery()

            stock_flag = 0
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error " & ex.ToString
            MsgBox(" Empty/Duplicate Field." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Refills the section list from the material table on every click, so it always shows current
    ''' data.
    ''' </summary>
    Private Sub sec_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sec_1.Click
        Dim row, rs As Integer
        Dim ds As DataSet
        Dim s As String
        Try
            ds = New DataSet

            s = "select distinct sec from material ORDER BY SEC"

            adp = New OleDb.OleDbDataAdapter(s, cn)
            rs = adp.Fill(ds, "com")
            ' The list is cleared before the row count is checked, so an empty table leaves it
            ' empty.
            sec_1.Items.Clear()
            If rs = 0 Then
                Exit Sub
            End If
            For row = 0 To rs - 1
                sec_1.Items.Add(ds.Tables("com").Rows(row).Item(0))
            Next
        Catch ex As Exception
            MsgBox(" Selection  Error." & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a section clears the quantity fields and loads that section's spec and unit from
    ''' the first matching material row.
    ''' </summary>
    Private Sub sec_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sec_1.SelectedIndexChanged
        bsave_1.Enabled = True
        Try

            len_1.Text = "" : qnt_1.Text = "" : wid_1.Text = "" : chw_1.Text = "" : wei_1.Text = ""
            Dim ds As New DataSet
            Dim r As Integer
            ds = New DataSet
            Dim s As String
            s = "select * from material where sec=?"

            adp = New OleDb.OleDbDataAdapter(s, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", sec_1.Text)
            r = adp.Fill(ds, "com")
            If r <> 0 Then
                spe_1.Text = ds.Tables("com").Rows(0).Item(1)
                pauni.Text = ds.Tables("com").Rows(0).Item(2)
            Else
                ' With no match, the unit is set to 0 and the spec is cleared.
                pauni.Text = 0 : spe_1.Text = ""
            End If

        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
        End Try
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick

        Try
            ' Rejects header clicks (index -1) and the last grid row.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If

            ' Cell indexes follow the insert column order. Cells 8 and 9 (inward number and rd)
            ' are skipped, so clicking a row does not change them.
            jid_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(1).Value)
            sec_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(2).Value)
            qnt_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(3).Value)
            len_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(4).Value)
            wid_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(5).Value)
            chw_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(6).Value)
            wei_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(7).Value)

            spe_1.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(10).Value)
            tcno.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(11).Value)
            tcdat.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(12).Value)
            tcrem.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(13).Value)
            qid.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(14).Value)
            qdate.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(15).Value)
            remK.Text = Convert.ToString(dg1.Rows(e.RowIndex).Cells(16).Value)
            delete_item.Enabled = True
        Catch ex As Exception
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Posts part of the current material's remaining weight (iwei) to the location in wsh_1, then
    ''' refreshes the posting grid and its total.
    ''' </summary>
    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        Dim s As String
        Dim row As Integer
        Dim ds As DataSet
        Dim t, wtd, wtd1 As Double
        Try
            Dim c As String

            wsh_1.Text = wsh_1.Text.ToUpper
            If wsh_1.Text.Trim = "" Or wei.Text = "" Or wei.Text = "0" Then
                MsgBox(" Material is already posted or Not Properly entered.")
                Exit Sub
            End If
            cn.Open()
            wtd = CDbl(wei.Text) : wtd1 = iwei
            ' Both values are rounded to three decimals through Format before comparing, so tiny
            ' floating-point differences do not block a weight that exactly equals the remainder;
            ' 12.3456 becomes 12.346.
            wtd = Format(wtd, "0.000") : wtd1 = Format(wtd1, "0.000")
            ' Exiting here leaves cn open until Finally closes it.
            If wtd > wtd1 Then
                MsgBox(" Weight is higher than original weight. Re-Enter weight.")
                Exit Sub
            End If
            c = "insert into mat_posting_tmp values(?,?,?,?,?,?,?,?)"

            cmd = New OleDb.OleDbCommand(c, cn)
            ' The positional parameter order must match mat_posting_tmp's columns.
            For Each v As String In New String() {cno.Text, jid_1.Text, sec.Text, wsh_1.Text, wei.Text, inw_no.Text, inw_dat.Text, spe.Text}
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
            ' Lowers the remaining weight by the posted amount; for example, 20 minus 12.5 leaves
            ' 7.5, and that value goes back into wei for the next posting.
            iwei = iwei.ToString - Val(wei.Text)
            wei.Text = iwei
            ' The material list stays locked until the whole weight of the current material has
            ' been placed.
            If iwei = 0 Then
                sec.Enabled = True

            Else
                sec.Enabled = False
            End If

            ds = New DataSet

            ' This reload filters by challan number, while the post handler filtered temporary
            ' rows by inward number.
            s = "select challan_no,mat_id,spec,location_id,weight from mat_posting_tmp where challan_no=?"
            adp = New OleDb.OleDbDataAdapter(s, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            rs = adp.Fill(ds, "com")
            post_dg.DataSource = ds
            post_dg.DataMember = "com"

            t = 0

            For row = 0 To rs - 1
                t = t + (ds.Tables("com").Rows(row).Item(4)).ToString
            Next
            twei_1.Text = Format(t, "0.000")
            co.Text = rs
            ' When nothing remains, the connection is closed before post_end_Click runs; the later
            ' Close in Finally has no effect on a closed connection.
            If iwei = 0 Then
                cn.Close()
                post_end_Click(sender, e)
            End If
        Catch ex As Exception
            ss1.Items(0).Text = "Empty/Duplicate Field or Database  Read/write Error "
            MsgBox(" Data Not Properly Entered. " & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
