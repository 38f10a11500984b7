' Job tests of CashOB (A14-A17): opening balances, the two cash books, period listings, Excel export.
Imports System.IO
Imports Xunit
Imports AlraBex

Public Class CashOBTests
    Private Shared Sub CashEntry(h As Harness, vNo As Integer, vDate As String, debit As Double, credit As Double, unit As String)
        ' Adds a CashNew row with fixed Cr, party and receipt fields; the last field is the unit
        ' (MILL or the other one) that decides which cash book lists it.
        h.Execute("insert into CashNew values(?,?,'Cr','Party','Receipt',?,?,'',?)", vNo, vDate, debit, credit, unit)
    End Sub

    Private Shared Function ReportTable(h As Harness) As DataTable
        Return CType(h.OpenForms(Of RepotPRINT)().Last().CRV1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Table
    End Function

    <Fact>
    Public Sub SaveShowAndRemoveTheOpeningBalances()
        Using h As New Harness
            Dim f = h.Open(New CashOB)
            f.OBdat.Value = New Date(2025, 4, 1)
            f.opDr.Text = "1000" : f.opCr.Text = "200" : f.opDrM.Text = "50" : f.opCrM.Text = "0"
            h.Click(f.save1)
            ' The saved row holds the date and the four openings in the order debit, credit, then
            ' the second pair for the other unit.
            Assert.Equal({"01-04-2025", "1000", "200", "50", "0"}, h.Query("select * from CashOB").Rows(0).ItemArray.Select(Function(v) v.ToString()))
            f.opDr.Text = "9"
            h.Click(f.show1)
            ' Show reloads the stored 1000 over the 9 typed after saving, so it reads the table
            ' rather than keeping the box.
            Assert.Equal("1000", f.opDr.Text)
            h.Click(f.delete1)
            Assert.Equal(0, h.Query("select * from CashOB").Rows.Count)
            Assert.Equal({"Save Successfully.", "Delete Successfully."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CashBooksShowTheLedgerReport()
        Using h As New Harness
            h.Execute("insert into CashOB values('01-04-2025',1000,200,0,400)")
            CashEntry(h, 1, "10-04-2025", 500, 300, "MILL")
            CashEntry(h, 2, "05-05-2025", 2000, 0, "MILL")
            CashEntry(h, 3, "06-05-2025", 0, 1500, "MILL")
            CashEntry(h, 5, "07-05-2025", 700, 0, "Madhukunda")
            h.Execute("insert into L8 values(4,'10-05-2025','Cr','Direct Sale','Sale',100,0,'')")
            h.Execute("insert into L8 values(6,'20-04-2025','Cr','Direct Sale','Sale',100,0,'')")
            Dim f = h.Open(New CashOB)
            f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
            h.Click(f.print)
            Dim report = ReportTable(h)
            Assert.Equal({"2", "3", "4"}, report.Rows.Cast(Of DataRow).Select(Function(r) r("vNo").ToString()))
            Assert.Equal("MILL Cash Book", report.Rows(0)("HeadLedger"))
            ' MILL opening 1000 - 200 + 500 - 300 + 100 = 1100, which takes in the April CashNew
            ' entry and the April Cash-ledger sale.
            Assert.Equal(1100.0, report.Rows(0)("OpenDebit"))
            ' Closing 1100 + 2000 - 1500 + 100 = 1700; the May Cash-ledger sale (voucher 4) is
            ' listed beside the MILL entries.
            Assert.Equal(1700.0, report.Rows(0)("CloseCredit"))
            Dim total = f.dg1.Rows(f.dg1.Rows.Count - 1)
            ' The grid's last row holds the totals: debit 2000 + 100 = 2100, credit 1500.
            Assert.Equal({"  TOTAL =", "2100", "1500"}, {total.Cells(3).Value.ToString(), total.Cells(4).Value.ToString(), total.Cells(5).Value.ToString()})

            h.Click(f.Button2)
            report = ReportTable(h)
            Assert.Equal({"5"}, report.Rows.Cast(Of DataRow).Select(Function(r) r("vNo").ToString()))
            Assert.Equal("Madhukunda Cash Book", report.Rows(0)("HeadLedger"))
            ' The other unit's book uses the second pair of saved openings (0 debit, 400 credit)
            ' and only its own entries, with no Cash-ledger rows.
            Assert.Equal(400.0, report.Rows(0)("OpenCredit"))
            ' Closing 0 - 400 + 700 = 300.
            Assert.Equal(300.0, report.Rows(0)("CloseCredit"))
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub MadhukundaBookTakesTheSavedOpeningDatedInThePeriod()
        Using h As New Harness
            h.Execute("insert into CashOB values('05-05-2025',0,0,0,250)")
            CashEntry(h, 1, "10-04-2025", 900, 0, "Madhukunda")
            CashEntry(h, 2, "07-05-2025", 700, 0, "Madhukunda")
            Dim f = h.Open(New CashOB)
            f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
            h.Click(f.Button2)
            Dim report = ReportTable(h)
            Assert.Equal({"05-05-2025", "Dr", "0", "250"}, {report.Rows(0)("OpenDate"), report.Rows(0)("OpenDrCr"), report.Rows(0)("OpenDebit").ToString(), report.Rows(0)("OpenCredit").ToString()})
            ' Closing 700 - 250 = 450: the opening dated inside the period is taken as saved, and
            ' the April entry of 900 is not added to it.
            Assert.Equal(450.0, report.Rows(0)("CloseCredit"))
        End Using
    End Sub

    <Fact>
    Public Sub PeriodListingLeavesOutRowsOutsideThePeriodAndTheOtherUnit()
        Using h As New Harness
            CashEntry(h, 1, "30-04-2025", 500, 0, "MILL")
            CashEntry(h, 2, "05-05-2025", 2000, 0, "MILL")
            CashEntry(h, 3, "31-05-2025", 0, 1500, "MILL")
            CashEntry(h, 4, "07-05-2025", 700, 0, "Madhukunda")
            CashEntry(h, 5, "01-06-2025", 0, 80, "MILL")
            Dim f = h.Open(New CashOB)
            f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
            h.Click(f.Button4)
            ' co shows how many entries are listed: the MILL rows dated from 1 to 31 May, both
            ' ends included; the 30 April and 1 June rows are left out, as is the other unit's
            ' row.
            Assert.Equal("2", f.co.Text)
            Assert.Equal({"2", "3"}, f.dg1.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) r.Cells(0).Value.ToString()))
            Dim total = f.dg1.Rows(f.dg1.Rows.Count - 1)
            ' In this listing the TOTAL label sits one cell further right than in the print grid,
            ' with the debit and credit totals after it.
            Assert.Equal({"  TOTAL =", "2000", "1500"}, {total.Cells(4).Value.ToString(), total.Cells(5).Value.ToString(), total.Cells(6).Value.ToString()})
            h.Click(f.Button5)
            Assert.Equal("1", f.co.Text)
            Assert.Equal("4", f.dg1.Rows(0).Cells(0).Value.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheListingToReportXls()
        Using h As New Harness
            CashEntry(h, 2, "05-05-2025", 2000, 0, "MILL")
            Dim f = h.Open(New CashOB)
            f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
            h.Click(f.Button4)
            h.Click(f.exp_excel)
            ' The export file is tab-separated with a header row. The date is written with a
            ' leading apostrophe, so a spreadsheet reads it as text. The grid's TOTAL row is not
            ' written.
            Assert.Equal({"vNo" & vbTab & "vDate" & vbTab & "DrCr" & vbTab & "Lname" & vbTab & "vType" & vbTab & "Debit" & vbTab & "Credit" & vbTab & "Remark",
                          "2" & vbTab & "'05-05-2025" & vbTab & "Cr" & vbTab & "Party" & vbTab & "Receipt" & vbTab & "2000" & vbTab & "0" & vbTab & ""},
                         File.ReadAllLines("report.xls"))
            Assert.Contains("You can find the file report.xls", h.Messages)
        End Using
    End Sub
End Class
