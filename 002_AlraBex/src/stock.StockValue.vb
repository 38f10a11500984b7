' Two button handlers build temporary report tables from per-commodity stock tables named
' Stock<name>Temp, limited to the date range typed in dp1 and dp2, and then open RepotPRINT. They
' share the fields cn, st, cmd and adp, and each sets Type and stPrint just before RepotPRINT is
' created. Button3 values every commodity for the period in CommoStockTemp. comStoDate lists one
' commodity date by date in RateAmtTempNew, together with that day's company sales. Each handler
' empties its temporary table before filling it, so only the latest run is ever reported.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class stock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two loops over the commo table: first the paddy commodities, valued at the average
    ''' paddy purchase rate, then the remaining commodities, valued at the average sale rate. A
    ''' second Try then trims and titles CommoStockTemp and shows the report.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Clears the rows of the previous run so that each commodity appears once per run.
            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' With the OleDb provider's wildcards, '_' matches exactly one character, so this
            ' picks names that begin with PADDY and have at least one more character.
            st = "select * from commo where Commodity  like 'PADDY_%' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsx As New DataSet
            Dim i, n As Integer
            n = adp.Fill(dsx, "cha")
            For i = 0 To n - 1

                ' An error on one commodity (a missing Stock table, or a bad value) is shown and
                ' that commodity is skipped, but the loop goes on with the rest.
                Try
                    Dim naam As String
                    naam = dsx.Tables("cha").Rows(i)(0).ToString
                    ' These six names get no row in this loop.
                    If naam = "AGRA" Or naam = "PACHA_AGRA" Or naam = "DHULA" Or naam = "REJECT_BAGS" Or naam = "CHITA" Or naam = "KOMA_KHUD" Then
                    Else

                        st = "select * from Stock" & naam & "Temp where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
                        adp = New OleDbDataAdapter(st, cn)
                        Dim dsn As New DataSet
                        Dim m As Integer
                        m = adp.Fill(dsn, "cha")
                        ' Commodities with no stock rows in the range are left out of the report
                        ' entirely.
                        If m <> 0 Then
                            ' Opening bags and net weight come from the earliest row in the range
                            ' only. Converting ToString output to Double throws on an empty cell,
                            ' which the per-commodity Catch handles.
                            Dim openBa As Double = dsn.Tables("cha").Rows(0).Item(1).ToString
                            Dim OpenNet As Double = dsn.Tables("cha").Rows(0).Item(2).ToString

                            Dim totalNet, totalbag As Double
                            Dim purNet, purBa, isNet, isBag As Double
                            purBa = 0
                            purNet = 0
                            isBag = 0
                            isNet = 0
                            Dim j As Integer
                            ' Purchases (columns 5 and 6) are summed with plain conversion. Issues
                            ' (columns 9 and 10) go through Val, so blank issue cells count as 0
                            ' instead of throwing.
                            For j = 0 To m - 1
                                purBa = purBa + dsn.Tables("cha").Rows(j).Item(5).ToString
                                purNet = purNet + dsn.Tables("cha").Rows(j).Item(6).ToString
                                isBag = isBag + Val(dsn.Tables("cha").Rows(j).Item(9).ToString)
                                isNet = isNet + Val(dsn.Tables("cha").Rows(j).Item(10).ToString)
                            Next
                            ' Example: opening 100 bags, purchases 50 and issues 30 give totalbag
                            ' 150 and a closing figure of 120 bags.
                            totalbag = openBa + purBa
                            totalNet = OpenNet + purNet
                            Dim cloNet, cloBag As Double
                            cloBag = totalbag - isBag
                            cloNet = totalNet - isNet
                            Dim Rate As Double

                            ' The average covers only paddy receipts dated inside the same range
                            ' and recorded under this paddy name.
                            st = "select avg(Rate) from PaddyItem where UnderPaddy='" & naam & "' and Receipt_NO in(select Receipt_NO from PaddyMaster where cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "'))"
                            adp = New OleDbDataAdapter(st, cn)
                            Dim ds2 As New DataSet
                            Dim n2 As Integer
                            n2 = adp.Fill(ds2, "cha")
                            ' Avg over no matching rows still returns one row holding Null, which
                            ' ToString turns into "". In that case the three value fields are
                            ' zeroed.
                            If ds2.Tables("cha").Rows(0)(0).ToString <> "" Then
                                Rate = ds2.Tables("cha").Rows(0)(0).ToString
                                ' From here on, OpenNet, totalNet and cloBag hold money values
                                ' rather than weights. Format rounds to two decimals and returns a
                                ' string that is converted back to Double, e.g. rate 12.345 × 10
                                ' gives 123.45.
                                OpenNet = Format(Rate * purNet, "0.00")
                                totalNet = Format(Rate * isNet, "0.00")
                                cloBag = Format(Rate * cloNet, "0.00")
                            Else
                                OpenNet = 0
                                totalNet = 0
                                cloBag = 0

                            End If
                            ' The closing bag count is recomputed as totalbag - isBag because
                            ' cloBag now holds the closing value. Bag counts are written as whole
                            ' numbers, and two of them as quoted text.
                            st = "Insert into CommoStockTemp values('" & naam & "','" & dp1.Text & "'," & OpenNet & "," & purNet & "," & totalNet & "," & isNet & "," & cloBag & "," & cloNet & ",'',''," & Format(purBa, "0") & ",'" & Format(totalbag, "0") & "'," & Format(isBag, "0") & ",'" & Format(totalbag - isBag, "0") & "')"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()

                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally

                End Try
            Next
            ' '%_PADDY' needs at least one character before PADDY. Names that only begin or only
            ' end with PADDY are the ones excluded here.
            st = "select * from commo where NOT (Commodity  like '%_PADDY' OR Commodity like 'PADDY_%')  order by 1"
            adp = New OleDbDataAdapter(st, cn)
            dsx = New DataSet
            n = adp.Fill(dsx, "cha")
            For i = 0 To n - 1
                Try
                    Dim naam2 As String
                    naam2 = dsx.Tables("cha").Rows(i)(0).ToString

                    ' Same per-commodity calculation as in the paddy loop. The only difference is
                    ' where the valuation rate comes from.
                    st = "select * from Stock" & naam2 & "Temp where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    Dim dsn As New DataSet
                    Dim m As Integer
                    m = adp.Fill(dsn, "cha")
                    If m <> 0 Then
                        Dim openBa As Double = dsn.Tables("cha").Rows(0).Item(1).ToString
                        Dim OpenNet As Double = dsn.Tables("cha").Rows(0).Item(2).ToString

                        Dim totalNet, totalbag As Double
                        Dim purNet, purBa, isNet, isBag As Double
                        purBa = 0
                        purNet = 0
                        isBag = 0
                        isNet = 0
                        Dim j As Integer
                        For j = 0 To m - 1
                            purBa = purBa + dsn.Tables("cha").Rows(j).Item(5).ToString
                            purNet = purNet + dsn.Tables("cha").Rows(j).Item(6).ToString
                            isBag = isBag + Val(dsn.Tables("cha").Rows(j).Item(9).ToString)
                            isNet = isNet + Val(dsn.Tables("cha").Rows(j).Item(10).ToString)
                        Next
                        totalbag = openBa + purBa
                        totalNet = OpenNet + purNet
                        Dim cloNet, cloBag As Double
                        cloBag = totalbag - isBag
                        cloNet = totalNet - isNet
                        Dim Rate As Double

                        ' The rate here is the average sale rate for this commodity on challans
                        ' dated within the range.
                        st = "select avg(Rate) from SaleItem where Commodity='" & naam2 & "' and Challan in(select Challan from SaleMaster where cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "'))"
                        adp = New OleDbDataAdapter(st, cn)
                        Dim ds2 As New DataSet
                        Dim n2 As Integer
                        n2 = adp.Fill(ds2, "cha")
                        If ds2.Tables("cha").Rows(0)(0).ToString <> "" Then
                            Rate = ds2.Tables("cha").Rows(0)(0).ToString
                            OpenNet = Format(Rate * purNet, "0.00")
                            totalNet = Format(Rate * isNet, "0.00")
                            cloBag = Format(Rate * cloNet, "0.00")
                        Else
                            OpenNet = 0
                            totalNet = 0
                            cloBag = 0

                        End If
                        st = "Insert into CommoStockTemp values('" & naam2 & "','" & dp1.Text & "'," & OpenNet & "," & purNet & "," & totalNet & "," & isNet & "," & cloBag & "," & cloNet & ",'',''," & Format(purBa, "0") & ",'" & Format(totalbag, "0") & "'," & Format(isBag, "0") & ",'" & Format(totalbag - isBag, "0") & "')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()

                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed even after a failure, so the reporting step below starts
            ' from a known state.
            cn.Close()
        End Try

        Try
            ' Opens the connection, or restarts it if it is already open.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            Else
                cn.Close()
                cn.Open()
            End If
            Dim tit As String
            tit = dp1.Text & " To " & dp2.Text
            ' Drops commodities that had neither a total nor a sale, so that only active lines are
            ' reported.
            st = "delete from CommoStockTemp where total=0 and sale=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Every row gets the same period caption as its SDate, e.g. "01/04/2023 To
            ' 30/04/2023".
            st = "update CommoStockTemp set SDate='" & tit & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Type and stPrint are assigned before RepotPRINT is constructed, with the query that
            ' lists CommoStockTemp by commodity.
            Type = "weekvalue"
            st = "select * from CommoStockTemp order by commodity"
            stPrint = st
            Dim frp As New RepotPRINT()

            frp.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies every stock row of the commodity typed in cnam for the date range into
    ''' RateAmtTempNew. Each row carries that day's summed company sales, and the report is then
    ''' shown.
    ''' </summary>
    Private Sub comStoDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStoDate.Click

        If cnam.Text = "" Then
            MsgBox("Empty Paddy Name.")
            Exit Sub
        End If
        ' cnam.Text becomes part of a table name and of the SQL text, so only letters, digits and
        ' underscores are accepted.
        If Not System.Text.RegularExpressions.Regex.IsMatch(cnam.Text, "^\w+$") Then
            MsgBox("Invalid Paddy Name.")
            Exit Sub
        End If

        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from RateAmtTempNew"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim naam, GroUp As String
            Dim saleRate, purcRate, NetCompanyRat, CompanyRate, DiscRate, misc_Rs As Double
            naam = cnam.Text

            st = "select * from Stock" & cnam.Text & "Temp where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsn As New DataSet
            Dim m As Integer
            m = adp.Fill(dsn, "cha")
            ' GroUp is written as "." into every row.
            GroUp = "."
            Dim I As Integer
            For I = 0 To m - 1
                ' Each date is inserted on its own, so a failing row shows a message and the rest
                ' still load.
                Try
                    Dim dat As String
                    dat = dsn.Tables("cha").Rows(I).Item(0).ToString
                    Dim ooNet, ooBag, ipNet, ipBag, cpNet, cpBag, cloNet, cloBag, colBag, colNet As Double

                    ' Columns 1 to 16 are read by position, and any empty cell throws when
                    ' converted to Double.
                    ooNet = dsn.Tables("cha").Rows(I).Item(1).ToString
                    ooBag = dsn.Tables("cha").Rows(I).Item(2).ToString
                    ipNet = dsn.Tables("cha").Rows(I).Item(3).ToString
                    ipBag = dsn.Tables("cha").Rows(I).Item(4).ToString
                    cpNet = dsn.Tables("cha").Rows(I).Item(5).ToString
                    cpBag = dsn.Tables("cha").Rows(I).Item(6).ToString
                    colNet = dsn.Tables("cha").Rows(I).Item(7).ToString
                    colBag = dsn.Tables("cha").Rows(I).Item(8).ToString
                    cloBag = dsn.Tables("cha").Rows(I).Item(9).ToString
                    cloNet = dsn.Tables("cha").Rows(I).Item(10).ToString
                    purcRate = dsn.Tables("cha").Rows(I).Item(11).ToString
                    saleRate = dsn.Tables("cha").Rows(I).Item(12).ToString
                    NetCompanyRat = dsn.Tables("cha").Rows(I).Item(13).ToString
                    CompanyRate = dsn.Tables("cha").Rows(I).Item(14).ToString
                    DiscRate = dsn.Tables("cha").Rows(I).Item(15).ToString
                    misc_Rs = dsn.Tables("cha").Rows(I).Item(16).ToString

                    st = "select Challan_Date,sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from SaleMasterComp mm,SaleItemComp ii  where mm.Challan = ii.Challan and Commodity='" & naam & "' and cdate(mm.Challan_Date)>=cdate('" & startDat & "') and cdate(mm.Challan_Date)<=cdate('" & dp.Text & "') group by Challan_Date"

                    ' Sales are matched on the exact date string read from column 0 of the stock
                    ' row.
                    st = "select sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from SaleMasterComp mm,SaleItemComp ii  where mm.Challan = ii.Challan and Commodity='" & naam & "' and mm.Challan_Date='" & dat & "'"

                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds As New DataSet
                    Dim saleCount As Integer
                    saleCount = adp.Fill(ds, "cha")
                    Dim salebags As String = "0"
                    Dim saleNet As String = "0"
                    ' A sum over no rows comes back as a single Null row, so both sale fields stay
                    ' "0" on days without sales.
                    If ds.Tables("cha").Rows(0)(0).ToString <> "" Then
                        salebags = ds.Tables("cha").Rows(0)(0).ToString
                        saleNet = ds.Tables("cha").Rows(0)(1).ToString
                    End If
                    ' Val tolerates non-numeric text, and Format pads to two decimals, e.g.
                    ' "1234.5" becomes "1234.50".
                    saleNet = Format(Val(saleNet), "0.00")
                    st = "Insert into RateAmtTempNew values('" & naam & "','" & GroUp & "'," & ooNet & "," & ooBag & "," & ipNet & "," & ipBag & "," & cpNet & "," & cpBag & "," & colNet & "," & colBag & "," & cloBag & "," & cloNet & "," & purcRate & "," & saleRate & "," & NetCompanyRat & "," & CompanyRate & "," & DiscRate & "," & misc_Rs & ",'','" & dat & "','','','','','')"

                    ' In the value list, sale bags and sale net weight take the places that
                    ' purcRate and saleRate fill in the statement above.
                    st = "Insert into RateAmtTempNew values('" & naam & "','" & GroUp & "'," & ooNet & "," & ooBag & "," & ipNet & "," & ipBag & "," & cpNet & "," & cpBag & "," & colNet & "," & colBag & "," & cloBag & "," & cloNet & "," & salebags & "," & saleNet & "," & NetCompanyRat & "," & CompanyRate & "," & DiscRate & "," & misc_Rs & ",'','" & dat & "','','','','','')"

                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Next
            ' Runs after the loop, so every row gets the same commodity name, period caption and
            ' remark.
            st = "update RateAmtTempNew set Commodity='" & cnam.Text & "',FromDate='" & dp1.Text & " To " & dp2.Text & "',Remark=' Stock Report '"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' For commodities whose names contain neither PADDY nor BRAN, all bag columns are
            ' zeroed so the report shows weights only.
            If cnam.Text.Contains("PADDY") = False And cnam.Text.Contains("BRAN") = False Then
                st = "update RateAmtTempNew set OpeBag=0,PurBag=0,IssBag=0,CloBag=0"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            End If
            ' The report is ordered by date through cdate, so it stays chronological even when the
            ' date text does not sort that way.
            Type = "weekALLDate"
            stPrint = "select * from RateAmtTempNew order by cdate(ToDate)"
            Dim frp As New RepotPRINT()
            frp.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub

End Class
