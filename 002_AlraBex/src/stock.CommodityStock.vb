' Builds a commodity stock summary for the date range in dp1 and dp2 and opens it in RepotPRINT.
' Each button passes showStock a query that picks a group of commodities, plus a label. showStock
' clears CommoStockTemp, then, for each commodity, reads its Stock<name>Temp ledger, totals
' receipts and issues, adds that period's sales and inserts one summary row. A second pass removes
' empty rows and stamps the range and label. The shared cn, cmd, adp and st are reused at every
' step, so each query overwrites the last.
Imports System.Collections.Generic
Imports System.Data.OleDb
Partial Public Class stock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ss must return commodity names in its first column; sttt is the label written to FromCommo
    ''' on every row.
    ''' </summary>
    Sub showStock(ByVal ss As String, sttt As String)
        Try
            If (cn.State = ConnectionState.Closed) Then
                cn.Open()
            End If
            ' Clearing first means the report holds only rows built by this run.
            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            Dim m As Integer = adp.Fill(ds1, "cha")
            ' Knowing the real table names lets a missing ledger be reported for that commodity
            ' before its query runs.
            Dim stockTables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each tr As DataRow In cn.GetSchema("Tables").Rows
                stockTables.Add(tr("TABLE_NAME").ToString)
            Next
            Dim sttCommo As String
            For i = 0 To m - 1
                Try
                    sttCommo = ds1.Tables("cha").Rows(i).Item(0).ToString
                    ' These names are skipped whichever button made the call.
                    If sttCommo = "AGRA" Or sttCommo = "PACHA_AGRA" Or sttCommo = "DHULA" Or sttCommo = "REJECT_BAGS" Or sttCommo = "CHITA" Or sttCommo = "KOMA_KHUD" Then
                        Continue For
                    End If
                    Dim stockTable As String = "Stock" & sttCommo & "Temp"
                    If Not stockTables.Contains(stockTable) Then
                        ' The per-commodity Catch below handles this, shows the message and moves
                        ' on to the next commodity.
                        Throw New InvalidOperationException("Table not found: " & stockTable)
                    End If
                    ' OleDb binds ? by position, so dp1 must be added before dp2.
                    st = "select * from [" & stockTable & "] where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    Dim ds As New DataSet
                    Dim k As Integer = adp.Fill(ds, "cha")
                    ' A commodity with no ledger rows in the range gets no summary row.
                    If k = 0 Then
                        Continue For
                    End If
                    Dim oBags As Double
                    ' Opening bags and quantity come from columns 1 and 2 of the earliest row in
                    ' the range.
                    oBags = ds.Tables("cha").Rows(0).Item(1).ToString
                    Dim oPacking As Double = ds.Tables("cha").Rows(0).Item(2).ToString
                    Dim TotBags As Double
                    Dim TotRQty As Double
                    Dim TotSQty As Double
                    Dim TotSbag As Double
                    TotBags = 0.0
                    TotRQty = 0.0
                    TotSQty = 0.0
                    TotSbag = 0.0
                    ' CDbl on columns 5 and 6 throws on an empty value, which abandons this
                    ' commodity; Val on columns 9 and 10 turns empty into 0.
                    For j = 0 To k - 1
                        TotBags = TotBags + CDbl(ds.Tables("cha").Rows(j).Item(5).ToString)
                        TotRQty = TotRQty + CDbl(ds.Tables("cha").Rows(j).Item(6).ToString)
                        TotSbag = TotSbag + Val(ds.Tables("cha").Rows(j).Item(9).ToString)
                        TotSQty = TotSQty + Val(ds.Tables("cha").Rows(j).Item(10).ToString)
                    Next
                    Dim TotBag As Double = oBags + TotBags
                    Dim TotQty As Double = oPacking + TotRQty
                    Dim oQty As Double
                    Dim oNo As Double
                    ' For example, 10 opening bags plus 30 received gives TotBag 40, and with 15
                    ' sold oNo is 25.
                    oNo = TotBag - TotSbag
                    oQty = TotQty - TotSQty
                    ' Column 0 is the summed bags sold and column 2 is the average rate
                    ' NetAmt/Qty.
                    st = "select sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from SaleMasterComp mm,SaleItemComp ii  where mm.Challan = ii.Challan and Commodity=? and cdate(mm.Challan_Date) between cdate(?) and cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", sttCommo)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    Dim ds2 As New DataSet
                    Dim p As Integer = adp.Fill(ds2, "cha")
                    Dim Rate As String = ""
                    Dim SRate As String = ""
                    ' With no matching sales the sums are null and ToString gives "", so Rate
                    ' stays empty and SRate becomes "0.00".
                    If ds2.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        Rate = ds2.Tables("cha").Rows(0).Item(0).ToString
                        SRate = ds2.Tables("cha").Rows(0).Item(2).ToString
                    End If
                    SRate = Format(Val(SRate), "0.00")
                    Dim CAmtPaddy As Double = 0.0

                    If sttCommo.Contains("PADDY") Then
                        st = "select * from PaddyItem where UnderPaddy=? order by Receipt_NO"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", sttCommo)
                        Dim dsPad As New DataSet
                        Dim kk As Integer = adp.Fill(dsPad, "cha")
                        If kk <> 0 Then
                            ' Uses the column 9 rate of the last receipt by Receipt_NO, times the
                            ' closing quantity: 25.5 × 100 gives 2550.00.
                            Dim TAmtPaddy As Double = dsPad.Tables("cha").Rows(kk - 1).Item(9).ToString
                            CAmtPaddy = Format(TAmtPaddy * oQty, "0.00")
                        End If
                    End If
                    ' The six ? are filled in order by the calls below: commodity, start date,
                    ' rate text, paddy amount, total bags, closing bags. All other values are
                    ' joined into the text.
                    st = "Insert into CommoStockTemp values(?,?," & oPacking & "," & TotRQty & "," & TotQty & "," & TotSQty & "," & Format(oBags, "0") & "," & oQty & ",?,?," & Format(TotBags, "0") & ",?," & Format(TotSbag, "0") & ",?)"

                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", sttCommo)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    ' For example "12.50 [B/g:40]", where 40 is the summed bags sold.
                    cmd.Parameters.AddWithValue("?", SRate & " [B/g:" & Rate & "]")
                    cmd.Parameters.AddWithValue("?", CStr(CAmtPaddy))
                    cmd.Parameters.AddWithValue("?", Format(TotBag, "0"))
                    cmd.Parameters.AddWithValue("?", Format(oNo, "0"))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally

                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed even after a failure; the next block reopens it.
            cn.Close()
        End Try
        Try
            ' Forces a fresh open whatever state the first block left.
            If (cn.State = ConnectionState.Closed) Then
                cn.Open()
            Else
                cn.Close()
                cn.Open()
            End If
            Dim FromTo As String
            FromTo = dp1.Text & " To " & dp2.Text
            ' Drops commodities that had neither a total nor a sale.
            st = "delete from CommoStockTemp where total=0 and sale=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' There is no WHERE, so every remaining row gets the range text and the label.
            st = "update CommoStockTemp set SDate=?,FromCommo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", FromTo)
            cmd.Parameters.AddWithValue("?", sttt)
            cmd.ExecuteNonQuery()
            [Type] = "week"
            st = "select * from CommoStockTemp order by commodity"
            ' stPrint receives the ordered query before RepotPRINT is shown.
            stPrint = st
            Dim s As New RepotPRINT
            s.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    Private Sub weekly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles weekly.Click
        ' Commodities whose names begin with PADDY followed by more text.
        st = "select * from commo where Commodity  like 'PADDY_%' order by 1"
        showStock(st, "Paddy Stock")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Rice commodities, leaving out any name that ends in BRAN.
        st = "select * from commo where Commodity  like 'RICE_%' and Commodity not like '%BRAN' order by 1"
        showStock(st, "Rice Stock")
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Everything not matched as paddy and not ending in WOOD.
        st = "select * from commo where NOT (Commodity  like '%_PADDY' OR Commodity like 'PADDY_%') and Commodity not like '%WOOD'  order by 1"
        showStock(st, "Other Stock")
    End Sub

End Class
