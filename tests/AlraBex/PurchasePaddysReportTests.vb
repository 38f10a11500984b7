Imports System.IO
Imports Xunit
Imports AlraBex

Public Class PurchasePaddysReportTests
    ''' <summary>Receipts 1 and 2 (Ramesh, Suresh) in December 2026, receipt 3 (Ramesh) in November; Ramesh's ledger is L12.</summary>
    Private Shared Sub LayDown(h As Harness)
        ' Receipt 1 nets 99250 against an item amount of 100000. The listing tests sum item
        ' amounts (100000), while the statement test reads the master's net figure.
        h.Execute("insert into PaddyMaster values(1,'01-12-2026','Ramesh','Cuttack','OD-02-1234','',0,50,100,50,200,49,99250,1,0.5,0.5,50,1000,'0.00','')")
        h.Execute("insert into PaddyItem values(1,'PADDY_MOTA',100,50,0,0,0,0,50,2000,100000,1,'PADDY_MOTA')")
        h.Execute("insert into PaddyMaster values(2,'05-12-2026','Suresh','Puri','OD-05-9999','',0,20,40,50,0,20,42000,2,0,0,0,0,'0.00','')")
        h.Execute("insert into PaddyItem values(2,'PADDY_SARU',40,20,0,0,0,0,20,2100,42000,2,'PADDY_SARU')")
        ' Receipt 3 falls in the month before the period that Opened sets. It shows up only in a
        ' listing that ignores dp1 and dp2, as Button2 does in ListsByVehiclePaddyAndAllReceipts.
        h.Execute("insert into PaddyMaster values(3,'20-11-2026','Ramesh','Cuttack','OD-02-1234','',0,10,20,50,0,10,20000,3,0,0,0,0,'0.00','')")
        h.Execute("insert into PaddyItem values(3,'PADDY_MOTA',20,10,0,0,0,0,10,2000,20000,3,'PADDY_MOTA')")
        ' A Commo row exists only for PADDY_MOTA, yet CommodityPaddyAndDaywiseReports still gets a
        ' PADDY_SARU row back.
        h.Execute("insert into Commo values('PADDY_MOTA',2000,0,'01-04-2026',0)")
        ' Only the seller of receipts 1 and 3 gets a Ledger row and table L12. The other seller
        ' has none, which is what produces the "invalid Ledger" message in the dues report.
        h.Ledger(12, "Ramesh", "Sundry Creditors", "Cuttack", openDate:="01-04-2026")
    End Sub

    ''' <summary>
    ''' The data goes in before the form is opened. dp1 and dp2 then span the whole month of
    ''' receipts 1 and 2, so listings bound to the period see those two and not receipt 3.
    ''' </summary>
    Private Shared Function Opened(h As Harness) As PurchasePaddysReport
        LayDown(h)
        Dim f = h.Open(New PurchasePaddysReport)
        f.dp1.Value = New Date(2026, 12, 1)
        f.dp2.Value = New Date(2026, 12, 31)
        Return f
    End Function

    ''' <summary>
    ''' Reads the table behind the most recently opened RepotPRINT form. Earlier report forms stay
    ''' open, so Last picks the one built by the latest click.
    ''' </summary>
    Private Shared Function Shown(h As Harness) As DataTable
        Dim report = h.OpenForms(Of RepotPRINT)().Last()
        Return CType(report.CRV1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Table
    End Function

    <Fact>
    Public Sub SelectingAReceiptShowsItsMasterAndItems()
        Using h As New Harness
            Dim f = Opened(h)
            f.rNo.SelectedItem = "1"
            ' Lets the handling of the selection change run before the fields are read.
            Application.DoEvents()
            Assert.Equal({"01-12-2026", "Ramesh", "Cuttack", "OD-02-1234"}, {f.rdat.Text, f.rBuy.Text, f.rAdd.Text, f.tno.Text})
            ' With AllowUserToAddRows on, the grid carries one blank new-row placeholder, so it is
            ' taken off the count. Receipt 1 has one item.
            Assert.Equal(1, f.dg1.Rows.Count - If(f.dg1.AllowUserToAddRows, 1, 0))
            ' totalQ shows three decimals here but a whole number in the seller listing, so the
            ' two paths format it differently.
            Assert.Equal({"100", "50.000", "99250"}, {f.totalB.Text, f.totalQ.Text, f.gamt.Text})
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SellerListShowsTheSellersReceiptsInThePeriod()
        Using h As New Harness
            Dim f = Opened(h)
            f.rBuy.Text = "Ramesh"
            h.Click(f.Button1)
            ' Only receipt 1 counts: receipt 3 has the same seller but lies outside the period.
            ' totalAmt is the item amount 100000, not the net 99250.
            Assert.Equal("1", f.co.Text)
            Assert.Equal({"100", "50", "100000"}, {f.totalB.Text, f.totalQ.Text, f.totalAmt.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ListsByVehiclePaddyAndAllReceipts()
        Using h As New Harness
            Dim f = Opened(h)
            h.Click(f.Button14)
            ' With tno empty, the button refuses with a message and lists nothing.
            Assert.Contains(" Empty Vehicle.", h.Messages)
            f.tno.Text = "OD-05-9999"
            h.Click(f.Button14)
            ' The vehicle matches receipt 2 only: one item row with 40 bags and 42000.
            Assert.Equal({"1", "40", "42000"}, {f.co.Text, f.totalB.Text, f.totalAmt.Text})
            f.cNam1.Text = "PADDY_MOTA"
            h.Click(f.Button7)
            ' Receipt 3 also holds PADDY_MOTA but lies outside the period, so only receipt 1's
            ' 100000 remains.
            Assert.Equal({"1", "100000"}, {f.co.Text, f.totalAmt.Text})
            f.rBuy.Text = "Suresh"
            h.Click(f.Button5)
            ' Button5 uses seller and paddy together. The second seller bought only PADDY_SARU, so
            ' no row matches PADDY_MOTA.
            Assert.Equal("0", f.co.Text)
            h.Click(f.Button2)
            ' Button2 ignores the period and lists all three receipts.
            Assert.Equal("3", f.co.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SellerStatementShowsPaddyPurchaseDate()
        Using h As New Harness
            Dim f = Opened(h)
            f.rBuy.Text = "Ramesh"
            h.Click(f.totSeller)
            ' The report layout is picked through the shared Module1.Type, so checking it shows
            ' which report the click built.
            Assert.Equal("PaddyPurchaseDate", AlraBex.Module1.Type)
            Dim t = Shown(h)
            Assert.Equal(1, t.Rows.Count)
            ' Note1 carries the two dp dates joined by " To ". NetAmount is the master's net,
            ' unlike the item amounts used by the listings.
            Assert.Equal({"1", "01-12-2026 To 31-12-2026", "1", "99250"}, {t.Rows(0)("Receipt_NO").ToString, t.Rows(0)("Note1").ToString, t.Rows(0)("VNo").ToString, t.Rows(0)("NetAmount").ToString})
        End Using
    End Sub

    <Fact>
    Public Sub AllPurchaseInThePeriodShowsBillDetail()
        Using h As New Harness
            Dim f = Opened(h)
            h.Click(f.totPeri)
            Assert.Equal("BillDetail", AlraBex.Module1.Type)
            Dim t = Shown(h)
            ' Only receipts 1 and 2 fall in the period. The report heading rides in the
            ' BankDetails column of the first row.
            Assert.Equal({"1", "2"}, t.Rows.Cast(Of DataRow).Select(Function(x) x("Challan").ToString))
            Assert.Equal("ALL Purchase Detail Report", t.Rows(0)("BankDetails").ToString)
            ' totalAmt sums the listed item amounts: 100000 + 42000 = 142000, shown with two
            ' decimals.
            Assert.Equal("142000.00", f.totalAmt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CommodityPaddyAndDaywiseReports()
        Using h As New Harness
            Dim f = Opened(h)
            ' Adds a second item to receipt 2 whose second column is PADDY_MOTA but whose last
            ' column is PADDY_SARU, so the two groupings below come out different.
            h.Execute("insert into PaddyItem values(2,'PADDY_MOTA',10,5,0,0,0,0,5,1800,9000,2,'PADDY_SARU')")
            h.Click(f.Button3)
            Dim t = Shown(h)
            ' Button3 groups by the Commodity column: PADDY_MOTA is 100000 + 9000 = 109000, and
            ' PADDY_SARU stays at 42000.
            Assert.Equal({"PADDY_MOTA|109000", "PADDY_SARU|42000"}, t.Rows.Cast(Of DataRow).Select(Function(x) x("Commodity").ToString & "|" & x("Amount").ToString))
            h.Click(f.Button8)
            t = Shown(h)
            ' Button8 groups by the last column instead. The 9000 item joins PADDY_SARU (42000 +
            ' 9000 = 51000), and PADDY_MOTA keeps only receipt 1's 100000.
            Assert.Equal({"PADDY_MOTA|100000", "PADDY_SARU|51000"}, t.Rows.Cast(Of DataRow).Select(Function(x) x("Commodity").ToString & "|" & x("Amount").ToString))
            h.Click(f.Button4)
            Assert.Equal("BillSumm", AlraBex.Module1.Type)
            t = Shown(h)
            ' The day-wise summary sums item amounts per receipt date, so receipt 2's day gets
            ' 42000 + 9000 = 51000.
            Assert.Equal({"01-12-2026|100000", "05-12-2026|51000"}, t.Rows.Cast(Of DataRow).Select(Function(x) x("Challan_Date").ToString & "|" & x("NetAmt").ToString))
        End Using
    End Sub

    <Fact>
    Public Sub PaymentsAndDuesOfPaddySellers()
        Using h As New Harness
            Dim f = Opened(h)
            ' L8 holds one payment to the seller and one to an account that is not a seller. Only
            ' the seller is expected in the payments report.
            h.Execute("insert into L8 values(7,'03-12-2026','Cr','Ramesh','Payment',0,50000,'')")
            h.Execute("insert into L8 values(8,'03-12-2026','Cr','Office Rent',' Payment',0,3000,'')")
            ' In L12 the 99250 purchase sits in the second amount column and the 50000 payment in
            ' the first. The dues report shows them as NetAmt and LessAmt.
            h.Execute("insert into L12 values(1,'01-12-2026','Dr','Paddy','Purchase Journal',0,99250,'')")
            h.Execute("insert into L12 values(7,'03-12-2026','Cr','Cash','Payment',50000,0,'')")
            h.Click(f.Button6)
            Assert.Equal("PaddySumm", AlraBex.Module1.Type)
            Dim t = Shown(h)
            Assert.Equal({"Ramesh|50000"}, t.Rows.Cast(Of DataRow).Select(Function(x) x("Buyer").ToString & "|" & x("NetAmt").ToString))
            h.Click(f.Button12)
            Assert.Equal("PurDue", AlraBex.Module1.Type)
            t = Shown(h)
            Assert.Equal("Ramesh", t.Rows(0)("Buyer").ToString)
            ' Amount is the balance: 99250 - 50000 = 49250.
            Assert.Equal({"99250", "50000", "49250"}, {t.Rows(0)("NetAmt").ToString, t.Rows(0)("LessAmt").ToString, t.Rows(0)("Amount").ToString})
            ' The other seller has receipts in the period but no Ledger row, so it is reported by
            ' message instead of listed.
            Assert.Contains("Suresh invalid Ledger.", h.Messages)
            ' a stored opening of 1000 Dr and 300 Cr dated 01-12 replaces the worked-out one (with the earlier 5000) and counts once
            h.Execute("update Ledger set OpenDate='01-12-2026',OpenDebit=1000,OpenCredit=300 where Lname='Ramesh'")
            h.Execute("insert into L12 values(5,'20-11-2026','Dr','Cash','Payment',5000,0,'')")
            ' Clearing the messages lets the later check require that the second run adds exactly
            ' one message.
            h.Messages.Clear()
            h.Click(f.Button12)
            t = Shown(h)
            ' NetAmt is 99250 + 300 = 99550 and LessAmt is 50000 + 1000 = 51000, with the 5000
            ' entry left out. Amount is 99550 - 51000 = 48550.
            Assert.Equal({"99550", "51000", "48550"}, {t.Rows(0)("NetAmt").ToString, t.Rows(0)("LessAmt").ToString, t.Rows(0)("Amount").ToString})
            Assert.Equal({"Suresh invalid Ledger."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PrintReceiptAllPrintsEachReceiptOfTheRange()
        Using h As New Harness
            AlraBex.Module1.initItem()
            Dim f = Opened(h)
            f.rNo1.Text = "1"
            f.rNo2.Text = "2"
            ' Button10 prints the receipts from rNo1 to rNo2 into print-PurchasePaddyNew.txt in
            ' the working directory.
            h.Click(f.Button10)
            Dim printed = File.ReadAllText("print-PurchasePaddyNew.txt")
            Assert.Contains("Ramesh", printed)
            Assert.Contains("Suresh", printed)
            ' "Thousand" comes from the amounts written out in words.
            Assert.Contains("Thousand", printed)
            Assert.Contains("No of Print=2", h.Messages)
            Assert.Contains("2 Receipt Print Completed.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EmptySelectionsAndABadRangeAreRefused()
        Using h As New Harness
            Dim f = Opened(h)
            h.Click(f.Button1)
            h.Click(f.totSeller)
            ' These two refusals are the only messages, and no report form is opened.
            Assert.Equal({" Empty Seller.", "Seller Not Selected."}, h.Messages)
            Assert.Empty(h.OpenForms(Of RepotPRINT)())
            f.rNo1.Text = "2"
            f.rNo2.Text = "1"
            h.Click(f.Button10)
            ' A range whose start is greater than its end is refused.
            Assert.Contains("Invalid Range.", h.Messages)
            f.rNo2.Text = "2"
            ' The queued No answers the question Button10 asks, so nothing is printed and no print
            ' file appears.
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.Button10)
            Assert.False(File.Exists("print-PurchasePaddyNew.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub SavePdfWritesThePurchaseDetailToDriveD()
        Using h As New Harness
            Dim f = Opened(h)
            h.Click(f.Button20)
            ' The file name embeds the period text, and the test reads it back from drive D.
            Dim written = File.ReadAllText("D:/PurchaseReport=01-12-2026 To 31-12-2026.pdf")
            Assert.Contains("ALL Purchase Detail Report", written)
            ' The message shows the same path with a backslash separator.
            Assert.Contains("Successfully Saved :D:\PurchaseReport=01-12-2026 To 31-12-2026.pdf", h.Messages)
        End Using
    End Sub
End Class
