' Opens the main menu's expense, purchase, sale, bank, stock and report forms, most of them by
' creating a new form instance and setting a few captions or control visibilities before calling
' Show. Several expense buttons reuse the CommonExp form: each calls its CommonExp_Load with the
' menu's own sender and event args, then overwrites the captions, so the captions set here win
' over anything that load sets. Button69 builds a debit and credit statement for every party in
' the SalePrint table. It goes through LedgerId and the shared cn, cmd, adp, st and r fields,
' which LedgerId also writes. It then passes its final query to RepotPRINT through stPrint and
' [Type].
Imports System.Data.OleDb
Imports Microsoft.Office.Interop


Partial Public Class MainMenu

    ''' <summary>
    ''' Every CommonExp handler keeps the same order: construct, call CommonExp_Load directly, then
    ''' write one expense head into the window Text, ti and lna. Setting the captions before the
    ''' load call would let that call replace them.
    ''' </summary>
    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "OT & Extra Labour Expense"
        ' Only ti gets the doubled ampersand; Text and lna keep the single one, so the same head
        ' is stored in two spellings.
        pc.ti.Text = "OT && Extra Labour Expense"
        pc.lna.Text = "OT & Extra Labour Expense"
        pc.Show()
    End Sub


    Private Sub Button11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Electricity Duty"
        pc.ti.Text = "Electricity Duty"
        pc.lna.Text = "Electricity Duty"
        pc.Show()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "EPF Expenses"
        pc.ti.Text = "EPF Expenses"
        pc.lna.Text = "EPF Expenses"
        pc.Show()
    End Sub

    ''' <summary>
    ''' Plain launchers such as this one create a fresh form on each click, so repeated clicks open
    ''' independent copies rather than reusing an open window.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        Dim pc As New PurchaseCMR
        pc.Show()
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        Dim pc As New MillWork
        pc.Show()
    End Sub

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Mutia Expenses"
        pc.ti.Text = "Mutia Expenses"
        pc.lna.Text = "Mutia Expenses"
        pc.Show()
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Electrical Installation A/C"
        pc.ti.Text = "Electrical Installation A/C"
        pc.lna.Text = "Electrical Installation A/C"
        pc.Show()
    End Sub

    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Office Expenses"
        pc.ti.Text = "Office Expenses"
        pc.lna.Text = "Office Expenses"
        pc.Show()
    End Sub

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        Dim pc As New SaleOthersReport
        pc.Show()
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        Dim pc As New GatePassToday
        pc.Show()
    End Sub

    ''' <summary>
    ''' The executable name has no directory, so it is resolved from the process's working directory
    ''' and path. Any exception from Process.Start, not only a missing file, ends in the same "File
    ''' Not Found." message.
    ''' </summary>
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        Try
            System.Diagnostics.Process.Start("StoreApp.exe")
        Catch ex As Exception
            MsgBox("File Not Found.")
        Finally

        End Try
    End Sub


    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Dim pc As New MillingProcess
        pc.Show()
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        Dim pc As New BankToBankTranfer
        pc.Show()
    End Sub

    Private Sub DayBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayBookToolStripMenuItem.Click
        Dim pc As New DayBook
        pc.Show()
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Weight and Equipment"
        pc.ti.Text = "Weight and Equipment"
        pc.lna.Text = "Weight and Equipment"
        pc.Show()

    End Sub

    ''' <summary>
    ''' Same setup as the other CommonExp heads, except rd33 is hidden for this head only.
    ''' </summary>
    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Cash Discount Payment"
        pc.ti.Text = "Cash Discount Payment"
        pc.lna.Text = "Cash Discount Payment"
        pc.rd33.Visible = False
        pc.Show()
    End Sub

    ''' <summary>
    ''' Tax &amp; Licence is the only head here that turns the tax control on; every other CommonExp
    ''' handler leaves its visibility as the form sets it.
    ''' </summary>
    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Tax & Licence"
        pc.ti.Text = "Tax && Licence"
        pc.lna.Text = "Tax & Licence"
        pc.tax.Visible = True
        pc.Show()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        Dim pc As New CommonExp
        pc.CommonExp_Load(sender, e)
        pc.Text = "Bank Charges & Interest"
        pc.ti.Text = "Bank Charges && Interest"
        pc.lna.Text = "Bank Charges & Interest"
        pc.Show()
    End Sub

    ''' <summary>
    ''' BankDeposit is opened with rd22 and PanelBankFrom hidden. Button66 opens the same form in a
    ''' different setup.
    ''' </summary>
    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        Dim pc As New BankDeposit
        pc.rd22.Visible = False
        pc.PanelBankFrom.Visible = False
        pc.Show()
    End Sub

    Private Sub CashToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashToolStripMenuItem.Click
        Dim pc As New DailySheetCash
        pc.Show()
    End Sub

    ''' <summary>
    ''' Reuses the SaleOthersReport form that Button56 opens unchanged, but hides both radio buttons
    ''' and both bank panels for the journal view.
    ''' </summary>
    Private Sub SaleJournalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaleJournalToolStripMenuItem.Click
        Dim pc As New SaleOthersReport
        pc.rd22.Visible = False
        pc.rd11.Visible = False
        pc.PanelBankto.Visible = False
        pc.PanelBnk.Visible = False
        pc.Show()
    End Sub

    Private Sub RiceOthersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiceOthersToolStripMenuItem.Click
        Dim pc As New PurchaseRice
        pc.rd22.Visible = False
        pc.rd11.Visible = False
        pc.PanelBankto.Visible = False
        pc.Show()
    End Sub

    Private Sub PaddyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaddyToolStripMenuItem.Click
        Dim pc As New PurchasePaddys
        pc.Show()

    End Sub

    Private Sub BankToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankToolStripMenuItem.Click
        Dim pc As New DailySheetBank
        pc.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim pc As New StockReg
        pc.Show()
    End Sub

   
    Private Sub StockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockToolStripMenuItem.Click
        Dim pc As New stock
        pc.Show()
    End Sub

    ''' <summary>
    ''' DrawExp is set up the same way as CommonExp, through a method of the same name called with
    ''' the menu's sender and args, but keeps its own captions.
    ''' </summary>
    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        Dim pc As New DrawExp
        pc.CommonExp_Load(sender, e)
        pc.Show()
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        Dim pc As New CashReceive
        pc.recFrom.Text = "MILL OWNER A/c"
        pc.Show()
    End Sub

    ''' <summary>
    ''' Owner deposit: rd11 is hidden and rd22 is pre-checked, so the form opens on that option,
    ''' with the receiving party fixed to the mill owner account.
    ''' </summary>
    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        Dim pc As New BankDeposit
        pc.rd11.Visible = False
        pc.rd22.Checked = True
        pc.recFrom.Text = "MILL OWNER A/c"
        pc.Show()
    End Sub

    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        Dim pc As New SaleOthersComp
        pc.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds SalePrint from scratch on each click. First comes one 'rec' row per non-cash buyer,
    ''' then one 'pay' row per paddy seller. Each row gets ledger totals worked out through the
    ''' scratch table LedgerPrint. The whole run sits in one Try, so any uncaught error stops the
    ''' remaining parties and shows "Already Present." with the exception text.
    ''' </summary>
    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        Try
            ' The connection is opened only if closed, and the Finally at the end closes it after
            ' success or failure alike.
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Sums NetAmt per buyer over SaleItem joined to SaleMaster on Challan, leaving out the
            ' Cash ledger. The literal 'rec' in BrandName is what later keeps these rows apart
            ' from the 'pay' rows.
            st = "insert into SalePrint(Buyer,NetAmt,BrandName) select Buyer,sum(NetAmt),'rec' from SaleItem ii,SaleMaster mm where  mm.Challan=ii.Challan and Ledger<>'Cash' group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim cut As Integer
            cut = adp.Fill(ds, "cha")
            Dim i As Integer
            i = 0
            For i = 0 To cut - 1
                Dim buyer As String
                buyer = ds.Tables("cha").Rows(i).Item(0).ToString
                ' A buyer with no Ledger row gets 0 from LedgerId and is skipped, so its SalePrint
                ' row keeps only the summed NetAmt from the insert.
                Dim idno As Integer = Me.LedgerId(buyer)
                If idno = 0 Then
                Else
                    st = "delete from LedgerPrint"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    ' Each ledger has its own table named L followed by its id, copied whole into
                    ' LedgerPrint. For id 17 the statement reads from L17.
                    st = "insert into LedgerPrint SELECT * from L" & idno
                    cmd = New OleDb.OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                    ' An empty ledger table copies no rows. The placeholder row gives the later
                    ' updates something to change and keeps Rows(0) valid when the totals are
                    ' read.
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'','','','',0,0,'')"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If

                    Dim dsa As New DataSet

                    Dim pp As Double = 0
                    Dim qq As Double = 0
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", buyer)
                    Dim dsss As New DataSet
                    r = adp.Fill(dsss, "cha")
                    If Not r = 0 Then
                        Dim dt As String = dsss.Tables("cha").Rows(0).Item(7).ToString
                        ' Columns 8 and 9 of the Ledger row are converted implicitly to Double. A
                        ' value that cannot convert throws and is caught by the outer Try, which
                        ' ends the whole statement run.
                        pp = dsss.Tables("cha").Rows(0).Item(8).ToString
                        qq = dsss.Tables("cha").Rows(0).Item(9).ToString
                    End If

                    dsa = New DataSet
                    st = "SELECT * from L" & idno
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(dsa, "INV")
                    Dim kj As Double = 0
                    Dim mn As Double = 0
                    Dim j As Integer
                    ' Sums the sixth and seventh columns of the ledger table. With column sums 500
                    ' and 200 and pp 100, qq 0: kj 600, mn 200, pa 400, so OpenDrCr becomes 'Cr'
                    ' with OpenDebit 400.
                    For j = 0 To r - 1
                        kj = kj + Val(dsa.Tables("INV").Rows(j).Item(5).ToString)
                        mn = mn + Val(dsa.Tables("INV").Rows(j).Item(6).ToString)
                    Next
                    kj = kj + pp
                    mn = mn + qq
                    Dim pa As Double
                    pa = kj - mn
                    ' A pa of exactly zero takes the Else branch, giving 'Dr' with OpenCredit 0.
                    ' These updates have no Where clause, so every LedgerPrint row gets the same
                    ' opening values.
                    If pa > 0 Then
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & pa & ",OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(pa)
                    End If
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    pp = 0
                    qq = 0
                    Try
                        st = "select * from Ledger where LName=?"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", buyer)
                        Dim dss As New DataSet
                        r = adp.Fill(dss, "cha")
                        If Not r = 0 Then
                            Dim dt As String = dss.Tables("cha").Rows(0).Item(7).ToString
                            pp = dss.Tables("cha").Rows(0).Item(8).ToString
                            qq = dss.Tables("cha").Rows(0).Item(9).ToString
                            ' When the Ledger row is found, this overwrites the opening values
                            ' just set, on every LedgerPrint row.
                            If pp = 0 And Not qq = 0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & qq
                            ElseIf qq = 0 And Not pp = 0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & pp & ",OpenCredit=0"
                            Else
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=?,OpenCredit=?"
                            End If
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", dt)
                            ' OLE DB placeholders are positional. The first two statement forms
                            ' carry one ?, for the date; only the third has the extra two, so pp
                            ' and qq are bound only when the string ends that way.
                            If st.EndsWith("OpenCredit=?") Then cmd.Parameters.AddWithValue("?", pp) : cmd.Parameters.AddWithValue("?", qq)
                            cmd.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        ' Errors in the opening-balance step are shown and then passed over, so
                        ' the party's row is still totalled with whatever opening values the first
                        ' update wrote.
                        MsgBox(ex.ToString)
                    End Try
                    dsa = New DataSet
                    ' Rows with an empty vDate, such as the placeholder, sort under Null instead
                    ' of being passed to cdate.
                    st = "select * from LedgerPrint order by IIf(vDate='', Null, cdate(vDate))"
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(dsa, "INV")
                    Dim dr As Double = 0
                    Dim cr As Double = 0
                    Try
                        ' The sixth and seventh columns of all rows are summed, then the opening
                        ' amounts from the fourteenth and fifteenth columns are added once, from
                        ' row 0 only. Every row carries the same opening values, so one row is
                        ' enough. Any error here is swallowed and leaves the partial sums.
                        For j = 0 To r - 1
                            dr = dr + Val(dsa.Tables("INV").Rows(j).Item(5).ToString)
                            cr = cr + Val(dsa.Tables("INV").Rows(j).Item(6).ToString)
                        Next
                        dr = dr + Val(dsa.Tables("INV").Rows(0).Item(13).ToString)
                        cr = cr + Val(dsa.Tables("INV").Rows(0).Item(14).ToString)
                    Catch ex As Exception

                    End Try
                    Dim balnc As Double
                    balnc = dr - cr
                    ' For buyers the balance is debit minus credit. Buyer=? matches every
                    ' SalePrint row with that name, but at this point only 'rec' rows exist.
                    st = "Update SalePrint set NetAmt=" & dr & ",LessAmt=" & cr & ",Amount=" & balnc & " where Buyer=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", buyer)
                    cmd.ExecuteNonQuery()
                End If
            Next
            'pay
            st = "insert into SalePrint(Buyer,OtherChargeAmt,BrandName) select Seller,sum(NetAmount),'pay' from PaddyMaster  group by Seller"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select Buyer,OtherChargeAmt from SalePrint where BrandName='pay' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim dspay As New DataSet
            Dim cutpay As Integer
            cutpay = adp.Fill(dspay, "cha")

            ' The seller loop repeats the buyer steps, but i is reused and this loop reads the
            ' dspay table, not ds.
            For i = 0 To cutpay - 1
                Dim buyer As String
                buyer = dspay.Tables("cha").Rows(i).Item(0).ToString
                Dim idno As Integer = Me.LedgerId(buyer)
                If idno = 0 Then
                Else
                    st = "delete from LedgerPrint"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    st = "insert into LedgerPrint SELECT * from L" & idno
                    cmd = New OleDb.OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'','','','',0,0,'')"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                    Dim dsa As New DataSet
                    Dim pp As Double = 0
                    Dim qq As Double = 0
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", buyer)
                    Dim dsss As New DataSet
                    r = adp.Fill(dsss, "cha")
                    If Not r = 0 Then
                        Dim dt As String = dsss.Tables("cha").Rows(0).Item(7).ToString
                        pp = dsss.Tables("cha").Rows(0).Item(8).ToString
                        qq = dsss.Tables("cha").Rows(0).Item(9).ToString
                    End If
                    dsa = New DataSet
                    st = "SELECT * from L" & idno
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(dsa, "INV")
                    Dim kj As Double = 0
                    Dim mn As Double = 0
                    Dim j As Integer
                    For j = 0 To r - 1
                        kj = kj + Val(dsa.Tables("INV").Rows(j).Item(5).ToString)
                        mn = mn + Val(dsa.Tables("INV").Rows(j).Item(6).ToString)
                    Next
                    kj = kj + pp
                    mn = mn + qq
                    Dim pa As Double
                    pa = kj - mn
                    If pa > 0 Then
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & pa & ",OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(pa)
                    End If
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    pp = 0
                    qq = 0
                    Try
                        st = "select * from Ledger where LName=?"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", buyer)
                        Dim dss As New DataSet
                        r = adp.Fill(dss, "cha")
                        If Not r = 0 Then
                            Dim dt As String = dss.Tables("cha").Rows(0).Item(7).ToString
                            pp = dss.Tables("cha").Rows(0).Item(8).ToString
                            qq = dss.Tables("cha").Rows(0).Item(9).ToString
                            If pp = 0 And Not qq = 0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & qq
                            ElseIf qq = 0 And Not pp = 0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & pp & ",OpenCredit=0"
                            Else
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=?,OpenCredit=?"
                            End If
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", dt)
                            If st.EndsWith("OpenCredit=?") Then cmd.Parameters.AddWithValue("?", pp) : cmd.Parameters.AddWithValue("?", qq)
                            cmd.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                    dsa = New DataSet
                    st = "select * from LedgerPrint order by IIf(vDate='', Null, cdate(vDate))"
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(dsa, "INV")
                    Dim dr As Double = 0
                    Dim cr As Double = 0
                    Try
                        For j = 0 To r - 1
                            dr = dr + Val(dsa.Tables("INV").Rows(j).Item(5).ToString)
                            cr = cr + Val(dsa.Tables("INV").Rows(j).Item(6).ToString)
                        Next
                        dr = dr + Val(dsa.Tables("INV").Rows(0).Item(13).ToString)
                        cr = cr + Val(dsa.Tables("INV").Rows(0).Item(14).ToString)
                    Catch ex As Exception

                    End Try
                    Dim balnc As Double
                    ' For sellers the balance is credit minus debit, the reverse of the buyer
                    ' side. Example: cr 900 and dr 300 give NetAmount 600.
                    balnc = cr - dr
                    st = "Update SalePrint set NetAmt=" & dr & ",LessAmt=" & cr & ",Amount=" & balnc & " where Buyer=?"
                    ' This statement replaces the one built just above. The BrandName='pay' filter
                    ' leaves a same-named 'rec' row untouched.
                    st = "Update SalePrint set OtherChargeAmt=" & cr & ",OtherChargeAmt2=" & dr & ",NetAmount=" & balnc & " where Buyer=? and BrandName='pay'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", buyer)
                    cmd.ExecuteNonQuery()
                End If
            Next
            ' The remark has no Where clause and is written on every SalePrint row, both 'rec' and
            ' 'pay'.
            st = "update SalePrint set Remark='Statement of Debit and Credit.'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' [Type] and stPrint are shared fields. They are set before RepotPRINT is created, so
            ' they hold the statement's mode and query when that form starts.
            [Type] = "DrCr"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim pc As New RepotPRINT
            pc.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the numeric first column of the first Ledger row whose Lname equals ln, or 0 if
    ''' there is none. It overwrites the shared st, adp and r fields, so callers must rebuild st
    ''' after calling it. Fill opens and closes cn itself if it is closed.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If Not r = 0 Then
                ' Val turns a non-numeric id into 0, which callers treat the same as a missing
                ' ledger.
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString())
            Else
                Return 0
            End If
        Catch ex As Exception
            ' After this message the function ends without a Return, so the caller gets Integer's
            ' default of 0 and skips the party.
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function


    ''' <summary>
    ''' Return entry forms are opened with no setup, like the other plain launchers.
    ''' </summary>
    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        Dim pc As New SaleOthersRetu
        pc.Show()
    End Sub

    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        Dim pc As New PurchasePaddysRetu
        pc.Show()
    End Sub
End Class
