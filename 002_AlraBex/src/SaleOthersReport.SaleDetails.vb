' Looks up and reports sale details for the date range in dp1 and dp2, filtered by commodity,
' ledger, buyer, remark or challan number. Preview handlers build a SELECT into the shared st and
' pass it to showItem. Report handlers then refill the SalePrint table in a fixed order: delete
' all rows, insert joined SaleItem and SaleMaster rows, drop rows whose NetAmt is zero, and stamp
' Remark and BankDetails. After that they either open RepotPRINT or export a PDF. The report steps
' share the connection cn and command cmd, and each handler that creates RepotPRINT sets Type and
' stPrint or arr before the form is created. User text placed inside quoted SQL literals goes
' through SqlText.
Partial Public Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        If comm1.Text = "" Then
            MsgBox("Empty Commodity")
        Else
        ' The preview quotes the commodity through SqlText, and both date texts go into cdate so
        ' the comparison is by date; between includes both end days. Only SaleMaster rows whose
        ' Ledger is exactly 'Cash' are joined.
        st = "select ii.*,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger='Cash' and  Commodity='" & SqlText(comm1.Text) & "' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        showItem(st)
            Try
                Type = "BillDetail"
                ' The connection is opened only if it is closed, yet Finally closes it in every
                ' case, so it ends closed even if it was open before this handler ran.
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' SalePrint works as a scratch table: clearing it first means the report holds
                ' only this run's rows, not rows left from an earlier report.
                st = "delete from SalePrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' The ? is filled by position and OleDb ignores the parameter name, so the single
                ' AddWithValue below must match this single ?; the dates are concatenated into the
                ' text instead.
                st = "insert into SalePrint(Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date) select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger='Cash' and  Commodity=? and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Challan_Date)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Commodity", comm1.Text)
                cmd.ExecuteNonQuery()
                ' Lines with a zero net amount are removed after the insert, so they never reach
                ' the report.
                st = "delete from SalePrint where NetAmt=0"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' Every remaining row gets the same range text, e.g. dp1 text A and dp2 text B
                ' give Remark 'A To B', plus the report title in BankDetails.
                st = "update SalePrint set Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='Periodic Cash Sale Report'"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "Select * from SalePrint order by Challan"
                ' stPrint holds the query for RepotPRINT and is assigned before that form is
                ' created.
                stPrint = st
                Dim f As New RepotPRINT
                f.Show()

            Catch ex As Exception
                ' Any failure in the rebuild, whatever its cause, ends up in this message.
                MsgBox("Already Present." + ex.ToString)
            Finally
                cn.Close()
            End Try
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If comm1.Text = "" Then
            MsgBox("Empty Commodity")
        Else
            ' Same flow as the cash report, except Ledger<>'Cash' keeps every non-cash ledger.
            st = "select ii.*,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger<>'Cash' and  Commodity='" & SqlText(comm1.Text) & "' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
            showItem(st)

            Try
                Type = "BillDetail"
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                st = "delete from SalePrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' One ? again, bound by position to the commodity on the next lines.
                st = "insert into SalePrint(Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date) select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,BrandName,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Ledger<>'Cash' and  Commodity=? and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Challan_Date)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Commodity", comm1.Text)
                cmd.ExecuteNonQuery()
                st = "delete from SalePrint where NetAmt=0"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' Only the title differs from the cash report, marking these rows as credit sales.
                st = "update SalePrint set Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='Periodic Credit Sale Report'"
                cmd = New OleDb.OleDbCommand(st, cn)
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
        End If
    End Sub

      Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        ' No commodity or ledger filter: every sale line in the range is taken, ordered by date
        ' and then challan.
        st = "select ii.*,Buyer,Challan_Date,Vehicle  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date),ii.Challan"
        showItem(st)
        Try
            Type = "BillDetail"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The copy carries Buyer and Vehicle instead of BrandName; with no ? there is no
            ' parameter, and the insert column list must match the select list one for one.
            st = "insert into SalePrint(Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,Buyer,Challan_Date,Vehicle) select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,Buyer,Challan_Date,Vehicle  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Challan_Date),ii.Challan"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "delete from SalePrint where NetAmt=0"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update SalePrint set Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='ALL Sale Detail Report'"
            cmd = New OleDb.OleDbCommand(st, cn)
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
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Preview only: SalePrint is not touched here, so nothing is sent to a report.
        st = "select ii.*,Buyer,Challan_Date,Vehicle  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Remark='" & SqlText(crem.Text) & "' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Type changes before the confirmation, so it stays MemoAllPrint even when the user
        ' answers No.
        Type = "MemoAllPrint"
        If MessageBox.Show(" Confirm to Print ALL? ", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbNo Then
            Exit Sub
        End If

        Try
            ' Val turns text into its leading number or 0, e.g. '12a' gives 12; the range is
            ' rejected when either end is blank or the upper end is below the lower.
            If cNo1.Text = "" Or cNo2.Text = "" Or Val(cNo2.Text) < Val(cNo1.Text) Then
                MsgBox("Invalid Range.")
                Exit Sub
            End If
            ' Both ? are bound by position, from-number then to-number, and between includes both
            ' ends.
            st = "select  * from SaleMaster where Challan between ? and ? order by Challan"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@FromNo", Val(cNo1.Text))
            adp.SelectCommand.Parameters.AddWithValue("@ToNo", Val(cNo2.Text))
            Dim ds As New DataSet
            ' r is the number of SaleMaster rows returned; zero means no challan lies in the
            ' range.
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox("Invalid No.")
                Exit Sub
            End If
            cNo.Items.Clear()
            ' The first column of each row, in Challan order, goes into cNo, and the first row's
            ' value becomes its text.
            cNo.Text = ds.Tables("cha").Rows(0).Item(0).ToString
            For i As Integer = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
            MsgBox("No of Print=" & r)
        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
            Exit Sub
        End Try

        ' arr ends one slot longer than cNo has items, because each pass resizes to k+1 while
        ' filling k: with three items, arr(0) to arr(2) hold the values and arr(3) stays Nothing.
        ReDim arr(1)
        Dim st2 As String
        For k As Integer = 0 To cNo.Items.Count - 1
            ReDim Preserve arr(k + 1)
            st2 = cNo.Items(k).ToString
            arr(k) = st2
        Next
        Dim f As New RepotPRINT
        f.Show()

    End Sub
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Rebuilds SalePrint the same way as the all-sales report but without a preview, then
        ' binds the result to SaleDetailPrint and exports it as a PDF.
        Try
        If cn.State = ConnectionState.Closed Then
            cn.Open()
        End If
        st = "delete from SalePrint"
        cmd = New OleDb.OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()
        st = "insert into SalePrint(Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,Buyer,Challan_Date,Vehicle) select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,Buyer,Challan_Date,Vehicle  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Challan_Date),ii.Challan"
        cmd = New OleDb.OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()
        st = "delete from SalePrint where NetAmt=0"
        cmd = New OleDb.OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()
        st = "update SalePrint set Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='ALL Sale Detail Report'"
        cmd = New OleDb.OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()
        st = "Select * from SalePrint order by Challan"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        pds = New DataSet
        ' pds receives the refilled table under the name INV, which SetDataSource then reads.
        r = adp.Fill(pds, "INV")
        Dim crp As New SaleDetailPrint
        crp.SetDataSource(pds.Tables("INV"))

        ' An export failure is caught and reported here. The outer block has no Catch, so failures
        ' in the SQL steps propagate after Finally closes cn.
        Try
            Dim dout As New CrystalDecisions.Shared.DiskFileDestinationOptions
            Dim exop As CrystalDecisions.Shared.ExportOptions
            Dim pdfop As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
            ' The file name embeds both date texts, e.g. A and B give D:\SaleReport=A To B.pdf.
            dout.DiskFileName = "D:\SaleReport=" & dp1.Text & " To " & dp2.Text & ".pdf"
            exop = crp.ExportOptions
            ' Destination, format and their options are set on crp's ExportOptions before Export
            ' reads them.
            With exop
                .ExportDestinationType =
                 CrystalDecisions.Shared.ExportDestinationType.DiskFile
                .ExportFormatType =
                CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                .DestinationOptions = dout
                .FormatOptions = (pdfop)
            End With
            crp.Export()
            MsgBox("Successfully Saved :" & dout.DiskFileName)
        Catch ex As Exception
            MsgBox("Export Error" + ex.ToString)
        End Try
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        If comm1.Text = "" Then
            MsgBox("Empty Commodity")
            Exit Sub
        End If

        If cBuy.Text = "" Then
            MsgBox("Empty Party-Name.")
            Exit Sub
        End If
        ' Both buyer and commodity are required, and each is quoted through SqlText; this handler
        ' only previews.
        st = "select ii.*,Challan_Date  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and Buyer='" & SqlText(cBuy.Text) & "' and  Commodity='" & SqlText(comm1.Text) & "' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    ''' <summary>
    ''' Doubling each single quote lets text sit inside a quoted SQL literal, e.g. Kid's becomes
    ''' Kid''s; Nothing becomes empty text so concatenation still works.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    Private Sub cNo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo1.SelectedIndexChanged

    End Sub


    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' In OleDb LIKE patterns _ matches one character and % any run, so 'RICE_%' takes names
        ' starting with RICE plus at least one more character, and the NOT LIKE then drops any
        ' name containing BRAN. The subquery uses >= and <=, so both end days are included.
        st = "select * from SaleItem where Commodity like 'RICE_%' and Commodity NOT like '%BRAN%' and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate('" & dp1.Text & "') and cdate(Challan_Date)<=cdate('" & dp2.Text & "'))"
        showItem(st)
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' Only these two exact commodity names count as bran here.
        st = "select * from SaleItem where  (Commodity='RICE_BRAN' or Commodity='SILKY_BRAN') and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate('" & dp1.Text & "') and cdate(Challan_Date)<=cdate('" & dp2.Text & "'))"
        showItem(st)

    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' Takes the rest: names that end in BRAN after at least one character, and names matching
        ' RICE plus one or more characters, are excluded.
        st = "select * from SaleItem where  not (Commodity like '%_BRAN'  or Commodity like 'RICE_%')  and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate('" & dp1.Text & "') and cdate(Challan_Date)<=cdate('" & dp2.Text & "'))"
        showItem(st)

    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        ' Every sale line whose challan falls in the range, with no commodity filter.
        st = "select * from SaleItem where Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate('" & dp1.Text & "') and cdate(Challan_Date)<=cdate('" & dp2.Text & "'))"
        showItem(st)
    End Sub
End Class
