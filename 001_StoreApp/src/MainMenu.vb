' Main window of a store and expense-entry application. On load it rejects unsupported system date
' formats, calls initItem and loadTables, and checks the current day against two cutoff values. It
' then shows a modal login and displays the current user. Many handlers open another form. The
' expense buttons all reuse CommonExp: each calls its CommonExp_Load first, then sets captions and
' which controls are visible, so one form serves many ledger heads. SaveSetting works on the
' shared connection cn directly, and flagView holds the expanded state of the Report button.
Imports System.IO
Imports System.Data.OleDb
Public Class MainMenu
    Dim endDat As String
    ''' <summary>
    ''' 0 means the report list is collapsed with Bt5 hidden, and 1 means expanded; only
    ''' BtView_Click changes it.
    ''' </summary>
    Dim flagView As Integer = 0
    Private Sub EXITToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles EXITToolStripMenuItem1.Click
        ' Re-runs the whole startup sequence rather than closing: the date-format check, initItem,
        ' loadTables, the cutoff check and a fresh login dialog, after which the current-user
        ' label is rewritten.
        MainMenu_Load(sender, e)
    End Sub

    Private Sub COMPANYToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles COMPANYToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' Runs the startup checks in a fixed order. A bad date format ends the process before any data
    ''' is loaded, data setup comes before the login, and the user label is only set after the login
    ''' dialog has closed.
    ''' </summary>
    Private Sub MainMenu_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try

            ' Now.Date.ToString gives the current culture's short date followed by a time part, so
            ' the layout of this string reveals the user's regional date setting.
            Dim s As String = Now.Date.ToString.ToLower
            ' Any month-name fragment means the regional format spells months as words, which is
            ' rejected; Environment.Exit ends the process at once, without closing forms normally.
            If s.ToLower.Contains("ja") Or s.ToLower.Contains("fe") Or s.ToLower.Contains("ma") Or s.ToLower.Contains("apr") Or s.ToLower.Contains("ju") Or s.ToLower.Contains("au") Or s.ToLower.Contains("se") Or s.ToLower.Contains("oc") Or s.ToLower.Contains("no") Or s.ToLower.Contains("de") Then
                MsgBox("Mis-match Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            ElseIf s.Contains("/") Then
                ' A slash separator is rejected, so only dash-separated numeric dates get past
                ' this point.
                MsgBox("Wrong Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            ElseIf s.Substring(8, 1) = " " Then
                ' With dd-MM-yyyy, index 8 holds the third digit of the year. With a two-digit
                ' year (dd-MM-yy) the date fills indexes 0 to 7, so index 8 is the space before
                ' the time and the format is rejected. A string shorter than nine characters makes
                ' Substring throw, which lands in the Catch below.
                MsgBox("Wrong Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            End If
        Catch ex As Exception
            ' Any exception from the checks, including the Substring range error, is treated as a
            ' format mismatch and ends the process.
            MsgBox("Mis-match Date Format. Change the Date Format 'dd-MM-yyyy'")
            Environment.Exit(0)
        End Try

        ' These run only after the date format has passed, and before the cutoff check and login.
        initItem()
        loadTables()
        Try
            Dim testDate As Date = Date.Now
            ' Each part has a fixed width, so month 3 and day 9 become "03" and "09". The
            ' concatenated eight-digit string, implicitly converted to Long, therefore orders the
            ' same way as the calendar, which makes the >= comparisons below valid.
            Dim d55 As Long = Format(testDate.Year, "0000") & Format(DateTime.Now.Month, "00") & Format(DateTime.Now.Day, "00")

            ' At or past the later cutoff, the Developer dialog shows the expiry message modally,
            ' and the process exits once it is closed.
            If d55 >= 20260401 Then
                Dim d As New Developer
                d.mes.Text = "Software Has Been Expired. Renew Immediately."
                d.ShowDialog()
                Environment.Exit(0)
            ElseIf d55 >= 20260301 Then
                ' Between the two cutoffs the warning is shown modally, but startup continues to
                ' the login.
                Dim d1 As New Developer
                d1.mes.Text = "Software will be expired very soon permanently. Renew Immediately."
                d1.ShowDialog()

            End If
            Dim login As New login
            ' ShowDialog blocks until the login form closes, with this form as owner, so uuid is
            ' read only after the login has finished.
            login.ShowDialog(Me)
            use.Text = "Current User : " & uuid

        Catch ex As Exception
            ' Any error in the cutoff or login path shows the full exception text, and the main
            ' form stays open.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub UserHandleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UserHandleToolStripMenuItem.Click
        ' Modal, so the main menu is blocked until user handling is closed.
        Dim user As New userHandle
        user.ShowDialog()

    End Sub

    Private Sub SupportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SupportToolStripMenuItem.Click
        ' Modeless Show keeps the main menu usable while this window is open.
        Dim dev As New Developer
        dev.Show()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub DataBackupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DataBackupToolStripMenuItem.Click
        Dim dev As New backup
        dev.ShowDialog()
    End Sub

    Private Sub StockReportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub SaleReportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub DeliveryOrderHandleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeliveryOrderHandleToolStripMenuItem.Click

    End Sub

    Private Sub RefreshToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RefreshToolStripMenuItem.Click

    End Sub

    Private Sub VoucherToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VoucherToolStripMenuItem.Click
        ' Each click creates a separate LedgerEntry window; the Advice List menu item below opens
        ' the same form.
        Dim AdvL As New LedgerEntry
        AdvL.Show()
    End Sub


    Private Sub ArrivalReportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ArrivalReportToolStripMenuItem.Click

    End Sub

    Private Sub AdviceListEntryOrEditToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AdviceListEntryOrEditToolStripMenuItem.Click
        Dim AdvL As New LedgerEntry
        AdvL.Show()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs)


    End Sub

    Private Sub Button21_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button24_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        ' Shared CommonExp pattern: CommonExp_Load is called directly before the assignments, so
        ' the values set here are applied after whatever that method sets. Text is the window
        ' title, where a single & shows as is; ti gets && because a WinForms label treats one & as
        ' a mnemonic marker and shows && as one ampersand.
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Vehicle Fare & Travelling"
        rep.ti.Text = "Vehicle Fare && Travelling"
        rep.lna.Text = "Vehicle Fare & Travelling"
        rep.Show()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Coolie Cartage"
        rep.ti.Text = "Coolie Cartage"
        rep.lna.Text = "Coolie Cartage"
        ' Same as the plain expense heads, except that the common control group is made visible.
        rep.common.Visible = True
        rep.Show()
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Audit & Accounting Expenses"
        rep.ti.Text = "Audit && Accounting Expenses"
        rep.lna.Text = "Audit & Accounting Expenses"
        rep.Show()
    End Sub

    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Donation"
        rep.ti.Text = "Donation"
        rep.lna.Text = "Donation"
        rep.Show()
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "News Paper & Magazine"
        rep.ti.Text = "News Paper && Magazine"
        rep.lna.Text = "News Paper & Magazine"
        rep.Show()
    End Sub

    Private Sub Button23_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New Inword_Report
        rep.Show()
    End Sub

    Private Sub Button31_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub AdviseListToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AdviseListToolStripMenuItem.Click

    End Sub

    Private Sub BankBookToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BankBookToolStripMenuItem.Click

    End Sub

    Private Sub Button32_Click(sender As System.Object, e As System.EventArgs) Handles Button32.Click
        Dim rep As New PurchaseRice
        rep.Show()
    End Sub

    Private Sub Button33_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Courier & Post Expenses"
        rep.ti.Text = "Courier && Post Expenses"
        rep.lna.Text = "Courier & Post Expenses"
        rep.Show()
    End Sub

    Private Sub Button30_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Loan Installment & Loan Interest"
        rep.ti.Text = "Loan Installment && Loan Interest"
        ' The loan head switches dche to "Transfer", hides all five payment-mode radio buttons and
        ' shows the loan group instead. lna is left as CommonExp_Load set it.
        rep.dche.Text = "Transfer"
        rep.rd11.Visible = False
        rep.rd22.Visible = False
        rep.rd33.Visible = False
        rep.rdBank.Visible = False
        rep.rdOD.Visible = False
        rep.loan.Visible = True

        rep.Show()
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Tax & Licence"
        rep.ti.Text = "Tax && Licence"
        rep.lna.Text = "Tax & Licence"
        ' Shows the tax group in addition to the standard expense layout.
        rep.tax.Visible = True
        rep.Show()
    End Sub



    Private Sub Button34_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Fual Expenses"
        rep.ti.Text = "Fual Expenses"
        rep.lna.Text = "Fual Expenses"
        rep.Show()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Salary, Wages, Bonus & Advance"
        rep.ti.Text = "Salary, Wages, Bonus && Advance"
        rep.lna.Text = "Salary, Wages, Bonus & Advance"
        ' Pre-selects the salary option and reveals the salary group, so this head opens ready for
        ' salary entry.
        rep.rdSal.Checked = True
        rep.salary.Visible = True
        rep.Show()
    End Sub

    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Mess Expenses"
        rep.ti.Text = "Mess Expenses"
        rep.lna.Text = "Mess Expenses"
        rep.Show()
    End Sub

    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        Dim c As New Material_PO
        c.Show()
    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Printing & Stationery"
        rep.ti.Text = "Printing && Stationery"
        rep.lna.Text = "Printing & Stationery"
        rep.Show()
    End Sub

    Private Sub Button22_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New Form1
        rep.Show()
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Staff Walfare"
        rep.ti.Text = "Staff Walfare"
        rep.lna.Text = "Staff Welfare"
        rep.Show()
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Mill Repairs & Maintanence"
        rep.ti.Text = "Mill Repairs && Maintanence"
        rep.lna.Text = "Mill Repairs & Maintanence"
        rep.Show()
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Depreciation W/o"
        rep.ti.Text = "Depreciation W/o"
        rep.lna.Text = "Depreciation W/o"
        ' Shows the depreciation group for this head only.
        rep.Depre.Visible = True
        rep.Show()
    End Sub

    Private Sub Button26_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Advance & Security Deposits"
        ' The window title and the ti heading differ here: the title names the deposit head, while
        ' the heading reads as a payment entry. Only rd11 and rd33 are hidden, so rd22 and the
        ' bank options stay visible.
        rep.ti.Text = "Payment To DC && Others"
        rep.dche.Text = "Transfer"
        rep.lna.Text = "<Advance & Deposits>"
        rep.rd11.Visible = False
        rep.rd33.Visible = False
        rep.Show()
    End Sub

    Private Sub Button29_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "I.T.Advance"
        rep.ti.Text = "I.T.Advance"
        rep.dche.Text = "Transfer"
        rep.lna.Text = "I.T.Advance"
        rep.rd11.Visible = False
        rep.rd33.Visible = False
        rep.Show()
    End Sub

    Private Sub Button27_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Drawings"
        rep.ti.Text = "Drawings"
        rep.dche.Text = "Transfer"
        ' Drawings combines the transfer mode with the common group, and hides only rd33.
        rep.lna.Text = "Drawings"
        rep.common.Visible = True
        rep.rd33.Visible = False
        rep.Show()
    End Sub

    Private Sub Button28_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "T.D.S."
        rep.ti.Text = "T.D.S. Entry"
        rep.dche.Text = "Transfer"
        rep.lna.Text = "T.D.S."
        rep.rd11.Visible = False
        rep.rd33.Visible = False
        rep.Show()
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Insurance & Pollution Exp."
        rep.ti.Text = "Insurance && Pollution Exp."
        ' lna is cleared for this head instead of being given the caption.
        rep.lna.Text = ""
        rep.Show()
    End Sub

    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click
        Dim c As New Issue
        c.Show()

    End Sub

    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button35_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button36_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub LedgerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Dim AdvL As New LedgerEntry
        AdvL.Show()

    End Sub

    Private Sub Button37_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Payment for Sundry Creditors"
        rep.ti.Text = "Payment for Sundry Creditors"
        rep.lna.Text = "<Sundry Creditors>"
        ' Unlike most heads, this one also sets lnagrp to a group name, while lna shows the group
        ' in angle brackets.
        rep.lnagrp.Text = "Sundry Creditors"

        rep.Show()
    End Sub

    Private Sub Button38_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Payment for Advance & Deposits"
        rep.ti.Text = "Payment for Advance && Deposits"
        rep.lna.Text = "<Advance & Deposits>"
        rep.lnagrp.Text = "Advance & Deposits"
        rep.Show()
    End Sub

    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Mill Labour Work"
        rep.ti.Text = "Mill Labour Work"
        rep.lna.Text = "Mill Labour Work"
        rep.Show()
    End Sub

    Private Sub Button42_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button43_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button41_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button44_Click(sender As System.Object, e As System.EventArgs) Handles Button44.Click
        Dim rep As New SetOpening
        ' Opened modally, so opening balances are set before the menu can be used again.
        rep.ShowDialog()

    End Sub

    Private Sub Button45_Click(sender As System.Object, e As System.EventArgs) Handles Button45.Click
        Dim rep As New Shortage
        rep.Show()
    End Sub

    Private Sub Button49_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "EPF Expenses"
        rep.ti.Text = "EPF Expenses"
        rep.lna.Text = "EPF Expenses"
        rep.Show()
    End Sub

    Private Sub Button50_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button51_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button52_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Mutia Expenses"
        rep.ti.Text = "Mutia Expenses"
        rep.lna.Text = "Mutia Expenses"
        rep.Show()

    End Sub

    Private Sub Button54_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Levy Expenses"
        rep.ti.Text = "Levy Expenses"
        rep.lna.Text = "Levy Expenses"
        rep.Show()
    End Sub

    Private Sub Button55_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New CommonExp
        rep.CommonExp_Load(sender, e)
        rep.Text = "Office Expenses"
        rep.ti.Text = "Office Expenses"
        rep.lna.Text = "Office Expenses"
        rep.Show()
    End Sub

    Private Sub Button56_Click(sender As System.Object, e As System.EventArgs)
        Dim rep As New LogScript
        rep.Show()
    End Sub

    Private Sub Button53_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button57_Click(sender As System.Object, e As System.EventArgs) Handles Button57.Click
        Dim rep As New SiteToSiteTransfer
        rep.Show()
    End Sub

    Private Sub Button39_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The bare file name is resolved by the shell from the current directory and search
            ' path. Any failure, not only a missing file, shows the same message.
            System.Diagnostics.Process.Start("MillStock1920.exe")
        Catch ex As Exception
            MsgBox("File Not Found.")
        Finally
        End Try
    End Sub

    Private Sub Button40_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button58_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub DayBookToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DayBookToolStripMenuItem.Click

    End Sub

    Private Sub Button62_Click(sender As System.Object, e As System.EventArgs) Handles Button62.Click
        ' Reuses the purchase form in posting mode. Entry groups are disabled and the challan new,
        ' save, update and delete buttons are hidden, leaving only post_bt active. All of this is
        ' set before Show, so the form first appears already restricted.
        Dim x As New fMat_purchase
        x.Text = "Material Posting"
        x.WindowState = FormWindowState.Maximized
        x.challan_tit.Text = "Material Posting"
        x.pur_gb1.Enabled = False
        x.challan_save.Visible = False
        x.challan_upda.Visible = False
        x.challan_del.Visible = False
        x.challan_new.Visible = False
        x.post_gb.Enabled = False
        x.post_bt.Enabled = True
        x.Show()
    End Sub

    Private Sub Button60_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub SaveSettingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveSettingToolStripMenuItem.Click
        Try
            ' 0 is ConnectionState.Closed, so an already open shared connection is reused; the
            ' Finally block closes it either way.
            If cn.State = 0 Then
                cn.Open()
            End If
            ' The condition 1>0 is true for every row, so this empties PASSWORD1 completely.
            st = "delete from PASSWORD1 where 1>0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            If utype.ToLower = "admin" Then
                Try
                Catch ex As Exception

                End Try
            End If
            ' Reached only if the delete did not throw; otherwise the exception text is shown
            ' instead.
            MsgBox("Successfully Save Setting.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub CheckAppToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CheckAppToolStripMenuItem.Click
        Dim ca As New ApproveCheck
        ca.Show()
    End Sub

    Private Sub Bt5_Click(sender As System.Object, e As System.EventArgs) Handles Bt5.Click
        Dim c As New StockRegNew
        c.Show()
    End Sub

    Private Sub BtView_Click(sender As System.Object, e As System.EventArgs) Handles BtView.Click
        ' Each click flips flagView between 0 and 1, showing or hiding Bt5 to match.
        If flagView = 0 Then
            flagView = 1
            ' The arrow glyph shows the current state, and the run of spaces pushes it toward the
            ' right edge of the button.
            BtView.Text = "Report                         ˄"
            Bt5.Visible = True
        Else
            flagView = 0
            BtView.Text = "Report                         ˅"
            Bt5.Visible = False
        End If
    End Sub

    Private Sub Button59_Click(sender As System.Object, e As System.EventArgs) Handles Button59.Click
        Dim c As New IssueRetu
        c.Show()
    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The _1 suffix exists because Button1_Click already names another method; the Handles
        ' clause is what ties Button1's click to this one.
        Dim c As New PurchaseReturn
        c.Show()
    End Sub

    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Bound to Button2 through Handles, like Button1_Click_1 above; the earlier Button2_Click
        ' is a separate method.
        Dim c As New ShortageDamage
        c.Show()
    End Sub

    Private Sub Bt7_Click(sender As System.Object, e As System.EventArgs) Handles Bt7.Click
        ' Bt5, Bt6 and Bt7 open report forms, while Bt3 and Bt4 have handlers with empty bodies.
        Dim c As New IssueReportRetu
        c.Show()
    End Sub

    Private Sub Bt6_Click(sender As System.Object, e As System.EventArgs) Handles Bt6.Click
        Dim c As New PurchaseReturnReport
        c.Show()
    End Sub

    Private Sub Bt4_Click(sender As System.Object, e As System.EventArgs) Handles Bt4.Click

    End Sub

    Private Sub Bt3_Click(sender As System.Object, e As System.EventArgs) Handles Bt3.Click

    End Sub
End Class
