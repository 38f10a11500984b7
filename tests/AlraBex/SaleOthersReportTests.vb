Imports System.IO
Imports Xunit
Imports AlraBex

Public Class SaleOthersReportTests
    ''' <summary>
    ''' Challans 1 (Ramesh, rice, credit), 2 (Direct Sale, bran, cash) and 4 (Mohan, bran, credit) in
    ''' December 2026, 3 (Ramesh) in November; ledgers of the buyers, the commodities and an SBI account.
    ''' </summary>
    Private Shared Sub LayDown(h As Harness)
        ' Ledger numbers matter: the tests read the per-ledger tables L12, L13 and L15, which
        ' belong to Ramesh, RICE_BOLD and the SBI account set up here.
        h.Ledger(12, "Ramesh", "Sundry Debtors", "Cuttack", openDate:="01-04-2026")
        h.Ledger(13, "RICE_BOLD", "Sales", openDate:="01-04-2026")
        h.Ledger(14, "RICE_BRAN", "Sales", openDate:="01-04-2026")
        h.Ledger(15, "SBI-C/A, 1234", "Bank", openDate:="01-04-2026", openDebit:=1000)
        h.Ledger(16, "Mohan", "Sundry Debtors", "Puri", openDate:="01-04-2026")
        ' A Commo row's second value is the rate the form offers, so choosing RICE_BRAN shows
        ' 1800.
        h.Execute("insert into Commo values('RICE_BOLD',3000,0,'01-04-2026',0)")
        h.Execute("insert into Commo values('RICE_BRAN',1800,0,'01-04-2026',0)")
        ' PADDY_MOTA has a Commo row but is not among the commodities that comm lists.
        h.Execute("insert into Commo values('PADDY_MOTA',2000,0,'01-04-2026',0)")
        ' This row links ledger 15 to bank SBI and account number 1234, the pair that toBan and
        ' toAcno pick.
        h.Execute("insert into BankMaster values(15,'SBI-C/A, 1234','C/A','SBI','Cuttack','1234')")
        Master(h, 1, "02-12-2026", "Ramesh", "Cuttack", "Lot A", 30000, "Ramesh")
        ' SaleItem values run Challan, Commodity, Bags, KgPerBag, Qty, Rate, Amount, then four
        ' more figures, NetAmt and BrandName: 20 bags at 50 per bag, quantity 10 at 3000, make
        ' 30000.
        h.Execute("insert into SaleItem values(1,'RICE_BOLD',20,50,10,3000,30000,0,0,0,0,30000,'Gold')")
        Master(h, 2, "06-12-2026", "Direct Sale", "", "", 10500, "Cash")
        ' Challan 2 puts 5 and 500 among the middle figures, and 10000 plus 500 gives the net
        ' 10500.
        h.Execute("insert into SaleItem values(2,'RICE_BRAN',10,50,5,2000,10000,5,0,500,0,10500,'')")
        ' Challan 3 is dated in November, outside the December period that Opened sets, so the
        ' period reports leave it out.
        Master(h, 3, "20-11-2026", "Ramesh", "Cuttack", "Lot Z", 6000, "Ramesh")
        h.Execute("insert into SaleItem values(3,'RICE_BOLD',4,50,2,3000,6000,0,0,0,0,6000,'Gold')")
        Master(h, 4, "08-12-2026", "Mohan", "Puri", "", 9000, "Mohan")
        h.Execute("insert into SaleItem values(4,'RICE_BRAN',9,50,4.5,2000,9000,0,0,0,0,9000,'')")
    End Sub

    Private Shared Sub Master(h As Harness, no As Integer, dat As String, buyer As String, address As String, remark As String, net As Double, ledger As String)
        ' The ? marks take the arguments in order, and the seventh column gets no + 4, so challan
        ' 1 carries voucher number 5.
        h.Execute("insert into SaleMaster values(?,?,?,?,'OD-01-1111',?,?,0,?,'',?,'',0,0,0,0,0,'',0,'',0)", no, dat, buyer, address, remark, no + 4, net, ledger)
    End Sub

    Private Shared Function Opened(h As Harness) As SaleOthersReport
        LayDown(h)
        Dim f = h.Open(New SaleOthersReport)
        ' The period is 1 to 31 December; cdat, 15 December, dates a new memo and bounds the bank
        ' balance.
        f.dp1.Value = New Date(2026, 12, 1)
        f.dp2.Value = New Date(2026, 12, 31)
        f.cdat.Value = New Date(2026, 12, 15)
        Return f
    End Function

    Private Shared Sub Choose(h As Harness, c As ComboBox, item As String)
        ' OnClick comes first so the form fills the list before the item is set; DoEvents then
        ' lets the selection handlers finish before the test reads the form.
        h.Raise(c, "OnClick")
        c.SelectedItem = item
        Application.DoEvents()
    End Sub

    Private Shared Function Shown(h As Harness) As DataTable
        ' The newest report form is the one the last button opened.
        Dim report = h.OpenForms(Of RepotPRINT)().Last()
        Return CType(report.CRV1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Table
    End Function

    Private Shared Function Rows(t As DataTable, ParamArray columns As String()) As IEnumerable(Of String)
        ' Each row becomes its chosen cells joined by |, for example RICE_BOLD|30000.
        Return t.Rows.Cast(Of DataRow).Select(Function(x) String.Join("|", columns.Select(Function(c) x(c).ToString)))
    End Function

    ''' <summary>A new memo for Ramesh saved the way the form offers it (its entry panel shown).</summary>
    Private Shared Function Saved(h As Harness) As SaleOthersReport
        Dim f = Opened(h)
        ' cnew readies a fresh memo for the buyer chosen next, and the save gives it challan 5.
        h.Click(f.cnew)
        Choose(h, f.cBuy, "Ramesh")
        f.tno.Text = "OD-09-0001"
        f.crem.Text = "Lot B"
        ' The report form keeps its memo entry (Panel6) hidden and nothing in the program shows it.
        f.Panel6.Visible = True
        h.Click(f.SAVE)
        Return f
    End Function

    <Fact>
    Public Sub SelectingAChallanShowsItsMasterAndItems()
        Using h As New Harness
            Dim f = Opened(h)
            ' Selecting challan 1 loads master and items: voucher number 5 from Master, and item
            ' sums of quantity 10 and net 30000.
            f.cNo.SelectedItem = "1"
            Application.DoEvents()
            Assert.Equal({"02-12-2026", "Ramesh", "Cuttack", "OD-01-1111", "Lot A", "5", "Ramesh", "30000"}, {f.cdat.Text, f.cBuy.Text, f.cAdd.Text, f.tno.Text, f.crem.Text, f.vno.Text, f.lna.Text, f.fAmt.Text})
            ' A challan whose ledger is the buyer checks rd33, while challan 2, whose ledger is
            ' Cash, checks rd11.
            Assert.True(f.rd33.Checked)
            Assert.Equal({"1", "10", "30000"}, {f.co.Text, f.totQ.Text, f.totB.Text})
            f.cNo.SelectedItem = "2"
            Application.DoEvents()
            Assert.True(f.rd11.Checked)
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub LookUpsAndBankBalance()
        Using h As New Harness
            Dim f = Opened(h)
            Choose(h, f.cBuy, "Ramesh")
            ' Choosing a buyer fills the address from that buyer's ledger.
            Assert.Equal("Cuttack", f.cAdd.Text)
            h.Raise(f.comm, "OnClick")
            Assert.Equal({"RICE_BOLD", "RICE_BRAN"}, f.comm.Items.Cast(Of String))
            f.comm.SelectedItem = "RICE_BRAN"
            ' RICE_BRAN brings its Commo rate of 1800 and a CGST rate of 5, and shows the bran
            ' panel.
            Assert.Equal({"1800", "5"}, {f.rat.Text, f.CGSTrat.Text})
            Assert.True(f.PanBran.Visible)
            ' With the opening debit of 1000, receipt 5000 and payment 2000 leave 4000; the 999 of
            ' 20 December falls after cdat and is not counted, though it lies in the period.
            h.Execute("insert into L15 values(1,'01-12-2026','Dr','x','Receipt',5000,0,'')")
            h.Execute("insert into L15 values(2,'10-12-2026','Cr','x','Payment',0,2000,'')")
            h.Execute("insert into L15 values(3,'20-12-2026','Dr','x','Receipt',999,0,'')")
            f.toBan.SelectedItem = "SBI"
            f.toAcno.SelectedItem = "1234"
            ' Picking the bank and the account number names the SBI ledger and checks rd2.
            Assert.Equal("SBI-C/A, 1234", f.lna.Text)
            Assert.True(f.rd2.Checked)
            Assert.Equal({"4000", "4000"}, {f.toBal.Text, f.bal.Text})
        End Using
    End Sub

    <Fact>
    Public Sub SaveMemoWritesTheChallanAndItsVoucher()
        Using h As New Harness
            Dim f = Saved(h)
            Assert.Contains("Challan Saved.", h.Messages)
            ' The new memo takes challan 5, cdat's date, the typed vehicle and remark, Ramesh's
            ' address and ledger, and voucher number 1, the first in an empty Voucher table.
            Dim m = h.Query("select Challan,Challan_Date,Buyer,Address,Vehicle,Remark,VNo,Ledger from SaleMaster where Challan=5")
            Assert.Equal({"5", "15-12-2026", "Ramesh", "Cuttack", "OD-09-0001", "Lot B", "1", "Ramesh"}, m.Rows(0).ItemArray.Select(Function(x) x.ToString))
            Assert.Equal("15-12-2026", h.Query("select vDate from Voucher where vNo=1").Rows(0)(0).ToString)
            ' After the save the item panel shows and SAVE turns off, so items are entered next.
            Assert.True(f.pur_gb1.Visible)
            Assert.False(f.SAVE.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveMemoRefusesAnEmptyBuyer()
        Using h As New Harness
            Dim f = Opened(h)
            h.Click(f.cnew)
            f.Panel6.Visible = True
            h.Click(f.SAVE)
            ' The message starts with a space, and Assert.Contains on a list needs the exact text.
            Assert.Contains(" Empty Data.", h.Messages)
            Assert.Equal(0, h.Query("select * from SaleMaster where Challan=5").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SaveItemWritesSaleItemAndTheCommodityLedgerAndDeleteRemovesThem()
        Using h As New Harness
            Dim f = Saved(h)
            Choose(h, f.comm, "RICE_BOLD")
            f.bag.Text = "10"
            f.qt.Text = "5"
            f.amt.Text = "15000"
            f.net.Text = "15000"
            f.TyNa.Text = "Gold"
            ' KgPerBag 50 and rate 3000 are stored even though the test never types them.
            h.Click(f.bsave_1)
            Assert.Contains(" Successfully Saved Data.", h.Messages)
            Assert.Equal({"5", "RICE_BOLD", "10", "50", "5", "3000", "15000", "15000", "Gold"}, h.Query("select Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,NetAmt,BrandName from SaleItem where Challan=5").Rows(0).ItemArray.Select(Function(x) x.ToString))
            ' The sale also posts to L13, the RICE_BOLD ledger: entry 1 on 15 December naming
            ' Ramesh, 15000 in the seventh column and the memo's remark last.
            Assert.Equal({"1", "15-12-2026", "Dr", "Ramesh", "Sale Journal", "0", "15000", "Lot B"}, h.Query("select * from L13").Rows(0).ItemArray.Select(Function(x) x.ToString))
            f.TyNa.Text = "Gold"
            ' delete_item removes both the SaleItem row and its L13 posting.
            h.Click(f.delete_item)
            Assert.Equal(0, h.Query("select * from SaleItem where Challan=5").Rows.Count)
            Assert.Equal(0, h.Query("select * from L13").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ItemRulesAndTheMemoTotal()
        Using h As New Harness
            Dim f = Saved(h)
            Choose(h, f.comm, "RICE_BOLD")
            f.qt.Text = "0"
            ' A quantity of 0 is refused before anything is written.
            h.Click(f.bsave_1)
            Assert.Contains("Quanty Error..", h.Messages)
            h.Execute("insert into Commo values('RICE_FINE',3200,0,'01-04-2026',0)")
            Choose(h, f.comm, "RICE_FINE")
            f.qt.Text = "1"
            ' RICE_FINE has a rate but no ledger, so its line is refused with a prompt to create
            ' one.
            h.Click(f.bsave_1)
            Assert.Contains("RICE_FINE Invalid Ledger. Create New Ledger.", h.Messages)
            f.TyNa.Text = ""
            h.Answers.Enqueue(DialogResult.No)
            ' With the No answer queued, no challan 5 row remains; the direct delete then makes
            ' sure the challan is empty before the totals below.
            h.Click(f.delete_item)
            Assert.Equal(0, h.Query("select * from SaleItem where Challan=5").Rows.Count)
            h.Execute("delete from SaleItem where Challan=5")
            ' a bran line first, then a rice line: the memo total takes both
            Choose(h, f.comm, "RICE_BRAN")
            f.qt.Text = "5" : f.amt.Text = "10000" : f.CGSTamt.Text = "500" : f.net.Text = "10500" : f.TyNa.Text = "Bran"
            h.Click(f.bsave_1)
            Choose(h, f.comm, "RICE_BOLD")
            f.qt.Text = "5" : f.amt.Text = "15000" : f.CGSTamt.Text = "0" : f.net.Text = "15000" : f.TyNa.Text = "Gold"
            h.Click(f.bsave_1)
            ' fAmt sums the stored nets: 10500 + 15000 = 25500.
            Assert.Equal("25500", f.fAmt.Text)
            ' then a bran line with an oil/FFA cut of 200 (net 10300): the total is the stored nets, the cut counted once
            Choose(h, f.comm, "RICE_BRAN")
            f.qt.Text = "5" : f.amt.Text = "10000" : f.CGSTamt.Text = "500" : f.foil.Text = "23.5" : f.ffa.Text = "6" : f.TyNa.Text = "Bran2"
            ' net is not typed here: 10000 + 500 less the cut of 200 gives 10300, and 25500 +
            ' 10300 = 35800.
            h.Click(f.bsave_1)
            Assert.Equal("35800", f.fAmt.Text)
            ' leaving the rate makes the amount rate × quantity, fraction kept
            f.rat.Text = "12.5" : f.qt.Text = "3.3"
            ' Leaving rat sets amt to 12.5 × 3.3 = 41.25.
            h.Raise(f.rat, "OnLeave")
            Assert.Equal("41.25", f.amt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateBranWritesOilAndFfaFigures()
        Using h As New Harness
            Dim f = Opened(h)
            f.cNo.SelectedItem = "2"
            Choose(h, f.comm, "RICE_BRAN")
            f.foil.Text = "23.5"
            f.ffa.Text = "6"
            ' Oil 23.5 and FFA 6 give a cut of 200 in ffaR, and net becomes 10500 − 200 = 10300,
            ' shown with two decimals.
            Assert.Equal({"200", "10300.00"}, {f.ffaR.Text, f.net.Text})
            h.Click(f.UpdateBran)
            Assert.Contains(" Successfully Commodity Updated.", h.Messages)
            ' The master keeps oil and FFA, a rebate of 200 in FFARebate, premium and oil rebate
            ' 0, and a net stored as 10300.
            Assert.Equal({"23.5", "6", "0", "0", "200", "10300"}, h.Query("select Oil,FFA,OilPrem,OilRebate,FFARebate,NetAmount from SaleMaster where Challan=2").Rows(0).ItemArray.Select(Function(x) x.ToString))
            Assert.Equal({"5", "500", "10300"}, h.Query("select GSTRate,GSTAmt,NetAmt from SaleItem where Challan=2").Rows(0).ItemArray.Select(Function(x) x.ToString))
            ' With a second item on the challan, an update leaves that item's figures alone.
            h.Execute("insert into SaleItem values(2,'RICE_BOLD',1,50,0.5,3000,1500,0,0,0,0,1500,'Gold')")
            ' The second click runs on the challan 2 still selected, without choosing it again.
            h.Click(f.UpdateBran)
            Assert.Equal({"0", "0", "1500"}, h.Query("select GSTRate,GSTAmt,NetAmt from SaleItem where Challan=2 and Commodity='RICE_BOLD'").Rows(0).ItemArray.Select(Function(x) x.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub SummarySaleShowsCommodityTotalsOfThePeriod()
        Using h As New Harness
            Dim f = Opened(h)
            h.Click(f.totPeri)
            ' totPeri hands RepotPRINT the BillDetail Type.
            Assert.Equal("BillDetail", AlraBex.Module1.Type)
            Dim t = Shown(h)
            ' December gives RICE_BOLD 30000 from challan 1 and RICE_BRAN 10500 + 9000 = 19500;
            ' challan 3 from November adds nothing.
            Assert.Equal({"RICE_BOLD|30000", "RICE_BRAN|19500"}, Rows(t, "Commodity", "NetAmt"))
            ' The report title travels in the BankDetails column of the first row.
            Assert.Equal("Periodic Commodity-Wise Sale Report", t.Rows(0)("BankDetails").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub SaleListsAndReportsOfThePeriod()
        Using h As New Harness
            Dim f = Opened(h)
            f.cBuy.Text = "Ramesh"
            ' totSeller limits the list to the buyer typed in cBuy, and only challan 1 of Ramesh's
            ' falls in December.
            h.Click(f.totSeller)
            Assert.Equal("1", f.co.Text)
            h.Click(f.Button10)
            Assert.Equal("BillSumm", AlraBex.Module1.Type)
            ' BillSumm lists all three December challans by date, whatever buyer cBuy holds.
            Assert.Equal({"02-12-2026|30000", "06-12-2026|10500", "08-12-2026|9000"}, Rows(Shown(h), "Challan_Date", "NetAmt"))
            h.Click(f.Button6)
            ' Button6 shows the cash challan 2, and Button7 the credit challans 1 and 4.
            Assert.Equal({"2"}, Rows(Shown(h), "Challan"))
            h.Click(f.Button7)
            Assert.Equal({"1", "4"}, Rows(Shown(h), "Challan"))
            h.Execute("insert into L8 values(9,'10-12-2026','Dr','Ramesh','Receipt',20000,0,'')")
            h.Execute("insert into L8 values(10,'10-12-2026','Dr','Direct Sale','Receipt',10500,0,'')")
            h.Execute("insert into L8 values(11,'10-12-2026','Dr','Office','Receipt',700,0,'')")
            ' Of the three December receipts in L8, only Ramesh's 20000 is listed; Direct Sale and
            ' Office are left out.
            h.Click(f.Button8)
            Assert.Equal("PaddySumm", AlraBex.Module1.Type)
            Assert.Equal({"Ramesh|20000"}, Rows(Shown(h), "Buyer", "NetAmt"))
        End Using
    End Sub

    <Fact>
    Public Sub DueReportsOfThePeriod()
        Using h As New Harness
            Dim f = Opened(h)
            h.Execute("insert into L12 values(5,'02-12-2026','Dr','RICE_BOLD','Sale Journal',30000,0,'')")
            ' Ramesh's ledger L12 gets the 30000 sale and a 20000 receipt, which leaves 10000 due.
            h.Execute("insert into L12 values(9,'10-12-2026','Cr','Cash','Receipt',0,20000,'')")
            ' Both due buttons sit hidden in the report form.
            f.Button12.Visible = True
            f.Button14.Visible = True
            h.Click(f.Button12)
            Assert.Equal("BillDue", AlraBex.Module1.Type)
            ' Mohan, with no postings, shows 0 due.
            Assert.Equal({"Mohan|0", "Ramesh|10000"}, Rows(Shown(h), "Buyer", "Amount"))
            h.Click(f.Button14)
            ' Button14 leaves Mohan out and shows 30000 billed less 20000 received, which leaves
            ' 10000.
            Assert.Equal({"Ramesh|30000|20000|10000"}, Rows(Shown(h), "Buyer", "NetAmt", "LessAmt", "Amount"))
        End Using
    End Sub

    <Fact>
    Public Sub PrintMemoAllPrintsEachChallanOfTheRange()
        Using h As New Harness
            AlraBex.Module1.initItem()
            Dim f = Opened(h)
            f.cNo1.Text = "1"
            f.cNo2.Text = "2"
            ' Button19 prints every challan from cNo1 to cNo2 into the SaleBillPrint file, each
            ' with its amount in words.
            h.Click(f.Button19)
            Dim printed = File.ReadAllText("print-SaleBillPrint.txt")
            Assert.Contains("Ramesh", printed)
            Assert.Contains("Direct Sale", printed)
            Assert.Contains("Thousand", printed)
            ' The number of memos is announced before the print and again when it ends.
            Assert.Contains("No of Print=2", h.Messages)
            Assert.Contains("2 Memo Print Completed.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SavePdfExcelAndSumOfCells()
        Using h As New Harness
            Dim f = Opened(h)
            ' The PDF name carries the period's dates, taken from dp1 and dp2.
            h.Click(f.Button20)
            Assert.Contains("ALL Sale Detail Report", File.ReadAllText("D:/SaleReport=01-12-2026 To 31-12-2026.pdf"))
            Assert.Contains("Successfully Saved :D:\SaleReport=01-12-2026 To 31-12-2026.pdf", h.Messages)
            f.cBuy.Text = "Ramesh"
            h.Click(f.totSeller)
            ' The Excel export writes the grid as it stands after totSeller.
            h.Click(f.exp_excel)
            Assert.Contains("RICE_BOLD", File.ReadAllText("report.xls"))
            f.dg1.ClearSelection()
            f.dg1.Rows(0).Cells("Amount").Selected = True
            f.dg1.Rows(0).Cells("Qty").Selected = True
            ' Amount 30000 and Qty 10 of the first row give Total:(2) = 30010, which is the count
            ' of selected cells followed by their sum.
            h.Click(f.dgSum)
            Assert.Contains("Total:(2) = 30010", h.OpenForms(Of Sum_Display)().Single().t1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BuyerLedgerAndOpeningForms()
        Using h As New Harness
            Dim f = Saved(h)
            f.cBuy.Text = "Ramesh"
            ' creaSunCr opens a new ledger form for the buyer, set to Sundry Debtors as an asset,
            ' with its update button hidden.
            h.Click(f.creaSunCr)
            Dim l = h.OpenForms(Of LedgerEntry)().Single()
            Assert.Equal({"Ramesh", "Sundry Debtors"}, {l.leg.Text, l.grp.Text})
            Assert.True(l.rAs.Checked)
            Assert.False(l.updat.Visible)
            ' Button4 opens SetOpening and Button11 opens SetOpeningBag, one form each.
            h.Click(f.Button4)
            Assert.Single(h.OpenForms(Of SetOpening)())
            h.Click(f.Button11)
            Assert.Single(h.OpenForms(Of SetOpeningBag)())
        End Using
    End Sub
End Class
