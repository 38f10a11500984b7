' Shows or prints the report chosen by the Type string when the form loads. Most cases run the
' query text in stPrint through an OleDb adapter into table "INV" of pds, bind a new Crystal
' report of the matching class to it, and hand it to the viewer CRV1. Two batch cases instead loop
' over the numbers in arr. For each one they stage that number's master and item rows in a print
' table, write the amount in words into the staged rows, and send one copy straight to the
' printer. nct and fun build those words into w, using crore, lac, thousand and hundred groups.
' Type, stPrint and arr must be set before the form opens, because Load reads them only once.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Public Class RepotPRINT

    ''' <summary>
    ''' Appends the words for one value from 1 to 99 to w, taking entries from teen, u and t by
    ''' digit. nct calls it once per digit group, so it must only append and never reset w. A space
    ''' is added only between a tens word and a units word.
    ''' </summary>
    Sub fun(ByVal n As Integer)
        ' 11 to 19 use teen indexed by the last digit, so 15 gives teen(5). 10 does not match here
        ' because the test is strict, and it falls to the multiple-of-ten case as t(1).
        If n > 10 And n < 20 Then
            w = w & teen(n Mod 10)
        ElseIf n > 0 And n < 10 Then
            w = w & u(n)
        ElseIf n Mod 10 = 0 Then
            w = w & t((Int(n / 10)))
        Else
            w = w & t(Int(n / 10)) & " " & u(n Mod 10)
        End If

    End Sub

    ''' <summary>
    ''' Spells out a whole number by peeling groups off from the top: crores (10,000,000), lacs
    ''' (100,000), thousands and hundreds. For each group it calls fun on that group's count and
    ''' then appends the group name, and whatever is left below 100 goes to fun last. For 12345678
    ''' this gives 1 Crore with n=2345678, then 23 Lac with n=45678, then 45 Thousand with n=678,
    ''' then 6 Hundred with n=78, then fun(78). Zero appends nothing, and the caller clears w first.
    ''' </summary>
    Sub nct(ByVal n As Integer)
        ' The upper bound keeps the crore count at 99 or below, the largest value fun can spell.
        If n > 9999999 And n < 1000000000 Then
            fun(Int(n / 10000000))
            w = w & " Crore "
            ' Each Mod leaves a remainder below the bound of the next test, so every later group
            ' only ever sees its own range.
            n = n Mod 10000000
        End If
        If n > 99999 And n < 10000000 Then
            fun(Int(n / 100000))
            w = w & " Lac "
            n = n Mod 100000
        End If
        If n > 999 And n < 100000 Then
            fun(Int(n / 1000))
            w = w & " Thousand "
            n = n Mod 1000
        End If
        If n > 99 And n < 1000 Then
            fun(Int(n / 100))
            w = w & " Hundred "
            n = n Mod 100
        End If
        ' A zero remainder is skipped, so 500 ends as fun(5) followed by " Hundred " with no units
        ' word after it.
        If n <> 0 Then
            fun(n)
        End If

    End Sub

    ''' <summary>
    ''' Runs once when the form opens and branches on Type; a Type that matches no branch leaves the
    ''' viewer without a report. Any exception not caught inside a branch ends the handler with a
    ''' message box.
    ''' </summary>
    Private Sub RepotPRINT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Each report variable is assigned only inside its own branch, so only the chosen
            ' report class is ever constructed.
            Dim Report As PL
            Dim Report1 As PL2nd
            Dim Report2 As PLCashBankBal
            Dim Report3 As BSIncExpStatement
            Dim Report4 As DueRecPrintSumm
            Dim Report5 As DuePayPrintSumm
            Dim Report24 As MillingRepo
            Dim Report6 As DailySheetPrint
            Dim Report22 As DailySheetPrintPaddy
            Dim Report23 As PurchasePaddyNew
            Dim ds22 As DataSet
            Dim ch22 As String
            Dim Report7 As SaleBillPrint
            Dim ds23 As DataSet
            Dim ch23 As String
            Dim Report17 As MillWorkAgent
            Dim Report18 As MillWorkAgentRate
            Dim Report18b As MillWorkAgentSumm
            Dim Report18bb As MillWorkAgentOpen
            Dim Report19 As StockSumm_Print
            Dim Report19b As PurchDetail3
            Dim Report20 As StockALL


            Dim Report25 As StockALLValue
            Dim Report25b As StockALLBag
            Dim Report21 As StockALLNew
            Dim Report21b As StockALLNewDate
            Dim Report21bb1 As StockALLNewDateBag

            Dim Report20b As Gatepass



            Dim Report8 As SaleBillPrint
            Dim Report8b As SaleBillPrintChallan
            Dim Report9 As SaleBillSumPrint
            Dim Report10 As SaleDetailPrint
            Dim Report10b As SaleBillDuePrint
            Dim Report11 As DebitCreditPrint
            Dim Report11b As DebitCreditPrint1st
            Dim Report11bb As DebitCreditPrint2nd
            Dim Report12 As PurchaseDuePrint
            Dim Report13 As PurchasePaddyPay
            Dim Report13b As PurchasePaddyNew
            Dim Report14 As PurchasePaddDate
            Dim Report15 As PurchasePadd
            Dim Report16 As LedgerPrint
            Dim Report17b As DayBookPrint
            Dim Report27 As SalaryPrint
            ' Shared by the nested Catch clauses of the batch branches, which name it without As.
            Dim ex As Exception
            CRV1.Refresh()
            If Type = "PL" Then
                st = stPrint
                ' Fill opens cn if it is closed and closes it again afterwards, so the viewer
                ' branches need no explicit Open; r receives the number of rows loaded.
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report = New PL
                ' The report reads its rows through table "INV"; every viewer branch below repeats
                ' this query, fill and bind sequence with a different report class.
                Report.SetDataSource(pds.Tables("INV"))
                ' Assigning ReportSource makes CRV1 render the report on screen; nothing is sent
                ' to a printer on this path.
                CRV1.ReportSource = Report
            ElseIf Type = "PL2nd" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report1 = New PL2nd
                Report1.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report1
            ElseIf Type = "PLsumm" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report2 = New PLCashBankBal
                Report2.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report2
            ElseIf Type = "BS" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report3 = New BSIncExpStatement
                Report3.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report3
            ElseIf Type = "billrecSumm" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report4 = New DueRecPrintSumm
                Report4.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report4
            ElseIf Type = "billpaySumm" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report5 = New DuePayPrintSumm
                Report5.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report5
            ElseIf Type = "millRepo" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report24 = New MillingRepo
                Report24.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report24
            ElseIf Type = "daily" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report6 = New DailySheetPrint
                Report6.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report6
            ElseIf Type = "dailyPaddy" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report22 = New DailySheetPrintPaddy
                Report22.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report22

            ElseIf Type = "CashMemoAllPrint" Then
                ' Prints one receipt per processed entry of arr without using the viewer. Each
                ' pass reuses the PaddyPrint table as a scratch area, so entries are handled
                ' strictly one after another.
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' ExecuteNonQuery needs an open connection, unlike Fill; the Finally block
                    ' closes it whatever happens.
                    If cn.State = ConnectionState.Closed Then cn.Open()
                    Dim i As Integer = 0


                    ' The bound is Length - 2, so the last element of arr is never processed, and
                    ' an array of 0 or 1 entries runs no pass. After a full loop i equals
                    ' arr.Length - 1, the number of passes; 4 entries give passes 0 to 2 and i =
                    ' 3.
                    For i = 0 To arr.Length - 2

                        ' A failure here skips only this entry: the error is shown and the loop
                        ' moves on, so later receipts still print.
                        Try
                            CH = arr(i)
                            ' Emptying the table first keeps rows from the previous receipt out of
                            ' this print and out of the unfiltered update below.
                            st = "delete from PaddyPrint"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                            ' Joins the master row to each item row of one receipt, so a receipt
                            ' with three items stages three rows that each repeat the master
                            ' columns.
                            st = "insert into PaddyPrint" & _
                                 " SELECT m.*,i.Commodity,i.Bags,i.BaseQty,i.MoisPercent,i.MoisQty,i.LessPerQtl,i.LessQtl,i.Qty,i.Rate,i.Amount,i.UnderPaddy" & _
                                 " from PaddyMaster m, PaddyItem i" & _
                                 " where m.Receipt_NO=i.Receipt_NO and m.Receipt_NO=?"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            ' Val turns the text of CH into a number; text with no leading digits
                            ' gives 0.
                            cmd.Parameters.AddWithValue("?", Val(CH))
                            cmd.ExecuteNonQuery()
                            st = "select  * from PaddyPrint"
                            adp = New OleDb.OleDbDataAdapter(st, cn)
                            ds22 = New DataSet
                            r = adp.Fill(ds22, "cha")
                            ' Column 12 is read by position, so which value it holds depends on
                            ' the column order of PaddyMaster, whose columns come first through
                            ' m.*. If the receipt matched no rows, Rows(0) throws and the inner
                            ' Catch skips this receipt.
                            ch22 = ds22.Tables("cha").Rows(0)(12).ToString
                            ' Cleared because fun and nct only append.
                            w = ""
                            If Val(ch22) <> 0 Then
                                ' Val returns a Double and nct takes an Integer, so a fractional
                                ' amount is rounded to a whole number before it is spelled.
                                nct(Val(ch22))
                            End If
                            ' A zero or non-numeric amount leaves w as just " Only.".
                            w = w & " Only."
                            ' There is no WHERE clause, so every staged row gets the same words;
                            ' this targets one receipt only because the table was emptied and
                            ' refilled for it above.
                            st = "update PaddyPrint set note2=?"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", w)
                            cmd.ExecuteNonQuery()
                            st = "select * from PaddyPrint"
                            adp = New OleDb.OleDbDataAdapter(st, cn)
                            pds = New DataSet
                            ' Reloads the staged rows so the report sees the note2 value just
                            ' written.
                            r = adp.Fill(pds, "INV")
                            Report23 = New PurchasePaddyNew
                            Report23.SetDataSource(pds.Tables("INV"))
                            ' Prints one uncollated copy; a start and end page of 0 makes Crystal
                            ' print every page.
                            Report23.PrintToPrinter(1, False, 0, 0)
                            ' Releases the report before the next pass creates another one.
                            Report23.Dispose()

                        Catch ex
                            MsgBox(ex.ToString)
                        End Try
                    Next
                    ' The count includes entries whose print failed and was reported by the inner
                    ' Catch.
                    MsgBox(i & " Receipt Print Completed.")
                Catch ex
                    ' Reached only for errors outside the per-entry Try, such as cn failing to
                    ' open.
                    MsgBox(ex.ToString)
                Finally
                    ' Closes the connection on both the normal and the error path, and the cursor
                    ' is restored even if printing failed.
                    cn.Close()
                    Me.Cursor = Cursors.Default
                End Try

            ElseIf Type = "MemoAllPrint" Then
                ' Follows the same batch flow as the receipt branch, but joins SaleMaster and
                ' SaleItem on Challan and stages the rows in SalePrint.
                Try
                    Me.Cursor = Cursors.WaitCursor
                    If cn.State = ConnectionState.Closed Then cn.Open()
                    Dim i As Integer = 0
                    ' Uses the same Length - 2 bound as the receipt loop, so i ends at the same
                    ' pass count.
                    For i = 0 To arr.Length - 2
                        Try
                            CH = arr(i)
                            st = "delete from SalePrint"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                            st = "insert into SalePrint" & _
                                 " SELECT m.*,i.Commodity,i.Bags,i.KgPerBag,i.Qty,i.Rate,i.Amount,i.GSTRate,i.LessRate,i.GSTAmt,i.LessAmt,i.NetAmt,i.BrandName" & _
                                 " from SaleMaster m, SaleItem i" & _
                                 " where m.Challan=i.Challan and m.Challan=?"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", Val(CH))
                            cmd.ExecuteNonQuery()
                            st = "select  * from SalePrint"
                            adp = New OleDb.OleDbDataAdapter(st, cn)
                            ds23 = New DataSet
                            r = adp.Fill(ds23, "cha")
                            ' The amount is read from column 8 by position, with the SaleMaster
                            ' columns counted first.
                            ch23 = ds23.Tables("cha").Rows(0)(8).ToString
                            w = ""
                            If Val(ch23) <> 0 Then
                                nct(Val(ch23))
                            End If
                            w = w & " Only."
                            ' The words overwrite BrandName in every staged row, and SaleBillPrint
                            ' then reads them from that column.
                            st = "update SalePrint set BrandName=?"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", w)
                            cmd.ExecuteNonQuery()
                            st = "select * from SalePrint"
                            adp = New OleDb.OleDbDataAdapter(st, cn)
                            pds = New DataSet
                            r = adp.Fill(pds, "INV")
                            Report7 = New SaleBillPrint
                            Report7.SetDataSource(pds.Tables("INV"))
                            ' Printed directly as one copy of all pages and then disposed, as in
                            ' the receipt loop.
                            Report7.PrintToPrinter(1, False, 0, 0)
                            Report7.Dispose()

                        Catch ex
                            MsgBox(ex.ToString)
                        End Try
                    Next
                    MsgBox(i & " Memo Print Completed.")
                Catch ex
                    MsgBox(ex.ToString)
                Finally
                    cn.Close()
                    Me.Cursor = Cursors.Default
                End Try

            ElseIf Type = "MillWork" Then
                ' The remaining viewer branches follow the same fill and bind pattern and differ
                ' only in the report class attached to table "INV".
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report17 = New MillWorkAgent
                Report17.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report17

            ElseIf Type = "MillWorkRate" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report18 = New MillWorkAgentRate
                Report18.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report18

            ElseIf Type = "MillWorkSumm" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report18b = New MillWorkAgentSumm
                Report18b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report18b

            ElseIf Type = "MillWorkOpen" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report18bb = New MillWorkAgentOpen
                Report18bb.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report18bb

            ElseIf Type = "summ" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report19 = New StockSumm_Print
                Report19.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report19

            ElseIf Type = "PurchDetail-3" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report19b = New PurchDetail3
                Report19b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report19b

            ElseIf Type = "week" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report20 = New StockALL
                Report20.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report20
            ElseIf Type = "weekvalue" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report25 = New StockALLValue
                Report25.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report25
            ElseIf Type = "weekBag" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report25b = New StockALLBag
                Report25b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report25b


            ElseIf Type = "weekALL" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report21 = New StockALLNew
                Report21.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report21

            ElseIf Type = "weekALLDate" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report21b = New StockALLNewDate
                Report21b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report21b


            ElseIf Type = "weekALLDateBag" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report21bb1 = New StockALLNewDateBag
                Report21bb1.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report21bb1
            ElseIf Type = "issue" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                ' These branches declare their report where it is created instead of in the list
                ' at the top.
                Dim ReportIssuePrint As New IssuePrint
                ReportIssuePrint.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = ReportIssuePrint
            ElseIf Type = "short" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Dim ReportShortagePrint As New ShortagePrint
                ReportShortagePrint.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = ReportShortagePrint
            ElseIf Type = "openclose" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Dim ReportStockOpenClose As New StockOpenClose
                ReportStockOpenClose.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = ReportStockOpenClose
            ElseIf Type = "weekALLSite" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Dim ReportStockALLNewSite As New StockALLNewSite
                ReportStockALLNewSite.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = ReportStockALLNewSite
            ElseIf Type = "gatepass" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report20b = New Gatepass
                Report20b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report20b


            ElseIf Type = "challan" Then


            ElseIf Type = "salebill" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report8 = New SaleBillPrint
                Report8.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report8
            ElseIf Type = "salechallan" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report8b = New SaleBillPrintChallan
                Report8b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report8b
            ElseIf Type = "BillSumm" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report9 = New SaleBillSumPrint
                Report9.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report9

            ElseIf Type = "BillDetail" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report10 = New SaleDetailPrint
                Report10.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report10

            ElseIf Type = "BillDue" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report10b = New SaleBillDuePrint
                Report10b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report10b
            ElseIf Type = "DrCr" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report11 = New DebitCreditPrint
                Report11.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report11
            ElseIf Type = "DrCr1st" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report11b = New DebitCreditPrint1st
                Report11b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report11b
            ElseIf Type = "DrCr2nd" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report11bb = New DebitCreditPrint2nd
                Report11bb.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report11bb
            ElseIf Type = "PurDue" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report12 = New PurchaseDuePrint
                Report12.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report12
            ElseIf Type = "PaddySumm" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report13 = New PurchasePaddyPay
                Report13.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report13

            ElseIf Type = "PaddyPurchase" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                ' PurchasePaddyNew is also the class the receipt batch prints, but here it gets
                ' whatever rows stPrint returns, and nothing is written into note2 first.
                Report13b = New PurchasePaddyNew
                Report13b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report13b

            ElseIf Type = "PaddyPurchaseDate" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report14 = New PurchasePaddDate
                Report14.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report14
            ElseIf Type = "CMRPaddyPurchase" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report15 = New PurchasePadd
                Report15.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report15
            ElseIf Type = "CMRSale" Then

            ElseIf Type = "Ledger" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report16 = New LedgerPrint
                Report16.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report16
            ElseIf Type = "daybook" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

                Report17b = New DayBookPrint
                Report17b.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report17b
            ElseIf Type = "Salary" Then
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                ' Besides the report, the same table is shown in the grid dg1 through DataSource
                ' and DataMember.
                dg1.DataSource = pds
                dg1.DataMember = "INV"

                Report27 = New SalaryPrint
                Report27.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = Report27

            ElseIf Type = "capital" Then
                ' Only fills pds; CRV1 is given no report in this branch.
                st = stPrint
                adp = New OleDb.OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")


            End If

        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace, not just the message.
            MsgBox(" Database error:" & ex.ToString)
        Finally
        End Try

    End Sub
End Class
