' Builds a profit and loss statement in an OleDb database and shows it in grids and a report. The
' reset handler reads the saved PLpint row back into text boxes and rebuilds the PLCost, PLSalary
' and PLExp tables from that row's name/amount column pairs. Button2_Click works the other way: it
' clears PLpint, writes one row of stock, cost, salary and expense figures, then opens the report
' form. The combo handlers fill amount boxes from per-ledger tables named "L" followed by the
' ledger id. Every method reuses the shared st, adp, cmd, cn and r variables, so each call
' overwrites what the previous one left there.
Imports Microsoft.Office.Interop.Excel
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the statement from the first PLpint row, reading every value by column position, so
    ''' reordering PLpint's columns changes what lands where. If PLpint is empty it exits before the
    ''' child tables are touched, and the Finally block still closes the connection.
    ''' </summary>
    Private Sub reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reset.Click
        Try
            Dim jDb, jCr, au, av As String
            Dim i, j As Integer
            st = "select * from PLpint"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim dsJ As New DataSet
            r = adp.Fill(dsJ, "cha")
            If r > 0 Then
                eOpenSto.Text = dsJ.Tables("cha").Rows(0).Item(1).ToString
                ePur.Text = dsJ.Tables("cha").Rows(0).Item(3).ToString
                eCloseSto.Text = dsJ.Tables("cha").Rows(0).Item(5).ToString
                eGroPro.Text = dsJ.Tables("cha").Rows(0).Item(101).ToString
                fdInt.Text = dsJ.Tables("cha").Rows(0).Item(91).ToString

                baniCh.Text = dsJ.Tables("cha").Rows(0).Item(23).ToString
            Else
                Exit Sub
            End If
            ' DataAdapter.Fill opens and closes a closed connection by itself, but ExecuteNonQuery
            ' does not, so the connection is opened explicitly before the deletes.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' All three tables are emptied before they are rebuilt. No transaction wraps this, so
            ' a failure after the deletes leaves them partly or fully empty.
            st = "delete from  PLCost"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "delete from  PLSalary"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "delete from  PLExp"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            i = 0
            ' Eight name/amount pairs at columns 24+2k and 25+2k, covering columns 24 to 39; for
            ' example, pass 3 has i=6 and reads columns 30 and 31. i is advanced before the zero
            ' check, so skipping a zero amount still moves on to the next pair.
            For r As Integer = 0 To 7
                Try
                    jDb = dsJ.Tables("cha").Rows(0).Item(i + 24).ToString
                    jCr = dsJ.Tables("cha").Rows(0).Item(i + 25).ToString
                    i += 2
                    ' Pairs whose amount evaluates to zero through Val, including blank ones, are
                    ' not inserted. Each pair has its own Try, so a bad pair is dropped and the
                    ' rest still load.
                    If Val(jCr) = 0 Then Continue For
                    st = "insert into PLCost values(?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@p1", jDb)
                    cmd.Parameters.AddWithValue("@p2", Val(jCr))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            i = 0
            ' Runs a single pass, so only columns 92 and 93 are copied into PLSalary.
            For r As Integer = 0 To 0
                Try
                    jDb = dsJ.Tables("cha").Rows(0).Item(i + 92).ToString
                    jCr = dsJ.Tables("cha").Rows(0).Item(i + 93).ToString
                    i += 2
                    If Val(jCr) = 0 Then Continue For
                    st = "insert into PLSalary values(?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@p1", jDb)
                    cmd.Parameters.AddWithValue("@p2", Val(jCr))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next

            i = 0
            ' Twenty-five pairs from columns 40 to 89; for example, pass 24 has i=48 and reads
            ' columns 88 and 89. Only AcName and Amt are filled, so any other PLExp columns are
            ' left to their defaults.
            For r As Integer = 0 To 24
                Try
                    jDb = dsJ.Tables("cha").Rows(0).Item(i + 40).ToString
                    jCr = dsJ.Tables("cha").Rows(0).Item(i + 41).ToString
                    i += 2
                    If Val(jCr) = 0 Then Continue For
                    st = "insert into PLExp(AcName,Amt) values(?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@p1", jDb)
                    cmd.Parameters.AddWithValue("@p2", Val(jCr))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            ' Each grid is bound to its DataSet before and after Fill, and DataMember picks the
            ' "cha" table that Fill created.
            st = "select * from PLCost"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim dsJ3 As New DataSet
            dg2.DataSource = dsJ3
            r = adp.Fill(dsJ3, "cha")
            dg2.DataSource = dsJ3
            dg2.DataMember = "cha"
            st = "select * from PLSalary"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim dsJ4 As New DataSet
            dg3.DataSource = dsJ4
            r = adp.Fill(dsJ4, "cha")
            dg3.DataSource = dsJ4
            dg3.DataMember = "cha"

            st = "select * from PLExp"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim dsJ5 As New DataSet
            dg4.DataSource = dsJ5
            r = adp.Fill(dsJ5, "cha")
            dg4.DataSource = dsJ5
            dg4.DataMember = "cha"

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The opening figures come from the Ledger row matched by name: item 8 is added to the credit
    ''' sum and item 9 to the debit sum. Columns 5 and 6 of every row in table L&lt;id&gt; are
    ''' summed with no date filter. The result is the absolute difference, so the sign is lost; for
    ''' example, credit 500 and debit 800 give -300, which is returned as 300.
    ''' </summary>
    Function CreditBalance(ByVal id As Integer, ByVal leg As String) As Double
        Dim ds As New DataSet
        Dim ob As Double = 0, obt As Double = 0
        CreditBalance = 0
        Dim bal As Double = 0
        Dim nb As String
        Try
            st = "select * from Ledger where LName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@p1", leg)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                nb = ds1.Tables("cha").Rows(0).Item(7).ToString
                ob = ds1.Tables("cha").Rows(0).Item(8).ToString
                obt = ds1.Tables("cha").Rows(0).Item(9).ToString
            End If

            ds = New DataSet
            ' id is joined into the table name, so it must match an existing L<id> table or Fill
            ' throws and the function returns 0.
            st = "SELECT * from L" & id
            adp = New OleDb.OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            Dim cr As Double = 0
            Dim db As Double = 0
            For i As Integer = 0 To r - 1
                cr += Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                db += Val(ds.Tables("INV").Rows(i).Item(6).ToString)
            Next
            cr += ob
            db += obt
            bal = cr - db
            If bal < 0 Then
                bal = Math.Abs(bal)
            End If
        Catch ex As Exception
        End Try
        ' Any exception is swallowed, so the caller gets whatever bal held at that moment, which
        ' is 0 if the failure came before the balance was computed.
        Return bal
    End Function

    ''' <summary>
    ''' Sums column 5 of the rows in L&lt;id&gt; whose vDate falls between the two date pickers'
    ''' texts, using Access cdate to compare the dates. ob and obt are never assigned here, so
    ''' adding them changes nothing. The value returned is the column 5 total, made non-negative,
    ''' and it is 0 if the query fails.
    ''' </summary>
    Function PLDebitBalance(ByVal id As Integer, ByVal leg As String) As Double
        Dim ds As New DataSet
        Dim ob As Double = 0, obt As Double = 0
        Dim crob As Double = 0
        Dim dbob As Double = 0
        PLDebitBalance = 0
        Dim r, ro As Integer
        Try
            ds = New DataSet
            st = "SELECT * from L" & id & " where cdate(vDate) between cdate(?) and cdate(?)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@p1", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@p2", dp2.Text)
            r = adp.Fill(ds, "INV")
            Dim cr As Double = 0
            Dim db As Double = 0
            For i As Integer = 0 To r - 1
                cr += Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                db += Val(ds.Tables("INV").Rows(i).Item(6).ToString)
            Next
            cr += ob
            db += obt

            crob = cr
            dbob = cr
            PLDebitBalance = dbob
            If PLDebitBalance < 0 Then
                PLDebitBalance = Math.Abs(PLDebitBalance)
            End If

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Each account combo handler follows the same path: it looks up the ledger id from the
    ''' selected name, computes the period total, and the Double is converted implicitly to text for
    ''' the amount box.
    ''' </summary>
    Private Sub costAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles costAc.SelectedIndexChanged
        Try
            Dim id As Integer = LedgerId(costAc.Text)
            Dim amt As Double = PLDebitBalance(id, costAc.Text)
            costAmt.Text = amt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Private Sub salAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles salAc.SelectedIndexChanged
        Try
            Dim id As Integer = LedgerId(salAc.Text)
            Dim amt As Double = PLDebitBalance(id, salAc.Text)
            salAmt.Text = amt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' After setting the amount, it also shows column 5 of the Ledger row with this name in lna. If
    ''' no such row exists it stops, and the amount box stays filled.
    ''' </summary>
    Private Sub SecAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expAc.SelectedIndexChanged
        Try
            Dim id As Integer = LedgerId(expAc.Text)
            Dim amt As Double = PLDebitBalance(id, expAc.Text)
            expAmt.Text = amt
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@p1", expAc.Text)
            Dim dsJ1 As New DataSet
            r = adp.Fill(dsJ1, "cha")
            If r = 0 Then Exit Sub
            lna.Text = dsJ1.Tables("cha").Rows(0).Item(5).ToString
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other combos, the bank amount uses CreditBalance, which covers the whole ledger
    ''' instead of the picked date range.
    ''' </summary>
    Private Sub BankAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankAc.SelectedIndexChanged
        Try
            Dim id As Integer = LedgerId(BankAc.Text)
            Dim amt As Double = CreditBalance(id, BankAc.Text)
            BankAmt.Text = amt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click
        ' Opens a new, non-modal LedgerEntry window on every click.
        Dim l As New LedgerEntry : l.Show()
    End Sub

    Private Sub eOpenSto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eOpenSto.TextChanged

    End Sub

    Private Sub Panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint

    End Sub

    ''' <summary>
    ''' Shows PLExp, writes its row count to co2 and totals column 1 by implicit string-to-Double
    ''' conversion. For example, a total of 12345.5 is displayed as "(Amt:  12,345.50)".
    ''' </summary>
    Private Sub DepoShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepoShow.Click
        st = "select * from PLExp"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim dsJ1 As New DataSet
        dg4.DataSource = dsJ1
        Dim r As Integer = adp.Fill(dsJ1, "cha")
        co2.Text = r
        dg4.DataSource = dsJ1
        dg4.DataMember = "cha"
        Dim sa As Double = 0
        For i As Integer = 0 To r - 1
            sa += dsJ1.Tables("cha").Rows(i).Item(1).ToString
        Next
        totD.Text = "(Amt:  " & Format(sa, "#,##0.00") & ")"


    End Sub

    Private Sub LoanShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoanShow.Click
        st = "select * from PLCost"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim dsJ1 As New DataSet
        dg2.DataSource = dsJ1
        Dim r As Integer = adp.Fill(dsJ1, "cha")
        dg2.DataSource = dsJ1
        dg2.DataMember = "cha"
    End Sub

    ''' <summary>
    ''' Also writes its row count into co2, replacing whatever DepoShow put there.
    ''' </summary>
    Private Sub LiabShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiabShow.Click
        st = "select * from PLSalary"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim dsJ1 As New DataSet
        dg3.DataSource = dsJ1
        Dim r As Integer = adp.Fill(dsJ1, "cha")
        co2.Text = r
        dg3.DataSource = dsJ1
        dg3.DataMember = "cha"
    End Sub

    Private Sub BankShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankShow.Click
        st = "select * from PLBank"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim dsJ1 As New DataSet
        dg5.DataSource = dsJ1
        Dim r As Integer = adp.Fill(dsJ1, "cha")
        dg5.DataSource = dsJ1
        dg5.DataMember = "cha"
    End Sub

    ''' <summary>
    ''' Handles both Button2 and BalSheet. The three grids are first bound to an empty DataSet, and
    ''' the later loops read whatever dg2 and dg3 hold after PLLoad has run.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, BalSheet.Click

        Dim ds As New DataSet
        dg1.DataSource = ds
        dg2.DataSource = ds
        dg3.DataSource = ds
        PLLoad()
        Dim t As Integer = 0
        Dim Tin As Double = 0
        ti.Text = "Profit and Loss Account for the Year Ended on " & dp2.Text
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' PLpint is cleared and then receives exactly one row from the paddy insert below.
            ' Every later statement is an UPDATE without a WHERE clause, so those statements fill
            ' columns on that single row. If they ran before the insert, they would match no rows.
            st = "delete from  PLpint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' StockBalance is read back through the commo fields. The paddy figures are copied
            ' into the text boxes first and then joined into the SQL from those boxes.
            StockBalance("PADDY")
            eOpenSto.Text = commo.openS
            eCloseSto.Text = commo.closeS
            ePur.Text = commo.Pur
            st = "insert into PLpint(OstockPadAC,OstockPadAmt,PurPadAC,PurPadAmt,CstockPadAC,CstockPadAmt) values('To Opening Stock Paddy'," & eOpenSto.Text & ",'To Purchase of Paddy'," & ePur.Text & ",'Less Closing Stock Paddy'," & eCloseSto.Text & ")"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            StockBalance("BAG")
            st = "insert into PLpint(OstockBagAC,OstockBagAmt,PurBagAC,PurBagAmt,CstockBagAC,CstockBagAmt) values('To Opening Stock Bag'," & commo.openS & ",'To Purchase of Bag'," & commo.Pur & ",'Less Closing Stock Bag'," & commo.closeS & ")"
            st = "update PLpint set OstockBagAC='To Opening Stock Bag',OstockBagAmt=" & commo.openS & ",CstockBagAC='Less Closing Stock Bag',CstockBagAmt=" & commo.closeS & ",PurBagAC='To Purchase of Bag',PurBagAmt=" & commo.Pur & ""
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            StockBalance("RICE")
            st = "update PLpint set OstockRicAC='Rice',OstockRicAmt=" & commo.openS & ",CstockRicAC='Rice',CstockRicAmt=" & commo.closeS & ",PurRicAC='To Rice Purchases',PurRicAmt=" & commo.Pur & ",SalRicAC='Rice',SalRicAmt=" & commo.Sal & ""
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' When the purchase amount is zero or negative, only the purchase label is blanked and
            ' the amount column keeps its value. The same rule is applied to bran and the other
            ' items.
            If commo.Pur <= 0 Then
                st = "update PLpint set PurRicAC=''"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
            ' The commo fields are zeroed before the next commodity, so the following statement
            ' sees only what that next StockBalance call assigns.
            commo.openS = 0
            commo.Pur = 0
            commo.Sal = 0
            commo.closeS = 0
            StockBalance("BRAN")
            st = "update PLpint set OstockBraAC='Bran',OstockBraAmt=" & commo.openS & ",CstockBraAC='Bran',CstockBraAmt=" & commo.closeS & ",PurBraAC='To Bran Purchases',PurBraAmt=" & commo.Pur & ",SalBraAC='Bran',SalBraAmt=" & commo.Sal & ""
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            If commo.Pur <= 0 Then
                st = "update PLpint set PurBraAC=''"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
            commo.openS = 0
            commo.Pur = 0
            commo.Sal = 0
            commo.closeS = 0
            StockBalance("OTHER")
            st = "update PLpint set OstockGunAC='All Other Items',OstockGunAmt=" & commo.openS & ",CstockGunAC='All Other Items',CstockGunAmt=" & commo.closeS & ",PurGunAC='To All Other Items Purchases',PurGunAmt=" & commo.Pur & ",FDintAC='All Other Items',FDintAmt=" & commo.Sal & ""
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            If commo.Pur <= 0 Then
                st = "update PLpint set PurGunAC=''"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If

            Dim dbN, dbq As String
            ' RowCount - 2 leaves out the grid's last row. Row i fills ProdCostAC(i+1) and
            ' ProdCostAmt(i+1); for example, row 0 goes to ProdCostAC1 with a "To " prefix. A row
            ' whose update fails is skipped by its own Catch.
            For i As Integer = 0 To dg2.RowCount - 2
                Try
                    dbN = dg2(0, i).Value.ToString
                    dbq = dg2(1, i).Value.ToString
                    st = "update PLpint set ProdCostAC" & i + 1 & "=?,ProdCostAmt" & i + 1 & "=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@p1", "To " & dbN)
                    cmd.Parameters.AddWithValue("@p2", dbq)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                End Try
            Next

            Dim totSal As Double = 0
            ' Every salary row is folded into a single SalaryAmt total. This loop has no inner
            ' Try, so an empty cell sends the whole method to the outer Catch.
            For j As Integer = 0 To dg3.RowCount - 2
                dbN = dg3(0, j).Value.ToString
                dbq = dg3(1, j).Value.ToString
                totSal += Val(dbq)
            Next
            st = "update PLpint set SalaryAC='To Partner Salary',SalaryAmt=" & totSal
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Expense amounts are totalled per HeadName, and group i goes to ExpenAC(i+1) and
            ' ExpenAmt(i+1); for example, three heads fill columns 1 to 3. Each total passes
            ' through Format "0.00" and back to Double, which rounds it to two decimals.
            st = "select HeadName,sum(Amt) from PLExp  group by HeadName"
            Dim da As String
            Dim db As Double
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim dsJ1 As New DataSet
            Dim re As Integer = adp.Fill(dsJ1, "cha")
            For i As Integer = 0 To re - 1
                da = dsJ1.Tables("cha").Rows(i).Item(0).ToString
                db = Format(Val(dsJ1.Tables("cha").Rows(i).Item(1).ToString), "0.00")
                st = "update PLpint set ExpenAC" & i + 1 & "=?,ExpenAmt" & i + 1 & "=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@p1", "To " & da)
                cmd.Parameters.AddWithValue("@p2", db)
                cmd.ExecuteNonQuery()
            Next
            st = "update PLpint set BaniCharAC='By Bani Charge',BaniCharAmt=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@p1", baniCh.Text)
            cmd.ExecuteNonQuery()

            ' These fixed writes to columns 24 and 25 run after the grouped loop, so they replace
            ' any group values that loop placed there.
            st = "update PLpint set ExpenAC24='Excess Amt to Paddy Party',ExpenAmt24=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@p1", creNote.Text)
            cmd.ExecuteNonQuery()
            st = "update PLpint set ExpenAC25='Excess Amt to Bag Party',ExpenAmt25=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@p1", bagNote.Text)
            cmd.ExecuteNonQuery()
            ' Gross profit, bani charge and the two excess amounts are taken as typed in their
            ' text boxes and sent as parameters.
            st = "update PLpint set GrossAC='To Gross Profit',GrossAmt=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@p1", eGroPro.Text)
            cmd.ExecuteNonQuery()
            st = "update PLpint set Period=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@p1", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' The finished row is read back for dg1 and its row count goes to co. stPrint and Type
            ' are set before the report form is created, so both are in place when it is shown.
            Dim tra As New DataSet
            st = "select * from PLpint"
            stPrint = st
            adp = New OleDb.OleDbDataAdapter(st, cn)
            r = adp.Fill(tra, "INV")
            co.Text = r
            dg1.DataSource = tra
            dg1.DataMember = "INV"
            Type = "PL2nd"
            Dim n As New RepotPRINT : n.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed here whether the build succeeds or fails.
            cn.Close()
        End Try


    End Sub
End Class
