' Runs the main window of the accounting program. On load it renders the current date as text and
' ends the process if that text contains a month-name fragment, a slash or a space at index 8. It
' then calls initItem and loadTables, shows the financial year read from the settings table, and
' compares a yyyyMMdd number against fixed limits: it warns near the end of the window and stops
' the process after it. Every menu item and button creates a new form instance and shows it. Most
' buttons reuse CommonExp: they call its CommonExp_Load first, then retitle it and show or hide
' its controls, so one form serves many ledgers. Database work shares the cn connection and the
' st, cmd, adp, ds1 and r variables.
Imports System.Data.OleDb
Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these controls' events.
    ''' </summary>
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents DailySheetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents OutstandingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillsReceivableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillsPayableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button104 As System.Windows.Forms.Button
    Friend WithEvents Button103 As System.Windows.Forms.Button

    Private Sub EXITToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EXITToolStripMenuItem1.Click
        ' Environment.Exit ends the process at once with code 0, so the forms' closing events are
        ' not raised.
        Environment.Exit(0)
    End Sub

    Private Sub COMPANYToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles COMPANYToolStripMenuItem.Click

    End Sub

    Private Sub MainMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Now.Date.ToString uses the current culture's short date and long time patterns, so
            ' this text depends on the Windows regional settings. For example, "07-03-2025
            ' 00:00:00" passes all three tests below.
            Dim s As String = Now.Date.ToString.ToLower
            ' A month fragment means the month is written as a name, as in "07-mar-2025", which
            ' contains "ma".
            If s.ToLower.Contains("ja") Or s.ToLower.Contains("fe") Or s.ToLower.Contains("ma") Or s.ToLower.Contains("apr") Or s.ToLower.Contains("ju") Or s.ToLower.Contains("au") Or s.ToLower.Contains("se") Or s.ToLower.Contains("oc") Or s.ToLower.Contains("no") Or s.ToLower.Contains("de") Then
                MsgBox("Mis-match Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            ElseIf s.Contains("/") Then
                MsgBox("Wrong Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            ElseIf s.Substring(8, 1) = " " Then
                MsgBox("Wrong Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            End If
        Catch ex As Exception
            MsgBox("Mis-match Date Format. Change the Date Format 'dd-MM-yyyy'")
            Environment.Exit(0)
        End Try

        ' These two calls run only after the format checks pass, because each failing branch ends
        ' the process before reaching them.
        initItem()
        loadTables()

        ' Repeats the month-fragment test with the same fragment list after initItem and
        ' loadTables have run.
        Try
            Dim s As String = Now.Date.ToString.ToLower
            If s.Contains("ja") Or s.Contains("fe") Or s.Contains("ma") Or s.Contains("apr") Or s.Contains("ju") Or s.Contains("au") Or s.Contains("se") Or s.Contains("oc") Or s.Contains("no") Or s.Contains("de") Then
                MsgBox("Mis-match Data Format. Change the Date Format 'dd-mm-yyyy'")
                Environment.Exit(0)
            End If
        Catch ex As Exception
            MsgBox("Mis-match Data Format. Change the Date Format 'dd-mm-yyyy'")
            Environment.Exit(0)
        End Try

        Try
            ds1 = New DataSet
            st = "select fyear from settings"
            adp = New OleDbDataAdapter(st, cn)
            ' Fill opens cn if it is closed, closes it again afterwards and returns the number of
            ' rows read. When r is 0 the financial-year text is left unchanged.
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' Only row 0 is read. A fyear of "20242025" yields "From 01-04-2024  to
                ' 31-03-2025". A value shorter than four characters throws here, which jumps to
                ' the Catch and skips the date-limit checks as well.
                l1.Text = "From 01-04-" + ds1.Tables("cha").Rows(0).Item(0).ToString.Substring(0, 4)
                l1.Text = l1.Text + "  to  31-03-" + ds1.Tables("cha").Rows(0).Item(0).ToString.Substring(4)
            End If

            Dim dat = DateTime.Now
            ' Format returns strings, so + concatenates them and the result is converted to Long.
            ' For example, 7 March 2025 becomes "20250307" and then 20250307, which orders
            ' numerically the same way the calendar dates do.
            Dim dateAssign As Long = Format(dat.Year, "0000") + Format(DateTime.Now.Month, "00") + Format(DateTime.Now.Day, "00")

            If (dateAssign < 20200401) Then
                Dim o As New Developer
                ' Any date before 20200401 shows this message and ends the process.
                MsgBox("Software is out of financial year. Check Date Immediately.")
                Environment.Exit(0)
            End If

            ' This test must come before the ElseIf. Otherwise every date on or after 20260401
            ' would only get the warning. ShowDialog blocks until the dialog is closed, and only
            ' then does the process exit.
            If (dateAssign >= 20260401) Then
                Dim o As New Developer
                o.mes.Text = "Software Has Been Expired. Renew Immediately."
                o.ShowDialog()
                Environment.Exit(0)
            ElseIf (dateAssign >= 20260301) Then
                Dim o As New Developer
                o.mes.Text = "Software will be expired very soon permanently. Renew Immediately."
                o.ShowDialog()
            End If

        Catch ex As Exception
            ' The full exception text is shown and Load returns normally, so the main window still
            ' opens.
            MsgBox(ex.ToString)
        End Try


    End Sub

    Private Sub UserHandleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserHandleToolStripMenuItem.Click

    End Sub

    Private Sub SupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupportToolStripMenuItem.Click
        ' Show is modeless, so each click opens another independent Developer window.
        Dim o As New Developer
        o.Show()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DataBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DataBackupToolStripMenuItem.Click
        ' ShowDialog keeps this window blocked until the backup form is closed.
        Dim o As New backup
        o.ShowDialog()
    End Sub

    Private Sub StockReportToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub SaleReportToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DeliveryOrderHandleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeliveryOrderHandleToolStripMenuItem.Click
        Dim D As New BSdisplay
        D.Show()
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshToolStripMenuItem.Click
        Try
            ' If cn is already open, Open throws, and the Catch reports the error before Finally
            ' closes the connection.
            cn.Open()
            ' With no WHERE clause, every PASSWORD row gets useStatus set to 'n'.
            st = "update PASSWORD set useStatus='n'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            MsgBox("Refreshing Done.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Finally closes the shared connection on both the success and the error path, so
            ' later code finds it closed.
            cn.Close()
        End Try
    End Sub

    Private Sub VoucherToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VoucherToolStripMenuItem.Click
        ' The Voucher item and the AdviceListEntryOrEdit item both open a fresh LedgerEntry.
        Dim o As New LedgerEntry
        o.Show()
    End Sub

    Private Sub ArrivalReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArrivalReportToolStripMenuItem.Click
        Dim o As New PLdisplay
        o.Show()
    End Sub

    Private Sub AdviceListEntryOrEditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdviceListEntryOrEditToolStripMenuItem.Click
        Dim o As New LedgerEntry
        o.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim A As New DailySheet
        A.Show()
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim o As New LoanEntry
        o.Show()
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Dim o As New CommonExp
        ' CommonExp_Load is called directly with this handler's sender and e before the captions
        ' are set. The assignments after it are therefore made after whatever that method sets up.
        ' The other CommonExp buttons follow the same order.
        o.CommonExp_Load(sender, e)
        o.Text = "Internet Expenses"
        o.ti.Text = "Internet Expenses"
        o.lna.Text = "Internet Expenses"
        o.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Vehicle Fare & Travelling"
        ' In Windows Forms controls that process mnemonics, a single & is taken as an access-key
        ' marker, so && is how a literal & is displayed. The form caption and lna keep a single &.
        o.ti.Text = "Vehicle Fare && Travelling"
        o.lna.Text = "Vehicle Fare & Travelling"
        o.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Mill Expenses"
        o.ti.Text = "Mill Expenses"
        o.lna.Text = "Mill Expenses"
        o.Show()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs)
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Coolie Cartage"
        o.ti.Text = "Coolie Cartage"
        o.lna.Text = "Coolie Cartage"
        o.common.Visible = True
        o.Show()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Audit & Accounting Expenses"
        o.ti.Text = "Audit && Accounting Expenses"
        o.lna.Text = "Audit & Accounting Expenses"
        o.Show()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Donation"
        o.ti.Text = "Donation"
        o.lna.Text = "Donation"
        o.Show()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "News Paper & Magazine"
        o.ti.Text = "News Paper && Magazine"
        o.lna.Text = "News Paper & Magazine"
        o.Show()
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Miscellaneous Expenses"
        o.ti.Text = "Miscellaneous Expenses"
        o.lna.Text = "Miscellaneous Expenses"
        o.Show()
    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        Dim o As New CashReceive
        o.Show()
    End Sub

    Private Sub AdviseListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdviseListToolStripMenuItem.Click
        Dim o As New CashBook
        o.Show()
    End Sub

    Private Sub BankBookToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankBookToolStripMenuItem.Click
        Dim o As New BankBook
        o.Show()
    End Sub

    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Phone Expenses"
        o.ti.Text = "Phone Expenses"
        o.lna.Text = "Phone Expenses"
        o.Show()
    End Sub

    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Courier & Post Expenses"
        o.ti.Text = "Courier && Post Expenses"
        o.lna.Text = "Courier & Post Expenses"
        o.Show()
    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Loan Installment & Loan Interest"
        ' lna is not assigned in this handler, so it keeps whatever CommonExp_Load leaves in it.
        ' dche is set to "Transfer", all five rd options are hidden and loan is shown instead.
        o.ti.Text = "Loan Installment && Loan Interest"
        o.dche.Text = "Transfer"
        o.rd11.Visible = False
        o.rd22.Visible = False
        o.rd33.Visible = False
        o.rdBank.Visible = False
        o.rdOD.Visible = False
        o.loan.Visible = True
        o.Show()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Cash Discount Receive"
        o.ti.Text = "Cash Discount Receive"
        o.lna.Text = "Cash Discount Receive"
        o.rd33.Visible = False
        o.Show()
    End Sub

    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Fual Expenses"
        o.ti.Text = "Fual Expenses"
        o.lna.Text = "Fual Expenses"
        o.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Salary, Wages, Bonus & Advance"
        o.ti.Text = "Salary, Wages, Bonus && Advance"
        o.lna.Text = "Salary, Wages, Bonus & Advance"
        ' rd11 and rd22 are hidden and rd33 is checked, so rd33 is the preselected choice among
        ' the three. PanelBnk is hidden as well.
        o.rdSal.Checked = True
        o.salary.Visible = True
        o.rd11.Visible = False
        o.rd22.Visible = False
        o.rd33.Checked = True
        o.PanelBnk.Visible = False
        o.Show()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Mess Expenses"
        o.ti.Text = "Mess Expenses"
        o.lna.Text = "Mess Expenses"
        o.Show()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Refreshment Expenses"
        o.ti.Text = "Refreshment Expenses"
        o.lna.Text = "Refreshment Expenses"
        o.Show()
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim o As New CashReceive
        ' CashReceive is configured by writing recFrom, tit and grp directly before Show, with no
        ' explicit load call.
        o.recFrom.Text = "Weigh Bridge"
        o.tit.Text = "Cash Receive from Weigh Bridge"
        o.grp.Text = "Indirect Incomes"
        o.Show()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Printing & Stationery"
        o.ti.Text = "Printing && Stationery"
        o.lna.Text = "Printing & Stationery"
        o.Show()
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Electric Expenses"
        o.ti.Text = "Electric Expenses"
        o.lna.Text = "Electric Expenses"
        o.Show()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Staff Walfare"
        o.ti.Text = "Staff Walfare"
        o.lna.Text = "Staff Welfare"
        o.Show()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Mill Repairs & Maintanence"
        o.ti.Text = "Mill Repairs && Maintanence"
        o.lna.Text = "Mill Repairs & Maintanence"
        o.Show()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)

        o.Text = "Depreciation W/o"
        o.ti.Text = "Depreciation W/o"
        o.lna.Text = "Depreciation W/o"
        ' Depre is made visible only for the depreciation entry.
        o.Depre.Visible = True
        o.Show()
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        ' The window caption and ti get different texts in this handler, and lna gets a bracketed
        ' placeholder.
        o.Text = "Advance & Security Deposits"
        o.ti.Text = "Payment To DC && Others"
        o.dche.Text = "Transfer"
        o.lna.Text = "<Advance & Deposits>"
        o.rd11.Visible = False
        o.rd33.Visible = False
        o.Show()
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        ' I.T.Advance and Drawings both set dche to "Transfer" and hide rd33. T.D.S. below also
        ' hides rd11.
        o.Text = "I.T.Advance"
        o.ti.Text = "I.T.Advance"
        o.dche.Text = "Transfer"
        o.lna.Text = "I.T.Advance"

        o.rd33.Visible = False
        o.Show()
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Drawings"
        o.ti.Text = "Drawings"
        o.dche.Text = "Transfer"
        o.lna.Text = "Drawings"

        o.rd33.Visible = False
        o.Show()
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "T.D.S."
        o.ti.Text = "T.D.S. Entry"
        o.dche.Text = "Transfer"
        o.lna.Text = "T.D.S."
        o.rd11.Visible = False
        o.rd33.Visible = False
        o.Show()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Insurance & Pollution Exp."
        o.ti.Text = "Insurance && Pollution Exp."
        ' lna is cleared for this entry instead of being set to the ledger name.
        o.lna.Text = ""
        o.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Dim o As New PurchasePaddys
        o.Show()
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Dim o As New BagHandle
        o.Show()
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        Dim o As New BankDeposit
        ' BankDeposit_Load is called before Text, recFrom and rd11 are changed. Button43 instead
        ' sets rd11 and rd22 on a fresh instance without this call.
        o.BankDeposit_Load(sender, e)
        o.Text = "Others Indirect Incomes"
        o.recFrom.Text = "<Indirect Incomes Ledger>"
        o.rd11.Visible = False
        o.Show()
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click

    End Sub

    Private Sub LedgerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim o As New LedgerEntry
        o.Show()
    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Payment for Sundry Creditors"
        o.ti.Text = "Payment for Sundry Creditors"
        ' lna holds a bracketed label, while lnagrp carries the group name "Sundry Creditors".
        ' Button38 follows the same pattern for "Advance & Deposits".
        o.lna.Text = "<Sundry Creditors>"
        o.lnagrp.Text = "Sundry Creditors"
        o.Show()
    End Sub

    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Payment for Advance & Deposits"
        o.ti.Text = "Payment for Advance && Deposits"
        o.lna.Text = "<Advance & Deposits>"
        o.lnagrp.Text = "Advance & Deposits"
        o.Show()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Mill Labour Work"
        o.ti.Text = "Mill Labour Work"
        o.lna.Text = "Mill Labour Work"
        o.Show()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Dim o As New CashWithdrawl
        o.Show()
    End Sub

    ''' <summary>
    ''' Hides rd11 and checks rd22 before Show, so rd22 is the preselected option on this
    ''' BankDeposit instance.
    ''' </summary>
    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Dim o As New BankDeposit
        o.rd11.Visible = False
        o.rd22.Checked = True
        o.Show()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Dim o As New BankAccHandle
        o.Show()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Dim o As New SetOpening
        o.Show()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Dim o As New PurchaseRice
        o.Show()
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Dim o As New CommonExp
        o.CommonExp_Load(sender, e)
        o.Text = "Mill Bag Repair"
        o.ti.Text = "Mill Bag Repair"
        o.lna.Text = "Mill Bag Repair"
        o.Show()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Dim o As New PayToParty
        ' PayToParty exposes the same CommonExp_Load, ti, lna, lnagrp and rd33 members and is
        ' prepared the same way. lna is cleared, the group is "Sundry Creditors" and rd33 is
        ' hidden.
        o.CommonExp_Load(sender, e)
        o.Text = "Payment To Party"
        o.ti.Text = "Payment To Party"
        o.lna.Text = ""
        o.lnagrp.Text = "Sundry Creditors"
        o.rd33.Visible = False
        o.Show()
    End Sub


End Class
