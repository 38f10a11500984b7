Imports System.IO
Imports Xunit
Imports StoreApp
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Each test drives the Shortage form through its controls, then checks the form's boxes, the rows
''' in ShortageMaster, ShortageItem and ShortagePrint, and the messages the harness collected.
''' </summary>
Public Class ShortageTests
    ' Saves shortage 1 (site box loc1 is disabled and keeps "1") with one item line (Cement, 2.5 Bag), as a user does from the form.
    Private Shared Function OpenWithShortage(h As Harness) As Shortage
        ' Two CommoLocation rows at Site A make both Cement and Sand choosable with their units.
        ' Later tests use the Sand row to add a second line.
        h.Execute("insert into CommoLocation values(?,?,?,?,?)", "Site A", "Cement", 10, "01-04-2026", "Bag")
        h.Execute("insert into CommoLocation values(?,?,?,?,?)", "Site A", "Sand", 5, "01-04-2026", "Cft")
        Dim f = h.Open(New Shortage)
        f.tranRem.Text = "Broken bags"
        f.iBy.Text = "Ramesh"
        ' The master is saved before the item. The item line written by btnsave then carries
        ' shortage number 1, as the ShortageItem query in AddAndDeleteItemsAndLoadARow shows.
        h.Click(f.save1)
        f.cnam1.SelectedItem = "Cement"
        f.qty1.Text = "2.5"
        f.Rem1.Text = "torn"
        h.Click(f.btnsave)
        Return f
    End Function

    <Fact>
    Public Sub NextIdFollowsTheHighestSavedShortage()
        Using h As New Harness
            ' With ShortageMaster empty, the form proposes number 1.
            Dim f = h.Open(New Shortage)
            Assert.Equal("1", f.cNo.Text)
            ' A row with ID 41 is inserted outside the form. Button5 then re-reads the highest
            ' saved ID and adds one, giving 42.
            h.Execute("insert into ShortageMaster values(?,?,?,?,?)", 41, "01-12-2026", "Site A", "", "")
            h.Click(f.Button5)
            Assert.Equal("42", f.cNo.Text)
            f.tranRem.Text = "x"
            ' new_inv keeps the proposed 42 but clears the remark. The number list now also offers
            ' the saved 41.
            h.Click(f.new_inv)
            Assert.Equal("42", f.cNo.Text)
            Assert.Equal("", f.tranRem.Text)
            Assert.Contains("41", f.cNo.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub SaveUpdateAndRemoveAShortage()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            ' The master row comes back in column order: ID, the date shown in cdat, the site
            ' value "1" kept by the disabled loc1, the remark and the issuer.
            Assert.Equal({"1", f.cdat.Text, "1", "Broken bags", "Ramesh"}, h.Query("select * from ShortageMaster").Rows(0).ItemArray.Select(Function(v) v.ToString()))
            Assert.Contains(" Successfully Saved.", h.Messages)
            f.tranRem.Text = "Rain damage"
            ' Button7 rewrites the remark of the shortage in cNo in place, so the row count stays
            ' 1.
            h.Click(f.Button7)
            Assert.Equal("Rain damage", h.Query("select Remark from ShortageMaster where ID=1").Rows(0)(0))
            Assert.Equal(1, h.Query("select * from ShortageMaster").Rows.Count)
            ' delete1 removes shortage 1's master row and its item lines together.
            h.Click(f.delete1)
            Assert.Equal(0, h.Query("select * from ShortageMaster").Rows.Count)
            Assert.Equal(0, h.Query("select * from ShortageItem").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndUpdateRefuseWhatTheyCannotDo()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            ' A second save of number 1 is refused. Only the start of the message is checked
            ' because the text continues past it.
            h.Click(f.save1)
            Assert.Contains(h.Messages, Function(m) m.StartsWith("Transaction Already Exist."))
            ' Number 7 was never saved, so the update reports an invalid number and writes
            ' nothing.
            f.cNo.Text = "7"
            h.Click(f.Button7)
            Assert.Contains(" Invalid Transfer No.", h.Messages)
            f.cNo.Text = "1"
            ' Answering No to the delete confirmation keeps the shortage, so one master row
            ' remains.
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.delete1)
            Assert.Equal(1, h.Query("select * from ShortageMaster").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseLoadsEachSavedShortage()
        Using h As New Harness
            ' Two shortages are set up, and only the second has an item line. Browsing can tell
            ' them apart by remark and by the line count.
            h.Execute("insert into ShortageMaster values(?,?,?,?,?)", 1, "01-12-2026", "Site A", "first", "Ramesh")
            h.Execute("insert into ShortageMaster values(?,?,?,?,?)", 2, "02-12-2026", "Site B", "second", "Suresh")
            h.Execute("insert into ShortageItem values(?,?,?,?,?,?)", 2, "Sand", "Cft", 3, "", "Site B")
            Dim f = h.Open(New Shortage)
            ' The first downMemo from a fresh form lands on the highest number, 2. The next goes
            ' down to 1, and upMemo returns to 2.
            h.Click(f.downMemo)
            Assert.Equal("2", f.cNo.Text)
            Assert.Equal({"02-12-2026", "Site B", "second", "Suresh"}, {f.cdat.Text, f.loc1.Text, f.tranRem.Text, f.iBy.Text})
            Assert.Equal("1", f.co1.Text)
            ' woQty sums the quantities and shows three decimals, so 3 becomes 3.000.
            Assert.Equal("3.000", f.woQty.Text)
            h.Click(f.downMemo)
            Assert.Equal("1", f.cNo.Text)
            Assert.Equal("first", f.tranRem.Text)
            h.Click(f.upMemo)
            Assert.Equal("second", f.tranRem.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddAndDeleteItemsAndLoadARow()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            ' Selecting Cement filled the unit from its CommoLocation row.
            Assert.Equal("Bag", f.uni1.Text)
            f.cnam1.SelectedItem = "Sand"
            f.qty1.Text = "1.25"
            h.Click(f.btnsave)
            ' The remark box still holds "torn", so the Sand line is saved with it. The last
            ' column is the site value 1. The total is 2.5 + 1.25 = 3.75, shown as 3.750.
            Assert.Equal({"Cement|Bag|2.5|torn|1", "Sand|Cft|1.25|torn|1"},
                         h.Query("select * from ShortageItem where ID=1 order by Commodity").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Skip(1))))
            Assert.Equal("3.750", f.woQty.Text)
            ' Double-clicking row 0 loads the Cement line back into the entry boxes.
            h.Raise(f.dg1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
            Assert.Equal({"Cement", "Bag", "2.5", "torn"}, {f.cnam1.Text, f.uni1.Text, f.qty1.Text, f.Rem1.Text})
            ' dele_item removes the loaded Cement line, leaving only Sand and a line count of 1.
            h.Click(f.dele_item)
            Assert.Equal({"Sand"}, h.Query("select Commodity from ShortageItem").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            Assert.Equal("1", f.co1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ItemRulesRefuseEmptyAndUnknownItems()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            ' A zero quantity counts as empty and the item is refused.
            f.qty1.Text = "0"
            h.Click(f.btnsave)
            Assert.Contains(" Empty Field Data.", h.Messages)
            ' Gravel is added to the list only and has no CommoLocation row, so choosing it is
            ' reported as an invalid commodity.
            f.cnam1.Items.Add("Gravel")
            f.cnam1.SelectedItem = "Gravel"
            Assert.Contains("Invalid Commodity.", h.Messages)
            f.cnam1.SelectedItem = "Cement"
            ' Answering No to the item delete prompt keeps the single Cement line.
            h.Answers.Enqueue(DialogResult.No)
            h.Click(f.dele_item)
            Assert.Equal(1, h.Query("select * from ShortageItem").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub GridReportsAllPeriodAndItem()
        Using h As New Harness
            ' There are three item lines over two shortages, with shortage 1 dated a month before
            ' shortage 2. allM counts every line, giving 3.
            h.Execute("insert into ShortageMaster values(?,?,?,?,?)", 1, "01-11-2026", "Site A", "", "")
            h.Execute("insert into ShortageMaster values(?,?,?,?,?)", 2, "10-12-2026", "Site A", "", "")
            h.Execute("insert into ShortageItem values(?,?,?,?,?,?)", 1, "Cement", "Bag", 2, "", "Site A")
            h.Execute("insert into ShortageItem values(?,?,?,?,?,?)", 2, "Sand", "Cft", 3, "", "Site A")
            h.Execute("insert into ShortageItem values(?,?,?,?,?,?)", 2, "Cement", "Bag", 4, "", "Site A")
            h.Execute("insert into CommoLocation values(?,?,?,?,?)", "Site A", "Cement", 10, "01-04-2026", "Bag")
            Dim f = h.Open(New Shortage)
            h.Click(f.allM)
            Assert.Equal("3", f.co1.Text)
            ' A period that covers only shortage 2 shows its two lines.
            f.dat1.Value = New Date(2026, 12, 1)
            f.dat2.Value = New Date(2026, 12, 31)
            h.Click(f.Period)
            Assert.Equal("2", f.co1.Text)
            ' itemBase narrows the same period to Cement, which leaves the line with quantity 4.
            f.poItem.SelectedItem = "Cement"
            h.Click(f.itemBase)
            Assert.Equal("1", f.co1.Text)
            Assert.Equal("4", f.dg1.Rows(0).Cells("Qty").Value.ToString())
            ' A period that holds no shortage produces a message instead of rows.
            f.dat1.Value = New Date(2026, 10, 1)
            f.dat2.Value = New Date(2026, 10, 31)
            h.Click(f.Period)
            Assert.Contains("No Data Found.", h.Messages)
            ' itemBase with no item chosen is refused.
            f.poItem.Text = ""
            h.Click(f.itemBase)
            Assert.Contains("Item not Selected.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PrintShowsTheShortageInTheReportViewer()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            ' printItem fills ShortagePrint and opens RepotPRINT. Each report row joins the master
            ' columns with one item line's commodity, unit, quantity and remark.
            h.Raise(f.printItem, "OnClick")
            Dim table = CType(h.OpenForms(Of RepotPRINT)().Single().CRV1.ReportSource, ReportDocument).Table
            Assert.Equal({"1", f.cdat.Text, "1", "Broken bags", "Ramesh", "Cement", "Bag", "2.5", "torn"}, table.Rows(0).ItemArray.Select(Function(v) v.ToString()))
            ' One item line gives one ShortagePrint row.
            Assert.Equal(1, h.Query("select * from ShortagePrint").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridToReportXls()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            ' exp_excel writes the grid as tab-separated text to report.xls in the working
            ' directory, with the headings on the first line.
            h.Click(f.exp_excel)
            Assert.Contains("You can find the file report.xls", h.Messages)
            Dim lines = File.ReadAllLines("report.xls")
            Assert.Equal("ID	Commodity	Unit	Qty	ItemRem	SiteName", lines(0))
            ' The columns follow the ShortageItem order, with ID first and the site value 1 last.
            Assert.Equal("1	Cement	Bag	2.5	torn	1", lines(1))
        End Using
    End Sub

    <Fact>
    Public Sub ScannedDocumentOpensForTheShortage()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            ' saveDocu opens SetDocumentShortage for the shortage in cNo, and the Photo folder
            ' under the startup path exists afterwards.
            h.Click(f.saveDocu)
            Dim d = h.OpenForms(Of SetDocumentShortage)().Single()
            Assert.Equal("1", d.bno)
            Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, "Photo")))
        End Using
    End Sub

    <Fact>
    Public Sub SumOfSelectedCellsShowsTheTotal()
        Using h As New Harness
            Dim f = OpenWithShortage(h)
            f.cnam1.SelectedItem = "Sand"
            f.qty1.Text = "1.25"
            h.Click(f.btnsave)
            ' The selection is cleared first so that only the two chosen Qty cells count: 2.5 +
            ' 1.25 = 3.75.
            f.dg1.ClearSelection()
            f.dg1.Rows(0).Cells("Qty").Selected = True
            f.dg1.Rows(1).Cells("Qty").Selected = True
            h.Click(f.dgSum)
            Assert.Contains("No of cells selected=2", h.Messages)
            Assert.EndsWith("Total:(2) = 3.75", h.OpenForms(Of AlraBex.Sum_Display)().Single().t1.Text)
            ' Adding a text cell to the selection makes the sum refuse the whole selection.
            f.dg1.Rows(0).Cells("Commodity").Selected = True
            h.Click(f.dgSum)
            Assert.Contains("Invalid Data.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CheckStockShowsTheBalanceAtTheStack()
        Using h As New Harness
            ' Two Tran rows hold Cement at stack S1 in godown 1. The expected balance nets the
            ' columns: bags 10 + 2 − 4 = 8, and quantity 500 + 100 − 200 = 400.
            h.Execute("insert into Tran values(?,?,?,?,?,?,?)", "1", "S1", "Cement", 10, 500, 4, 200)
            h.Execute("insert into Tran values(?,?,?,?,?,?,?)", "1", "S1", "Cement", 2, 100, 0, 0)
            Dim f = h.Open(New Shortage)
            f.staNo1.Text = "S1"
            f.cnam1.Text = "Cement"
            h.Raise(f.Button2, "OnClick")
            Assert.Equal({"8", "400"}, {f.tBag1.Text, f.qty1.Text})
            ' Stack S2 has no Tran rows, so the message names the item, the stack and the godown.
            f.staNo1.Text = "S2"
            h.Raise(f.Button2, "OnClick")
            Assert.Contains("No. Stock of Cement, At Stack No=S2, GoDown= 1", h.Messages)
        End Using
    End Sub
End Class
