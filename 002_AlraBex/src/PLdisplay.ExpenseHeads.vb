' Builds the figures for a profit and loss statement and shows the result. The sums come from two
' ODBC data sources, named quavivia and RationAddi, and from a ledger database reached through the
' shared OleDb connection cn. Each routine totals its amounts and then writes them into the
' label/amount slots of PLToByMaster or adds rows to PLToByItem. Every routine opens cn only if it
' is closed and closes it in a Finally block. The button handlers clear the grids, load the
' printable statement into dg1 for the report form, and total the selected grid cells.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals freight, loading and unloading charges. For each row the charge is quantity times
    ''' each of the three rates, and it covers two kinds of rows: delivery orders lifted, priced by
    ''' godown rate, and memo items, priced by dealer rate. Both queries run against both data
    ''' sources, and the grand total goes into the to3 slot as 'Carriage Inward'.
    ''' </summary>
    Sub truckExp()
        Try
            Dim OdbcCmd, OdbcCmd1 As Odbc.OdbcDataAdapter
            Dim OdbcCon, OdbcCon1 As Odbc.OdbcConnection
            Dim DataS, DataS1 As DataSet

            Dim r, r1 As Integer

            Dim StrCon As String
            Dim StrCmd As String
            Try
                ' Running total across all four queries, so a query that fails or finds nothing
                ' simply adds 0.
                Dim sumOfAmt As Double = 0
                StrCon = "Dsn=quavivia"
                OdbcCon1 = New Odbc.OdbcConnection(StrCon)
                OdbcCmd1 = New Odbc.OdbcDataAdapter()
                DataS1 = New DataSet()


                ' Each query has its own Try with an empty Catch, so one data source or table that
                ' cannot be reached does not stop the other sums or the final update.
                Try
                    StrCmd = "select sum(QtyLifted*FreightRate + QtyLifted*LoadingRate + QtyLifted*UnloadingRate) from DoQtyLifted di, DoMaster dm, RateGodown where dm.Godown=RateGodown.Godown AND di.DOno=dm.dono"
                    OdbcCmd1 = New Odbc.OdbcDataAdapter(StrCmd, OdbcCon1)
                    r1 = OdbcCmd1.Fill(DataS1, "cha")
                    ' SUM over no matching rows gives DBNull, whose ToString is an empty string,
                    ' so that case is skipped rather than passed to Val.
                    If Not DataS1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                        sumOfAmt = sumOfAmt + Val(DataS1.Tables("cha").Rows(0).Item(0).ToString())
                    End If
                Catch ex As Exception

                End Try
                Try
                    StrCmd = "select sum(mi.Qty*FreightRate + mi.Qty*LoadingRate + mi.Qty*UnloadingRate) from MemoItem mi, MemoMaster mm, RateDealer rd, dealer dd where mm.DealerCode=rd.DealerCode AND  mi.MemoNo=mm.MemoNo and mm.DealerCode=dd.DealerCode"
                    OdbcCmd1 = New Odbc.OdbcDataAdapter(StrCmd, OdbcCon1)
                    ' A fresh DataSet is needed here because filling the existing "cha" table
                    ' would append a row, and Rows(0) would still hold the previous query's sum.
                    DataS1 = New DataSet
                    r1 = OdbcCmd1.Fill(DataS1, "cha")
                    If Not DataS1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                        sumOfAmt = sumOfAmt + Val(DataS1.Tables("cha").Rows(0).Item(0).ToString())
                    End If
                Catch ex As Exception

                End Try


                ' The same two charge queries are repeated against the second data source, and
                ' their results are added into the same running total.
                StrCon = "Dsn=RationAddi"
                OdbcCon = New Odbc.OdbcConnection(StrCon)
                OdbcCmd = New Odbc.OdbcDataAdapter()

                StrCmd = "select sum(QtyLifted*FreightRate + QtyLifted*LoadingRate + QtyLifted*UnloadingRate) from DoQtyLifted di, DoMaster dm, RateGodown where dm.Godown=RateGodown.Godown AND di.DOno=dm.dono"
                OdbcCmd = New Odbc.OdbcDataAdapter(StrCmd, OdbcCon)
                DataS = New DataSet()
                Try
                    r = OdbcCmd.Fill(DataS, "cha")
                    If Not DataS.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                        sumOfAmt = sumOfAmt + Val(DataS.Tables("cha").Rows(0).Item(0).ToString())
                    End If
                Catch ex As Exception

                End Try

                StrCmd = "select sum(mi.Qty*FreightRate + mi.Qty*LoadingRate + mi.Qty*UnloadingRate) from MemoItem mi, MemoMaster mm, RateDealer rd, dealer dd where mm.DealerCode=rd.DealerCode AND  mi.MemoNo=mm.MemoNo and mm.DealerCode=dd.DealerCode"
                OdbcCmd = New Odbc.OdbcDataAdapter(StrCmd, OdbcCon)
                DataS = New DataSet
                Try
                    r = OdbcCmd.Fill(DataS, "cha")
                    If Not DataS.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                        sumOfAmt = sumOfAmt + Val(DataS.Tables("cha").Rows(0).Item(0).ToString())
                    End If
                Catch ex As Exception

                End Try

                ' The ODBC adapters above open and close their own connections during Fill, but cn
                ' is used directly by the OleDbCommand and must be open first.
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                ' There is no WHERE clause, so every row of PLToByMaster gets the same label and
                ' amount.
                st = "update PLToByMaster set to3='Carriage Inward',to3amt=" & sumOfAmt
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Finally
            ' Runs even when the inner Catch has already shown an error, so cn is never left open
            ' for the next routine.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Values closing stock as Closing times Rate summed over both data sources, and stores the
    ''' total in the by3 slot as 'Closing Stock'.
    ''' </summary>
    Sub closeIncome()
        Try
            Dim OdbcCmd, OdbcCmd1 As Odbc.OdbcDataAdapter
            Dim OdbcCon, OdbcCon1 As Odbc.OdbcConnection
            Dim DataS, DataS1 As DataSet

            Dim r, r1 As Integer

            Dim StrCon As String
            Dim StrCmd As String
            Try
                Dim sumOfAmt As Double = 0
                StrCon = "Dsn=quavivia"
                OdbcCon1 = New Odbc.OdbcConnection(StrCon)
                OdbcCmd1 = New Odbc.OdbcDataAdapter()
                StrCmd = "select sum(Closing*Rate) from Commo m, CommoStockTemp i where m.commodity=i.commodity"
                OdbcCmd1 = New Odbc.OdbcDataAdapter(StrCmd, OdbcCon1)
                DataS1 = New DataSet()
                ' Unlike truckExp, these queries have no inner Try, so a failure on either data
                ' source jumps to the Catch below and PLToByMaster is not updated at all.
                r1 = OdbcCmd1.Fill(DataS1, "cha")
                If Not DataS1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                    sumOfAmt = sumOfAmt + Val(DataS1.Tables("cha").Rows(0).Item(0).ToString())
                End If

                StrCon = "Dsn=RationAddi"
                OdbcCon = New Odbc.OdbcConnection(StrCon)
                OdbcCmd = New Odbc.OdbcDataAdapter()
                StrCmd = "select sum(Closing*Rate) from Commo m, CommoStockTemp i where m.commodity=i.commodity"
                OdbcCmd = New Odbc.OdbcDataAdapter(StrCmd, OdbcCon)
                DataS = New DataSet()
                r = OdbcCmd.Fill(DataS, "cha")


                If Not DataS.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                    sumOfAmt = sumOfAmt + Val(DataS.Tables("cha").Rows(0).Item(0).ToString())
                End If

                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                ' The amount is concatenated into the SQL as the Double's text; only the label is
                ' a literal.
                st = "update PLToByMaster set by3='Closing Stock',by3amt=" & sumOfAmt
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()


            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the to4 to to7 slots with Direct Expenses ledgers and the by4 to by7 slots with Direct
    ''' Incomes ledgers. Each ledger's amount is the sum of its own posting table.
    ''' </summary>
    Sub otherDirExpIncome()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' These ledger names are excluded because the fixed to1 to to3 slots take them; for
            ' example, truckExp writes Carriage Inward into to3.
            st = "SELECT * from Ledger where Lname not in('Opening Stock','Purchase','Carriage Inward') and gName='Direct Expenses'"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet

            r = adp.Fill(ds1, "cha")

            Dim i, LACNO, k As Integer
            Dim Lname As String
            ' k is the slot number. With six expense ledgers, the first four in query order go to
            ' to4 to to7, and the other two are read but not written.
            k = 4
            For i = 0 To r - 1
                ' Column 0 of a Ledger row is taken as the account number and column 1 as the
                ' ledger name; a non-numeric account number fails the Integer conversion and ends
                ' the routine through the outer Catch.
                LACNO = ds1.Tables("cha").Rows(i).Item(0).ToString()
                Lname = ds1.Tables("cha").Rows(i).Item(1).ToString()
                Dim sumofcred As Double = 0
                Try
                    ' Each account keeps its postings in a table named L followed by its number;
                    ' expenses are summed on the Debit side.
                    st = "select sum(Debit) from L" & LACNO
                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds11 As New DataSet
                    Dim r1 As Integer = adp.Fill(ds11, "cha")
                    If Not ds11.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                        sumofcred = sumofcred + Val(ds11.Tables("cha").Rows(0).Item(0).ToString())
                    End If
                Catch ex As Exception
                    ' On failure a fixed code is shown and sumofcred stays 0, so the slot is still
                    ' written with a zero amount.
                    MsgBox("494")
                End Try
                If k <= 7 Then
                    st = "update PLToByMaster set to" & k & "=?,to" & k & "amt=" & sumofcred
                    cmd = New OleDbCommand(st, cn)
                    ' OleDb parameters are positional, so this value fills the single ? that
                    ' stands for the slot label.
                    cmd.Parameters.AddWithValue("@Lname", Lname)
                    cmd.ExecuteNonQuery()
                End If


                k = k + 1
            Next
            ' Clears the unused slots. With two expense ledgers, to6 and to7 are set to an empty
            ' label and 0, so values from an earlier run do not remain.
            Do While k <= 7
                st = "update PLToByMaster set to" & k & "='',to" & k & "amt=0"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                k = k + 1
            Loop
            '=================
            st = "SELECT * from Ledger where Lname not in('Closing Stock','Purchase Return','Sales') and gName='Direct Incomes'"

            ' The income half mirrors the expense half, but it sums the Credit side and writes to
            ' the by slots.
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet

            r = adp.Fill(ds1, "cha")

            k = 4
            For i = 0 To r - 1
                LACNO = ds1.Tables("cha").Rows(i).Item(0).ToString()
                Lname = ds1.Tables("cha").Rows(i).Item(1).ToString()
                Dim sumofcred As Double = 0
                Try
                    st = "select sum(Credit) from L" & LACNO
                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds11 As New DataSet
                    Dim r1 As Integer = adp.Fill(ds11, "cha")
                    If Not ds11.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                        sumofcred = sumofcred + Val(ds11.Tables("cha").Rows(0).Item(0).ToString())
                    End If
                Catch ex As Exception
                    MsgBox("524")
                End Try
                If k <= 7 Then
                    st = "update PLToByMaster set by" & k & "=?,by" & k & "amt=" & sumofcred
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Lname", Lname)
                    cmd.ExecuteNonQuery()
                End If

                k = k + 1
            Next
            Do While k <= 7
                st = "update PLToByMaster set by" & k & "='',by" & k & "amt=0"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                k = k + 1
            Loop
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds one PLToByItem row for each position, pairing the nth Indirect Expenses ledger with the
    ''' nth Indirect Incomes ledger, both sorted by name. The expense side is the Debit sum of its L
    ''' table and the income side is the Credit sum.
    ''' </summary>
    Sub Indirect()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            st = "SELECT * from Ledger where gName='Indirect Expenses' order by lname"
            adp = New OleDbDataAdapter(st, cn)
            Dim Loan As New DataSet

            r = adp.Fill(Loan, "cha")


            st = "SELECT * from Ledger where gName='Indirect Incomes' order by lname"
            adp = New OleDbDataAdapter(st, cn)
            Dim r1dg As New DataSet

            Dim r1 As Integer = adp.Fill(r1dg, "cha")

            Dim n As Integer
            ' Row n pairs the nth expense ledger with the nth income ledger, so the loop count
            ' comes from the longer of the two lists.
            For n = 0 To Math.Max(r, r1) - 1
                Dim lac As Integer = 0
                Dim lname As String = ""
                Dim bal As Double = 0
                Try
                    ' Guards the expense side so that, when there are fewer expense ledgers than
                    ' income ledgers, the later rows keep an empty name and 0.
                    If n < r Then
                        lac = Loan.Tables("cha").Rows(n).Item(0).ToString()
                        lname = Loan.Tables("cha").Rows(n).Item(1).ToString()
                        bal = 0

                        st = "select sum(Debit) from L" & lac
                        adp = New OleDbDataAdapter(st, cn)
                        Dim Loan2 As New DataSet
                        Dim r2 As Integer = adp.Fill(Loan2, "cha")
                        If Not Loan2.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                            bal = Val(Loan2.Tables("cha").Rows(0).Item(0).ToString())
                        End If
                    End If

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                Dim lac1 As Integer = 0
                Dim lnam As String = ""
                Dim bal1 As Double = 0
                Try
                    ' Here there is no count check. When n is past the last income ledger, Rows(n)
                    ' throws and the empty Catch leaves lnam empty and bal1 at 0. For example,
                    ' with 3 expenses and 1 income, rows 2 and 3 get a blank income side.
                    lac1 = r1dg.Tables("cha").Rows(n).Item(0).ToString()
                    lnam = r1dg.Tables("cha").Rows(n).Item(1).ToString()
                    bal1 = 0

                    st = "select sum(credit) from L" & lac1
                    adp = New OleDbDataAdapter(st, cn)
                    Dim r1Income As New DataSet
                    Dim r22 As Integer = adp.Fill(r1Income, "cha")
                    If Not r1Income.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                        bal1 = Val(r1Income.Tables("cha").Rows(0).Item(0).ToString())
                    End If

                Catch ex As Exception

                End Try

                ' The row layout is a leading 1, then expense name and amount, then income name
                ' and amount. A zero side is written as an empty name and 0 instead of a
                ' placeholder.
                If Not bal = 0 And Not bal1 = 0 Then
                    st = "Insert into PLToByItem values(1,?," & bal & ",?," & bal1 & ")"
                ElseIf bal = 0 And Not bal1 = 0 Then
                    st = "Insert into PLToByItem values(1,'',0,?," & bal1 & ")"
                ElseIf bal1 = 0 And Not bal = 0 Then
                    st = "Insert into PLToByItem values(1,?," & bal & ",'',0)"
                Else
                    'blank
                End If

                cmd = New OleDbCommand(st, cn)
                ' Parameters are added only for the non-zero sides, in expense-then-income order,
                ' so they line up with the ? placeholders of the INSERT chosen above.
                If Not bal = 0 Then cmd.Parameters.AddWithValue("@lname", lname)
                If Not bal1 = 0 Then cmd.Parameters.AddWithValue("@lnam", lnam)
                cmd.ExecuteNonQuery()

            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds all three grids to an empty DataSet with no tables, which clears what they show.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim d As New DataSet

        dg1.DataSource = d
        dg2.DataSource = d
        dg3.DataSource = d
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the PLpint table into dg1 and then opens the report form.
    ''' </summary>
    Private Sub weerepo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles weerepo.Click
        Dim a As New DataSet
        st = "select * from PLpint"
        ' The query text is kept in stPrint before the report form is created.
        stPrint = st
        adp = New OleDbDataAdapter(st, cn)


        ' Fill opens and closes cn itself when it is closed, and the returned row count is shown
        ' in co.
        r = adp.Fill(a, "INV")
        co.Text = r
        dg1.DataSource = a
        dg1.DataMember = "INV"

        ' Type is set to "PL" before RepotPRINT is created and shown.
        Type = "PL"

        Dim r2 As New RepotPRINT
        r2.Show()
    End Sub

    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        ' Lists the values of the selected dg1 cells with a running total and shows them in a
        ' Sum_Display window; if every cell is selected, only a message is shown.
        Dim selectedCellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)

        If selectedCellCount > 0 Then
            MessageBox.Show("No of cells selected=" & selectedCellCount)
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & selectedCellCount, "Selected Cells")
            Else
                'Show only selected cells. 

                Try
                    'display values 
                    Dim sb As New System.Text.StringBuilder
                    Dim Total As Double = 0

                    ' A cell whose value cannot be read or converted to a number throws inside the
                    ' inner Try and is left out of Total, while the count in the final line still
                    ' includes it.
                    For index As Integer = 0 To (selectedCellCount - 1)
                        Try
                            sb.Append("Item " & index + 1 & " : " & dg1.SelectedCells(index).Value.ToString)

                            'Calculate Compute Total of all cells.
                            Total = Total + 0 + (dg1.SelectedCells(index).Value.ToString)

                            'new line 
                            sb.Append(Environment.NewLine)
                        Catch ex As Exception

                        End Try

                    Next

                    'Compute Total.  
                    Total = Format(Total, "##,##,##,##0.00")

                    ' The count here is the number of selected cells, not the number that were
                    ' actually added.
                    sb.Append("Total:(" & selectedCellCount & ") = " & Total)

                    Dim result As New Sum_Display
                    result.t1.Text = sb.ToString
                    result.Text = "Selected Cells Values."
                    result.Show()
                Catch ex As Exception
                    'Error Message. 
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If

    End Sub

End Class
