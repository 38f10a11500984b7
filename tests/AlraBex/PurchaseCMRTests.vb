Imports CrystalDecisions.CrystalReports.Engine
Imports Xunit
Imports AlraBex

Public Class PurchaseCMRTests
    ' The seller Ram (ledger 40) and the CMRPADDY commodity, which is also the purchase ledger (41).
    Private Shared Sub SellerAndCommodity(h As Harness)
        h.Ledger(40, "Ram", "Sundry Creditors", "Puri")
        h.Ledger(41, "CMRPADDY", "Purchase Accounts")
        ' The CMRPADDY rate of 2300 in the second column is the rate a selected commodity puts
        ' into crat.
        h.Execute("insert into Commo values('CMRPADDY',2300,0,'01-04-2025',0)")
    End Sub

    ' A saved receipt as Save Receipt and Save Item leave it (voucher vNo, one item).
    Private Shared Sub Receipt(h As Harness, no As Integer, dat As String, seller As String, vNo As Integer, qty As Double, amount As Double)
        ' The master's last column is the voucher number that ties the receipt to its Voucher row
        ' and to its L40 and L41 rows.
        h.Execute("insert into CMRPaddyMaster values(?,?,?,'Puri','OD-1','BENFED A/C','','Farmer A','Vill',?)", no, dat, seller, vNo)
        ' The item row holds the quantity, the rate of 2300 and the amount; the constant 1 and 60
        ' are kept as they stand.
        h.Execute("insert into CMRPaddyItem values(?,'CMRPADDY',1,60,?,2300,?)", no, qty, amount)
        h.Execute("insert into Voucher values(?,?)", vNo, dat)
        h.Execute("insert into L41 values(?,?,'Cr',?,'Purchase Journal',?,0,'')", vNo, dat, seller, amount)
        h.Execute("insert into L40 values(?,?,'Dr','CMR Paddy','Purchase Journal',0,?,'')", vNo, dat, amount)
    End Sub

    ''' <summary>
    ''' Fills every master field that saveMaster requires, dated 15-06-2025.
    ''' </summary>
    Private Shared Sub FillMaster(f As PurchaseCMR)
        f.rdat.Value = New Date(2025, 6, 15)
        f.rBuy.Text = "Ram" : f.tno.Text = "OD-1" : f.lna.Text = "BENFED A/C" : f.fna.Text = "Farmer A" : f.fadd.Text = "Vill"
    End Sub

    <Fact>
    Public Sub NewReceiptTakesTheNextNumberAndTheArrowsOpenSavedReceipts()
        Using h As New Harness
            SellerAndCommodity(h)
            Receipt(h, 1, "15-06-2025", "Ram", 1, 29.5, 67850)
            Receipt(h, 2, "16-06-2025", "Ram", 2, 10, 23000)
            Dim f = h.Open(New PurchaseCMR)
            ' A new receipt takes the highest saved number plus one: 2 + 1 = 3.
            Assert.Equal("3", f.rNo.Text)
            Assert.Equal({"1", "2"}, f.rNo.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
            ' The first upMemo goes from the new number to receipt 1, and each further click moves
            ' to the next saved receipt. downMemo steps back, and cnew returns to the next free
            ' number.
            h.Click(f.upMemo)
            Assert.Equal({"1", "15-06-2025", "Ram", "BENFED A/C", "Farmer A", "1", "67850.00"}, {f.rNo.Text, f.rdat.Text, f.rBuy.Text, f.lna.Text, f.fna.Text, f.vno.Text, f.gamt.Text})
            h.Click(f.upMemo)
            Assert.Equal({"2", "16-06-2025", "23000.00"}, {f.rNo.Text, f.rdat.Text, f.gamt.Text})
            h.Click(f.downMemo)
            Assert.Equal("1", f.rNo.Text)
            h.Click(f.cnew)
            Assert.Equal("3", f.rNo.Text)
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SaveReceiptAndItemWriteMasterVoucherItemAndBothLedgers()
        Using h As New Harness
            SellerAndCommodity(h)
            Dim f = h.Open(New PurchaseCMR)
            FillMaster(f)
            ' saveMaster writes the master row and claims voucher 1 before any item exists. It
            ' also shows Panel1 for entering the items.
            h.Click(f.saveMaster)
            Assert.Equal({"1|15-06-2025|Ram||OD-1|BENFED A/C||Farmer A|Vill|1"}, h.Rows("select * from CMRPaddyMaster"))
            Assert.Equal({"1|15-06-2025"}, h.Rows("select * from Voucher"))
            Assert.True(f.Panel1.Visible)
            f.totQ.Text = "29.5" : f.crat.Text = "2300"
            ' The item amount is the quantity times the rate: 29.5 × 2300 = 67850. The seller's
            ' ledger (L41) is credited with it, and L40 is debited with a narration naming the
            ' receipt and the vehicle.
            h.Click(f.bsave_1)
            Assert.Equal({"1|CMRPADDY|1|60|29.5|2300|67850"}, h.Rows("select * from CMRPaddyItem"))
            Assert.Equal({"1|15-06-2025|Cr|Ram|Purchase Journal|67850|0|"}, h.Rows("select * from L41"))
            Assert.Equal({"1|15-06-2025|Dr|CMR Paddy (Rec.No.-1),Veh-OD-1|Purchase Journal|0|67850|"}, h.Rows("select * from L40"))
            Assert.Contains(" Successfully Saved Data.", h.Messages)
            ' After the item is saved the form moves on to the next receipt number.
            Assert.Equal("2", f.rNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavesAreRefusedWithoutFieldsSellerLedgerOrMaster()
        Using h As New Harness
            SellerAndCommodity(h)
            Dim f = h.Open(New PurchaseCMR)
            h.Click(f.saveMaster)
            Assert.Contains(" Empty Field Data.", h.Messages)
            FillMaster(f)
            ' An item cannot be saved before its master. Even with the master saved, a seller
            ' without a ledger is refused, and neither refusal writes an item or a ledger row.
            h.Click(f.bsave_1)
            Assert.Contains("At First Save Master Data and Click Refresh Button.", h.Messages)
            f.rBuy.Text = "Shyam"
            h.Click(f.bsave_1)
            Assert.Contains("Seller is New One. At first Create its Ledger.", h.Messages)
            Assert.Empty(h.Rows("select * from CMRPaddyItem"))
            Assert.Empty(h.Rows("select * from L41"))
            ' master saved, but the quantity box cleared: refused, the earlier amount is not saved
            f.rBuy.Text = "Ram"
            h.Click(f.saveMaster)
            ' camt already holds an amount, but the empty quantity still makes the item save fail.
            f.camt.Text = "67850.00" : f.totQ.Text = "" : f.crat.Text = "2300"
            h.Click(f.bsave_1)
            Assert.Contains("Wrong Data Input.", h.Messages)
            Assert.Empty(h.Rows("select * from CMRPaddyItem"))
            Assert.Empty(h.Rows("select * from L41"))
        End Using
    End Sub

    <Fact>
    Public Sub ARowClickFillsTheItemAndUpdateWritesItsQtyAndAmount()
        Using h As New Harness
            SellerAndCommodity(h)
            Receipt(h, 1, "15-06-2025", "Ram", 1, 29.5, 67850)
            Dim f = h.Open(New PurchaseCMR)
            h.Click(f.upMemo)
            f.Panel1.Visible = True
            f.cNam.Text = "" : f.totQ.Text = "0" : f.camt.Text = "0"
            ' Clicking column 2 of the first item row loads the commodity, quantity and amount,
            ' and keeps the receipt number at 1.
            h.ClickCell(f.dg1, 2, 0)
            Assert.Equal({"CMRPADDY", "29.5", "67850", "1"}, {f.cNam.Text, f.totQ.Text, f.camt.Text, f.rNo.Text})
            f.totQ.Text = "30" : f.camt.Text = "69000"
            ' Button4 rewrites the item's quantity and amount as typed, and leaves its rate at
            ' 2300.
            h.Click(f.Button4)
            Assert.Equal({"1|CMRPADDY|1|60|30|2300|69000"}, h.Rows("select * from CMRPaddyItem"))
            Assert.Contains(" Successfully Commodity Updated.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub FieldsWorkOutQuantityAndAmountAndListsLookUpTheirValues()
        Using h As New Harness
            SellerAndCommodity(h)
            Receipt(h, 1, "15-06-2025", "Ram", 1, 29.5, 67850)
            h.Execute("insert into Commo values('PADDY_B',2100,0,'01-04-2025',0)")
            h.Execute("insert into Commo values('RICE_A',3000,0,'01-04-2025',0)")
            Dim f = h.Open(New PurchaseCMR)
            f.Panel1.Visible = True
            f.cqt.Text = "30" : f.lessQt.Text = "0.5" : f.crat.Text = "2000"
            ' Moving the focus through the three boxes runs their leave handling, which derives
            ' the net quantity and the amount: 30 - 0.5 = 29.5, and 29.5 × 2000 = 59000.00.
            For Each c As Control In {f.lessQt, f.crat, f.cqt}
                c.Focus() : Application.DoEvents()
            Next
            Assert.Equal({"29.5", "59000.00"}, {f.totQ.Text, f.camt.Text})
            h.Raise(f.cNam, "OnClick")
            ' RICE_A is in Commo but is not offered in the commodity list.
            Assert.Equal({"CMRPADDY", "PADDY_B"}, f.cNam.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
            f.cNam.SelectedItem = "PADDY_B"
            Assert.Equal("2100", f.crat.Text)
            h.Raise(f.rBuy, "OnClick")
            f.rBuy.SelectedItem = "Ram"
            ' Selecting the seller fills rAdd with the city given for ledger 40.
            Assert.Equal("Puri", f.rAdd.Text)
            h.Raise(f.tno, "OnClick")
            Assert.Equal({"OD-1"}, f.tno.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
            ' tno lists the vehicles of saved receipts, and choosing a farmer fills fadd from that
            ' receipt.
            f.fna.SelectedItem = "Farmer A"
            Assert.Equal("Vill", f.fadd.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PeriodListingPrintsOnlyTheReceiptsOfThePeriod()
        Using h As New Harness
            SellerAndCommodity(h)
            Receipt(h, 1, "15-06-2025", "Ram", 1, 29.5, 67850)
            Receipt(h, 2, "16-03-2025", "Ram", 2, 10, 23000)
            Dim f = h.Open(New PurchaseCMR)
            f.dp1.Value = New Date(2025, 4, 1)
            f.dp2.Value = New Date(2025, 12, 31)
            h.Click(f.totPeri)
            ' Receipt 2 (16-03) is before dp1, so only receipt 1 is counted. The total quantity is
            ' shown with five decimals and the amount with two.
            Assert.Equal({"1", "29.50000", "67850.00"}, {f.co.Text, f.totalQ.Text, f.gamt.Text})
            h.Click(f.printPur)
            Dim report = CType(h.OpenForms(Of RepotPRINT)().Single().CRV1.ReportSource, ReportDocument)
            Assert.IsType(Of PurchasePadd)(report)
            ' Of the printed row, the check looks only at the receipt number, the seller, the
            ' period text and the amount (fields 0, 2, 8 and 15).
            Assert.Equal("1|Ram|01-04-2025 To 31-12-2025|67850", String.Join("|", report.Table.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) v.ToString()).Where(Function(v, i) {0, 2, 8, 15}.Contains(i))))
            ' The print button hides itself once the report is shown.
            Assert.False(f.printPur.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AgentListingShowsOnlyThatAgentsReceipts()
        Using h As New Harness
            SellerAndCommodity(h)
            Receipt(h, 1, "15-06-2025", "Ram", 1, 29.5, 67850)
            Receipt(h, 2, "16-06-2025", "Ram", 2, 10, 23000)
            h.Execute("update CMRPaddyMaster set Remark='NAFED A/C' where Receipt_NO=2")
            Dim f = h.Open(New PurchaseCMR)
            f.dp1.Value = New Date(2025, 4, 1)
            f.lna.Text = "NAFED A/C"
            ' Button6 lists the receipts whose Remark matches lna from dp1 on, so only receipt 2
            ' with its 10 quantity and 23000 is listed.
            h.Click(f.Button6)
            Assert.Equal({"1", "10.00000", "23000.00"}, {f.co.Text, f.totalQ.Text, f.gamt.Text})
            Assert.Equal("NAFED A/C", f.dg1.Rows(0).Cells("Agent").Value.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteItemAndDeleteReceiptTakeTheirLedgerLinesAndNoKeepsThem()
        Using h As New Harness
            SellerAndCommodity(h)
            Receipt(h, 1, "15-06-2025", "Ram", 1, 29.5, 67850)
            Receipt(h, 2, "16-06-2025", "Ram", 2, 10, 23000)
            Dim f = h.Open(New PurchaseCMR)
            h.Click(f.upMemo)
            h.Answers.Enqueue(DialogResult.No)
            ' The first delete is answered No and keeps both receipts. The second removes receipt
            ' 1 from the master, item, voucher and both ledger tables.
            h.Click(f.dele)
            Assert.Equal(2, h.Rows("select * from CMRPaddyMaster").Length)
            h.Click(f.dele)
            Assert.Equal({"2"}, h.Rows("select Receipt_NO from CMRPaddyMaster"))
            Assert.Equal({"2"}, h.Rows("select Receipt_NO from CMRPaddyItem"))
            Assert.Equal({"2"}, h.Rows("select vNo from Voucher"))
            Assert.Equal({"2"}, h.Rows("select vNo from L40"))
            Assert.Equal({"2"}, h.Rows("select vNo from L41"))
            ' The highest remaining receipt is still 2, so the next number stays at 3.
            Assert.Equal("3", f.rNo.Text)
            h.Click(f.upMemo)
            f.Panel1.Visible = True
            ' Deleting the item removes it and its L41 credit. The L40 debit line is kept, with
            ' its amount set to 0.
            h.Click(f.delete_item)
            Assert.Empty(h.Rows("select * from CMRPaddyItem"))
            Assert.Empty(h.Rows("select * from L41"))
            Assert.Equal({"2|16-06-2025|Dr|CMR Paddy (Rec.No.-2),Veh-OD-1|Purchase Journal|0|0|"}, h.Rows("select * from L40"))
        End Using
    End Sub

    <Fact>
    Public Sub FinalizeUpdateReceiptAndNewCommodityButtons()
        Using h As New Harness
            SellerAndCommodity(h)
            Receipt(h, 1, "15-06-2025", "Ram", 1, 29.5, 67850)
            Dim f = h.Open(New PurchaseCMR)
            h.Click(f.upMemo)
            h.Execute("delete from L40")
            ' Clicking gamt gets the total ready, and finalS then writes the missing L40 debit
            ' again with the receipt's 67850.
            h.Raise(f.gamt, "OnClick")
            h.Click(f.finalS)
            Assert.Equal({"1|15-06-2025|Dr|CMR Paddy (Rec.No.-1),Veh-OD-1|Purchase Journal|0|67850|"}, h.Rows("select * from L40"))
            f.tno.Text = "OD-2" : f.lna.Text = "NAFED A/C"
            f.updat.Visible = True
            ' updat saves the edited vehicle and agent (lna) into the existing master row.
            h.Click(f.updat)
            Assert.Equal({"OD-2|NAFED A/C"}, h.Rows("select Vehicle, Remark from CMRPaddyMaster"))
            f.Button3.Visible = True
            ' Button3 opens one SetOpening form.
            h.Click(f.Button3)
            Assert.Single(h.OpenForms(Of SetOpening)())
        End Using
    End Sub
End Class
