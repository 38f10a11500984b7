' Records income and expense amounts against vehicles as double-entry vouchers in an OleDb
' database, and lists them with totals. Saving takes a new voucher number from the Voucher table.
' It then writes one row to VehicleTran and one row to each of two per-ledger tables named "L"
' plus the ledger id: the cash/bank ledger chosen in lna and the category ledger chosen in cat.
' Deleting reverses this by voucher number, using the category stored in VehicleTran to find the
' second ledger table. Lookups, inserts and grid loads all reuse the shared adp, cmd and ds1
' fields, so each call replaces what the one before left there.
Imports System.Data.OleDb
Public Class CashRecExpVehicle
    Public tnOut As Integer = 0

    Private Sub CashReceive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fills the category list with every ledger name. The vehicle list then gets each distinct
        ' name already used in VehicleTran, so a vehicle appears there only after its first saved
        ' transaction.
        st = "select Lname from Ledger order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cat.Items.Clear()
        Dim c As Integer
        For c = 0 To r - 1
            cat.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
        Next
        Try 'this try block is for loading vehicles.

            ' Errors while loading vehicles are swallowed, so the form still opens with its
            ' category list filled.
            st = "select distinct Lname from VehicleTran  order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ' This local ds1 shadows the shared field, so the shared DataSet keeps the ledger
            ' names loaded above.
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            Dim lc As Integer
            For lc = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(lc).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try

    End Sub
