' Job tests of RepotPRINT (A9): the report of each Type and the batch prints with amounts in words.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports Xunit
Imports AlraBex

Public Class RepotPRINTTests
    ''' <summary>The values of one column in a print file, whose every table starts with a line of column names.</summary>
    Private Shared Function Printed(fileName As String, column As String) As List(Of String)
        ' Array.IndexOf gives -1 for a column the header lacks, and the indexing below then
        ' throws, so a misspelt column fails the test.
        Dim lines = File.ReadAllLines(fileName)
        Dim at = Array.IndexOf(lines(0).Split(ControlChars.Tab), column)
        ' Every line equal to the header is dropped, not just the first, so header lines repeated
        ' by later tables are skipped and the values keep file order.
        Return lines.Where(Function(l) l <> lines(0)).Select(Function(l) l.Split(ControlChars.Tab)(at)).ToList()
    End Function

    <Fact>
    Public Sub EachTypeShowsItsReport()
        ' Each entry is a Type and the ReportDocument class name expected in the viewer; an empty
        ' right side means that Type leaves no ReportDocument as the report source.
        Dim reports = {"PL|PL", "PL2nd|PL2nd", "PLsumm|PLCashBankBal", "BS|BSIncExpStatement", "billrecSumm|DueRecPrintSumm",
            "billpaySumm|DuePayPrintSumm", "millRepo|MillingRepo", "daily|DailySheetPrint", "dailyPaddy|DailySheetPrintPaddy",
            "MillWork|MillWorkAgent", "MillWorkRate|MillWorkAgentRate", "MillWorkSumm|MillWorkAgentSumm", "MillWorkOpen|MillWorkAgentOpen",
            "summ|StockSumm_Print", "PurchDetail-3|PurchDetail3", "week|StockALL", "weekvalue|StockALLValue", "weekBag|StockALLBag",
            "weekALL|StockALLNew", "weekALLDate|StockALLNewDate", "weekALLDateBag|StockALLNewDateBag", "issue|IssuePrint",
            "short|ShortagePrint", "openclose|StockOpenClose", "weekALLSite|StockALLNewSite", "gatepass|Gatepass", "salebill|SaleBillPrint",
            "salechallan|SaleBillPrintChallan", "BillSumm|SaleBillSumPrint", "BillDetail|SaleDetailPrint", "BillDue|SaleBillDuePrint",
            "DrCr|DebitCreditPrint", "DrCr1st|DebitCreditPrint1st", "DrCr2nd|DebitCreditPrint2nd", "PurDue|PurchaseDuePrint",
            "PaddySumm|PurchasePaddyPay", "PaddyPurchase|PurchasePaddyNew", "PaddyPurchaseDate|PurchasePaddDate",
            "CMRPaddyPurchase|PurchasePadd", "Ledger|LedgerPrint", "daybook|DayBookPrint", "Salary|SalaryPrint",
            "challan|", "CMRSale|", "capital|"}
        Using h As New Harness
            For Each line In reports
                ' Type and stPrint are shared module state that RepotPRINT reads while it loads,
                ' so both are set before each Open.
                AlraBex.Module1.Type = line.Split("|"c)(0)
                AlraBex.Module1.stPrint = "select fyear from settings"
                Dim f = h.Open(New RepotPRINT)
                Dim report = TryCast(f.CRV1.ReportSource, ReportDocument)
                Assert.Equal(line, AlraBex.Module1.Type & "|" & If(report Is Nothing, "", report.GetType().Name))
                ' A shown report's table holds the rows of the stPrint query, and its first cell
                ' must match the settings value.
                If report IsNot Nothing Then Assert.Equal("20252026", report.Table.Rows(0)(0))
                f.Close()
            Next
            ' No message box may come up for any Type, the three without a report included.
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub BatchPrintsEachMemoWithItsAmountInWords()
        Using h As New Harness
            AlraBex.Module1.initItem()
            ' The net amounts 123456, 11519 and 40010 are the figures that the words checks below
            ' spell out.
            h.Execute("insert into PaddyMaster(Receipt_NO,Receipt_Dat,Seller,NetAmount) values(1,'05-05-2025','Gopal Paddy',123456)")
            h.Execute("insert into PaddyItem(Receipt_NO,Commodity,Qty,Amount) values(1,'Paddy',60,123456)")
            h.Execute("insert into PaddyMaster(Receipt_NO,Receipt_Dat,Seller,NetAmount) values(2,'06-05-2025','Hari Paddy',11519)")
            h.Execute("insert into PaddyItem(Receipt_NO,Commodity,Qty,Amount) values(2,'Paddy',6,11519)")
            h.Execute("insert into SaleMaster(Challan,Challan_Date,Buyer,NetAmount) values(7,'07-05-2025','Ravi Traders',40010)")
            h.Execute("insert into SaleItem(Challan,Commodity,NetAmt,BrandName) values(7,'Rice',40010,'Gold')")
            ' As the report forms build it: the numbers chosen, then one empty slot.
            AlraBex.Module1.arr = {"1", "2", Nothing}
            AlraBex.Module1.Type = "CashMemoAllPrint"
            h.Open(New RepotPRINT)
            ' Receipts 1 and 2 print once each, in the order arr gives them, and the Nothing slot
            ' adds no row.
            Assert.Equal({"1", "2"}, Printed("print-PurchasePaddyNew.txt", "Receipt_NO"))
            ' 123456 reads in lakh grouping as 1 lakh, 23 thousand and 456, hence One Lac Twenty
            ' Three Thousand Four Hundred Fifty Six; the words go in the Note2 column.
            Assert.Equal({"One Lac Twenty Three Thousand Four Hundred Fifty Six Only.", "Eleven Thousand Five Hundred Nineteen Only."}, Printed("print-PurchasePaddyNew.txt", "Note2"))
            AlraBex.Module1.arr = {"7", Nothing}
            AlraBex.Module1.Type = "MemoAllPrint"
            h.Open(New RepotPRINT)
            ' For sale memos the words of 40010 land in the BrandName column rather than Note2.
            Assert.Equal({"Forty Thousand Ten Only."}, Printed("print-SaleBillPrint.txt", "BrandName"))
            ' Each batch ends with one message counting what it printed: two receipts, then one
            ' memo.
            Assert.Equal({"2 Receipt Print Completed.", "1 Memo Print Completed."}, h.Messages)
        End Using
    End Sub
End Class
