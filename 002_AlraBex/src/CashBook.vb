' Builds printable cash-book and expense summaries from an OLE DB database by refilling a staging
' table and then opening RepotPRINT. Each ledger's entries sit in a table named "L" followed by
' its numeric id from Ledger, which LedgerId and LedgerIdgName look up by name. The ledger reports
' copy cash-ledger rows for the dp1 to dp2 range into LedgerPrint and write the period, heading,
' opening and closing balances onto every row. The summary reports write one name and amount row
' per expense ledger into SalePrint. Before showing RepotPRINT, each report handler sets the
' shared st, stPrint and Type values and closes cn in Finally.
Imports System.Data.OleDb
Public Class CashBook
    ''' <summary>
    ''' Closes the form without touching any staging table.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname equals ln, read through Val, so
    ''' a non-numeric id gives 0. When no row matches it shows a message and returns 0, and callers
    ''' treat 0 as "skip this ledger". A Nothing name is sent as an empty string. On an exception
    ''' only the message is shown, and the function returns its default of 0. The call overwrites
    ''' the shared st and adp, so a caller must finish with its own adapter before calling.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            Dim dsHS As DataSet

            ' OLE DB binds "?" placeholders by position, so the single parameter added next fills
            ' the Lname test.
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))

            dsHS = New DataSet
            ' Fill returns the number of rows loaded, which decides between the id and the zero
            ' fallback.
            Dim nrow As Integer = adp.Fill(dsHS, "cha")
            If nrow <> 0 Then
                LedgerId = Val(dsHS.Tables("cha").Rows(0).Item(0).ToString)
            Else
                MsgBox("Invalid Ledger-" & ln)
                LedgerId = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as LedgerId, but it matches only ledgers whose gName is one of the two cash or
    ''' bank groups, and it shows no message on a miss. That lets the report handlers call it once
    ''' per entry row to classify the counter-ledger without a prompt for every non-matching name.
    ''' </summary>
    Public Function LedgerIdgName(ByVal ln As String) As Integer
        Try
            Dim dsHS As DataSet

            st = "select * from Ledger  where Lname=? and gName in('Cash-in-hand','Cash & Bank Balances')"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))

            dsHS = New DataSet
            Dim nrow As Integer = adp.Fill(dsHS, "cha")
            If nrow <> 0 Then
                ' The ledger's id is not used by callers beyond the zero or non-zero test, so any
                ' non-zero first column counts as a cash or bank match.
                LedgerIdgName = Val(dsHS.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerIdgName = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Builds the Cash book for the dp1 to dp2 range in LedgerPrint, including an opening balance
    ''' computed from every earlier entry and the ledger's own opening figures, and a closing
    ''' balance. It then points stPrint at the finished table for RepotPRINT.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim dsP, dsC As DataSet, mainP, PD, PC, Closing, opening As Double, par As String, MaxR As Integer
            ' If no ledger is named "Cash", LI is 0, the queries target a table named L0, and the
            ' outer Catch reports the failure.
            Dim LI As Integer = LedgerId("Cash")


            par = "Cash"
            ' LedgerPrint is emptied on each run so rows from an earlier report never mix with
            ' this one.
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' cdate on both sides compares the stored text dates as dates rather than as strings,
            ' and the range is inclusive at both ends. r receives the number of copied rows.
            st = "insert into LedgerPrint SELECT * from L" & LI & " where cdate(vDate) between cdate(?) and cdate(?) and Lname<>'MILL OWNER A/c'  order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            r = cmd.ExecuteNonQuery()

            ' With no entries in range, one blank voucher 0 dated at the end of the range is
            ' added, so the later updates still have a row to carry the period, heading and
            ' balances.
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,?,'','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dp2.Text)
                cmd.ExecuteNonQuery()
            End If

            Dim ds As New DataSet

            st = "select * from LedgerPrint where Lname='Salary, Wages, Bonus & Advance'"
            adp = New OleDbDataAdapter(st, cn)
            Dim nrow As Integer = adp.Fill(ds, "INV")
            ' Errors while renaming are swallowed, so a failed lookup leaves the remaining salary
            ' rows with the plain name and the report continues.
            Try
                For iX As Integer = 0 To nrow - 1
                    Dim vNo As Integer = Val(ds.Tables("INV").Rows(iX).Item(0).ToString)

                    Dim sds As New DataSet
                    ' vNo comes from Val, so it is always numeric text when joined into the query.
                    st = "select * from BonusSalaryItem where vNo=" & vNo
                    adp = New OleDbDataAdapter(st, cn)
                    Dim rs As Integer = adp.Fill(sds, "INV")
                    If rs = 0 Then Continue For
                    ' The fifth column of the first BonusSalaryItem row for the voucher supplies
                    ' the prefix. In Access, & joins text, so "Name-" is placed in front of the
                    ' existing Lname.
                    Dim Name As String = sds.Tables("INV").Rows(0).Item(4).ToString
                    ' A renamed row no longer matches the Lname filter, so rows sharing a vNo are
                    ' prefixed once, not again on a repeated vNo. A voucher with no
                    ' BonusSalaryItem row is skipped and keeps the plain name.
                    st = "update LedgerPrint set Lname=? & Lname where Lname='Salary, Wages, Bonus & Advance' and vNo=" & vNo
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", Name & "-")
                    cmd.ExecuteNonQuery()
                Next
            Catch ex As Exception

            End Try
            ' These updates have no WHERE clause, so every row gets the same period text, in the
            ' form "dp1 text To dp2 text".
            st = "update LedgerPrint set Period=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            ' par is fixed to "Cash" here, so the first branch always runs: HeadLedger becomes
            ' "Cash Book" and Type becomes empty.
            If par.Contains("C/A") Or par.Contains("OD") Or par.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger='" & par & " Book',Type=''"
            Else
                st = "update LedgerPrint set HeadLedger='" & par & "',Type='Ledger Account'"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            dsC = New DataSet
            Dim OD, ODCR As Double
            OD = 0 : ODCR = 0
            ' The Ledger row's ninth and tenth columns hold this ledger's own debit and credit
            ' starting amounts. Assigning their text to Double uses VB conversion, so an empty or
            ' non-numeric value throws, the outer Catch shows it, and no report opens.
            st = "select * from Ledger where LName='" & par & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsopen As New DataSet
            r = adp.Fill(dsopen, "cha")
            If r <> 0 Then
                Dim opDC As String = dsopen.Tables("cha").Rows(0).Item(7).ToString
                OD = dsopen.Tables("cha").Rows(0).Item(8).ToString
                ODCR = dsopen.Tables("cha").Rows(0).Item(9).ToString
            End If
            dsC = New DataSet
            ' Every entry before the start date, except those with the MILL OWNER A/c name, feeds
            ' the opening balance. The sixth column is summed as debit and the seventh as credit.
            st = "SELECT * from L" & LI & " where cdate(vDate)< cdate(?) and Lname<>'MILL OWNER A/c'"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            r = adp.Fill(dsC, "INV")
            Dim Cramt As Double = 0, Dramt As Double = 0
            For i As Integer = 0 To r - 1
                Dramt = Dramt + Val(dsC.Tables("INV").Rows(i).Item(5).ToString)
                Cramt = Cramt + Val(dsC.Tables("INV").Rows(i).Item(6).ToString)
            Next
            Dramt = Dramt + OD : Cramt = Cramt + ODCR

            ' Worked example: earlier debits of 500, credits of 200 and ledger amounts of 100 and
            ' 0 give Op = 400. That is written as OpenDrCr 'Cr' with OpenDebit 400. A zero or
            ' negative Op takes the other branch, labelled 'Dr', with its absolute value in
            ' OpenCredit. Op is joined into the SQL as text.
            Dim Op As Double = Dramt - Cramt
            If Op > 0 Then
                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & Op & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(Op)
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.ExecuteNonQuery()
            dsP = New DataSet
            ' This stPrint value is only an interim query; it is replaced before the report opens.
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(dsP, "INV")


            ' PD and PC add up the period rows, then add the first row's fourteenth and fifteenth
            ' columns, where the opening amounts just written to every row are expected. If the
            ' table were empty, Rows(0) would throw, the empty Catch would keep the plain sums,
            ' and the closing balance would be 0.
            PD = 0 : PC = 0
            Try
                For i As Integer = 0 To r - 1
                    PD = PD + Val(dsP.Tables("INV").Rows(i).Item(5).ToString)
                    PC = PC + Val(dsP.Tables("INV").Rows(i).Item(6).ToString)
                Next
                PD = PD + Val(dsP.Tables("INV").Rows(0).Item(13).ToString)
                PC = PC + Val(dsP.Tables("INV").Rows(0).Item(14).ToString)
            Catch ex As Exception

            End Try
            ' Worked example: PD 900 and PC 300 give Closing 600, written as CloseDrCr 'Dr' with
            ' 600 in CloseCredit. A zero or negative result is labelled 'Cr' with its absolute
            ' value in CloseDebit.
            Closing = PD - PC
            If Closing > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(Closing)
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(Closing) & ",CloseCredit=0"
            End If

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The copy step already left out this name, so this delete only repeats that filter
            ' before printing.
            st = "delete from LedgerPrint where Lname='MILL OWNER A/c'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Type and the final stPrint, ordered by date and then voucher number, are set just
            ' before RepotPRINT is shown.
            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            Dim p As New RepotPRINT
            ' Show returns at once, so the Finally below closes cn while the report form is still
            ' open.
            p.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' For each ledger in the Indirect Expenses group, this totals the sixth column of its in-range
    ''' entries whose fourth column is exactly "Cash". It writes one SalePrint row per ledger
    ''' holding the absolute total.
    ''' </summary>
    Private Sub printPur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printPur.Click
        ' Dena starts with one blank element at index 0. Real entries go from index 1 up to DenaI,
        ' and each ReDim Preserve grows the array by exactly one.
        Dim Id As Integer, Dena() As DenaPauna = {New DenaPauna}
        Dim DenaI As Integer = 0
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from Ledger where gName in('Indirect Expenses')"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsHS As New DataSet
            Dim nrow As Integer = adp.Fill(dsHS, "cha")
            Dim MI As String = ""

            ' The second column of each Ledger row is the name passed to LedgerId. A name that
            ' does not resolve makes LedgerId show its message, and that ledger adds no row.
            For i As Integer = 0 To nrow - 1
                MI = dsHS.Tables("cha").Rows(i).Item(1).ToString
                Dim ModeDC As String = dsHS.Tables("cha").Rows(i).Item(2).ToString
                Dim ModeAmt As String = dsHS.Tables("cha").Rows(i).Item(3).ToString
                Dim Id1 As Integer = LedgerId(MI)
                If Id1 = 0 Then
                Else
                    Dim dsL As New DataSet
                    Dim Dramt As Double = 0, Cramt As Double = 0

                    Dim BankD As String = ""
                    Dim BankAmt As Double = 0.0, CashD As Double = 0
                    Try
                        st = "SELECT * from L" & Id1 & " where cdate(vDate) between cdate(?) and cdate(?)"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                        r = adp.Fill(dsL, "INV")
                        ' Continue For inside this Try moves on to the next expense ledger, both
                        ' when the ledger table has no rows in range and, from the Catch, when its
                        ' query fails.
                        If r = 0 Then Continue For

                        For i1 As Integer = 0 To r - 1
                            Dim gn As String = dsL.Tables("INV").Rows(i1).Item(3).ToString
                            If gn = "Cash" Then
                                BankAmt = BankAmt + Val(dsL.Tables("INV").Rows(i1).Item(5).ToString)
                                CashD = CashD + Val(dsL.Tables("INV").Rows(i1).Item(6).ToString)
                            End If

                        Next
                    Catch ex As Exception
                        Continue For
                    End Try
                    ' Dramt and Cramt are never changed after being set to 0 here, so this line
                    ' leaves the totals as they are.
                    BankAmt = BankAmt + Dramt : CashD = CashD + Cramt


                    DenaI = DenaI + 1
                    ReDim Preserve Dena(DenaI)
                    Dena(DenaI) = New DenaPauna
                    Dena(DenaI).na = MI
                    ' The absolute value is formatted with two decimals. For example, a total of
                    ' -1234.5 becomes "1234.50". That text is later inserted as NetAmt and added
                    ' to tD.
                    Dena(DenaI).amt = Format(Math.Abs(BankAmt), "0.00")

                End If
            Next

            Dim Ix As Integer, tD As Double
            Ix = 1 : tD = 0
            ' Every entry from index 1 to DenaI is inserted, so the blank placeholder at index 0
            ' never reaches SalePrint.
            While Ix <= DenaI
                st = "insert into SalePrint(Buyer,NetAmt) values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Dena(Ix).na)
                cmd.Parameters.AddWithValue("?", Dena(Ix).amt)
                cmd.ExecuteNonQuery()
                tD = tD + Dena(Ix).amt
                Ix = Ix + 1
            End While

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' This block runs even when the first block failed, so it reopens cn if needed and prints
        ' whatever rows SalePrint then holds.
        Try
            Type = "PaddySumm"
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Ledgers with no matching "Cash" entries were still added with "0.00", and they are
            ' removed here so the summary lists only ledgers with amounts.
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The same header texts are written to every row, and the period text goes into
            ' BrandName.
            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in Greenfield Agro Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim p As New RepotPRINT
            p.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same Cash book layout as print_Click, with two differences. The MILL OWNER A/c
    ''' rows are deleted before the empty-range check, and the opening balance is always written as
    ''' zero.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim dsP, dsC As DataSet, mainP, PD, PC, Closing, opening As Double, par As String, MaxR As Integer
            Dim LI As Integer = LedgerId("Cash")


            par = "Cash"
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into LedgerPrint SELECT * from L" & LI & " where cdate(vDate) between cdate(?) and cdate(?) and Lname<>'MILL OWNER A/c'  order by cdate(vDate)"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            r = cmd.ExecuteNonQuery()
            ' Because the insert already excludes this name, the delete removes nothing, and r
            ' still holds the count from the insert.
            st = "delete from LedgerPrint where Lname='MILL OWNER A/c'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,?,'','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dp2.Text)
                cmd.ExecuteNonQuery()
            End If
            Dim ds As New DataSet

            st = "select * from LedgerPrint where Lname='Salary, Wages, Bonus & Advance'"
            adp = New OleDbDataAdapter(st, cn)
            Dim nrow As Integer = adp.Fill(ds, "INV")
            Try
                For iX As Integer = 0 To nrow - 1
                    Dim vNo As Integer = Val(ds.Tables("INV").Rows(iX).Item(0).ToString)

                    Dim sds As New DataSet
                    st = "select * from BonusSalaryItem where vNo=" & vNo
                    adp = New OleDbDataAdapter(st, cn)
                    Dim rs As Integer = adp.Fill(sds, "INV")
                    If rs = 0 Then Continue For
                    Dim Name As String = sds.Tables("INV").Rows(0).Item(4).ToString
                    st = "update LedgerPrint set Lname=? & Lname where Lname='Salary, Wages, Bonus & Advance' and vNo=" & vNo
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", Name & "-")
                    cmd.ExecuteNonQuery()
                Next
            Catch ex As Exception

            End Try

            st = "update LedgerPrint set Period=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            If par.Contains("C/A") Or par.Contains("OD") Or par.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger='" & par & " Book',Type=''"
            Else
                st = "update LedgerPrint set HeadLedger='" & par & "',Type='Ledger Account'"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            dsC = New DataSet
            Dim OD, ODCR As Double
            OD = 0 : ODCR = 0
            st = "select * from Ledger where LName='" & par & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsopen As New DataSet
            r = adp.Fill(dsopen, "cha")
            If r <> 0 Then
                Dim opDC As String = dsopen.Tables("cha").Rows(0).Item(7).ToString
                OD = dsopen.Tables("cha").Rows(0).Item(8).ToString
                ODCR = dsopen.Tables("cha").Rows(0).Item(9).ToString
            End If

            dsC = New DataSet
            st = "SELECT * from L" & LI & " where cdate(vDate)< cdate(?) and Lname<>'MILL OWNER A/c'"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            r = adp.Fill(dsC, "INV")
            Dim Cramt As Double = 0, Dramt As Double = 0
            For i As Integer = 0 To r - 1
                Dramt = Dramt + Val(dsC.Tables("INV").Rows(i).Item(5).ToString)
                Cramt = Cramt + Val(dsC.Tables("INV").Rows(i).Item(6).ToString)
            Next
            Dramt = Dramt + OD : Cramt = Cramt + ODCR

            Dim Op As Double = Dramt - Cramt
            ' Op is reset to 0 after being calculated, so the 'Dr' branch always runs with
            ' OpenDebit 0 and OpenCredit 0. The balance figures gathered above therefore do not
            ' reach the report.
            Op = 0
            If Op > 0 Then
                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & Op & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(Op)
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.ExecuteNonQuery()
            dsP = New DataSet
            ' Worked example: with a zero opening, period debits of 900 and credits of 300 give PD
            ' 900 and PC 300, so the closing entry is 'Dr' with 600 in CloseCredit.
            st = "select * from LedgerPrint where Lname<>'MILL OWNER A/c' order by cdate(vDate)"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(dsP, "INV")

            PD = 0 : PC = 0
            Try
                For i As Integer = 0 To r - 1
                    PD = PD + Val(dsP.Tables("INV").Rows(i).Item(5).ToString)
                    PC = PC + Val(dsP.Tables("INV").Rows(i).Item(6).ToString)
                Next
                PD = PD + Val(dsP.Tables("INV").Rows(0).Item(13).ToString)
                PC = PC + Val(dsP.Tables("INV").Rows(0).Item(14).ToString)
            Catch ex As Exception

            End Try
            Closing = PD - PC
            If Closing > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(Closing)
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(Closing) & ",CloseCredit=0"
            End If

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            Dim p As New RepotPRINT
            p.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same summary as printPur_Click, except that an entry is counted when its fourth column names
    ''' a ledger in the cash or bank groups, as LedgerIdgName decides, instead of when it equals
    ''' "Cash".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Id As Integer, Dena() As DenaPauna = {New DenaPauna}
        Dim DenaI As Integer = 0
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from Ledger where gName in('Indirect Expenses')"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsHS As New DataSet
            Dim nrow As Integer = adp.Fill(dsHS, "cha")
            Dim MI As String = ""

            For i As Integer = 0 To nrow - 1
                MI = dsHS.Tables("cha").Rows(i).Item(1).ToString
                Dim ModeDC As String = dsHS.Tables("cha").Rows(i).Item(2).ToString
                Dim ModeAmt As String = dsHS.Tables("cha").Rows(i).Item(3).ToString
                Dim Id1 As Integer = LedgerId(MI)
                If Id1 = 0 Then
                Else
                    Dim dsL As New DataSet
                    Dim Dramt As Double = 0, Cramt As Double = 0

                    Dim BankD As String = ""
                    Dim BankAmt As Double = 0.0, CashD As Double = 0
                    Try
                        st = "SELECT * from L" & Id1 & " where cdate(vDate) between cdate(?) and cdate(?)"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                        r = adp.Fill(dsL, "INV")
                        If r = 0 Then Continue For

                        For i1 As Integer = 0 To r - 1
                            Dim gn As String = dsL.Tables("INV").Rows(i1).Item(3).ToString
                            ' LedgerIdgName runs one query per entry row, so large expense ledgers
                            ' cost one round trip per row. It replaces the shared adp, but this
                            ' ledger's rows are already held in dsL.
                            Id = LedgerIdgName(gn)
                            If Id = 0 Then
                            Else
                                BankAmt = BankAmt + Val(dsL.Tables("INV").Rows(i1).Item(5).ToString)
                                CashD = CashD + Val(dsL.Tables("INV").Rows(i1).Item(6).ToString)
                            End If

                        Next
                    Catch ex As Exception
                        Continue For
                    End Try
                    BankAmt = BankAmt + Dramt : CashD = CashD + Cramt


                    DenaI = DenaI + 1
                    ReDim Preserve Dena(DenaI)
                    Dena(DenaI) = New DenaPauna
                    Dena(DenaI).na = MI
                    Dena(DenaI).amt = Format(Math.Abs(BankAmt), "0.00")

                End If
            Next

            Dim Ix As Integer, tD As Double
            Ix = 1 : tD = 0
            While Ix <= DenaI
                st = "insert into SalePrint(Buyer,NetAmt) values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Dena(Ix).na)
                cmd.Parameters.AddWithValue("?", Dena(Ix).amt)
                cmd.ExecuteNonQuery()
                tD = tD + Dena(Ix).amt
                Ix = Ix + 1
            End While

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            Type = "PaddySumm"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in Greenfield Agro Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim p As New RepotPRINT
            p.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The complement of Button2: an entry is counted only when its fourth column does not name a
    ''' cash or bank group ledger, including names that have no Ledger row at all.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Id As Integer, Dena() As DenaPauna = {New DenaPauna}
        Dim DenaI As Integer = 0
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from Ledger where gName in('Indirect Expenses')"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsHS As New DataSet
            Dim nrow As Integer = adp.Fill(dsHS, "cha")
            Dim MI As String = ""

            For i As Integer = 0 To nrow - 1
                MI = dsHS.Tables("cha").Rows(i).Item(1).ToString
                Dim ModeDC As String = dsHS.Tables("cha").Rows(i).Item(2).ToString
                Dim ModeAmt As String = dsHS.Tables("cha").Rows(i).Item(3).ToString
                Dim Id1 As Integer = LedgerId(MI)
                If Id1 = 0 Then
                Else
                    Dim dsL As New DataSet
                    Dim Dramt As Double = 0, Cramt As Double = 0

                    Dim BankD As String = ""
                    Dim BankAmt As Double = 0.0, CashD As Double = 0
                    Try
                        st = "SELECT * from L" & Id1 & " where cdate(vDate) between cdate(?) and cdate(?)"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                        r = adp.Fill(dsL, "INV")
                        If r = 0 Then Continue For

                        For i1 As Integer = 0 To r - 1
                            Dim gn As String = dsL.Tables("INV").Rows(i1).Item(3).ToString
                            Id = LedgerIdgName(gn)
                            ' The empty Then branch skips cash or bank counter-ledgers, and only
                            ' the remaining entries add their sixth and seventh columns.
                            If Id <> 0 Then
                            Else
                                BankAmt = BankAmt + Val(dsL.Tables("INV").Rows(i1).Item(5).ToString)
                                CashD = CashD + Val(dsL.Tables("INV").Rows(i1).Item(6).ToString)
                            End If

                        Next
                    Catch ex As Exception
                        Continue For
                    End Try
                    BankAmt = BankAmt + Dramt : CashD = CashD + Cramt


                    DenaI = DenaI + 1
                    ReDim Preserve Dena(DenaI)
                    Dena(DenaI) = New DenaPauna
                    Dena(DenaI).na = MI
                    Dena(DenaI).amt = Format(Math.Abs(BankAmt), "0.00")

                End If
            Next

            Dim Ix As Integer, tD As Double
            Ix = 1 : tD = 0
            While Ix <= DenaI
                st = "insert into SalePrint(Buyer,NetAmt) values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Dena(Ix).na)
                cmd.Parameters.AddWithValue("?", Dena(Ix).amt)
                cmd.ExecuteNonQuery()
                tD = tD + Dena(Ix).amt
                Ix = Ix + 1
            End While

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            Type = "PaddySumm"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in Greenfield Agro Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim p As New RepotPRINT
            p.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Groups Indirect Expenses ledgers by their name column and writes one SalePrint row per
    ''' distinct non-empty name. Each row holds the combined "Cash" entries of every ledger that
    ''' shares that name.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Id As Integer, Dena() As DenaPauna = {New DenaPauna}
        Dim DenaI As Integer = 0
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The distinct query returns only the name column, so the first column of each result
            ' row is the grouping key.
            st = "select distinct name from Ledger where gName in('Indirect Expenses') and name<>''"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsHS As New DataSet
            Dim nrow As Integer = adp.Fill(dsHS, "cha")
            Dim MI As String = ""
            For m As Integer = 0 To nrow - 1
                MI = dsHS.Tables("cha").Rows(m).Item(0).ToString


                st = "select * from Ledger where gName in('Indirect Expenses') and name=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", MI)
                Dim dsHS1 As New DataSet
                Dim nrow1 As Integer = adp.Fill(dsHS1, "cha")

                ' BankAmt is declared outside the per-ledger loop, so it adds up across all
                ' ledgers with the same name. For example, ledgers with 300 and 200 in "Cash"
                ' debits under one name give a single row of "500.00".
                Dim BankAmt As Double = 0.0, CashD As Double = 0
                For i As Integer = 0 To nrow1 - 1
                    Dim MI1, MI2, MI11 As String
                    MI1 = dsHS1.Tables("cha").Rows(i).Item(1).ToString
                    MI2 = dsHS1.Tables("cha").Rows(i).Item(2).ToString
                    MI11 = dsHS1.Tables("cha").Rows(i).Item(3).ToString
                    Dim Id1 As Integer = LedgerId(MI1)
                    If Id1 = 0 Then
                    Else
                        Dim dsL As New DataSet
                        Dim Dramt As Double = 0, Cramt As Double = 0

                        Dim BankD As String = ""

                        Try
                            st = "SELECT * from L" & Id1 & " where cdate(vDate) between cdate(?) and cdate(?)"
                            adp = New OleDbDataAdapter(st, cn)
                            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                            r = adp.Fill(dsL, "INV")
                            ' This Continue For, and the one in the Catch below, skip only the
                            ' current ledger within the group. The group's row is still added
                            ' after the loop.
                            If r = 0 Then Continue For

                            For i1 As Integer = 0 To r - 1
                                Dim gn As String = dsL.Tables("INV").Rows(i1).Item(3).ToString
                                If gn = "Cash" Then
                                    BankAmt = BankAmt + Val(dsL.Tables("INV").Rows(i1).Item(5).ToString)
                                    CashD = CashD + Val(dsL.Tables("INV").Rows(i1).Item(6).ToString)
                                End If
                            Next
                        Catch ex As Exception
                            Continue For
                        End Try
                        BankAmt = BankAmt + Dramt : CashD = CashD + Cramt

                    End If

                Next

                ' Each name gets a row even if none of its ledgers matched, which leaves "0.00"
                ' for the NetAmt=0 delete below.
                DenaI = DenaI + 1
                ReDim Preserve Dena(DenaI)
                Dena(DenaI) = New DenaPauna
                Dena(DenaI).na = MI
                Dena(DenaI).amt = Format(Math.Abs(BankAmt), "0.00")
            Next

            Dim Ix As Integer, tD As Double
            Ix = 1 : tD = 0
            While Ix <= DenaI
                st = "insert into SalePrint(Buyer,NetAmt) values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Dena(Ix).na)
                cmd.Parameters.AddWithValue("?", Dena(Ix).amt)
                cmd.ExecuteNonQuery()
                tD = tD + Dena(Ix).amt
                Ix = Ix + 1
            End While

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            Type = "PaddySumm"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in Greenfield Agro Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim p As New RepotPRINT
            p.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Summarises the Cash ledger table directly in SQL: the Credit column is summed per Lname over
    ''' the date range, and each total becomes one SalePrint row.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim LI As Integer = LedgerId("Cash")


            Dim par As String = "Cash"
            ' GROUP BY gives one row per distinct Lname, and ORDER BY 1 sorts by the first
            ' selected column. No absolute value is applied, so negative sums stay negative.
            st = "insert into SalePrint(Buyer,NetAmt) select Lname, sum(Credit) from L" & LI & " where cdate(vDate) between cdate(?) and cdate(?) group by Lname order by 1"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            Type = "PaddySumm"
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Names whose credits add up to exactly zero in the range are dropped from the
            ' summary.
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in Greenfield Agro Office',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim p As New RepotPRINT
            p.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the CashOB form without waiting for it and leaves this form open.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim o As New CashOB
        o.Show()
    End Sub
End Class
