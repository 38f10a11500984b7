' Fills a profit-and-loss screen and works out per-group ledger balances from an OleDb database.
' PLLoad fills the account lists, totals purchases and sales for the dp1 to dp2 date range,
' rebuilds the PLExp table of indirect-expense balances and shows it in dg4, then reads two
' single-account balances. Every step reuses the shared fields cn, st, adp, r and p, so each query
' replaces the previous command text and adapter. GroupCreditBalance and GroupDebitBalance walk
' each ledger of a group, add its opening figures to the totals of its own L-numbered table, and
' sum only the credit-side or only the debit-side balances.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens cn if it is closed and closes it in Finally on every path, so a caller that needs cn
    ''' afterwards must reopen it. creditNote and creditbagNote run before the Try, so their errors
    ''' are not caught here.
    ''' </summary>
    Public Sub PLLoad()
        creditNote()

        creditbagNote()


        Try

            If cn.State = ConnectionState.Closed Then cn.Open()


            Dim rr As Integer
            ' Column 1 is the ledger name, and all four lists get the same names in LName order.
            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds6 As DataSet = New DataSet
            r = adp.Fill(ds6, "cha")
            costAc.Items.Clear()
            salAc.Items.Clear()
            expAc.Items.Clear()
            BankAc.Items.Clear()
            For rr = 0 To r - 1

                costAc.Items.Add(ds6.Tables("cha").Rows(rr).Item(1).ToString())
                salAc.Items.Add(ds6.Tables("cha").Rows(rr).Item(1).ToString())
                expAc.Items.Add(ds6.Tables("cha").Rows(rr).Item(1).ToString())
                BankAc.Items.Add(ds6.Tables("cha").Rows(rr).Item(1).ToString())

            Next


            commo.openS = 0
            commo.Pur = 0
            commo.Sal = 0
            commo.closeS = 0

            Dim ppur, pbag As Double
            Dim cnt As Integer
            ppur = 0
            pbag = 0

            ' Between includes both ends, so receipts dated on dp1 or dp2 count. cdate on both
            ' sides compares dates, not text.
            st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(Receipt_Dat),m.Receipt_NO"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As DataSet = New DataSet
            cnt = adp.Fill(ds, "cha")
            p = 0
            For p = 0 To cnt - 1

                ' Column 7 is Amount in the select list. Adding its string to a Double converts it
                ' implicitly, so a blank or non-numeric amount throws to the outer Catch and skips
                ' everything after it.
                ppur += ds.Tables("cha").Rows(p).Item(7).ToString()


            Next
            ' Rice purchases in the same inclusive range add to the same running total, so ePur
            ' shows paddy plus rice.
            st = "select * from PurchaseRiceMaster where cdate(Challan_Date)>=cdate('" + dp1.Text + "') and cdate(Challan_Date)<=cdate('" + dp2.Text + "')  order by cdate(Challan_Date)"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            cnt = adp.Fill(ds, "cha")
            p = 0
            For p = 0 To cnt - 1
                ppur += ds.Tables("cha").Rows(p).Item(8).ToString()
            Next


            ' Takes the items of every sale challan dated in the range. Column 11 of each item
            ' adds into pbag, which is shown in SDAmt.
            st = "select * from SaleItem where Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate('" + dp1.Text + "') and cdate(Challan_Date)<=cdate('" + dp2.Text + "'))"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            cnt = adp.Fill(ds, "cha")
            p = 0
            For p = 0 To cnt - 1
                pbag += ds.Tables("cha").Rows(p).Item(11).ToString()
            Next
            eOpenSto.Text = commo.openS
            eCloseSto.Text = commo.closeS
            ePur.Text = ppur
            SDAmt.Text = pbag


            Try
                Dim ll As Integer
                Dim expCount As Integer


                ' PLExp is emptied first so the inserts below leave one row per ledger for this
                ' run. Without it, each reload would add duplicate rows.
                st = "delete from PLExp"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                st = "select * from Ledger  where gName='Indirect Expenses' and Lname<>'BAG PURCHASE'"
                adp = New OleDbDataAdapter(st, cn)
                Dim ds2 As DataSet = New DataSet
                expCount = adp.Fill(ds2, "cha")
                For ll = 0 To expCount - 1
                    Dim cm As String

                    Dim gname As String
                    gname = ds2.Tables("cha").Rows(ll).Item(1).ToString
                    cm = ds2.Tables("cha").Rows(ll).Item(5).ToString


                    Dim cmId As Integer
                    Dim pbal As Double

                    cmId = LedgerId(gname)
                    pbal = PLDebitBalance(cmId, gname)
                    ' Zero balances are left out, so co2 counts only ledgers with a balance.
                    ' Negative balances are still inserted.
                    If pbal <> 0 Then
                        st = "insert into PLExp values(?,?,?)"
                        cmd = New OleDbCommand(st, cn)
                        ' The ? placeholders are positional, so these values must be added in
                        ' PLExp's column order: name, balance, then Ledger column 5.
                        cmd.Parameters.AddWithValue("?", gname)
                        cmd.Parameters.AddWithValue("?", pbal)
                        cmd.Parameters.AddWithValue("?", cm)
                        cmd.ExecuteNonQuery()
                    End If
                Next


                st = "select * from PLExp"
                adp = New OleDbDataAdapter(st, cn)
                Dim ds5 As DataSet = New DataSet
                dg4.DataSource = ds5
                expCount = adp.Fill(ds5, "cha")
                co2.Text = expCount
                dg4.DataSource = ds5
                dg4.DataMember = "cha"

                Dim tt As Double
                tt = 0

                For ll = 0 To expCount - 1

                    ' Column 1 is the balance inserted above. Rows of 1200 and 300.5 give tt =
                    ' 1500.5.
                    tt = tt + ds5.Tables("cha").Rows(ll).Item(1).ToString()

                Next

                ' The format groups thousands and keeps two decimals. 1234.5 shows as "1,234.50", and
                ' 12.5 shows as "12.50".
                totD.Text = "(Amt:  " & Format(tt, "#,##0.00") & ")"

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            ' Each block reports its own error and lets the next block run. Any error outside
            ' these blocks is reported, and Finally still closes the connection.
            Try

                Dim banliID As Integer
                Dim baniAm As Double
                ' A failure here shows its own message and only leaves baniCh unset. The F.D.
                ' Interest block below still runs.
                banliID = LedgerId("Bani Charge")
                baniAm = PLDebitBalance(banliID, "Bani Charge")
                baniCh.Text = baniAm

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            Try

                Dim deposId As Integer
                Dim depositInt As Double
                deposId = LedgerId("F.D. Interest")
                depositInt = PLDebitBalance(deposId, "F.D. Interest")
                fdInt.Text = depositInt

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sums the credit balances of every ledger in group gro. A ledger with opening debit 100,
    ''' entries of 50 debit and 300 credit gives 150 - 300 = -150 and adds 150. Debit balances and
    ''' zero balances add nothing.
    ''' </summary>
    Public Function GroupCreditBalance(ByVal gro As String) As Double
        Dim gro1 As Double = 0

        Try


            st = "select * from Ledger where gName=?"
            adp = New OleDbDataAdapter(st, cn)
            ' A Nothing group becomes an empty string, which matches only ledgers with an empty
            ' gName.
            adp.SelectCommand.Parameters.AddWithValue("?", If(gro, ""))
            Dim ds As New DataSet
            Dim groupCount, lId As Integer
            Dim pNa, gNa, Ad As String
            groupCount = adp.Fill(ds, "cha")
            ' p is a shared field, so this loop also changes the p that other methods use.
            For p = 0 To groupCount - 1
                pNa = ds.Tables("cha").Rows(p).Item(1).ToString
                gNa = ds.Tables("cha").Rows(p).Item(2).ToString
                Ad = ds.Tables("cha").Rows(p).Item(3).ToString
                lId = LedgerId(pNa)
                ' The account is skipped when LedgerId returns 0, when it has no Ledger row, or when
                ' reading its L table fails. An empty L table leaves only the opening balance.
                If lId = 0 Then
                    GoTo ko
                End If


                Dim ds9 As DataSet = New DataSet
                Dim opbala As Double = 0, opbala1 As Double = 0, balan As Double
                Dim dr As String
                dr = ""

                ' The ledger is read again by name to get its opening figures. With duplicate
                ' names, only the first row is used.
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", pNa)
                Dim ds1 As DataSet = New DataSet
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    dr = ds1.Tables("cha").Rows(0).Item(7).ToString
                    ' Columns 8 and 9 are the opening debit and opening credit. A value that can't
                    ' convert throws to the outer Catch, which reports it, ends the loop and returns
                    ' the total so far.
                    opbala = ds1.Tables("cha").Rows(0).Item(8).ToString
                    opbala1 = ds1.Tables("cha").Rows(0).Item(9).ToString
                Else
                    GoTo ko
                End If
                Dim db, cb As Double
                db = 0
                cb = 0
                Dim rowIndex As Integer
                Dim ds2 As DataSet = New DataSet
                Try

                    ' Each ledger keeps its entries in a table named L plus its id, so id 12 reads
                    ' L12. Fill opens and closes cn itself when cn is closed.
                    st = "SELECT * from L" & lId
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds2, "INV")
                    For rowIndex = 0 To r - 1

                        ' Val reads only leading numeric text, so "12.5" gives 12.5, while "" and
                        ' "abc" give 0. A bad entry therefore counts as zero instead of throwing
                        ' like the opening figures.
                        db = db + Val(ds2.Tables("INV").Rows(rowIndex).Item(5).ToString)
                        cb = cb + Val(ds2.Tables("INV").Rows(rowIndex).Item(6).ToString)
                    Next
                Catch ex As Exception
                    GoTo ko

                End Try
                db = db + opbala
                cb = cb + opbala1
                ' A positive balan is a debit balance and a negative one is a credit balance.
                balan = db - cb

                If balan < 0 Then
                    gro1 = gro1 + Abs(balan)
                End If
