Imports Xunit
Imports AlraBex

Public Class StockTests
    ' RICE_MOTA: opening 100 (200 bags), buys 10, mills 65, on 10-04 sells 5 for 16000 and returns 2 for 6000, 12-04 sells 1.
    ' PADDY_MOTA: opening 500, receives 50, sends 100 to milling. SILKY_BRAN: opening 50, 2 from milling.
    Private Shared Sub Lay(h As Harness)
        ' Commo values are name, rate, opening quantity, date and opening bags, so RICE_MOTA opens
        ' with 100 at rate 30, worth 3000.
        h.Execute("insert into Commo values('RICE_MOTA',30,100,'01-04-2026',200)")
        h.Execute("insert into Commo values('PADDY_MOTA',20,500,'01-04-2026',1000)")
        h.Execute("insert into Commo values('SILKY_BRAN',10,50,'01-04-2026',100)")
        h.Execute("insert into PurchaseRiceMaster(Challan,Challan_Date) values(1,'05-04-2026')")
        h.Execute("insert into PurchaseRiceItem(Challan,Commodity,Bags,Qty,NetAmt) values(1,'RICE_MOTA',20,10,30000)")
        h.Execute("insert into SaleMaster(Challan,Challan_Date) values(1,'10-04-2026')")
        h.Execute("insert into SaleItem(Challan,Commodity,Bags,Qty,Rate,NetAmt) values(1,'RICE_MOTA',10,5,3200,16000)")
        h.Execute("insert into PurchaseRiceMasterRetu(Challan,Challan_Date) values(1,'10-04-2026')")
        h.Execute("insert into PurchaseRiceItemRetu(Challan,Commodity,Bags,Qty,NetAmt) values(1,'RICE_MOTA',4,2,6000)")
        h.Execute("insert into SaleMasterComp(Challan,Challan_Date) values(1,'12-04-2026')")
        h.Execute("insert into SaleItemComp(Challan,Commodity,Bags,Qty,NetAmt) values(1,'RICE_MOTA',2,1,3200)")
        ' One milling batch turns 100 paddy into 65 rice and into 2 silky bran in 4 bags.
        h.Execute("insert into MillingMaster(BatchNo,SDate,PaddyQty,RiceName,RiceQty,SilkyBranBag,SilkyBranQty) values(1,'08-04-2026',100,'RICE_MOTA',65,4,2)")
        h.Execute("insert into MillingItem values(1,'PADDY_MOTA',200,100)")
        h.Execute("insert into PaddyMaster(Receipt_NO,Receipt_Dat) values(1,'03-04-2026')")
        h.Execute("insert into PaddyItem(Receipt_NO,Commodity,Bags,Qty,Rate,Amount,UnderPaddy) values(1,'PADDY_MOTA',100,50,2000,100000,'PADDY_MOTA')")
    End Sub

    ' The form with its registers made (Yes to the question) and April as the period.
    Private Shared Function OpenWithRegisters(h As Harness) As stock
        Lay(h)
        Dim f = h.Open(New stock)
        f.dp1.Value = New Date(2026, 4, 1) : f.dp2.Value = New Date(2026, 4, 30)
        h.Click(f.newLocaStock)
        Return f
    End Function

    Private Shared Function Report(h As Harness, ByRef name As String) As DataTable
        ' The last RepotPRINT opened holds the report the latest button made, and name returns its
        ' class.
        Dim doc = CType(h.OpenForms(Of RepotPRINT)().Last().CRV1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        name = doc.GetType().Name
        Return doc.Table
    End Function

    Private Shared Function Cells(r As DataRow, ParamArray columns As String()) As String
        Return String.Join(" ", columns.Select(Function(c) r(c).ToString()))
    End Function

    <Fact>
    Public Sub LoadListsTheCommoditiesAndTheYearsMonths()
        Using h As New Harness
            Lay(h)
            h.Execute("insert into Commo values('MOTA_PADDY',20,0,'01-04-2026',0)")
            Dim f = h.Open(New stock)
            ' The list is sorted by name, and MOTA_PADDY, despite its Commo row, is not offered.
            Assert.Equal({"PADDY_MOTA", "RICE_MOTA", "SILKY_BRAN"}, f.cnam.Items.Cast(Of String))
            Assert.Equal(12, f.cMon.Items.Count)
            ' Months run from April, so before April the first item is April of last year.
            Assert.Equal("Apr." & If(Now.Month < 4, Now.Year - 1, Now.Year), f.cMon.Items(0))
        End Using
    End Sub

    <Fact>
    Public Sub CreateRegisterBuildsEachCommoditysStock()
        Using h As New Harness
            Dim f = OpenWithRegisters(h)
            Assert.Equal({"Stock Register Creation Takes Few Minutes, Confirm Create?", "Successfully Stock Register Created."}, h.Messages)
            ' Each commodity gets a stock row and tables named after it, such as StockRICE_MOTA
            ' and StockRICE_MOTATemp.
            Assert.Equal({"PADDY_MOTA", "RICE_MOTA", "SILKY_BRAN"}, h.Query("select Item_Name from stock order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            ' The sale and the purchase return of 10-04 both leave the stock: 14 bags, 7 qty, 22000.
            Assert.Equal("14 7 22000", Cells(h.Query("select * from StockRICE_MOTA where SDate='10-04-2026'").Rows(0), "IssBag", "IssQty", "IssAmt"))
            ' Closing on 30 April: quantity 100 + 10 + 65 − 5 − 2 − 1 = 167, bags 200 + 20 − 10 −
            ' 4 − 2 = 204, amount 3000 + 30000 − 16000 − 6000 − 3200 = 7800; milling adds quantity
            ' only.
            Assert.Equal("204 167 7800", Cells(h.Query("select * from StockRICE_MOTATemp where SDate='30-04-2026'").Rows(0), "CloBag", "CloQty", "CloAmt"))
            ' Paddy closes at 500 + 50 − 100 = 450, with bags 1000 + 100 − 200 = 900.
            Assert.Equal("900 450", Cells(h.Query("select * from StockPADDY_MOTATemp where SDate='30-04-2026'").Rows(0), "CloBag", "CloQty"))
        End Using
    End Sub

    <Fact>
    Public Sub NoToTheQuestionCreatesNothing()
        Using h As New Harness
            Lay(h)
            Dim f = h.Open(New stock)
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.newLocaStock)
            Assert.Equal({"Stock Register Creation Takes Few Minutes, Confirm Create?"}, h.Messages)
            Assert.Equal(0, h.Query("select * from stock").Rows.Count)
            ' Without the Yes answer no per-commodity table exists, so querying one throws.
            Assert.ThrowsAny(Of Exception)(Function() h.Query("select * from StockRICE_MOTA"))
        End Using
    End Sub

    <Fact>
    Public Sub QuantityReportsShowEachGroupsStock()
        Using h As New Harness
            Dim f = OpenWithRegisters(h)
            Dim name As String = Nothing
            h.Click(f.weekly)
            Dim row = Report(h, name).Rows.Cast(Of DataRow).Single()
            Assert.Equal("StockALL", name)
            ' weekly shows paddy only: the milling issue of 100 counts as Sale, and the closing
            ' bags of 900 sit in ToCommo.
            Assert.Equal("PADDY_MOTA 500 50 100 450 Paddy Stock 900", Cells(row, "Commodity", "Opening", "Received", "Sale", "Closing", "FromCommo", "ToCommo"))
            h.Click(f.Button4)
            row = Report(h, name).Rows.Cast(Of DataRow).Single()
            ' Rice receives 10 bought plus 65 milled, 75 in all, and issues 5 + 2 + 1 = 8.
            Assert.Equal("RICE_MOTA 100 75 8 167 Rice Stock 204", Cells(row, "Commodity", "Opening", "Received", "Sale", "Closing", "FromCommo", "ToCommo"))
            ' the company sale's rate (3200 for 1 qty) and its 2 bags
            Assert.Equal("3200.00 [B/g:2]", row("FromDate").ToString())
            h.Click(f.Button2)
            ' Button2 lists rice and bran, and bran closes at 50 + 2 = 52.
            Assert.Equal({"RICE_MOTA 167", "SILKY_BRAN 52"}, Report(h, name).Rows.Cast(Of DataRow).Select(Function(r) Cells(r, "Commodity", "Closing")))
        End Using
    End Sub

    <Fact>
    Public Sub StockWithAmountValuesTheClosing()
        Using h As New Harness
            Dim f = OpenWithRegisters(h)
            h.Click(f.Button3)
            Dim name As String = Nothing
            Dim t = Report(h, name)
            Assert.Equal("StockALLValue", name)
            ' Closing value at the period's average rate, closing bags last.
            Assert.Equal({"PADDY_MOTA 450 900000 900", "RICE_MOTA 167 534400 204"}, t.Rows.Cast(Of DataRow).Select(Function(r) Cells(r, "Commodity", "Closing", "Shortage", "ToCommo")))
        End Using
    End Sub

    <Fact>
    Public Sub DatewiseStockListsEachDayOfThePeriod()
        Using h As New Harness
            Dim f = OpenWithRegisters(h)
            f.cnam.Text = "RICE_MOTA"
            h.Click(f.comStoDate)
            Dim name As String = Nothing
            Dim t = Report(h, name)
            Assert.Equal("StockALLNewDate", name)
            ' There is one row per day of April, so row 11 is 12 April.
            Assert.Equal(30, t.Rows.Count)
            ' The day's company sale (2 bags, 1 qty) fills the IssRat and IssAmt places.
            Assert.Equal("12-04-2026 1 2 1 167", Cells(t.Rows(11), "ToDate", "IssQty", "IssRat", "IssAmt", "CloQty"))
            ' The last day closes at the register's 167.
            Assert.Equal("30-04-2026 167", Cells(t.Rows(29), "ToDate", "CloQty"))
        End Using
    End Sub

    <Fact>
    Public Sub DatewiseStockRefusesAnEmptyOrOddName()
        Using h As New Harness
            Lay(h)
            Dim f = h.Open(New stock)
            ' The first click has an empty name, and the second has a space where the register
            ' name has an underscore; both stop before any report opens.
            h.Click(f.comStoDate)
            f.cnam.Text = "RICE MOTA"
            h.Click(f.comStoDate)
            ' The messages say Paddy Name whatever the commodity.
            Assert.Equal({"Empty Paddy Name.", "Invalid Paddy Name."}, h.Messages)
            Assert.Empty(h.OpenForms(Of RepotPRINT)())
        End Using
    End Sub

    <Fact>
    Public Sub RiceCostPerKgFillsTheGrid()
        Using h As New Harness
            Dim f = OpenWithRegisters(h)
            f.dp.Value = New Date(2026, 4, 30)
            h.Click(f.Button5)
            Assert.Equal("1", f.co.Text)
            Dim row = h.Query("select * from CostPerKg").Rows.Cast(Of DataRow).Single()
            ' PaddyQty is the paddy that 167 rice needs at 65 percent, 167 ÷ 0.65 = 256.923;
            ' RatePerKg equals 549529.75 ÷ (167 × 100), rounded to three places.
            Assert.Equal("RICE_MOTA 167 PADDY_MOTA 256.923 2000 65 549529.75 32.906", Cells(row, "RiceName", "RiceQty", "PaddyName", "PaddyQty", "PaddyRate", "MillingPercent", "TotCost", "RatePerKg"))
            ' The first grid cell is the rice name, as in the table's first column.
            Assert.Equal("RICE_MOTA", f.dg1.Rows(0).Cells(0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ExcelExportAndSumOfSelectedCells()
        Using h As New Harness
            Dim f = OpenWithRegisters(h)
            f.dp.Value = New Date(2026, 4, 30)
            h.Click(f.Button5)
            h.Click(f.exp_excel)
            ' exp_excel writes report.xls as tab-separated text, with a header line and then one
            ' line per row.
            Assert.Contains("You can find the file report.xls", h.Messages)
            Dim lines = IO.File.ReadAllLines("report.xls")
            Assert.StartsWith("RiceName" & vbTab & "RiceQty", lines(0))
            Assert.StartsWith("RICE_MOTA" & vbTab & "167", lines(1))
            f.dg1.ClearSelection()
            f.dg1.Rows(0).Cells(1).Selected = True
            f.dg1.Rows(0).Cells(3).Selected = True
            h.Click(f.dgSum)
            ' Cells 1 and 3 are RiceQty 167 and PaddyQty 256.923, which sum to 423.923.
            Assert.Contains("Total:(2) = 423.923", h.OpenForms(Of Sum_Display)().Single().t1.Text)
        End Using
    End Sub
End Class