#Region "function block"

    ''' <summary>
    ''' Takes the highest voucher number and adds one, e.g. max 41 gives 42. On an empty table
    ''' max(vNo) is null, its text is empty, and numbering starts at 1. After an error the message
    ''' is shown and the function falls through to End Function, returning 0, which VoucherSave
    ''' treats as failure.
    ''' </summary>
    Public Function VoucherNo() As Long
        Try
            Dim stn As String = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(stn, cn)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")

            If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            Else
                Dim a As Long = ds1.Tables("cha").Rows(0).Item(0) + 1
                Return a
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose name matches, read through Val, or 0
    ''' when nothing matches. Apostrophes are doubled, so "Driver's Fund" becomes 'Driver''s Fund'
    ''' in the literal. After an error it also returns 0, and every caller in this class treats 0 as
    ''' an unknown ledger.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname='" & Replace(ln, "'", "''") & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                Return Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' This sets vno.Text as a side effect. save_Click relies on that value for all three inserts
    ''' that follow. vno.Text is left empty when the voucher is not saved.
    ''' </summary>
    Public Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The Long result is stored as text, so the check below compares against "0", the
            ' value VoucherNo yields after a failed query.
            vno.Text = VoucherNo()
            If vno.Text = "0" Then
                Throw New Exception("Voucher number not created.")
            End If
            ' The Voucher row is written before any ledger row, so the next VoucherNo call already
            ' returns a higher number.
            st = "insert into Voucher values(" & vno.Text & ",'" & dDat.Text & "')"

            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.ToString)
            vno.Text = ""

        Finally
        End Try
    End Sub

#End Region
    Private Sub recFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
    End Sub

    Private Sub recFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Replaces the vehicle list with every ledger name (second column of Ledger, sorted on it) and
    ''' reloads grp with the distinct group names, so any ledger can then be picked as the vehicle.
    ''' </summary>
    Private Sub showAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showAll.Click
        Try

            st = "select * from Ledger order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            Dim c As Integer
            For c = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(c).Item(1).ToString)
            Next
            st = "select distinct gName from Ledger order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            grp.Items.Clear()
            Dim g As Integer
            For g = 0 To r - 1
                grp.Items.Add(ds1.Tables("cha").Rows(g).Item(0).ToString)
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click

        Try
            ' Checks run in order: the cash ledger in lna, the category ledger in cat, the
            ' income/expense choice, then amount and vehicle. Each failure shows a message and
            ' writes nothing.
            Dim ln As Integer
            ln = LedgerId(lna.Text)
            If ln = 0 Then
                MsgBox(lna.Text & " Invalid Ledger.")
                Exit Sub
            End If
            ln = LedgerId(cat.Text)
            If ln = 0 Then
                MsgBox(cat.Text & " Invalid Ledger.")
            Else

                If Not (rd11.Checked Or rd22.Checked) Then
                    MsgBox(" Income/Expense Not Given.")
                    Exit Sub
                End If

                If dAmt.Text = "" Or tno.Text = "" Then
                    MsgBox("Empty Amount/Vehicle.")
                Else
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    ' VoucherSave empties vno on failure, and the check below then stops before
                    ' any ledger row is written.
                    VoucherSave()
                    If vno.Text = "" Then
                        Exit Sub
                    End If

                    ' Val reads the leading number of the text, e.g. "1250.5 rs" gives 1250.5, and
                    ' "abc" gives 0. Invariant formatting keeps a period as the decimal mark, so
                    ' the number parses in the SQL text under any UI culture.
                    Dim amt As String = Val(dAmt.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    ' Apostrophes in vehicle, remark and category are doubled for the quoted SQL
                    ' literals.
                    Dim vehName As String = Replace(tno.Text, "'", "''")
                    Dim remText As String = Replace(rema.Text, "'", "''")
                    Dim catName As String = Replace(cat.Text, "'", "''")

                    'for vehicle ledger
                    If rd11.Checked Then
                        ' VehicleTran rows always carry 'Dr'. The sixth column holds the income
                        ' amount and the seventh the expense amount, with 0 in the other. The
                        ' category name goes last, where dele_Click reads it back.
                        st = "insert into VehicleTran values(" & vno.Text & ",'" & dDat.Text & "','Dr','" & vehName & "','income'," & amt & ",0,'" & remText & "','" & catName & "')"
                    Else
                        st = "insert into VehicleTran values(" & vno.Text & ",'" & dDat.Text & "','Dr','" & vehName & "','expense',0," & amt & ",'" & remText & "','" & catName & "')"
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    'for cash /bank ledger
                    ln = LedgerId(lna.Text)
                    ' The table name is "L" plus the ledger id, e.g. id 7 writes to L7. Income
                    ' puts the amount in the sixth column as a Cr Receipt, and expense puts it in
                    ' the seventh as a Dr Payment. The particulars join vehicle and category.
                    If rd11.Checked Then
                        st = "insert into L" & ln & " values(" & vno.Text & ",'" & dDat.Text & "','Cr','" & vehName & ", " & catName & "','Receipt'," & amt & ",0,'" & remText & "')"
                    Else
                        st = "insert into L" & ln & " values(" & vno.Text & ",'" & dDat.Text & "','Dr','" & vehName & ", " & catName & "','Payment',0," & amt & ",'" & remText & "')"
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    'for category ledger
                    ln = LedgerId(cat.Text)
                    ' The category ledger gets the mirror entry. On income the amount sits in the
                    ' seventh column and on expense in the sixth, with the side marker opposite to
                    ' the cash ledger row.
                    If rd11.Checked Then
                        st = "insert into L" & ln & " values(" & vno.Text & ",'" & dDat.Text & "','Dr','" & vehName & "','Receipt',0," & amt & ",'" & remText & "')"
                    Else
                        st = "insert into L" & ln & " values(" & vno.Text & ",'" & dDat.Text & "','Cr','" & vehName & "','Payment'," & amt & ",0,'" & remText & "')"
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    ' Shows the cash ledger again, sorted by cdate of the stored date text and
                    ' then by voucher number. Clearing the amount makes a repeated Save click fail
                    ' the empty-amount check.
                    ln = LedgerId(lna.Text)
                    st = "select * from L" & ln & " order by cdate(VDate),VNo"
                    dispVoucher(st)
                    dAmt.Text = ""
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            ' This Finally also runs for the Exit Sub returns inside the Try.
            cn.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Binds the query result to dg1 and sums columns 5 and 6 as debit and credit, with blanks
    ''' counting as 0 through Val. For ledger tables these are the two amount columns; for
    ''' VehicleTran they are income and expense. Example: rows (500, 0) and (0, 200) give totD
    ''' 500.00, totc 200.00 and cbal 300.00.
    ''' </summary>
    Public Sub dispVoucher(ByVal ss As String)

        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet

            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            ' DataMember selects the "cha" table out of the bound DataSet.
            dg1.DataMember = "cha"
            Dim dr, cr As Double
            Dim lc As Integer
            dr = 0 : cr = 0
            For lc = 0 To r - 1
                dr = dr + Val(ds.Tables("cha").Rows(lc).Item(5).ToString)
                cr = cr + Val(ds.Tables("cha").Rows(lc).Item(6).ToString)
            Next
            totD.Text = Format(dr, "0.00")
            totc.Text = Format(cr, "0.00")
            cbal.Text = Format((dr - cr), "0.00")

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' Same binding as dispVoucher, but it sums columns 3 and 4 and leaves cbal as it was.
    ''' </summary>
    Public Sub dispTran(ByVal ss As String)

        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet

            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim dr, cr As Double
            Dim lc As Integer
            dr = 0 : cr = 0
            For lc = 0 To r - 1
                dr = dr + Val(ds.Tables("cha").Rows(lc).Item(3).ToString)
                cr = cr + Val(ds.Tables("cha").Rows(lc).Item(4).ToString)
            Next
            totD.Text = Format(dr, "0.00")
            totc.Text = Format(cr, "0.00")


        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try


    End Sub
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click

        Try


        Catch ex As Exception
            MsgBox("Delete Error." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the cash ledger chosen in lna, using the same table naming and sort as save_Click.
    ''' </summary>
    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim ln As Integer
        ln = LedgerId(lna.Text)
        st = "select * from L" & ln & " order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    Private Sub dg1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick

        Try
            ' Header clicks give RowIndex -1, and the grid's last row is refused as well.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
            Else

                ' Columns are read in ledger-table order: voucher, date, side, particulars, type.
                vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
                dDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
                drcr.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
                tno.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
                vty.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
                ' Takes whichever of columns 5 and 6 reads "0" on the other side, e.g. "0" and
                ' "250" give 250. If neither reads exactly "0", dAmt keeps its earlier text.
                If dg1.Rows(e.RowIndex).Cells(5).Value.ToString = "0" Then
                    dAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
                ElseIf dg1.Rows(e.RowIndex).Cells(6).Value.ToString = "0" Then
                    dAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
                End If


            End If
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try

    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Dim ln As Integer
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Removes voucher vno from the cash ledger table, the category ledger table, Voucher
            ' and VehicleTran, in that order. The category must be read from VehicleTran before
            ' that table's row goes.
            ln = LedgerId(lna.Text)
            ' Failures in this inner Try are swallowed. If no VehicleTran row exists, Rows(0)
            ' throws and the category delete is skipped, while the Voucher and VehicleTran deletes
            ' still run.
            Try
                st = "delete from L" & ln & " where vNo=" & vno.Text
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' The category ledger is the one VehicleTran names for this voucher.
                st = "select Category from VehicleTran where vNo=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", vno.Text)
                Dim dsc As New DataSet
                adp.Fill(dsc, "cha")
                ' Only the first matching VehicleTran row is used; save_Click writes one per
                ' voucher.
                ln = LedgerId(dsc.Tables("cha").Rows(0).Item(0).ToString)
                st = "delete from L" & ln & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            st = "delete from Voucher where VNo=" & vno.Text
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            'deleting from VehicleTran
            st = "delete from VehicleTran where VNo=" & vno.Text
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            MsgBox("Successfully Deleted.")
            ' Refreshes the grid with the cash ledger after the deletes.
            ln = LedgerId(lna.Text)
            st = "select * from L" & ln & " order by cdate(VDate),VNo"
            dispVoucher(st)

        Catch ex As Exception

            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clears the entry fields and totals, unbinds the grid by giving it an empty DataSet, then
        ' reruns the load handler to rebuild the category and vehicle lists.
        tno.Text = ""
        dAmt.Text = ""
        rema.Text = ""

        co.Text = 0
        totc.Text = "0"
        totD.Text = "0"
        cbal.Text = "0"
        ds1 = New DataSet
        dg1.DataSource = ds1

        CashReceive_Load(sender, e)

    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged
    End Sub

    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        ' vty only mirrors the choice for display; save_Click reads rd11 and rd22 directly.
        vty.Text = "income"
    End Sub

    Private Sub blo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blo.Click
        ' Each click refills blo with the distinct addresses of ledgers in the 'M.R.Dealer' group.
        st = "select distinct address  from Ledger where gName='M.R.Dealer' order by address"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        blo.Items.Clear()
        Dim c As Integer
        For c = 0 To r - 1
            blo.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
        Next
    End Sub

    Private Sub blo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blo.SelectedIndexChanged


        ' Choosing an address replaces the vehicle list with that group's ledger names at that
        ' address.
        st = "select LName  from Ledger where Address='" & Replace(blo.Text, "'", "''") & "' and gName='M.R.Dealer' order by  LName"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        tno.Items.Clear()
        Dim c As Integer
        For c = 0 To r - 1
            tno.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
        Next
    End Sub


    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged
    End Sub

    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        vty.Text = "expense"
    End Sub

    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        ' Opens LedgerEntry without waiting, prefilled with the vehicle text and the 'Sundry
        ' Debtors' group.
        Dim l As New LedgerEntry
        l.rIn.Checked = True


        l.leg.Text = tno.Text

        l.grp.Text = "Sundry Debtors"
        l.updat.Visible = False
        l.remov.Visible = False
        l.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try

            ' Does the same work as showAll_Click.
            st = "select * from Ledger order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            tno.Items.Clear()

            Dim c As Integer
            For c = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(c).Item(1).ToString)
            Next
            st = "select distinct gName from Ledger order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            grp.Items.Clear()
            Dim g As Integer
            For g = 0 To r - 1
                grp.Items.Add(ds1.Tables("cha").Rows(g).Item(0).ToString)
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub lna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.SelectedIndexChanged

    End Sub

    Private Sub cat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cat.Click
    End Sub

    Private Sub cat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cat.SelectedIndexChanged

    End Sub

    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        ' The dp1 and dp2 text goes through cdate on both sides, so the range compares dates
        ' rather than strings. Results go through dispVoucher, so totD and totc are total income
        ' and expense, and cbal is their difference.
        st = "select * from VehicleTran where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),Lname"
        dispVoucher(st)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' An empty vehicle is refused before the range query filtered to that vehicle.
        If tno.Text = "" Then
            MsgBox("Empty Vehicle.")
        Else
            st = "select * from VehicleTran where Lname='" & Replace(tno.Text, "'", "''") & "' and cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),Lname"
            dispVoucher(st)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If cat.Text = "" Then
            MsgBox("Empty Ledger.")
        Else
            ' Same date range, filtered to the category name stored in VehicleTran's last column.
            st = "select * from VehicleTran where Category='" & Replace(cat.Text, "'", "''") & "' and cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),Lname"
            dispVoucher(st)
        End If
    End Sub
End Class
