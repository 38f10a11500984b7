Imports System.IO
Imports Xunit
Imports StoreApp

''' <summary>
''' Each test makes its own Harness, so it starts from a fresh Store.mdb in a new working folder. It
''' seeds rows with Execute or AddIssue, opens an Issue form with Open, and drives the form by
''' clicks and raised events. It then checks Store.mdb, the form's controls and the message texts
''' the harness recorded.
''' </summary>
Public Class IssueTests
    ''' <summary>
    ''' Writes one Issue_Master row with issuer "Ramesh" and vehicle "OD-" &amp; id, then one
    ''' Issue_Item row for each name/quantity pair in items. Each item row gets unit "Ton" for
    ''' "Sand" and "Bag" for anything else, and "1" in its last column. Example: "Cement", 5,
    ''' "Sand", 2 writes Cement/Bag/5 and Sand/Ton/2. The items must come in pairs.
    ''' </summary>
    Private Shared Sub AddIssue(h As Harness, id As Integer, dat As String, project As String, ParamArray items As Object())
        h.Execute("insert into Issue_Master values(?,?,?,?,?,?)", id, dat, project, "Ramesh", "OD-" & id, "")
        For i = 0 To items.Length - 1 Step 2
            h.Execute("insert into Issue_Item values(?,?,?,?,?,?)", id, items(i), If(items(i) = "Sand", "Ton", "Bag"), items(i + 1), "", "1")
        Next
    End Sub

    ''' <summary>
    ''' Reads the first cell of each grid row and skips the new-row placeholder, so an issue shows
    ''' up once per item row; issue 2 with Sand and Cement gives {"2", "2"}.
    ''' </summary>
    Private Shared Function GridIds(f As Issue) As String()
        Return f.dg1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value.ToString()).ToArray()
    End Function

    ''' <summary>
    ''' Clicks the number combo as a user opening its list does, then picks an entry by index.
    ''' DoEvents lets the selection's handlers load that issue before the test reads the form.
    ''' </summary>
    Private Shared Sub OpenIssue(h As Harness, f As Issue, index As Integer)
        h.Raise(f.cno, "OnClick")
        f.cno.SelectedIndex = index
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub NewIssueAndRefreshGiveTheNextNumber()
        Using h As New Harness
            AddIssue(h, 41, "10-11-2026", "Site A")
            Dim f = h.Open(New Issue)
            ' The number offered is one past the highest saved Issue_Id: with 41 saved it is 42.
            Assert.Equal("42", f.cno.Text)
            AddIssue(h, 42, "11-11-2026", "Site B")
            ' Button5 reads the highest number again, so once issue 42 exists the form offers 43.
            h.Click(f.Button5)
            Assert.Equal("43", f.cno.Text)
            f.sit.Text = "Site B"
            ' new_inv keeps 43, clears the project and disables tab1. The number list still holds
            ' only the saved ids, 41 and 42.
            h.Click(f.new_inv)
            Assert.Equal("43", f.cno.Text)
            Assert.Equal({"41", "42"}, f.cno.Items.Cast(Of String)())
            Assert.Equal("", f.sit.Text)
            Assert.False(f.tab1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveMasterWritesTheIssueHeader()
        Using h As New Harness
            Dim f = h.Open(New Issue)
            ' With Issue_Master empty, the first number offered is 1.
            Assert.Equal("1", f.cno.Text)
            f.sit.Text = "Site A"
            f.iBy.Text = "Ramesh"
            f.tno.Text = "OD-02-1234"
            h.Click(f.saveMast)
            ' A second save of the same number still leaves one row; the second message starts
            ' with "Duplicate Data. ".
            h.Click(f.saveMast)
            Dim rows = h.Query("select * from Issue_Master")
            Assert.Equal(1, rows.Rows.Count)
            ' The stored date must equal cdat's text exactly as the form shows it.
            Assert.Equal({"1", f.cdat.Text, "Site A", "Ramesh", "OD-02-1234"}, rows.Rows(0).ItemArray.Take(5).Select(Function(v) v.ToString()))
            Assert.Equal("Successful.", h.Messages(0))
            Assert.StartsWith("Duplicate Data. ", h.Messages(1))
        End Using
    End Sub

    <Fact>
    Public Sub ModifyRewritesTheHeaderAndDeleteRemovesTheIssueWithItsItems()
        Using h As New Harness
            AddIssue(h, 1, "10-11-2026", "Site A", "Cement", 5, "Sand", 2)
            AddIssue(h, 2, "11-11-2026", "Site B", "Cement", 1)
            Dim f = h.Open(New Issue)
            OpenIssue(h, f, 0)
            f.iBy.Text = "Mahesh"
            ' modify_item rewrites only the header row: issue 1 keeps both of its item rows.
            h.Click(f.modify_item)
            Assert.Equal({"1", "10-11-2026", "Site A", "Mahesh", "OD-1"}, h.Query("select * from Issue_Master where Issue_Id=1").Rows.Cast(Of DataRow).Single().ItemArray.Take(5).Select(Function(v) v.ToString()))
            Assert.Equal(2, h.Query("select * from Issue_Item where Issue_Id=1").Rows.Count)
            ' Button3 deletes issue 1's header and items. Issue 2's item must remain, so the
            ' delete is limited to the opened number.
            h.Click(f.Button3)
            Assert.Empty(h.Query("select * from Issue_Master where Issue_Id=1").Rows)
            Assert.Empty(h.Query("select * from Issue_Item where Issue_Id=1").Rows)
            Assert.Equal(1, h.Query("select * from Issue_Item where Issue_Id=2").Rows.Count)
            ' Only messages that start with "Successful" are compared, and they must come in the
            ' order update, then delete.
            Assert.Equal({"Successful Update.", "Successful Delete."}, h.Messages.Where(Function(m) m.StartsWith("Successful")))
        End Using
    End Sub

    <Fact>
    Public Sub NoOrCancelOnTheDeleteQuestionsKeepsTheRows()
        Using h As New Harness
            AddIssue(h, 1, "10-11-2026", "Site A", "Cement", 5)
            Dim f = h.Open(New Issue)
            OpenIssue(h, f, 0)
            ' An item name is filled in so that dele_item has a row to act on.
            f.cnam1.Text = "Cement"
            ' Each click gets its own queued answer first. With Answers empty the harness answers
            ' Yes, which would let the deletes go through.
            For Each answer In {DialogResult.No, DialogResult.Cancel}
                h.Answers.Enqueue(answer)
                h.Click(f.dele_item)
                h.Answers.Enqueue(answer)
                h.Click(f.Button3)
                Assert.Equal(1, h.Query("select * from Issue_Master").Rows.Count)
                Assert.Equal(1, h.Query("select * from Issue_Item").Rows.Count)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub BrowseStepsThroughTheIssueList()
        Using h As New Harness
            AddIssue(h, 1, "10-11-2026", "Site A", "Cement", 5)
            AddIssue(h, 2, "11-11-2026", "Site B", "Sand", 2, "Cement", 1)
            AddIssue(h, 3, "12-11-2026", "Site C")
            Dim f = h.Open(New Issue)
            OpenIssue(h, f, 1)
            Assert.Equal({"11-11-2026", "Site B", "Ramesh", "OD-2"}, {f.cdat.Text, f.sit.Text, f.iBy.Text, f.tno.Text})
            Assert.Equal({"2", "2"}, GridIds(f))
            ' upMemo steps to the next higher number, 2 to 3. A second click at 3, the highest,
            ' stays at 3.
            h.Click(f.upMemo)
            Assert.Equal({"3", "Site C"}, {f.cno.Text, f.sit.Text})
            h.Click(f.upMemo)
            Assert.Equal("3", f.cno.Text)
            ' Three downMemo clicks from 3 go 3→2→1, and the third stays at 1, the lowest. The
            ' grid then shows only issue 1's single item.
            h.Click(f.downMemo)
            h.Click(f.downMemo)
            h.Click(f.downMemo)
            Assert.Equal({"1", "Site A"}, {f.cno.Text, f.sit.Text})
            Assert.Equal({"1"}, GridIds(f))
        End Using
    End Sub

    <Fact>
    Public Sub AddItemThenEditItsRowAndDeleteIt()
        Using h As New Harness
            ' The item entry accepts only names and locations found in CommoLocation, so Cement
            ' and Sand are laid down at location "1" with their units.
            h.Execute("insert into CommoLocation values(?,?,?,?,?)", "1", "Cement", 100, "01-04-2026", "Bag")
            h.Execute("insert into CommoLocation values(?,?,?,?,?)", "1", "Sand", 10, "01-04-2026", "Ton")
            Dim f = h.Open(New Issue)
            f.sit.Text = "Site A"
            ' The header is saved first, so the item rows are written under Issue_Id 1.
            h.Click(f.saveMast)
            f.cnam1.SelectedIndex = 0
            f.qty1.Text = "2.5"
            f.rem1.Text = "slab"
            h.Click(f.btnsave)
            f.cnam1.SelectedIndex = 1
            f.qty1.Text = "4"
            h.Click(f.btnsave)
            Assert.Equal({"1", "Cement", "Bag", "2.5", "slab", "1"}, h.Query("select * from Issue_Item where Commodity='Cement'").Rows(0).ItemArray.Select(Function(v) v.ToString()))
            ' The total sums the saved quantities: 2.5 + 4 = 6.5.
            Assert.Equal("Total Quantity=6.5", f.totq.Text)
            ' Double-clicking row 0 loads that row back into the entry fields. dele_item then
            ' deletes the Cement row, and the total drops to 4.
            h.Raise(f.dg1, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
            Assert.Equal({"Cement", "Bag", "2.5", "slab", "1"}, {f.cnam1.Text, f.uni1.Text, f.qty1.Text, f.rem1.Text, f.loc1.Text})
            h.Click(f.dele_item)
            Assert.Equal({"Sand"}, h.Query("select Commodity from Issue_Item").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            Assert.Equal("Total Quantity=4", f.totq.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnItemOrLocationNotInCommoLocationIsRefused()
        Using h As New Harness
            h.Execute("insert into CommoLocation values(?,?,?,?,?)", "1", "Cement", 100, "01-04-2026", "Bag")
            Dim f = h.Open(New Issue)
            f.sit.Text = "Site A"
            h.Click(f.saveMast)
            ' "Steel" is not in CommoLocation, so it is refused with the item message. Cement at
            ' location "9" is then refused with the location message, because only location "1"
            ' exists. Neither attempt writes an Issue_Item row.
            f.cnam1.Text = "Steel"
            f.qty1.Text = "3"
            h.Click(f.btnsave)
            f.cnam1.Text = "Cement"
            f.loc1.Text = "9"
            h.Click(f.btnsave)
            Assert.Empty(h.Query("select * from Issue_Item").Rows)
            Assert.Contains("Invalid Item Name. Create Item in 'Set Opening Balance'", h.Messages)
            Assert.Contains("Invalid Location. Create Item in 'Set Opening Balance'", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyProjectQuantityItemOrNumberIsRefused()
        Using h As New Harness
            Dim f = h.Open(New Issue)
            ' Each action on the blank form adds one message, in click order. Saving the header
            ' with no project gives the first. Saving an item with no quantity gives the second.
            ' Filtering by project or by item with nothing chosen gives the third and fourth.
            ' Opening the document with an empty number gives the last. The leading spaces are
            ' part of the texts.
            h.Click(f.saveMast)
            f.cnam1.Text = "Cement"
            h.Click(f.btnsave)
            h.Click(f.sitebase)
            h.Click(f.itemBase)
            f.cno.Text = ""
            h.Click(f.saveDocu)
            Assert.Equal({" Empty Field Project.", " Empty Field Data.", "Project Name not Selected.", "Item not Selected.", " Empty Field Data."}, h.Messages)
            Assert.Empty(h.Query("select * from Issue_Master").Rows)
            Assert.Empty(h.OpenForms(Of SetDocumentIssue)())
        End Using
    End Sub

    <Fact>
    Public Sub LookUpListsOfferSavedProjectsIssuersVehiclesItemsAndSites()
        Using h As New Harness
            h.Execute("insert into CommoLocation values(?,?,?,?,?)", "1", "Sand", 10, "01-04-2026", "Ton")
            h.Execute("insert into CommoLocation values(?,?,?,?,?)", "1", "Cement", 100, "01-04-2026", "Bag")
            ' Cement now comes from both CommoLocation and PurchaseItemPost, yet the item list
            ' must hold each name once, in alphabetical order.
            h.Execute("insert into PurchaseItemPost values(?,?,?,?)", "02-04-2026", "Cement", "2", 50)
            AddIssue(h, 1, "10-11-2026", "Site B")
            AddIssue(h, 2, "11-11-2026", "Site A")
            Dim f = h.Open(New Issue)
            Assert.Equal({"Cement", "Sand"}, f.cnam1.Items.Cast(Of String)())
            ' These combos fill their lists when clicked, so each is clicked before its Items are
            ' read.
            For Each c In {f.sit, f.iBy, f.tno, f.poItem}
                h.Raise(c, "OnClick")
            Next
            ' Projects come back sorted, although they were saved in reverse. "Ramesh" appears
            ' once although two issues carry it.
            Assert.Equal({"Site A", "Site B"}, f.sit.Items.Cast(Of String)())
            Assert.Equal({"Ramesh"}, f.iBy.Items.Cast(Of String)())
            Assert.Equal({"OD-1", "OD-2"}, f.tno.Items.Cast(Of String)())
            Assert.Equal({"Cement", "Sand"}, f.poItem.Items.Cast(Of String)())
            f.cnam1.SelectedIndex = 0
            Assert.Equal("Bag", f.uni1.Text)
            ' Choosing Cement sets its unit to Bag and lists locations 1 and 2. Location 2 appears
            ' only in the PurchaseItemPost row.
            Assert.Equal({"1", "2"}, f.loc1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub GridReportsShowAllPeriodProjectAndItem()
        Using h As New Harness
            AddIssue(h, 1, "10-11-2026", "Site A", "Cement", 5)
            AddIssue(h, 2, "20-11-2026", "Site B", "Sand", 2)
            AddIssue(h, 3, "05-12-2026", "Site A", "Cement", 7, "Sand", 1)
            Dim f = h.Open(New Issue)
            ' allM lists one row per item, so issue 3, which has two items, appears twice.
            h.Click(f.allM)
            Assert.Equal({"1", "2", "3", "3"}, GridIds(f))
            f.dat1.Value = New Date(2026, 11, 15)
            f.dat2.Value = New Date(2026, 12, 31)
            ' The period 15-11-2026 to 31-12-2026 drops issue 1, dated 10-11-2026.
            h.Click(f.Period)
            Assert.Equal({"2", "3", "3"}, GridIds(f))
            f.sit.Text = "Site A"
            h.Click(f.sitebase)
            Assert.Equal({"3", "3"}, GridIds(f))
            f.poItem.Text = "Sand"
            ' With Sand chosen, issue 2 (Site B) is listed even though sit still says "Site A", so
            ' this report filters on the item alone; the count label shows the 2 rows.
            h.Click(f.itemBase)
            Assert.Equal({"2", "3"}, GridIds(f))
            Assert.Equal("No. of Item=2", f.icount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PrintFillsIssuePrintAndTheViewerShowsIt()
        Using h As New Harness
            AddIssue(h, 1, "10-11-2026", "Site A", "Sand", 2, "Cement", 5)
            AddIssue(h, 2, "11-11-2026", "Site B", "Cement", 1)
            ' A stale Issue_Print row is laid down. The expected rows leave no trace of it, so
            ' printing must leave only the opened issue's items.
            h.Execute("insert into Issue_Print (Issue_Id, Commodity) values(?,?)", 9, "Old")
            Dim f = h.Open(New Issue)
            OpenIssue(h, f, 0)
            h.Click(f.printItem)
            Dim expected = {"1|Site A|Cement|Bag|5|1", "1|Site A|Sand|Ton|2|1"}
            ' Ordered by Commodity, because the items were saved Sand first.
            Dim printed = h.Query("select Issue_Id, IssueToProject, Commodity, Unit, Qty, SiteName from Issue_Print order by Commodity")
            Assert.Equal(expected, printed.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
            Assert.Equal("issue", StoreApp.Module1.Type)
            ' The viewer's report must be bound to a table holding the same rows as Issue_Print.
            Dim shown = CType(h.OpenForms(Of RepotPRINT)().Single().CRV1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Table
            Assert.Equal(expected, shown.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r("Issue_Id"), r("IssueToProject"), r("Commodity"), r("Unit"), r("Qty"), r("SiteName"))))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToExcelWritesTheGridToReportXlsAndOpensIt()
        Using h As New Harness
            AddIssue(h, 1, "10-11-2026", "Site A", "Cement", 5)
            AddIssue(h, 2, "20-11-2026", "Site B", "Sand", 2)
            Dim f = h.Open(New Issue)
            h.Click(f.allM)
            ' report.xls must be tab-separated text: a header line of column names, then one line
            ' per grid row. Dates carry a leading apostrophe and empty cells stay empty. Blank
            ' lines are ignored.
            h.Click(f.exp_excel)
            Assert.Equal({"Issue_Id" & vbTab & "Issue_Date" & vbTab & "IssueToProject" & vbTab & "IssuedBy" & vbTab & "Vehicle" & vbTab & "Remark" & vbTab & "Commodity" & vbTab & "Unit" & vbTab & "Qty" & vbTab & "ItemRem" & vbTab & "SiteName",
                          "1" & vbTab & "'10-11-2026" & vbTab & "Site A" & vbTab & "Ramesh" & vbTab & "OD-1" & vbTab & vbTab & "Cement" & vbTab & "Bag" & vbTab & "5" & vbTab & vbTab & "1",
                          "2" & vbTab & "'20-11-2026" & vbTab & "Site B" & vbTab & "Ramesh" & vbTab & "OD-2" & vbTab & vbTab & "Sand" & vbTab & "Ton" & vbTab & "2" & vbTab & vbTab & "1"},
                         File.ReadAllLines("report.xls").Where(Function(l) l <> ""))
            Assert.Contains("You can find the file report.xls", h.Messages)
            ' The file is opened without waiting, so the test polls at most 100 times, 100 ms
            ' apart (10 s), for excel-opened.txt. That file must name report.xls's full path.
            Dim waited = 0
            While Not File.Exists("excel-opened.txt") AndAlso waited < 100
                Threading.Thread.Sleep(100)
                waited += 1
            End While
            Assert.Equal(Path.GetFullPath("report.xls"), File.ReadAllText("excel-opened.txt").Trim())
        End Using
    End Sub

    <Fact>
    Public Sub ScannedDocumentKeepsTheChosenImageForTheIssue()
        Using h As New Harness
            Dim f = h.Open(New Issue)
            ' saveDocu opens SetDocumentIssue for the form's current number, 1.
            h.Click(f.saveDocu)
            Dim d = h.OpenForms(Of SetDocumentIssue)().Single()
            Assert.Equal("1", d.bno)
            ' The Photo folder sits under the startup path, not the test's own working folder, so
            ' an Issue_1.jpg left behind by another run is deleted first.
            File.Delete(Path.Combine(Application.StartupPath, "Photo", "Issue_1.jpg"))
            ' In a folder of its own: Mono's file dialog hangs when Open is pressed while it makes thumbnails of the images it lists.
            Using scan As New Bitmap(40, 30)
                scan.Save(Directory.CreateDirectory("scans").FullName & "/scan.png", Imaging.ImageFormat.Png)
            End Using
            ' The harness types this path into the next file dialog and presses its open button.
            h.Files.Enqueue(Path.GetFullPath("scans/scan.png"))
            h.Click(d.choose)
            Assert.Empty(h.Messages)
            ' No message appears, and the picture takes the chosen 40×30 image.
            Assert.Equal(New Size(40, 30), d.pic.Image.Size)
        End Using
    End Sub
End Class
