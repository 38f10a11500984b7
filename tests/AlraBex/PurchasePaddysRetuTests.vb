Imports Xunit
Imports AlraBex

Public Class PurchasePaddysRetuTests
    ''' <summary>Purchase receipt 1 and its return 1 of 20-02-2026 (voucher 2), as a final save leaves them.</summary>
    Private Shared Sub SavedReturn(h As Harness)
        PurchasePaddysTests.SavedReceipt(h)
        ' The return master carries voucher 2 because the purchase holds voucher 1. Its last
        ' column, "1", names the purchase receipt being returned.
        h.Execute("insert into PaddyMasterRetu values(1,'20-02-2026','Ramesh','Village X','OD-02-1234','','',52,80,0.625,200,50,99250,2,1.5,0.5,100,1000,'50.00','1')")
        h.Execute("insert into PaddyItemRetu values(1,'Paddy Swarna',80,50,0,0,0,0,50,2000,100000,2,'Paddy Swarna')")
        h.Execute("insert into Voucher values(2,'20-02-2026')")
        ' The return's ledger entries mirror the purchase's L20 and L21 rows under voucher 2.
        h.Execute("insert into L20 values(2,'20-02-2026','Dr','Paddy (Rec.No.-1),Veh-OD-02-1234','Purchase Journal',0,100250,'')")
        h.Execute("insert into L21 values(2,'20-02-2026','Cr','Ramesh','Purchase Journal',100000,0,'')")
    End Sub

    Private Shared Function Report(h As Harness) As DataTable
        ' Casting to Object leaves .Table to late binding, so it is resolved on the actual report
        ' source at run time.
        Return CType(h.OpenForms(Of RepotPRINT)().Last().CRV1.ReportSource, Object).Table
    End Function

    <Fact>
    Public Sub ReturnLoadsThePurchaseAndSavesToTheReturnTables()
        Using h As New Harness
            PurchasePaddysTests.SavedReceipt(h)
            Dim f = h.Open(New PurchasePaddysRetu)
            h.Click(f.new_inv)
            ' No return exists yet, so the first proposed return number is 1.
            Assert.Equal("1", f.rNo.Text)
            f.rNo1.SelectedIndex = f.rNo1.Items.IndexOf("1")
            ' Button8 loads the purchase chosen in rNo1. Its date goes to rdat1, leaving rdat for
            ' the return date, and co counts its one item.
            h.Click(f.Button8)
            Assert.Equal({"15-02-2026", "Ramesh", "52", "80", "1"}, {f.rdat1.Text, f.rBuy.Text, f.TRq.Text, f.NTb.Text, f.co.Text})
            f.rdat.Value = New Date(2026, 2, 20)
            h.Click(f.saveMaster)
            ' The address was never typed, so it came from the loaded data. The voucher is 2
            ' because 1 belongs to the purchase, and Note2 keeps the source receipt number.
            Assert.Equal({"1", "20-02-2026", "Ramesh", "Village X", "52", "80", "2", "1"}, h.Query("select Receipt_NO,Receipt_Dat,Seller,SellerAddress,TRqty,TotalBag,VNo,Note2 from PaddyMasterRetu").Rows(0).ItemArray.Select(Function(v) v.ToString()))
            f.cNam.Text = "Paddy Swarna" : f.TyNa.Text = "Paddy Swarna" : f.cbag.Text = "80" : f.cqt.Text = "50" : f.NTq.Text = "50" : f.crat.Text = "2000" : f.camt.Text = "100000"
            h.Click(f.bsave_1)
            ' The item row carries the same voucher 2 as its header.
            Assert.Equal({"1", "Paddy Swarna", "80", "100000", "2"}, h.Query("select Receipt_NO,Commodity,Bags,Amount,VNo from PaddyItemRetu").Rows(0).ItemArray.Select(Function(v) v.ToString()))
            h.Click(f.finalS)
            Assert.Equal("99250", h.Query("select NetAmount from PaddyMasterRetu").Rows(0)(0).ToString())
            ' The final save credits L20 under voucher 2 with 100250, the same sum as the
            ' purchase's own L20 entry.
            Assert.Equal("100250", h.Query("select Credit from L20 where vNo=2").Rows(0)(0).ToString())
            h.Click(f.newPrint)
            ' Note2 of the memo report holds the 99250 net written in words.
            Assert.Equal(" Ninety  Nine Thousand  Two Hundred  Fifty Only.", Report(h).Rows(0)("Note2"))
            f.rNo1.Text = "9"
            h.Click(f.Button8)
            ' A purchase number with no stored receipt is refused with a message.
            Assert.Contains(" Invalid Receipt_NO.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SavedReturnOpensAgainAndArrowsBrowseAndCloseWorks()
        Using h As New Harness
            SavedReturn(h)
            ' With returns 1 and 2 stored, new_inv below proposes 3.
            h.Execute("insert into PaddyMasterRetu values(2,'21-02-2026','Suresh','','OD-1','','',10,10,1,0,10,5000,3,0,0,0,0,'','1')")
            Dim f = h.Open(New PurchasePaddysRetu)
            h.Click(f.new_inv)
            Assert.Equal("3", f.rNo.Text)
            ' Starting from the proposed new number, upMemo lands on return 1 and then steps
            ' upward. downMemo steps back.
            h.Click(f.upMemo)
            ' Opening return 1 also fills rNo1 with the purchase it returns and co with its item
            ' count.
            Assert.Equal({"1", "20-02-2026", "Ramesh", "99250", "1", "1"}, {f.rNo.Text, f.rdat.Text, f.rBuy.Text, f.gamt.Text, f.rNo1.Text, f.co.Text})
            h.Click(f.upMemo)
            Assert.Equal({"2", "Suresh"}, {f.rNo.Text, f.rBuy.Text})
            h.Click(f.downMemo)
            Assert.Equal("1", f.rNo.Text)
            ' Button9 closes and disposes of the form.
            h.Click(f.Button9)
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub OpenedReturnCanHaveItsItemDeletedItsHeaderUpdatedAndBeDeleted()
        Using h As New Harness
            SavedReturn(h)
            ' loadTables runs before the form is opened, as in the purchase test of the same
            ' shape.
            AlraBex.Module1.loadTables()
            Dim f = h.Open(New PurchasePaddysRetu)
            f.rNo.SelectedIndex = 0
            ' Clicking row 0 of dg1 copies that item into the entry fields.
            h.ClickCell(f.dg1, 1, 0)
            Assert.Equal({"Paddy Swarna", "80", "100000"}, {f.cNam.Text, f.cbag.Text, f.camt.Text})
            h.Click(f.delete_item)
            Assert.Equal(0, h.Query("select * from PaddyItemRetu").Rows.Count)
            ' Deleting a return item leaves the L21 entry in place, whereas deleting a purchase
            ' item removes it.
            Assert.Equal(1, h.Query("select * from L21").Rows.Count)
            f.tno.Text = "OD-05-9999"
            h.Click(f.updat)
            Assert.Equal("OD-05-9999", h.Query("select Vehicle from PaddyMasterRetu").Rows(0)(0))
            h.Answers.Enqueue(DialogResult.No)
            ' With No answered, the return stays. The second click, with no answer queued, deletes
            ' it.
            h.Click(f.dele)
            Assert.Equal(1, h.Query("select * from PaddyMasterRetu").Rows.Count)
            h.Click(f.dele)
            Assert.Equal(0, h.Query("select * from PaddyMasterRetu").Rows.Count)
            ' Only the return's voucher 2 goes; the purchase's voucher 1 and its master row are
            ' untouched.
            Assert.Equal({"1"}, h.Query("select vNo from Voucher").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            Assert.Equal(1, h.Query("select * from PaddyMaster").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ReturnListingsReportsAndMemoReadTheReturnTables()
        Using h As New Harness
            SavedReturn(h)
            Dim f = h.Open(New PurchasePaddysRetu)
            f.dp1.Value = New Date(2026, 2, 1) : f.dp2.Value = New Date(2026, 2, 28)
            f.rBuy.Text = "Ramesh"
            ' Listing by seller finds the single return in the period.
            h.Click(f.Button2)
            Assert.Equal("1", f.co.Text)
            h.Click(f.totPeri)
            ' The detail report dates the row by the return date, not the purchase date.
            Assert.Equal({"BillDetail", "20-02-2026"}, {AlraBex.Module1.Type, Report(h).Rows.Cast(Of DataRow).Single()("Challan_Date")})
            h.Click(f.totSeller)
            Assert.Equal({"PaddyPurchaseDate", "1"}, {AlraBex.Module1.Type, Report(h).Rows.Cast(Of DataRow).Single()("Receipt_NO").ToString()})
            h.Click(f.Button3)
            Assert.Equal("100000", Report(h).Rows(0)("Amount").ToString())
            h.Click(f.Button4)
            Assert.Equal({"BillSumm", "20-02-2026"}, {AlraBex.Module1.Type, Report(h).Rows(0)("Challan_Date")})
            f.rNo.SelectedIndex = 0
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.printPur)
            ' With No answered, the memo text is left as the last message. It holds the return
            ' heading and a lower-cased item line with quantity, amount, bags and rate.
            Assert.Contains("Purchase Return of Paddy", h.Messages.Last())
            Assert.Contains("paddy swarna, 50.00 Qtl., Rs.100000.00" & Environment.NewLine & "80 Bags,  Rs.2000.00", h.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ReturnLookUpsAndCalculatorsFillTheirFields()
        Using h As New Harness
            SavedReturn(h)
            Dim f = h.Open(New PurchasePaddysRetu)
            ' Raising OnClick fills each list from stored data, and choosing the seller then fills
            ' rAdd.
            h.Raise(f.rBuy, "OnClick")
            f.rBuy.SelectedIndex = f.rBuy.Items.IndexOf("Ramesh")
            h.Raise(f.tno, "OnClick")
            h.Raise(f.cNam, "OnClick")
            Assert.Equal({"Village X", "OD-02-1234", "Paddy Swarna"}, {f.rAdd.Text, f.tno.Items(0), f.cNam.Items(0)})
            f.NTq.Text = "24" : f.crat.Text = "2000" : h.Raise(f.camt, "OnClick")
            f.mQty.Text = "1" : f.moisRat.Text = "20" : h.Raise(f.moisAmt, "OnClick")
            f.rShExQt.Text = "2" : f.rShExRat.Text = "12.5" : h.Raise(f.rShExAmt, "OnClick")
            h.Raise(f.rd22, "OnClick")
            ' 24 × 2000 = 48000.00, 1 × 20 = 20.00 and 2 × 12.5 = 25.00. rd22 sets rShEx to
            ' Excess.
            Assert.Equal({"48000.00", "20.00", "25.00", "Excess"}, {f.camt.Text, f.moisAmt.Text, f.rShExAmt.Text, f.rShEx.Text})
            h.Click(f.creaSunCr)
            ' creaSunCr opens a LedgerEntry form with the seller name already in leg.
            Assert.Equal("Ramesh", h.OpenForms(Of LedgerEntry)().Single().leg.Text)
        End Using
    End Sub
End Class
