' Job tests of AlraBex's MainMenu (A2-A8): forms opened, Refresh, Store, the party statements, Exit.
Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine
Imports Xunit
Imports AlraBex

Public Class AlraBexMainMenuTests
    ' The menu is never shown (its Load would end the process): its buttons and menu items are clicked with h.Raise.
    Private Shared Function Report(h As Harness) As DataTable
        ' Reads the data behind the report on the most recently opened print form; Last is used
        ' because earlier print forms stay open, so after a second click in one test the newest
        ' report is the one read.
        Return CType(h.OpenForms(Of RepotPRINT)().Last().CRV1.ReportSource, ReportDocument).Table
    End Function

    ''' <summary>A buyer with credit sales (and a cash sale, left out) and a paddy seller, each with a ledger.</summary>
    Private Shared Sub LayParties(h As Harness, buyerOpenCredit As Double, sellerOpenDebit As Double)
        ' The buyer ledger starts with an opening debit of 1000 and the seller ledger with an
        ' opening credit of 500; the other opening side comes from the arguments, so a test can
        ' put an opening on both sides.
        h.Ledger(12, "Ravi Traders", "Sundry Debtors", openDebit:=1000, openCredit:=buyerOpenCredit)
        h.Ledger(13, "Gopal Paddy", "Sundry Creditors", openDebit:=sellerOpenDebit, openCredit:=500)
        ' Buyer ledger: a 5000 debit sale and a 2000 credit receipt, so with the opening debit of
        ' 1000 the buyer owes 1000 + 5000 - 2000 = 4000 when the opening credit is 0.
        h.Execute("insert into L12 values(1,'05-05-2025','Dr','Sale','Sale',5000,0,'')")
        h.Execute("insert into L12 values(2,'20-05-2025','Cr','Cash','Receipt',0,2000,'')")
        ' Seller ledger: an 8000 credit purchase and a 3000 debit payment, so with the opening
        ' credit of 500 the mill owes 500 + 8000 - 3000 = 5500 when the opening debit is 0.
        h.Execute("insert into L13 values(3,'06-05-2025','Cr','Paddy Purchase','Purchase',0,8000,'')")
        h.Execute("insert into L13 values(4,'25-05-2025','Dr','Cash','Payment',3000,0,'')")
        h.Execute("insert into SaleMaster(Challan,Challan_Date,Buyer,Ledger) values(1,'05-05-2025','Ravi Traders','Ravi Traders')")
        h.Execute("insert into SaleItem(Challan,Commodity,NetAmt) values(1,'Rice',5000)")
        ' A 700 cash sale with the Cash ledger; the receivables assertions show only one buyer
        ' row, so this sale does not add a party.
        h.Execute("insert into SaleMaster(Challan,Challan_Date,Buyer,Ledger) values(2,'06-05-2025','Walk-in','Cash')")
        h.Execute("insert into SaleItem(Challan,Commodity,NetAmt) values(2,'Bran',700)")
        h.Execute("insert into PaddyMaster(Receipt_NO,Receipt_Dat,Seller,NetAmount) values(1,'06-05-2025','Gopal Paddy',8000)")
    End Sub

    <Fact>
    Public Sub ButtonsAndMenusOpenTheirForms()
        ' Each entry has the form control|form class|form caption, with an optional fourth field
        ' for the text expected in the opened form's recFrom box; a '|' can't appear in the
        ' values, because Split cuts on every '|'.
        Dim opens = {
            "VoucherToolStripMenuItem|LedgerEntry|Ledger Entry", "AdviceListEntryOrEditToolStripMenuItem|LedgerEntry|Ledger Entry",
            "SaleJournalToolStripMenuItem|SaleOthersReport|SALE  Report", "PaddyToolStripMenuItem|PurchasePaddys|Paddy Purchase Receipt",
            "RiceOthersToolStripMenuItem|PurchaseRice|Purchase Rice", "ArrivalReportToolStripMenuItem|PLdisplay|Profit && Loss A/c",
            "DeliveryOrderHandleToolStripMenuItem|BSdisplay|Balance Sheet", "StockToolStripMenuItem|stock|Stock",
            "BankBookToolStripMenuItem|BankBook|Bank Book", "AdviseListToolStripMenuItem|CashBook|Cash Book Display",
            "DayBookToolStripMenuItem|DayBook|Day Book", "CashToolStripMenuItem|DailySheetCash|Daily Sheet (Cash)",
            "BankToolStripMenuItem|DailySheetBank|Daily Sheet (Bank)", "DailySheetToolStripMenuItem1|DailySheet|Daily Sheet",
            "BillsReceivableToolStripMenuItem|DueRece|Bills Receivable", "BillsPayableToolStripMenuItem|DuePay|Bills Payable",
            "SupportToolStripMenuItem|Developer|Developer", "DataBackupToolStripMenuItem|backup|Data Backup",
            "Button24|CommonExp|Internet Expenses", "Button3|CommonExp|Vehicle Fare & Travelling", "Button5|CommonExp|Mill Expenses",
            "Button9|CommonExp|Audit & Accounting Expenses", "Button15|CommonExp|Donation", "Button12|CommonExp|News Paper & Magazine",
            "Button23|CommonExp|Miscellaneous Expenses", "Button32|CommonExp|Phone Expenses", "Button33|CommonExp|Courier & Post Expenses",
            "Button34|CommonExp|Fual Expenses", "Button1|CommonExp|Salary, Wages, Bonus & Advance", "Button17|CommonExp|Mess Expenses",
            "Button14|CommonExp|Refreshment Expenses", "Button6|CommonExp|Printing & Stationery", "Button22|CommonExp|Electric Expenses",
            "Button16|CommonExp|Staff Walfare", "Button13|CommonExp|Mill Repairs & Maintanence", "Button7|CommonExp|Insurance & Pollution Exp.",
            "Button25|CommonExp|Mill Labour Work", "Button46|CommonExp|Mill Bag Repair", "Button48|CommonExp|OT & Extra Labour Expense",
            "Button11|CommonExp|Electricity Duty", "Button49|CommonExp|EPF Expenses", "Button52|CommonExp|Mutia Expenses",
            "Button54|CommonExp|Electrical Installation A/C", "Button55|CommonExp|Office Expenses", "Button61|CommonExp|Weight and Equipment",
            "Button62|CommonExp|Tax & Licence", "Button63|CommonExp|Bank Charges & Interest", "Button30|CommonExp|Loan Installment & Loan Interest",
            "Button8|CommonExp|Cash Discount Receive", "Button59|CommonExp|Cash Discount Payment", "Button10|CommonExp|Depreciation W/o",
            "Button26|CommonExp|Advance & Security Deposits", "Button29|CommonExp|I.T.Advance", "Button27|CommonExp|Drawings",
            "Button28|CommonExp|T.D.S.", "Button37|CommonExp|Payment for Sundry Creditors", "Button38|CommonExp|Payment for Advance & Deposits",
            "Button47|PayToParty|Payment To Party", "Button65|DrawExp|Drawing Expenses",
            "Button31|CashReceive|Cash Receive", "Button18|CashReceive|Cash Receive|Weigh Bridge", "Button67|CashReceive|Cash Receive|MILL OWNER A/c",
            "Button35|BankDeposit|Others Indirect Incomes|<Indirect Incomes Ledger>", "Button43|BankDeposit|Bank Deposit",
            "Button64|BankDeposit|Bank Deposit", "Button66|BankDeposit|Bank Deposit|MILL OWNER A/c", "Button42|CashWithdrawl|Cash Withdrawl",
            "Button58|BankToBankTranfer|Bank To Bank Transfer", "Button41|BankAccHandle|Bank Account Handle",
            "Button19|PurchasePaddys|Paddy Purchase Receipt", "Button45|PurchaseRice|Purchase Rice", "Button50|PurchaseCMR|CMR Paddy Purchase",
            "Button56|SaleOthersReport|SALE  Report", "Button68|SaleOthersComp|Sale Others Comp", "Button70|SaleOthersRetu|Sale Return",
            "Button71|PurchasePaddysRetu|Paddy Purchase Return", "Button103|CreditNote|Credit Note", "Button104|DebitNote|Debit Note",
            "Button51|MillWork|Mill Work", "Button39|MillingProcess|Milling Process", "Button53|GatePassToday|Gate Pass Today",
            "Button20|BagHandle|Bag Handle", "Button74|CashRecExpVehicle|Vehicle : Income && Expense", "Button4|DailySheet|Daily Sheet",
            "Button2|StockReg|Stock Register", "Button44|SetOpening|Set Opening", "Button21|LoanEntry|Loan Entry"}
        Using h As New Harness, m As New MainMenu
            ' Data Backup opens with ShowDialog: close it as a user would and keep it.
            Dim dialogs As New List(Of Form)
            ' The timer's ticks are handled only while a message loop runs; during a ShowDialog
            ' call they come from the dialog's own modal loop. Each tick closes every modal form
            ' except message boxes and keeps it in dialogs, so a dialog is still counted after it
            ' has closed and ShowDialog has returned.
            Dim closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.GetType().Name <> "MessageBoxForm").ToList()
                                            dialogs.Add(f) : f.Close()
                                        Next
                                    End Sub
            closer.Start()
            For Each line In opens
                Dim want = line.Split("|"c)
                ' The forms open before the click are noted so that Except leaves only the forms
                ' the click opened.
                Dim before = Application.OpenForms.Cast(Of Form).ToList()
                ' Cleared before each click so that a dialog closed for an earlier control is not
                ' counted again.
                dialogs.Clear()
                ' A control declared WithEvents in the designer is a non-public instance property
                ' in VB, so it is fetched through reflection by its name, and its OnClick is
                ' raised whether or not it is visible.
                h.Raise(GetType(MainMenu).GetProperty(want(0), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m), "OnClick")
                ' Forms still open plus dialogs already closed by the timer; exactly one must come
                ' from each click.
                Dim opened = Application.OpenForms.Cast(Of Form).Except(before).Concat(dialogs).ToList()
                Assert.True(opened.Count = 1, want(0) & " opened " & opened.Count & " forms")
                Assert.Equal(want(1) & "|" & want(2), opened(0).GetType().Name & "|" & opened(0).Text)
                ' Late binding through CObj, because the forms that take a fourth field are of
                ' different types and all expose recFrom.
                If want.Length > 3 Then Assert.Equal(want(3), CObj(opened(0)).recFrom.Text)
                opened(0).Close()
            Next
            closer.Stop()
            ' The Harness records message boxes in Messages; an empty list means no control raised
            ' an error or a notice.
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub RefreshResetsEveryUsersStatus()
        Using h As New Harness, m As New MainMenu
            ' Both users are stored with status 'y'; Refresh must set every row to 'n', not only
            ' the current user's row.
            h.Execute("insert into PASSWORD values('1','admin','a','admin','y')")
            h.Execute("insert into PASSWORD values('2','clerk','c','user','y')")
            h.Raise(m.RefreshToolStripMenuItem, "OnClick")
            Assert.Equal({"n", "n"}, h.Query("select useStatus from PASSWORD").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
            Assert.Contains("Refreshing Done.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StoreButtonStartsStoreApp()
        Using h As New Harness, m As New MainMenu
            ' The program's folder is its working folder: StoreApp.exe sits beside AlraBex.exe.
            Dim bin = Path.GetDirectoryName(GetType(MainMenu).Assembly.Location)
            ' Copied into the working folder, which matches the program's folder while the test
            ' runs, so the launched program finds its executable, libraries and script there.
            For Each f In {"StoreApp.exe", "AlraBex.exe", "Stubs.dll", "Mono.Data.Sqlite.dll", "Store.sql"}
                File.Copy(Path.Combine(bin, f), f)
            Next
            h.Raise(m.Button57, "OnClick")
            ' The started program shows the expiry notice and waits there: wait for it, find the child, end it.
            Assert.NotEqual("", StartTests.XDoTool("search --sync --onlyvisible --name ""^Developer$"""))
            ' Looks through /proc for a process whose command line holds StoreApp.exe and whose
            ' parent is this test process, so a StoreApp started by anything else is not picked
            ' up.
            Dim started = Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(id)
                Try
                    ' The stat line reads "pid (name) state ppid ...". Splitting after the last
                    ' ')' keeps a name that contains ')' from shifting the fields, and the text
                    ' after it, e.g. " S 4242 ...", splits into "", "S", "4242", so element 2 is
                    ' the parent id.
                    Return File.ReadAllText("/proc/" & id & "/cmdline").Contains("StoreApp.exe") AndAlso
                        File.ReadAllText("/proc/" & id & "/stat").Split(")"c).Last().Split(" "c)(2) = Process.GetCurrentProcess().Id.ToString()
                Catch
                    ' A /proc entry can vanish between the listing and the read, and entries such
                    ' as self hold other files, so any read failure simply drops the entry.
                    Return False
                End Try
            End Function).ToList()
            Assert.Single(started)
            Using p = Process.GetProcessById(CInt(started(0)))
                ' The child waits on its notice and would not exit on its own; it is killed and
                ' awaited so it does not outlive the test.
                p.Kill()
                p.WaitForExit()
            End Using
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StatementOfAllPartiesShowsDebitAndCredit()
        Using h As New Harness, m As New MainMenu
            LayParties(h, 0, 0)
            h.Raise(m.Button69, "OnClick")
            Dim rows = Report(h).Rows
            Assert.Equal(2, rows.Count)
            ' The seller row comes first. Credit side 8500 = 500 opening + 8000 purchase, debit
            ' side 3000, and net 8500 - 3000 = 5500.
            Assert.Equal({"Gopal Paddy", "pay", "8500", "3000", "5500"}, {rows(0)("Buyer"), rows(0)("BrandName"), rows(0)("OtherChargeAmt"), rows(0)("OtherChargeAmt2"), rows(0)("NetAmount")}.Select(Function(v) v.ToString()))
            ' Buyer row: debit side 6000 = 1000 opening + 5000 sale, credit side 2000, and balance
            ' 6000 - 2000 = 4000. The 700 cash sale is not in it.
            Assert.Equal({"Ravi Traders", "rec", "6000", "2000", "4000"}, {rows(1)("Buyer"), rows(1)("BrandName"), rows(1)("NetAmt"), rows(1)("LessAmt"), rows(1)("Amount")}.Select(Function(v) v.ToString()))
            Assert.All(rows.Cast(Of DataRow), Sub(r) Assert.Equal("Statement of Debit and Credit.", r("Remark")))
            Assert.Empty(h.Messages)
            ' a buyer whose ledger has no entries yet: his row shows the opening alone
            h.Execute("delete from L12")
            h.Raise(m.Button69, "OnClick")
            Assert.Empty(h.Messages)
            rows = Report(h).Rows
            ' With the ledger emptied, the balance is the opening debit of 1000 alone, and the
            ' statement still runs without a message.
            Assert.Equal({"Ravi Traders", "1000"}, {rows(1)("Buyer"), rows(1)("Amount")}.Select(Function(v) v.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub ReceivablesShowTheBuyersBalances()
        Using h As New Harness, m As New MainMenu
            LayParties(h, 0, 0)
            h.Raise(m.Button72, "OnClick")
            ' The dashboard must be the only one open; its grid holds just the buyer, because the
            ' cash sale does not create a receivable.
            Dim board = h.OpenForms(Of DashBoardSelect)().Single()
            Assert.Equal("DashBoard - Receivables", board.Text)
            Assert.Equal(1, board.dg1.Rows.Count)
            Dim rows = Report(h).Rows
            Assert.Equal(1, rows.Count)
            ' Same figures as the buyer row of the full statement (6000 - 2000 = 4000), with the
            ' receivables remark instead.
            Assert.Equal({"Ravi Traders", "6000", "2000", "4000", "Statement of Rice, Bran and Others Party."}, {rows(0)("Buyer"), rows(0)("NetAmt"), rows(0)("LessAmt"), rows(0)("Amount"), rows(0)("Remark")}.Select(Function(v) v.ToString()))
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PayablesShowTheSellersBalances()
        Using h As New Harness, m As New MainMenu
            LayParties(h, 0, 0)
            h.Raise(m.Button73, "OnClick")
            Dim board = h.OpenForms(Of DashBoardSelect)().Single()
            Assert.Equal("DashBoard - Payables", board.Text)
            Assert.Equal(1, board.dg1.Rows.Count)
            Dim rows = Report(h).Rows
            Assert.Equal(1, rows.Count)
            ' Same figures as the seller row of the full statement (8500 - 3000 = 5500), with the
            ' paddy remark instead.
            Assert.Equal({"Gopal Paddy", "8500", "3000", "5500", "Statement of Paddy Party."}, {rows(0)("Buyer"), rows(0)("OtherChargeAmt"), rows(0)("OtherChargeAmt2"), rows(0)("NetAmount"), rows(0)("Remark")}.Select(Function(v) v.ToString()))
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningOnBothSidesCountsOnceInEveryStatement()
        Using h As New Harness, m As New MainMenu
            ' Buyer opening credit 300 and seller opening debit 200 sit beside the fixed openings
            ' on the other side.
            LayParties(h, 300, 200)
            h.Raise(m.Button69, "OnClick")
            Dim rows = Report(h).Rows
            ' Each opening is taken off once: seller 5500 - 200 = 5300, buyer 4000 - 300 = 3700.
            Assert.Equal({"5300", "3700"}, {rows(0)("NetAmount"), rows(1)("Amount")}.Select(Function(v) v.ToString()))
            h.Raise(m.Button72, "OnClick")
            ' The receivables board must give the buyer the same 3700 as the full statement.
            Assert.Equal("3700", Report(h).Rows(0)("Amount").ToString())
            h.Raise(m.Button73, "OnClick")
            ' The payables board must give the seller the same 5300 as the full statement.
            Assert.Equal("5300", Report(h).Rows(0)("NetAmount").ToString())
        End Using
    End Sub

    ''' <summary>Exit ends the whole process: the menu is clicked in a child test run, which must end before it reports.</summary>
    <Fact>
    Public Sub ExitEndsTheProgram()
        ' Set only in the child run started below: the child clicks Exit, and the process ends
        ' inside the click.
        If Environment.GetEnvironmentVariable("MAINMENU_EXIT_CHILD") = "1" Then
            ' The shared Raise is called without building a Harness, since nothing after the click
            ' runs in the child.
            Harness.Raise(New MainMenu().EXITToolStripMenuItem1, "OnClick")
            Return
        End If
        ' Runs the same runner executable again, with no shadow copy, on this test assembly,
        ' limited to this one test.
        Dim args = String.Format("""{0}"" ""{1}"" -noshadow -method ""*.AlraBexMainMenuTests.ExitEndsTheProgram""", Environment.GetCommandLineArgs()(0), GetType(AlraBexMainMenuTests).Assembly.Location)
        Dim psi As New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        psi.EnvironmentVariables("MAINMENU_EXIT_CHILD") = "1"
        Using p = Process.Start(psi)
            ' Standard output is read to its end before waiting; a child blocked on a full pipe
            ' would otherwise never exit.
            Dim output = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000))
            ' Exit must end the process with code 0.
            Assert.Equal(0, p.ExitCode)
            ' "Starting:" shows the runner reached the test, and the missing "Finished:" shows the
            ' process ended before the runner could report.
            Assert.Contains("Starting:", output)
            Assert.DoesNotContain("Finished:", output)
        End Using
    End Sub
End Class
