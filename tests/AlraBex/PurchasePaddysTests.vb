Imports System.IO
Imports Xunit
Imports AlraBex

Public Class PurchasePaddysTests
    ''' <summary>A seller (ledger 20) and a paddy (commodity and ledger 21), with their ledger tables.</summary>
    Friend Shared Sub SellerAndPaddy(h As Harness)
        h.Ledger(20, "Ramesh", "Sundry Creditors", "Village X")
        h.Ledger(21, "Paddy Swarna", "Purchase Accounts")
        ' "Paddy Other", used later, has neither a Ledger nor a row here, and the item save
        ' refuses it as an invalid ledger.
        h.Execute("insert into commo values('Paddy Swarna',0,0,'01-04-2025',0)")
    End Sub

    ''' <summary>Receipt 1 of 15-02-2026 as a final save leaves it: 80 bags, net 50 Qtl at 2000, voucher 1.</summary>
    Friend Shared Sub SavedReceipt(h As Harness)
        SellerAndPaddy(h)
        ' The net 99250 plus the 1000 in the advance column gives the 100250 credited in L20. The
        ' final-save test shows the same sum with 98350 + 2000 = 100350.
        h.Execute("insert into PaddyMaster values(1,'15-02-2026','Ramesh','Village X','OD-02-1234','','',52,80,0.625,200,50,99250,1,1.5,0.5,100,1000,'50.00','')")
        h.Execute("insert into PaddyItem values(1,'Paddy Swarna',80,50,0,0,0,0,50,2000,100000,1,'Paddy Swarna')")
        h.Execute("insert into Voucher values(1,'15-02-2026')")
        h.Execute("insert into L20 values(1,'15-02-2026','Dr','Paddy (Rec.No.-1),Veh-OD-02-1234','Purchase Journal',0,100250,'')")
        ' L21 holds the 100000 item amount against the seller under voucher 1.
        h.Execute("insert into L21 values(1,'15-02-2026','Cr','Ramesh','Purchase Journal',100000,0,'')")
    End Sub

    ''' <summary>
    ''' Runs new_inv, then the header fields, then saveMaster. Panel1 is hidden after new_inv and
    ''' shown once saveMaster has stored the header.
    ''' </summary>
    Private Shared Sub EnterHeader(h As Harness, f As PurchasePaddys, day As Date, seller As String)
        h.Click(f.new_inv)
        f.rdat.Value = day
        f.rBuy.Text = seller
        f.tno.Text = "OD-02-1234"
        ' The fields agree with each other: 52 - 1.5 - 0.5 = 50 net over 80 bags, which is 0.625
        ' per bag.
        f.TRq.Text = "52" : f.NTb.Text = "80" : f.KHq.Text = "1.5" : f.BGq.Text = "0.5" : f.NetQ.Text = "50" : f.ckg.Text = "0.625"
        h.Click(f.saveMaster)
    End Sub

    ''' <summary>
    ''' Each bag counts as 0.625 and the rate is 2000. For example, 80 bags give 50 and 100000.
    ''' Numbers reach the Text properties by implicit conversion.
    ''' </summary>
    Private Shared Sub EnterItem(h As Harness, f As PurchasePaddys, paddy As String, bags As Integer)
        f.cNam.Text = paddy : f.TyNa.Text = "Paddy Swarna" : f.cbag.Text = bags : f.cqt.Text = bags * 0.625
        f.NTq.Text = bags * 0.625 : f.crat.Text = "2000" : f.camt.Text = bags * 0.625 * 2000
        h.Click(f.bsave_1)
    End Sub

    ''' <summary>
    ''' Returns the first row's values as strings, in column order, for whole-row comparisons.
    ''' </summary>
    Private Shared Function Row(table As DataTable) As String()
        Return table.Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray()
    End Function

    Private Shared Function Report(h As Harness) As DataTable
        Return CType(h.OpenForms(Of RepotPRINT)().Last().CRV1.ReportSource, Object).Table
    End Function

    <Fact>
    Public Sub NewReceiptProposesTheNextNumberAndArrowsBrowseTheReceipts()
        Using h As New Harness
            SavedReceipt(h)
            ' A bare second receipt from another seller, with voucher 2.
            h.Execute("insert into PaddyMaster values(2,'16-02-2026','Suresh','','OD-1','','',10,10,1,0,10,5000,2,0,0,0,0,'','')")
            Dim f = h.Open(New PurchasePaddys)
            h.Click(f.new_inv)
            ' Receipts 1 and 2 exist, so the next number proposed is 3.
            Assert.Equal("3", f.rNo.Text)
            ' Panel1 stays hidden until a header has been saved.
            Assert.False(f.Panel1.Visible)
            h.Click(f.upMemo)
            ' From the new number, upMemo starts at receipt 1 and fills seller, net and item
            ' count.
            Assert.Equal({"1", "Ramesh", "99250", "1"}, {f.rNo.Text, f.rBuy.Text, f.gamt.Text, f.co.Text})
            h.Click(f.upMemo)
            Assert.Equal({"2", "Suresh"}, {f.rNo.Text, f.rBuy.Text})
            h.Click(f.downMemo)
            Assert.Equal({"1", "Ramesh"}, {f.rNo.Text, f.rBuy.Text})
        End Using
    End Sub

    <Fact>
    Public Sub SaveReceiptWritesPaddyMasterVoucherAndItems()
        Using h As New Harness
            ' Only ledgers and the commodity exist, so the receipt gets number 1 and voucher 1.
            SellerAndPaddy(h)
            Dim f = h.Open(New PurchasePaddys)
            EnterHeader(h, f, New Date(2026, 2, 15), "Ramesh")
            Assert.True(f.Panel1.Visible)
            EnterItem(h, f, "Paddy Swarna", 80)
            ' Before a final save, the address is empty, the eleventh and thirteenth columns are
            ' 0, and the voucher is 1. The voucher row is written together with the header.
            Assert.Equal({"1", "15-02-2026", "Ramesh", "", "OD-02-1234", "", "", "52", "80", "0.625", "0", "50", "0", "1", "1.5", "0.5"}, Row(h.Query("select * from PaddyMaster")).Take(16))
            Assert.Equal({"1", "15-02-2026"}, Row(h.Query("select * from Voucher")))
            ' The item row stores bags, quantities, rate and amount, with the paddy name at both
            ' ends.
            Assert.Equal({"1", "Paddy Swarna", "80", "50", "0", "0", "0", "0", "50", "2000", "100000", "1", "Paddy Swarna"}, Row(h.Query("select * from PaddyItem")))
            ' L21 gets the 100000 as soon as the item is saved, before any final save.
            Assert.Equal({"1", "15-02-2026", "Cr", "Ramesh", "Purchase Journal", "100000", "0", ""}, Row(h.Query("select * from L21")))
            ' totalB and pamt total the items saved so far.
            Assert.Equal({"80", "100000"}, {f.totalB.Text, f.pamt.Text})
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesIncompleteReceiptsUnknownLedgersAndExcessBagsAndWarnsInMarch()
        Using h As New Harness
            SellerAndPaddy(h)
            Dim f = h.Open(New PurchasePaddys)
            EnterHeader(h, f, New Date(2026, 2, 15), "")
            ' An empty seller is refused before anything is written.
            Assert.Contains(" Empty Field Data.", h.Messages)
            EnterHeader(h, f, New Date(2026, 2, 15), "Mahesh")
            ' A seller without a Ledger row is refused as well, so no master row exists yet.
            Assert.Contains("Seller is New One. At first Create its Ledger.", h.Messages)
            Assert.Equal(0, h.Query("select * from PaddyMaster").Rows.Count)

            Dim notices As New List(Of String)
            ' A Developer notice appears while a late-March receipt is saved. This timer closes
            ' each visible one every 50 ms and keeps its text, so EnterHeader can return.
            Using closer As New Timer With {.Interval = 50}
                AddHandler closer.Tick, Sub()
                                            For Each d In h.OpenForms(Of Developer)().Where(Function(x) x.Visible)
                                                notices.Add(d.mes.Text) : d.Close()
                                            Next
                                        End Sub
                closer.Start()
                EnterHeader(h, f, New Date(2026, 3, 31), "Ramesh")
            End Using
            Assert.Contains("Software will be expired very soon permanently. Renew Immediately.", notices)
            ' Once the notice is closed, the receipt is still stored with its date.
            Assert.Equal("31-03-2026", h.Query("select Receipt_Dat from PaddyMaster").Rows(0)(0))

            EnterItem(h, f, "Paddy Swarna", 90)
            ' 90 bags exceed the 80 entered in the header.
            Assert.Contains("Error, No.of Bag.", h.Messages)
            EnterItem(h, f, "Paddy Other", 50)
            Assert.Contains("Paddy Other Invalid Ledger. Create New Ledger.", h.Messages)
            EnterItem(h, f, "Paddy Swarna", 50)
            EnterItem(h, f, "Paddy Swarna", 40)
            ' 50 bags are saved, and 40 more would make 90 against 80, an excess of 50 + 40 - 80 =
            ' 10. The second item is not stored.
            Assert.Contains("Bag Overflow. Excess Bag=10", h.Messages)
            Assert.Equal(1, h.Query("select * from PaddyItem").Rows.Count)
        End Using
    End Sub

    ''' <summary>From 1 April 2026 a receipt date ends the program at the Developer notice, before anything is saved.</summary>
    <Fact>
    Public Sub ReceiptDatedFromFirstAprilShowsTheExpiryNoticeAndEnds()
        Using h As New Harness
            ' The launcher runs as its own process, and the test waits for a visible window titled
            ' exactly Developer, anchored by ^ and $.
            Using p = StartTests.StartProgram("ExpiryLauncher.exe", Environment.CurrentDirectory)
                Dim window = StartTests.XDoTool("search --sync --onlyvisible --name ""^Developer$""")
                Assert.NotEqual("", window)
                Assert.False(p.HasExited)
                ' search can return several window ids, one per line. The first one is focused,
                ' and Return closes the notice.
                StartTests.XDoTool("windowfocus " & window.Split(ControlChars.Lf)(0))
                StartTests.XDoTool("key Return")
                ' The process has to exit within 30 seconds, and with code 0.
                Assert.True(p.WaitForExit(30000), "the program did not end after the notice was closed")
                Assert.Equal(0, p.ExitCode)
            End Using
            ' Nothing reached PaddyMaster.
            Assert.Equal(0, h.Query("select * from PaddyMaster").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub FinalSavePostsTheNetAmountToSellerKhorakiAndBagChargeLedgers()
        Using h As New Harness
            SavedReceipt(h)
            ' L20 is emptied so that the row checked below is the one finalS writes.
            h.Execute("delete from L20")
            Dim f = h.Open(New PurchasePaddys)
            f.rNo.SelectedIndex = 0
            f.uCh.Text = "300" : f.kExp.Text = "100" : f.adv.Text = "2000" : f.OtherAmt.Text = "50"
            h.Click(f.finalS)
            ' 98350 is the net after the charges entered just above.
            Assert.Equal("98350", f.gamt.Text)
            Assert.Equal({"300", "50", "98350", "1", "1.5", "0.5", "100", "2000", "50.00"}, Row(h.Query("select * from PaddyMaster")).Skip(10).Take(9))
            ' The L20 credit of 100350 is the 98350 net plus the 2000 advance.
            Assert.Equal({"1", "15-02-2026", "Dr", "Paddy (Rec.No.-1),Veh-OD-02-1234", "Purchase Journal", "0", "100350", ""}, Row(h.Query("select * from L20")))
            Assert.Equal("-100", h.Query("select Credit from L1 where vNo=1").Rows(0)(0).ToString())
            ' kExp and uCh are posted as negative credits, -100 to L1 and -300 to L2, under
            ' voucher 1.
            Assert.Equal("-300", h.Query("select Credit from L2 where vNo=1").Rows(0)(0).ToString())
            Dim pay = h.OpenForms(Of PayToParty)().Single()
            ' The 2000 advance opens a PayToParty form for the seller, paid in cash.
            Assert.Equal({"Ramesh", "2000", "Cash"}, {pay.lna.Text, pay.dAmt.Text, pay.payTo.Text})
            Assert.Contains(" Successfully Saved Data.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub FinalSaveRefusesMissingBagsAndReplacesItsEntriesWhenSavedAgain()
        Using h As New Harness
            SavedReceipt(h)
            ' TotalBag becomes 110 against 80 bags in the items.
            h.Execute("update PaddyMaster set TotalBag=110")
            Dim f = h.Open(New PurchasePaddys)
            f.rNo.SelectedIndex = 0
            h.Click(f.finalS)
            ' 110 - 80 = 30 bags are missing, so nothing is posted.
            Assert.Contains("Total Paddy-Bags not Reached. Add bags." & Environment.NewLine & " Bag Difference=30", h.Messages)
            Assert.Equal(0, h.Query("select * from L1").Rows.Count)
            f.NTb.Text = "80"
            h.Click(f.finalS)
            f.kExp.Text = "0"
            h.Click(f.finalS)
            ' A repeated final save leaves one L20 row, so it replaces its entries rather than
            ' adding to them. With kExp at 0 the L1 entry is dropped, while the L2 entry stays.
            Assert.Equal(1, h.Query("select * from L20").Rows.Count)
            Assert.Equal(0, h.Query("select * from L1").Rows.Count)
            Assert.Equal(1, h.Query("select * from L2").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CalculatorsFillTheDerivedFields()
        Using h As New Harness
            Dim f = h.Open(New PurchasePaddys)
            f.TRq.Text = "52" : f.KHq.Text = "1.5" : f.BGq.Text = "0.5" : f.NTb.Text = "80"
            h.Raise(f.NetQ, "OnClick")
            ' NetQ = 52 - 1.5 - 0.5 = 50.00 and ckg = 50 / 80 = 0.62500.
            Assert.Equal({"50.00", "0.62500"}, {f.NetQ.Text, f.ckg.Text})
            f.cbag.Text = "80" : h.Raise(f.cbag, "OnLeave")
            f.mPer.Text = "2" : h.Raise(f.mPer, "OnLeave")
            f.lpq.Text = "0.5" : h.Raise(f.lpq, "OnLeave")
            f.crat.Text = "2000" : h.Raise(f.crat, "OnLeave")
            ' cqt = 80 × 0.625 = 50.00 and mQty = 2% of 50 = 1.00. lessq = 50 × 0.5 = 25.00, NTq =
            ' 50 - 1 - 25 = 24, and camt = 24 × 2000 = 48000.00.
            Assert.Equal({"50.00", "1.00", "25.00", "24", "48000.00"}, {f.cqt.Text, f.mQty.Text, f.lessq.Text, f.NTq.Text, f.camt.Text})
            f.moisRat.Text = "20" : h.Raise(f.moisAmt, "OnClick")
            f.rShExQt.Text = "2" : f.rShExRat.Text = "12.5" : h.Raise(f.rShExRat, "OnLeave")
            h.Raise(f.rd11, "OnClick")
            ' 1 × 20 = 20.00 and 2 × 12.5 = 25.00. rd11 sets Short, the counterpart of Excess from
            ' rd22 in the return form.
            Assert.Equal({"20.00", "25.00", "Short"}, {f.moisAmt.Text, f.rShExAmt.Text, f.rShEx.Text})
            f.NTb.Text = "" : h.Raise(f.NTb, "OnLeave")
            ' An emptied bag count is put back to 1 on leaving the field.
            Assert.Equal("1", f.NTb.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MemoPrintShowsTheReceiptWithTheAmountInWords()
        Using h As New Harness
            SavedReceipt(h)
            Dim f = h.Open(New PurchasePaddys)
            f.rNo.SelectedIndex = 0
            h.Click(f.newPrint)
            ' The memo layout is selected through Module1.Type.
            Assert.Equal("PaddyPurchase", AlraBex.Module1.Type)
            Dim memo = Report(h)
            Assert.Equal({"1", "Ramesh", "Paddy Swarna", "100000"}, {memo.Rows(0)("Receipt_NO").ToString(), memo.Rows(0)("Seller"), memo.Rows(0)("Commodity"), memo.Rows(0)("Amount").ToString()})
            ' Note2 holds the 99250 net written in words.
            Assert.Equal(" Ninety  Nine Thousand  Two Hundred  Fifty Only.", memo.Rows(0)("Note2"))
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.printPur)
            Assert.Contains("paddy swarna, 50.00 Qtl., Rs.100000.00" & Environment.NewLine & "80 Bags,  Rs.2000.00", h.Messages.Last())
            ' The total is printed with lakh grouping, 1,00,000.00.
            Assert.Contains("No.of Items=1,   Total= Rs.1,00,000.00", h.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub PaymentsAndDuesReportsShowThePaddySellers()
        Using h As New Harness
            SavedReceipt(h)
            ' L8 holds a payment to the seller and one to Rent; only the seller appears in the
            ' payments report.
            h.Execute("insert into L8 values(5,'20-02-2026','Dr','Ramesh','Payment',0,5000,'')")
            h.Execute("insert into L8 values(6,'21-02-2026','Dr','Rent','Payment',0,700,'')")
            h.Execute("insert into L20 values(5,'20-02-2026','Cr','Cash','Payment',5000,0,'')")
            Dim f = h.Open(New PurchasePaddys)
            f.dp1.Value = New Date(2026, 2, 1) : f.dp2.Value = New Date(2026, 2, 28)
            h.Click(f.Button6)
            Dim pay = Report(h)
            Assert.Equal("PaddySumm", AlraBex.Module1.Type)
            Assert.Equal({"Ramesh", "5000"}, {pay.Rows.Cast(Of DataRow).Single()("Buyer"), pay.Rows(0)("NetAmt").ToString()})
            h.Click(f.Button12)
            Dim due = Report(h)
            Assert.Equal("PurDue", AlraBex.Module1.Type)
            ' NetAmt is the 100250 L20 credit and LessAmt the 5000 cash entry, so Amount is 100250
            ' - 5000 = 95250.
            Assert.Equal({"Ramesh", "100250", "5000", "95250"}, {due.Rows.Cast(Of DataRow).Single()("Buyer"), due.Rows(0)("NetAmt").ToString(), due.Rows(0)("LessAmt").ToString(), due.Rows(0)("Amount").ToString()})
        End Using
    End Sub

    <Fact>
    Public Sub ListingsKeepToThePeriodAndExportAndSumTheGrid()
        Using h As New Harness
            SavedReceipt(h)
            ' Receipt 2 is dated the following month, outside the period, so the period listings
            ' see receipt 1 only.
            h.Execute("insert into PaddyMaster values(2,'16-03-2026','Ramesh','','OD-1','','',10,10,1,0,10,5000,2,0,0,0,0,'','')")
            h.Execute("insert into PaddyItem values(2,'Paddy Swarna',10,10,0,0,0,0,10,500,5000,2,'Paddy Swarna')")
            Dim f = h.Open(New PurchasePaddys)
            f.dp1.Value = New Date(2026, 2, 1) : f.dp2.Value = New Date(2026, 2, 28)
            f.rBuy.Text = "Ramesh" : f.cNam1.Text = "Paddy Swarna"
            ' The seller, seller-and-paddy, paddy and period listings each return just receipt 1.
            For Each b In {f.Button1, f.Button5, f.Button7, f.totPeri}
                h.Click(b)
                Assert.Equal("1", f.co.Text)
            Next
            ' The totals are those of receipt 1's single item, with the amount shown to two
            ' decimals.
            Assert.Equal({"80", "50", "100000.00"}, {f.totalB.Text, f.totalQ.Text, f.totalAmt.Text})
            Assert.Equal(1, Report(h).Rows.Count)
            h.Click(f.totSeller)
            Assert.Equal({"PaddyPurchaseDate", "99300"}, {AlraBex.Module1.Type, Report(h).Rows.Cast(Of DataRow).Single()("NetAmount").ToString()})
            h.Click(f.Button3)
            Assert.Equal({"BillDetail", "Paddy Swarna", "100000"}, {AlraBex.Module1.Type, Report(h).Rows(0)("Commodity"), Report(h).Rows(0)("Amount").ToString()})
            h.Click(f.Button4)
            Assert.Equal({"BillSumm", "15-02-2026"}, {AlraBex.Module1.Type, Report(h).Rows.Cast(Of DataRow).Single()("Challan_Date")})
            h.Click(f.Button2)
            ' Button2 ignores the period and lists both receipts.
            Assert.Equal("2", f.co.Text)
            h.Click(f.exp_excel)
            ' exp_excel writes the grid to report.xls in the working directory.
            Assert.Contains("Paddy Swarna", File.ReadAllText("report.xls"))
            f.dg1.ClearSelection()
            f.dg1.Rows(0).Cells("Amount").Selected = True : f.dg1.Rows(1).Cells("Amount").Selected = True
            h.Click(f.dgSum)
            ' dgSum adds the selected cells: 100000 + 5000 = 105000 over 2 cells.
            Assert.EndsWith("Total:(2) = 105000", h.OpenForms(Of Sum_Display)().Single().t1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenedReceiptCanHaveItsItemDeletedItsHeaderUpdatedAndBeDeleted()
        Using h As New Harness
            SavedReceipt(h)
            AlraBex.Module1.loadTables()
            Dim f = h.Open(New PurchasePaddys)
            f.rNo.SelectedIndex = 0
            h.ClickCell(f.dg1, 1, 0)
            ' Row 0 of dg1 fills the item fields, including TyNa.
            Assert.Equal({"Paddy Swarna", "80", "2000", "100000", "Paddy Swarna"}, {f.cNam.Text, f.cbag.Text, f.crat.Text, f.camt.Text, f.TyNa.Text})
            h.Click(f.delete_item)
            ' Deleting a purchase item also removes its L21 entry.
            Assert.Equal(0, h.Query("select * from PaddyItem").Rows.Count)
            Assert.Equal(0, h.Query("select * from L21").Rows.Count)
            f.tno.Text = "OD-05-9999"
            h.Click(f.updat)
            Assert.Equal("OD-05-9999", h.Query("select Vehicle from PaddyMaster").Rows(0)(0))
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.dele)
            Assert.Equal(1, h.Query("select * from PaddyMaster").Rows.Count)
            ' The second click, with no answer queued, deletes the receipt along with its voucher
            ' and L20 entry.
            h.Click(f.dele)
            For Each table In {"PaddyMaster", "Voucher", "L20"}
                Assert.Equal(0, h.Query("select * from " & table).Rows.Count)
            Next
            ' With no receipts left, rNo proposes 1 again.
            Assert.Equal("1", f.rNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LookUpsListSellersVehiclesAndPaddiesAndOpenTheLedgerForm()
        Using h As New Harness
            SavedReceipt(h)
            Dim f = h.Open(New PurchasePaddys)
            h.Raise(f.rBuy, "OnClick")
            ' Choosing the seller fills rAdd with its stored address.
            f.rBuy.SelectedIndex = f.rBuy.Items.IndexOf("Ramesh")
            h.Raise(f.tno, "OnClick")
            h.Raise(f.cNam, "OnClick")
            Assert.Equal({"Village X", "OD-02-1234", "Paddy Swarna"}, {f.rAdd.Text, f.tno.Items(0), f.cNam.Items(0)})
            ' cNam1 lists only the one paddy.
            Assert.Equal({"Paddy Swarna"}, f.cNam1.Items.Cast(Of String))
            h.Click(f.creaSunCr)
            Dim ledger = h.OpenForms(Of LedgerEntry)().Single()
            ' The ledger form opens with the seller and its group.
            Assert.Equal({"Ramesh", "Sundry Creditors"}, {ledger.leg.Text, ledger.grp.Text})
        End Using
    End Sub
End Class
