Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports Xunit
Imports AlraBex

Public Class PLdisplayTests
    Private Shared Sub Entry(h As Harness, id As Integer, vNo As Integer, vDate As String, name As String, vType As String, debit As Double, credit As Double)
        ' Inserts one row into the table of ledger id. The third column is left empty, and the
        ' debit and credit amounts fill the sixth and seventh columns.
        h.Execute("insert into L" & id & " values(?,?,'',?,?,?,?,'')", vNo, vDate, name, vType, debit, credit)
    End Sub

    Private Shared Function Report(h As Harness, n As Integer) As ReportDocument
        ' Returns the report shown on the n-th open RepotPRINT form, counting in the order the
        ' forms were opened.
        Return CType(h.OpenForms(Of RepotPRINT)()(n).CRV1.ReportSource, ReportDocument)
    End Function

    Private Shared Sub PaddyReceipt(h As Harness, no As Integer, dat As String, amount As Double)
        ' A paddy receipt has a master row plus a single PADDY_A item that carries the amount.
        h.Execute("insert into PaddyMaster(Receipt_NO,Receipt_Dat,Seller) values(?,?,'Ram')", no, dat)
        h.Execute("insert into PaddyItem(Receipt_NO,Commodity,Bags,Qty,Rate,Amount,UnderPaddy) values(?,'PADDY_A',10,5,2000,?,'PADDY_A')", no, amount)
    End Sub

    ' The cash and bank ledgers the summaries read: dp11..dp22 is 01-04-2025 to 30-06-2025.
    Private Shared Sub CashAndBank(h As Harness)
        h.Ledger(20, "Salary Exp", "Indirect Expenses", head:="Staff")
        ' The 800 cash receipt falls before the period, so the summaries count it as the cash
        ' opening balance and not as a period receipt.
        Entry(h, 8, 3, "01-03-2025", "Salary Exp", "Receipt", 800, 0)
        Entry(h, 8, 1, "10-05-2025", "Salary Exp", "Payment", 0, 5000)
        ' The 9000 mill-owner receipt is in the period but produces no summary row. Instead it is
        ' reported in the DueDate text of the first summary row.
        Entry(h, 8, 2, "12-05-2025", "MILL OWNER A/c", "Receipt", 9000, 0)
        Entry(h, 6, 2, "12-05-2025", "Cash", "Receipt", 0, 9000)
        h.Ledger(30, "SBI-C/A, 123", "Bank Accounts")
        h.Execute("insert into BankMaster values(30,'SBI-C/A, 123','C/A','SBI','Main','123')")
        ' A bank receipt of 1200 on SBI (ledger 30). BankMaster supplies the short name "SBI" used
        ' in the row labels.
        Entry(h, 30, 4, "13-05-2025", "Salary Exp", "Receipt Journal", 1200, 0)
    End Sub

    Private Shared Function Summary(h As Harness) As String()
        ' Flattens each summary row to "Invoice|Buyer|OverdueDay|RecAmt|NetAmt|PendingAmt", in
        ' that column order, sorted so the order is stable.
        Return h.Query("select Invoice, Buyer, OverdueDay, RecAmt, NetAmt, PendingAmt from DueRecePrint order by Invoice, Buyer").
            Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub ProfitAndLossIsSavedToPLpintAndPrinted()
        Using h As New Harness
            PaddyReceipt(h, 1, "15-06-2025", 10000)
            h.Ledger(20, "Salary Exp", "Indirect Expenses", head:="Staff")
            Entry(h, 20, 1, "10-05-2025", "Cash", "Payment", 5000, 0)
            Dim f = h.Open(New PLdisplay)
            ' Button2 works out the statement, saves it as one PLpint row and opens a PL2nd report
            ' on it. The salary expense appears under its ledger head as "To Staff".
            h.Click(f.Button2)
            Dim pl = h.Query("select PurPadAC, PurPadAmt, ExpenAC1, ExpenAmt1, Period from PLpint")
            ' The period starts on 01-04-2025 whatever the date of the receipt, and it ends on the
            ' date shown in dp2.
            Assert.Equal({"To Purchase of Paddy", "10000", "To Staff", "5000", "01-04-2025 To " & f.dp2.Text}, pl.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) v.ToString()))
            Assert.IsType(Of PL2nd)(Report(h, 0))
            Assert.Equal(1, Report(h, 0).Table.Rows.Count)
            f.weerepo.Visible = True
            ' weerepo opens a second report window, this time of type PL, on the same saved
            ' figures.
            h.Click(f.weerepo)
            Assert.IsType(Of PL)(Report(h, 1))
            Assert.Equal("10000", Report(h, 1).Table.Rows(0)("PurPadAmt").ToString())
            ' A paddy whose stock register was never made is not valued, and the statement says so.
            h.Execute("insert into Commo values('PADDY_A',2000,10,'01-04-2025',0)")
            h.Click(f.Button2)
            Assert.Contains(h.Messages, Function(m) m.StartsWith("PADDY_A Closing Stock Not Valued."))
        End Using
    End Sub

    <Fact>
    Public Sub ProfitAndLossCountsOnlyThePeriodAndLeavesOutBagPurchase()
        Using h As New Harness
            PaddyReceipt(h, 1, "15-06-2025", 10000)
            ' This second paddy receipt (20-03) and the Rent payment (15-03) fall before 01-04 and
            ' are left out, so the purchase stays at 10000.
            PaddyReceipt(h, 2, "20-03-2025", 4000)
            h.Ledger(20, "Salary Exp", "Indirect Expenses", head:="Staff")
            Entry(h, 20, 1, "10-05-2025", "Cash", "Payment", 5000, 0)
            h.Ledger(21, "BAG PURCHASE", "Indirect Expenses", head:="Bags")
            ' BAG PURCHASE is in the period and is still left out of PLExp, so only Salary Exp is
            ' listed and the total is 5,000.00.
            Entry(h, 21, 2, "11-05-2025", "Cash", "Payment", 700, 0)
            h.Ledger(22, "Rent", "Indirect Expenses", head:="Rent")
            Entry(h, 22, 3, "15-03-2025", "Cash", "Payment", 900, 0)
            Dim f = h.Open(New PLdisplay)
            h.Click(f.Button2)
            Assert.Equal("10000", f.ePur.Text)
            Assert.Equal({"Salary Exp"}, h.Query("select AcName from PLExp").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
            Assert.Equal("(Amt:  5,000.00)", f.totD.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CashAndBankSummaryListsOpeningAndVoucherTypes()
        Using h As New Harness
            CashAndBank(h)
            Dim f = h.Open(New PLdisplay)
            f.dp11.Value = New Date(2025, 4, 1)
            f.dp22.Value = New Date(2025, 6, 30)
            h.Click(f.Button3)
            ' Rows are numbered by kind: 0 opening cash, 2 cash payment, 6 bank opening, 7 bank
            ' received. Each balance is opening + received - paid: 800 + 0 - 0 = 800, 0 + 0 - 5000
            ' = -5000, and 0 + 1200 - 0 = 1200.
            Assert.Equal({"0|Cash - O/B|800|0|0|800", "2|Cash Payment|0|0|5000|-5000", "6|(SBI) - O/B|0|0|0|0", "7|SBI- Received|0|1200|0|1200"}, Summary(h))
            ' The grid shows one extra total row after the four summary rows. The printed report
            ' holds only the four.
            Assert.Equal("Balance  TOTAL =", f.dg1.Rows(4).Cells(0).Value)
            Assert.Equal(4, CType(h.OpenForms(Of RepotPRINT)().Single().CRV1.ReportSource, PLCashBankBal).Table.Rows.Count)
            Assert.StartsWith("Cash Receive-Balance from MILL-OWNER-A/c upto the period :-9", h.Query("select DueDate from DueRecePrint").Rows(0)(0).ToString())
            Assert.Equal("01-04-2025 To 30-06-2025", h.Query("select Period from DueRecePrint").Rows(0)(0).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub CashOnlyBankOnlyAndLedgerBasedSummariesKeepToTheirLedgers()
        Using h As New Harness
            CashAndBank(h)
            Dim f = h.Open(New PLdisplay)
            f.dp11.Value = New Date(2025, 4, 1)
            f.dp22.Value = New Date(2025, 6, 30)
            ' Button5 keeps only the cash rows (kinds 0 and 2), and Button6 keeps only the bank
            ' rows (kinds 6 and 7).
            h.Click(f.Button5)
            Assert.Equal({"0|Cash - O/B|800|0|0|800", "2|Cash Payment|0|0|5000|-5000"}, Summary(h))
            h.Click(f.Button6)
            Assert.Equal({"6|(SBI) - O/B|0|0|0|0", "7|SBI- Received|0|1200|0|1200"}, Summary(h))
            ' Button7 groups by ledger. Salary Exp shows only its in-period cash payment of 5000;
            ' the March receipt of 800 does not appear as an opening here.
            h.Click(f.Button7)
            Assert.Equal({"0|Salary Exp|0|0|5000|-5000"}, Summary(h))
            ' Button4 adds bank movements per ledger, labelled with the bank's short name: "SBI -
            ' Salary Exp" with 1200 received.
            h.Click(f.Button4)
            Assert.Equal({"0|Salary Exp|0|0|5000|-5000", "0|SBI - Salary Exp|0|1200|0|1200"}, Summary(h))
            ' Rent (opening 1000) has entries in two banks and none in cash: its opening is counted once, with the first bank
            h.Ledger(21, "Rent", "Indirect Expenses", openDebit:=1000)
            h.Ledger(31, "UCO-C/A, 9", "Bank Accounts")
            h.Execute("insert into BankMaster values(31,'UCO-C/A, 9','C/A','UCO','Main','9')")
            Entry(h, 30, 5, "14-05-2025", "Rent", "Receipt Journal", 200, 0)
            Entry(h, 31, 6, "15-05-2025", "Rent", "Receipt Journal", 300, 0)
            h.Click(f.Button4)
            ' Rent's opening of 1000 goes only to its SBI row: 1000 + 200 = 1200. The UCO row
            ' starts at 0: 0 + 300 = 300.
            Assert.Equal({"0|Salary Exp|0|0|5000|-5000", "0|SBI - Rent|1000|200|0|1200", "0|SBI - Salary Exp|0|1200|0|1200", "0|UCO - Rent|0|300|0|300"}, Summary(h))
        End Using
    End Sub

    <Fact>
    Public Sub AccountLookUpShowsThePeriodAmountAndHead()
        Using h As New Harness
            h.Ledger(20, "Salary Exp", "Indirect Expenses", head:="Staff")
            Entry(h, 20, 1, "10-05-2025", "Cash", "Payment", 5000, 0)
            ' The 300 dated 10-03 falls before the period, so only the May 5000 is shown for
            ' Salary Exp, together with its head "Staff".
            Entry(h, 20, 2, "10-03-2025", "Cash", "Payment", 300, 0)
            h.Ledger(30, "SBI-C/A, 123", "Bank Accounts")
            Entry(h, 30, 4, "13-05-2025", "Salary Exp", "Receipt Journal", 1200, 0)
            ' The bank amount is debit minus credit inside the period: 1200 - 200 = 1000.
            Entry(h, 30, 5, "14-05-2025", "Cash", "Payment Journal", 0, 200)
            Dim f = h.Open(New PLdisplay)
            h.Click(f.Button2)
            f.expAc.SelectedItem = "Salary Exp"
            Assert.Equal("5000", f.expAmt.Text)
            Assert.Equal("Staff", f.lna.Text)
            f.BankAc.SelectedItem = "SBI-C/A, 123"
            Assert.Equal("1000", f.BankAmt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ResetRestoresTheSavedPLAndItsLists()
        Using h As New Harness
            h.Execute("insert into PLpint(OstockPadAmt, PurPadAmt, CstockPadAmt, BaniCharAmt, ProdCostAC1, ProdCostAmt1, ExpenAC1, ExpenAmt1, ExpenAC2, ExpenAmt2, FDintAmt, SalaryAC, SalaryAmt, GrossAmt) " &
                      "values(100, 10000, 50, 25, 'Power', 300, 'To Staff', 5000, 'To Rent', 0, 40, 'To Partner Salary', 1000, 777)")
            Dim f = h.Open(New PLdisplay)
            f.reset.Visible = True
            h.Click(f.reset)
            ' The reset copies the saved amounts back into the text fields and rebuilds the cost,
            ' salary and expense tables from the same row.
            Assert.Equal({"100", "10000", "50", "777", "40", "25"}, {f.eOpenSto.Text, f.ePur.Text, f.eCloseSto.Text, f.eGroPro.Text, f.fdInt.Text, f.baniCh.Text})
            Assert.Equal("Power|300", String.Join("|", h.Query("select * from PLCost").Rows(0).ItemArray))
            Assert.Equal("To Partner Salary|1000", String.Join("|", h.Query("select * from PLSalary").Rows(0).ItemArray))
            Assert.Equal({"To Staff|5000"}, h.Query("select AcName, Amt from PLExp").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
            Assert.Equal("To Staff", f.dg4(0, 0).Value.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub ExcelExportAndSumOfCellsReadTheReportGrid()
        Using h As New Harness
            PaddyReceipt(h, 1, "15-06-2025", 10000)
            Dim f = h.Open(New PLdisplay)
            h.Click(f.Button2)
            h.Click(f.exp_excel)
            ' The export writes report.xls as tab-separated text: one header line of column names,
            ' then one line per report row.
            Dim lines = File.ReadAllLines("report.xls")
            Assert.Equal(2, lines.Length)
            Assert.StartsWith("OstockPadAC" & vbTab & "OstockPadAmt" & vbTab & "PurPadAC", lines(0))
            Assert.StartsWith("To Opening Stock Paddy" & vbTab & "0" & vbTab & "To Purchase of Paddy" & vbTab & "10000", lines(1))
            Assert.Contains("You can find the file report.xls", h.Messages)
            f.dg1.ClearSelection()
            f.dg1(1, 0).Selected = True
            f.dg1(3, 0).Selected = True
            ' The selected cells are OstockPadAmt (0) and PurPadAmt (10000). The sum window counts
            ' two cells and totals them as 0 + 10000 = 10000.
            h.Click(f.dgSum)
            Assert.EndsWith("Total:(2) = 10000", h.OpenForms(Of Sum_Display)().Single().t1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ListButtonsAddAndRemoveAccountsAndARowClickFillsTheFields()
        Using h As New Harness
            h.Ledger(20, "Salary Exp", "Indirect Expenses", head:="Staff")
            Entry(h, 20, 1, "10-05-2025", "Cash", "Payment", 5000, 0)
            h.Ledger(22, "Rent", "Indirect Expenses", head:="Office")
            Entry(h, 22, 3, "15-05-2025", "Cash", "Payment", 900, 0)
            Dim f = h.Open(New PLdisplay)
            h.Click(f.Button2)
            ' PLExp is emptied after the statement is worked out, so the two adds below are the
            ' only rows in it.
            h.Execute("delete from PLExp")
            f.expAc.SelectedItem = "Rent"
            ' ExpAdd stores the selected account with its period amount and head, as they are
            ' looked up when the account is selected.
            h.Click(f.ExpAdd)
            f.expAc.SelectedItem = "Salary Exp"
            h.Click(f.ExpAdd)
            Assert.Equal({"Rent|900|Office", "Salary Exp|5000|Staff"}, h.Query("select * from PLExp order by AcName").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
            ' The total follows the list: 900 + 5000 = 5,900.00.
            Assert.Equal("(Amt:  5,900.00)", f.totD.Text)
            ' Rent sorts first in the grid, so the first row refills the fields with Rent. ExpRemo
            ' then removes that account, leaving Salary Exp alone.
            h.ClickCell(f.dg4, 0, 0)
            Assert.Equal({"Rent", "900", "Office"}, {f.expAc.Text, f.expAmt.Text, f.lna.Text})
            h.Click(f.ExpRemo)
            Assert.Equal({"Salary Exp"}, h.Query("select AcName from PLExp").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
            Assert.Equal("1", f.co2.Text)
            ' These panels are made visible before their add and remove buttons are used.
            For Each pnl In {f.Panel2, f.Panel5, f.Panel7}
                pnl.Visible = True
            Next
            f.costAc.Text = "Power" : f.costAmt.Text = "300"
            h.Click(f.CostAdd)
            f.salAc.Text = "Partner A" : f.salAmt.Text = "1000"
            h.Click(f.SalAdd)
            f.BankAc.Text = "SBI-C/A, 123" : f.BankAmt.Text = "1200"
            h.Click(f.BankAdd)
            Assert.Equal({"Power|300", "Partner A|1000", "SBI-C/A, 123|1200"}, {"PLCost", "PLSalary", "PLBank"}.Select(Function(t) String.Join("|", h.Query("select * from " & t).Rows(0).ItemArray)))
            Assert.Equal({"Power", "Partner A", "SBI-C/A, 123"}, {f.dg2(0, 0).Value, f.dg3(0, 0).Value, f.dg5(0, 0).Value})
            f.costAc.Text = "" : f.salAc.Text = "" : f.BankAc.Text = ""
            ' The account boxes are cleared first, so the removes act on the clicked rows and not
            ' on typed text.
            h.ClickCell(f.dg2, 1, 0) : h.ClickCell(f.dg3, 1, 0) : h.ClickCell(f.dg5, 1, 0)
            h.Click(f.CostRemo) : h.Click(f.SalRemo) : h.Click(f.BankRemo)
            Assert.Equal({0, 0, 0}, {"PLCost", "PLSalary", "PLBank"}.Select(Function(t) h.Query("select * from " & t).Rows.Count))
        End Using
    End Sub

    <Fact>
    Public Sub SaveButtonOfTheBalanceSheetSavesThePLAndRemoveDeletesItOnYes()
        Using h As New Harness
            PaddyReceipt(h, 1, "15-06-2025", 10000)
            Dim f = h.Open(New PLdisplay)
            f.BalSheet.Visible = True
            h.Click(f.BalSheet)
            Assert.Equal("10000", h.Query("select PurPadAmt from PLpint").Rows(0)(0).ToString())
            f.remov.Visible = True
            ' Only the first prompt is answered No, which keeps the saved row. The second click
            ' meets no queued No and deletes the row.
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.remov)
            Assert.Equal(1, h.Query("select * from PLpint").Rows.Count)
            h.Click(f.remov)
            Assert.Equal(0, h.Query("select * from PLpint").Rows.Count)
        End Using
    End Sub
End Class