' The label sits just before Next, so each GoTo ko moves on to the group's next ledger.
ko:
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return gro1
    End Function
    ''' <summary>
    ''' Mirrors GroupCreditBalance, with the same skips and conversions, but adds only positive
    ''' balances. Opening debit 500 with entries of 100 debit and 200 credit gives 600 - 200 = 400
    ''' and adds 400.
    ''' </summary>
    Public Function GroupDebitBalance(ByVal gro As String) As Double
        Dim gro1 As Double = 0

        Try


            st = "select * from Ledger where gName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(gro, ""))
            Dim ds As New DataSet
            Dim groupCount, lId As Integer
            Dim pNa, gNa, Ad As String
            groupCount = adp.Fill(ds, "cha")
            For p = 0 To groupCount - 1
                pNa = ds.Tables("cha").Rows(p).Item(1).ToString
                gNa = ds.Tables("cha").Rows(p).Item(2).ToString
                Ad = ds.Tables("cha").Rows(p).Item(3).ToString
                lId = LedgerId(pNa)
                If lId = 0 Then
                    GoTo ko
                End If


                Dim ds9 As DataSet = New DataSet
                Dim opbala As Double = 0, opbala1 As Double = 0, balan As Double
                Dim dr As String
                dr = ""

                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", pNa)
                Dim ds1 As DataSet = New DataSet
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    dr = ds1.Tables("cha").Rows(0).Item(7).ToString
                    opbala = ds1.Tables("cha").Rows(0).Item(8).ToString
                    opbala1 = ds1.Tables("cha").Rows(0).Item(9).ToString
                Else
                    GoTo ko
                End If
                Dim db, cb As Double
                db = 0
                cb = 0
                Dim rowIndex As Integer
                Dim ds2 As DataSet = New DataSet
                Try

                    ' As in GroupCreditBalance, a missing or unreadable L table skips the ledger
                    ' entirely, opening balance included.
                    st = "SELECT * from L" & lId
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds2, "INV")
                    For rowIndex = 0 To r - 1

                        db = db + Val(ds2.Tables("INV").Rows(rowIndex).Item(5).ToString)
                        cb = cb + Val(ds2.Tables("INV").Rows(rowIndex).Item(6).ToString)
                    Next
                Catch ex As Exception
                    GoTo ko

                End Try
                db = db + opbala
                cb = cb + opbala1
                balan = db - cb

                ' Abs leaves a positive balan unchanged, so the debit balance is added as it is.
                If balan > 0 Then
                    gro1 = gro1 + Abs(balan)
                End If
ko:
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return gro1
    End Function
End Class
