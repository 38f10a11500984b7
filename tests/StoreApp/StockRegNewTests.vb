Imports Xunit
Imports StoreApp

''' <summary>
''' Every test starts from one small Cement history over two sites. Each register, balance and
''' summary button is checked against figures worked out from that history.
''' </summary>
Public Class StockRegNewTests
    ' Cement: North opens 100 on 01-04, South 50 on 10-04; North buys 30, issues 20, sends 10 to South; South loses 5.
    Private Shared Sub Lay(h As Harness)
        h.Execute("insert into CommoLocation values('North','Cement',100,'01-04-2026','Bag')")
        h.Execute("insert into CommoLocation values('South','Cement',50,'10-04-2026','Bag')")
        h.Execute("insert into CommoLocation values('North','Sand',20,'01-04-2026','Cft')")
        ' The purchase of 30 is written to PurchaseItemPost and also to
        ' PurchaseMaster/PurchaseItem. Every expected total counts it once.
        h.Execute("insert into PurchaseItemPost values('05-04-2026','Cement','North',30)")
        h.Execute("insert into PurchaseMaster values(1,'05-04-2026')")
        h.Execute("insert into PurchaseItem values(1,'Cement','Bag',30,350,'North')")
        h.Execute("insert into Issue_Master values(1,'12-04-2026','Bridge','Ram','V1','')")
        h.Execute("insert into Issue_Item values(1,'Cement','Bag',20,'','North')")
        ' The transfer moves 10 from North to South. The per-site figures shift, but the item
        ' total does not.
        h.Execute("insert into SiteToSiteMaster values(1,'15-04-2026','North','South')")
        h.Execute("insert into SiteToSiteItem values(1,'Cement',10)")
        ' The shortage of 5 is booked at South, which is why South closes at 50 + 10 − 5 = 55.
        h.Execute("insert into ShortageMaster values(1,'20-04-2026','South','','')")
        h.Execute("insert into ShortageItem values(1,'Cement','Bag',5,'','South')")
    End Sub

    ' The designer hides the register, period and site controls; a test shows them to reach their jobs.
    Private Shared Function OpenAll(h As Harness) As StockRegNew
        Dim f = h.Open(New StockRegNew)
        For Each c As Control In New Control() {f.pur_gb1, f.Panel3, f.dp, f.God, f.balSumm, f.balALL, f.Button6, f.Button7, f.Button8, f.Button9, f.Button10}
            c.Visible = True : c.Enabled = True
        Next
        ' Pending window messages are processed so the visibility changes apply before the period
        ' is set.
        Application.DoEvents()
        ' The period covers the whole month, so every register has a row on the last day, which
        ' Closing reads.
        f.dp1.Value = New Date(2026, 4, 1) : f.dp2.Value = New Date(2026, 4, 30)
        Return f
    End Function

    ' The table the last report viewer shows, with the name of its typed report.
    Private Shared Function Report(h As Harness, ByRef name As String) As DataTable
        ' Last() takes the newest viewer because a test may open several. The class name of the
        ' typed report tells which report a button chose.
        Dim doc = CType(h.OpenForms(Of RepotPRINT)().Last().CRV1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        name = doc.GetType().Name
        Return doc.Table
    End Function

    Private Shared Function Closing(h As Harness, register As String) As Double
        ' The register name is site_item as listed in stock. Its closing quantity is read from the
        ' Stock<register>Temp table on the period's last day.
        Return CDbl(h.Query("select CloQty from Stock" & register & "Temp where SDate='30-04-2026'").Rows(0)(0))
    End Function

    <Fact>
    Public Sub LoadListsTheSitesAndItems()
        Using h As New Harness
            Lay(h)
            Dim f = h.Open(New StockRegNew)
            ' Each item and site is listed once, although Cement has two CommoLocation rows.
            Assert.Equal({"Cement", "Sand"}, f.cnam.Items.Cast(Of String))
            Assert.Equal({"North", "South"}, f.God.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub ItemBasedCreatesARegisterPerSite()
        Using h As New Harness
            Lay(h)
            Dim f = OpenAll(h)
            f.cnam.Text = "Cement"
            ' One register named site_item is made for each site that has an opening for the item.
            h.Click(f.StockItemBased)
            Assert.Contains("Successfully Stock Register Created.", h.Messages)
            Assert.Equal({"North_Cement", "South_Cement"}, h.Query("select Item_Name from stock order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            ' North opens on 01-04 although South (the last pair) opens on 10-04.
            Assert.Equal(100.0, Closing(h, "North_Cement"))
            ' North closes at 100 + 30 − 20 − 10 = 100, and South at 50 + 10 − 5 = 55.
            Assert.Equal(55.0, Closing(h, "South_Cement"))
            ' An item name with a space makes a register of its own too.
            h.Execute("insert into CommoLocation values('North','Red Bricks',40,'01-04-2026','Nos')")
            f.cnam.Text = "Red Bricks"
            h.Messages.Clear()
            h.Click(f.StockItemBased)
            Assert.Equal({"Successfully Stock Register Created."}, h.Messages)
            ' The space stays inside the table name, so the query brackets the name.
            Assert.Equal(40.0, CDbl(h.Query("select CloQty from [StockNorth_Red BricksTemp] where SDate='30-04-2026'").Rows(0)(0)))
        End Using
    End Sub

    <Fact>
    Public Sub EachCreateButtonListsItsRegistersAndRefusesMissingNames()
        Using h As New Harness
            Lay(h)
            Dim f = OpenAll(h)
            Dim listed = Function() String.Join(",", h.Query("select Item_Name from stock order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            ' StockAll makes a register for every site and item pair. Each create button replaces
            ' the list in stock, as the shrinking lists below show.
            h.Click(f.StockAll)
            Assert.Equal("North_Cement,North_Sand,South_Cement", listed())
            f.God.Text = "North"
            h.Click(f.StockSiteBased)
            Assert.Equal("North_Cement,North_Sand", listed())
            f.cnam.Text = "Cement" : f.God.Text = "South"
            ' StockDateWise needs both an item and a site.
            h.Click(f.StockDateWise)
            Assert.Equal("South_Cement", listed())
            h.Messages.Clear()
            ' Steel has no CommoLocation row, so no opening exists for it.
            f.cnam.Text = "Steel"
            h.Click(f.StockItemBased)
            f.cnam.Text = "" : f.God.Text = ""
            h.Click(f.StockItemBased)
            h.Click(f.StockSiteBased)
            h.Click(f.StockDateWise)
            ' Each refusal adds exactly one message, in click order, and leaves the last list in
            ' stock untouched.
            Assert.Equal({"Opening Data Not Present.", "Empty Item Name.", "Empty Site.", "Empty Item-Name or Site-Name."}, h.Messages)
            Assert.Equal("South_Cement", listed())
        End Using
    End Sub

    <Fact>
    Public Sub ItemDayByDayShowsTheRunningBalance()
        Using h As New Harness
            Lay(h)
            Dim f = h.Open(New StockRegNew)
            f.cnam.Text = "Cement"
            ' balDetail needs only the item. Each row holds a date in iName and the running
            ' balance over both sites in Rate. Both openings are counted in the first row, and the
            ' transfer day has no row because across sites it nets to zero.
            h.Click(f.balDetail)
            Dim name As String = Nothing
            Dim t = Report(h, name)
            Assert.Equal("StockSumm_Print", name)
            Assert.Equal({"01-04-2026 150", "05-04-2026 180", "12-04-2026 160", "20-04-2026 155"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("iName") & " " & r("Rate")))
        End Using
    End Sub

    <Fact>
    Public Sub SummaryAndSiteBalancesCountTheirMovements()
        Using h As New Harness
            Lay(h)
            Dim f = OpenAll(h)
            f.cnam.Text = "Cement"
            ' balSumm over all sites gives 150 + 30 − 20 = 160. The transfer cancels out and the
            ' shortage of 5 is left out.
            h.Click(f.balSumm)
            Dim name As String = Nothing
            ' Transfers count in and out, shortages not at all.
            Assert.Equal(160.0, Report(h, name).Rows.Cast(Of DataRow).Last()("Rate"))
            f.God.Text = "North"
            ' Button6 gives the balance for one site, with one row per kind of movement: North is
            ' 100 + 30 − 20 − 10 = 100.
            h.Click(f.Button6)
            Dim t = Report(h, name)
            Assert.Equal({" Opening Balance", ".Purchase", "Issue", "Transfer-Out"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("Title").ToString()))
            Assert.Equal(100.0, t.Rows.Cast(Of DataRow).Last()("Rate"))
            h.Messages.Clear()
            f.God.Text = ""
            ' Without a site, Button6 refuses with a single message.
            h.Click(f.Button6)
            Assert.Equal({"Empty Item/Site Name."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StockSummaryShowsOpeningToClosing()
        Using h As New Harness
            Lay(h)
            Dim f = h.Open(New StockRegNew)
            ' Button12 needs no item or site. The Cement row reads: opening 150, received 30,
            ' issued 20, shortage 5 in OutTransfer, and closing 150 + 30 − 20 − 5 = 155.
            h.Click(f.Button12)
            Dim name As String = Nothing
            Dim t = Report(h, name)
            Assert.Equal("StockOpenClose", name)
            Dim row = t.Rows.Cast(Of DataRow).Single()
            Assert.Equal({"Cement", "150", "30", "20", "5", "155"}, {row("Commodity"), row("Opening"), row("Received"), row("Sale"), row("OutTransfer"), row("Closing")}.Select(Function(v) v.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub SiteAndAllItemStockCountTransfersOnceOrNotAtAll()
        Using h As New Harness
            Lay(h)
            Dim f = OpenAll(h)
            f.God.Text = "North"
            ' Button9 for North counts the transfer once, as 10 out, and closes at 100.
            h.Click(f.Button9)
            Dim name As String = Nothing
            Dim row = Report(h, name).Rows.Cast(Of DataRow).Single()
            Assert.Equal({"Cement, North", "100", "10", "100"}, {row("Commodity"), row("Opening"), row("OutTransfer"), row("Closing")}.Select(Function(v) v.ToString()))
            ' Button10 over all items leaves out both the transfer and the shortage. Cement closes
            ' at 150 + 30 − 20 = 160, and Sand keeps its opening of 20.
            h.Click(f.Button10)
            Assert.Equal({"Cement 160", "Sand 20"}, Report(h, name).Rows.Cast(Of DataRow).Select(Function(r) r("Commodity") & " " & r("Closing")))
            Assert.Equal("StockOpenClose", name)
            h.Messages.Clear()
            f.God.Text = ""
            ' Without a site, Button9 refuses with a single message.
            h.Click(f.Button9)
            Assert.Equal({"Empty Site Name."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PeriodicSummariesReadTheRegisters()
        Using h As New Harness
            Lay(h)
            Dim f = OpenAll(h)
            f.cnam.Text = "Cement"
            ' The periodic summaries read registers, so the Cement registers are created first.
            h.Click(f.StockItemBased)
            Dim name As String = Nothing
            ' Button2 gives one row per register. North's issue column holds the issue of 20 plus
            ' the transfer out of 10, which is 30. South's purchase column holds the transfer in
            ' of 10, and its issue column holds the shortage of 5.
            h.Click(f.Button2)
            Dim t = Report(h, name)
            Assert.Equal("StockALLNew", name)
            Assert.Equal({"Cement North 100 30 30 100", "Cement South 50 10 5 55"}, t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r("Commodity"), r("SiteName"), r("OpeQty"), r("PurQty"), r("IssQty"), r("CloQty"))))
            ' Button3 reads the same two registers into the site report.
            h.Click(f.Button3)
            Assert.Equal(2, Report(h, name).Rows.Count)
            Assert.Equal("StockALLNewSite", name)
            f.God.Text = "North"
            ' comStoDate needs an item and a site. It gives one row per day of the period, 30 for
            ' this month, each with that day's closing.
            h.Click(f.comStoDate)
            t = Report(h, name)
            Assert.Equal("StockALLNewDate", name)
            Assert.Equal(30, t.Rows.Count)
            Assert.Equal({"01-04-2026 100", "30-04-2026 100"}, {t.Rows(0), t.Rows(29)}.Select(Function(r) r("ToDate") & " " & r("CloQty")))
            Assert.Equal("Cement in North", t.Rows(0)("Commodity"))
        End Using
    End Sub

    <Fact>
    Public Sub PeriodicSummariesNeedTheirRegisters()
        Using h As New Harness
            Lay(h)
            Dim f = OpenAll(h)
            ' Without registers, Button2 refuses. comStoDate names the missing pair, and no viewer
            ' opens.
            h.Click(f.Button2)
            f.cnam.Text = "Sand" : f.God.Text = "North"
            h.Click(f.comStoDate)
            Assert.Equal({"Create Stock Register First.", "Stock Register not found for Sand in North."}, h.Messages)
            Assert.Empty(h.OpenForms(Of RepotPRINT)())
        End Using
    End Sub

    <Fact>
    Public Sub TheFourUnwiredButtonsOpenTheirReports()
        Using h As New Harness
            Lay(h)
            Dim f = OpenAll(h)
            ' StockAll runs first, so every pair has a register for these reports.
            h.Click(f.StockAll)
            Dim name As String = Nothing
            h.Click(f.Button11)
            ' Button11 shows South at 50, while balALL below shows 55 after the transfer in and
            ' the shortage.
            Assert.Equal({"Cement, North 100", "Cement, South 50", "Sand, North 20"}, Report(h, name).Rows.Cast(Of DataRow).Select(Function(r) r("Commodity") & " " & r("Closing")))
            Assert.Equal("StockOpenClose", name)
            ' Button7 and Button8 both use the site report, and Button7 gives one row per
            ' register.
            h.Click(f.Button7)
            Assert.Equal(3, Report(h, name).Rows.Count)
            Assert.Equal("StockALLNewSite", name)
            h.Click(f.Button8)
            Assert.Equal("StockALLNewSite", name)
            h.Click(f.balALL)
            Assert.Equal({"Cement 100", "Cement 55", "Sand 20"}, Report(h, name).Rows.Cast(Of DataRow).Select(Function(r) r("Commodity") & " " & r("CloQty")))
            Assert.Equal("StockALLNew", name)
        End Using
    End Sub
End Class
