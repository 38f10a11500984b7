' Job tests of CashBook (A10-A13): the cash books, the expenditure summaries and the opening-balance form.
Imports CrystalDecisions.CrystalReports.Engine
Imports Xunit
Imports AlraBex

Public Class CashBookTests
    Private Shared Function Report(h As Harness) As DataTable
        Return CType(h.OpenForms(Of RepotPRINT)().Last().CRV1.ReportSource, ReportDocument).Table
    End Function

    Private Shared Function Column(table As DataTable, name As String) As String()
        Return table.Rows.Cast(Of DataRow).Select(Function(r) r(name).ToString()).ToArray()
    End Function

    ''' <summary>A cash book form for May 2025 over the Cash ledger (L8), with one entry before May and one with the mill owner.</summary>
    Private Shared Function OpenForMay(h As Harness) As CashBook
        ' Cash opening debit of 1000; with the April receipt of 5000, the balance brought into May
        ' is 6000.
        h.Execute("update Ledger set OpenDebit=1000 where Lname='Cash'")
        h.Execute("insert into L8 values(1,'20-04-2025','Dr','Ravi Traders','Receipt',5000,0,'')")
        h.Execute("insert into L8 values(2,'10-05-2025','Cr','Electric Expenses','Payment',0,500,'')")
        h.Execute("insert into L8 values(3,'12-05-2025','Dr','Ravi Traders','Receipt',2000,0,'')")
        ' The entry with the mill owner is dated in May, yet the assertions show it left out of
        ' the listing, the closing and the opening.
        h.Execute("insert into L8 values(4,'15-05-2025','Dr','MILL OWNER A/c','Receipt',9000,0,'')")
        ' A June payment of 100, outside the May period; it counts only toward the opening of a
        ' later period.
        h.Execute("insert into L8 values(5,'02-06-2025','Cr','Mill Expenses','Payment',0,100,'')")
        Dim f = h.Open(New CashBook)
        f.dp1.Value = New Date(2025, 5, 1)
        f.dp2.Value = New Date(2025, 5, 31)
        Return f
    End Function

    <Fact>
    Public Sub CashBookWithOpeningShowsThePeriodAndBalances()
        Using h As New Harness
            Dim f = OpenForMay(h)
            h.Click(f.print)
            Dim t = Report(h)
            ' Only entries 2 and 3: entry 1 is before the period, entry 5 is after it, and entry 4
            ' is the mill owner's.
            Assert.Equal({"2", "3"}, Column(t, "vNo"))
            ' The opening 6000 = 1000 + 5000, and the closing 6000 - 500 + 2000 = 7500.
            Assert.Equal({"01-05-2025 To 31-05-2025", "Cash Book", "01-05-2025", "6000", "0", "7500"}, {"Period", "HeadLedger", "OpenDate", "OpenDebit", "OpenCredit", "CloseCredit"}.Select(Function(c) t.Rows(0)(c).ToString()))
            Assert.Empty(h.Messages)
            ' two salary payments, only the second with its payee: that one is named after the payee
            h.Execute("insert into L8 values(6,'16-05-2025','Cr','Salary, Wages, Bonus & Advance','Payment',0,500,'')")
            h.Execute("insert into L8 values(7,'17-05-2025','Cr','Salary, Wages, Bonus & Advance','Payment',0,700,'')")
            h.Execute("insert into BonusSalaryItem values(7,'17-05-2025','',700,'Mohan')")
            h.Click(f.print)
            ' Rows run by date. The payment without a BonusSalaryItem keeps the ledger name; the
            ' one matched by voucher 7 is named payee-ledger.
            Assert.Equal({"Electric Expenses", "Ravi Traders", "Salary, Wages, Bonus & Advance", "Mohan-Salary, Wages, Bonus & Advance"}, Column(Report(h), "Lname"))
        End Using
    End Sub

    <Fact>
    Public Sub CashBookWithoutOpeningShowsThePeriodOnly()
        Using h As New Harness
            Dim f = OpenForMay(h)
            h.Click(f.Button1)
            Dim t = Report(h)
            Assert.Equal({"2", "3"}, Column(t, "vNo"))
            ' Without the opening, both opening figures are 0 and the closing is only the period's
            ' movement: 2000 - 500 = 1500.
            Assert.Equal({"01-05-2025 To 31-05-2025", "0", "0", "1500"}, {"Period", "OpenDebit", "OpenCredit", "CloseCredit"}.Select(Function(c) t.Rows(0)(c).ToString()))
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CashBookOfAnEmptyPeriodStillShowsTheOpening()
        Using h As New Harness
            Dim f = OpenForMay(h)
            f.dp1.Value = New Date(2025, 7, 1)
            f.dp2.Value = New Date(2025, 7, 31)
            h.Click(f.print)
            Dim t = Report(h)
            ' A single placeholder row with voucher 0, dated at the end of the period, carries the
            ' opening 1000 + 5000 - 500 + 2000 - 100 = 7400; the 9000 from the mill owner is not
            ' in it.
            Assert.Equal({"0|31-07-2025|7400"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("vNo") & "|" & r("vDate") & "|" & r("OpenDebit")))
        End Using
    End Sub

    <Fact>
    Public Sub ExpenditureSummariesListEachHead()
        Using h As New Harness
            h.Ledger(12, "Electric Expenses", "Indirect Expenses", head:="Power")
            h.Ledger(13, "Mill Expenses", "Indirect Expenses", head:="Power")
            h.Ledger(14, "SBI C/A", "Cash & Bank Balances")
            ' Electric: 500 paid in cash, 300 through the bank ledger, 200 by a journal with a
            ' party, and 900 in June, outside the period.
            h.Execute("insert into L12 values(1,'10-05-2025','Dr','Cash','Payment',500,0,'')")
            h.Execute("insert into L12 values(2,'12-05-2025','Dr','SBI C/A','Payment',300,0,'')")
            h.Execute("insert into L12 values(3,'15-05-2025','Dr','Ravi Traders','Journal',200,0,'')")
            h.Execute("insert into L12 values(4,'15-06-2025','Dr','Cash','Payment',900,0,'')")
            h.Execute("insert into L13 values(5,'11-05-2025','Dr','Cash','Payment',100,0,'')")
            h.Execute("insert into L8 values(1,'10-05-2025','Cr','Electric Expenses','Payment',0,500,'')")
            h.Execute("insert into L8 values(5,'11-05-2025','Cr','Mill Expenses','Payment',0,100,'')")
            Dim f = h.Open(New CashBook)
            f.dp1.Value = New Date(2025, 5, 1)
            f.dp2.Value = New Date(2025, 5, 31)
            Dim buttons = {f.printPur, f.Button2, f.Button3, f.Button4, f.Button5}
            ' Expected per button, in order: cash only (500, 100); cash and bank (800 = 500 +
            ' 300); journal only (200); cash summed by head (Power = 500 + 100 = 600); and cash
            ' again. The June 900 is in none of them.
            Dim wants = {"Electric Expenses=500,Mill Expenses=100", "Electric Expenses=800,Mill Expenses=100", "Electric Expenses=200", "Power=600", "Electric Expenses=500,Mill Expenses=100"}
            For i = 0 To buttons.Length - 1
                ' Button5 is hidden in the designer, so no click reaches it; its Click is raised instead.
                If buttons(i).Visible Then h.Click(buttons(i)) Else h.Raise(buttons(i), "OnClick")
                Dim t = Report(h)
                ' The button name is joined to both sides so that a failure shows which button
                ' gave which rows.
                Assert.Equal(buttons(i).Name & "|" & wants(i), buttons(i).Name & "|" & String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) r("Buyer") & "=" & r("NetAmt"))))
                Assert.All(t.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("01-05-2025 To 31-05-2025", r("BrandName")))
            Next
            ' Read after the last click; the shared Module1.Type is left at PaddySumm.
            Assert.Equal("PaddySumm", AlraBex.Module1.Type)
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningBalancesButtonOpensCashOB()
        Using h As New Harness
            Dim f = h.Open(New CashBook)
            h.Click(f.Button6)
            Assert.Single(h.OpenForms(Of CashOB)())
        End Using
    End Sub
End Class
