' Records debit notes between two ledgers in an OLE DB database and shows the chosen party
' ledger's entries for a date range. Each ledger has its own table named L followed by its numeric
' id, which LedgerId looks up by name. A save takes a new number from the Voucher table and writes
' one mirrored row into each of the two ledger tables. Clicking a grid row loads that entry back
' into the inputs so it can be deleted from both ledgers and from Voucher. The form shares the st,
' adp, cmd, r and cn variables, and each query overwrites them.
Imports System.Data.OleDb
Public Class DebitNote
    Private Sub Adjustment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The debit ledger combo lists every ledger name, sorted by the first selected column,
        ' Lname.
        st = "select Lname from Ledger order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        pSup.Items.Clear()
        For i As Integer = 0 To r - 1
            pSup.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next

    End Sub
    ''' <summary>
    ''' Returns the first column of the ledger row whose name matches ln. It returns 0 when no row
    ''' matches, and also when the query fails, because the function then ends with no Return after
    ''' the message.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            Module1.st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")
            If r Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Public overload for a query with no parameters; it passes an empty parameter array.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        dispVoucher(ss, New Object() {})
    End Sub
    ''' <summary>
    ''' OLE DB parameters are positional, so values must be given in the order their ? markers
    ''' appear in ss.
    ''' </summary>
    Private Sub dispVoucher(ByVal ss As String, ByVal values() As Object)
        Try

            st = ss
            adp = New OleDbDataAdapter(st, cn)
            For Each v As Object In values
                adp.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            Dim ds As DataSet = New DataSet

            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")

            ' Shows the row count; r is also the loop bound for the totals below.
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim dr As Double = 0
            Dim cr As Double = 0
            For i As Integer = 0 To r - 1
                ' Val gives 0 for empty or non-numeric text, so blank amounts add nothing to a
                ' total.
                dr = dr + Val(dg1.Rows(i).Cells(5).Value.ToString)
                cr = cr + Val(dg1.Rows(i).Cells(6).Value.ToString)
            Next
            totD.Text = dr
            totc.Text = cr
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub
    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        ' Zero is both "not found" and "lookup failed" from LedgerId, so either case stops here.
        Dim lid As Integer = LedgerId(rBuy.Text)
        If lid = 0 Then
            MsgBox("Invalid Party Ledger.")
            Exit Sub
        End If
        st = ("select * from L" & lid & " order by cdate(VDate),VNo")
        ' The select list order fixes cell positions: dispVoucher sums cells 5 and 6 as Debit and
        ' Credit, and dg1_CellClick reads cells 0, 1, 3, 6 and 8. The parameters are positional,
        ' so the start date must come before the end date.
        st = "select vNo,vDate,DrCr,Lname,vType,Debit,Credit,Lname,Remark from L" & lid & " where cdate(vDate) between cdate(?) and cdate(?) " & " order by cdate(VDate),VNo"
        Call dispVoucher(st, New Object() {dp1.Text, dp2.Text})
    End Sub
    ''' <summary>
    ''' Returns 1 if at least one ledger row has this name, and 0 otherwise.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", lna)
        ds1 = New DataSet
        Dim r As Integer = adp.Fill(ds1, "cha")
        If r = 0 Then
            Return 0
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Runs first in a save. It replaces vno.Text with a fresh number, so a row picked in the grid
    ''' is saved under a new voucher number rather than overwritten. Exceptions are rethrown to the
    ''' caller's handler.
    ''' </summary>
    Sub VoucherSave()
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.Parameters.AddWithValue("?", rdat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Gives one more than the highest voucher number. On an empty table max returns NULL, whose
    ''' text is empty, so numbering starts at 1; with 41 as the max the result is 42. On failure it
    ''' shows a message and returns 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")

            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                VoucherNo = 1
            Else
                VoucherNo = (CDbl(ds.Tables("cha").Rows(0).Item(0).ToString) + 1)
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        Finally

        End Try
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Val("") is 0, so a blank or non-numeric amount is refused here.
            If Val(adjAmt.Text) <= 0 Then
                MsgBox("Amount is Empty.")
                Exit Sub
            End If
            Dim i As Integer
            i = LedgerPresent(rBuy.Text)
            If i = 0 Then
                MsgBox("Invalid Credit Ledger.")
                Exit Sub
            End If
            i = LedgerPresent(pSup.Text)
            If i = 0 Then
                MsgBox("Invalid Debit Ledger.")
                Exit Sub
            End If

            Call VoucherSave()
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Rows with this number are cleared from the ledger table before inserting, so each
            ' voucher has one row per ledger.
            Dim lid As Integer = LedgerId(rBuy.Text)
            st = "delete from L" & lid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            ' The fixed 0 sits just before the amount, in the Credit position of the display
            ' query's column order. In pSup's table below the two values swap places. For example,
            ' an amount of 500 writes (…,0,500,…) for rBuy and (…,500,0,…) for pSup, and each row
            ' names the other ledger as its counterparty.
            st = "insert into L" & lid & " values(?,?,'Dr',?,'Debit Note',0,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", pSup.Text)
            cmd.Parameters.AddWithValue("?", Val(adjAmt.Text))
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()
            lid = LedgerId(pSup.Text)
            st = "delete from L" & lid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            st = "insert into L" & lid & " values(?,?,'Cr',?,'Debit Note',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", rBuy.Text)
            cmd.Parameters.AddWithValue("?", Val(adjAmt.Text))
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Save.")
            ' Reloads the grid for rBuy over the same date range, so the new entry shows with
            ' updated totals.
            disp_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            ' Runs after both success and failure, so the connection opened by VoucherSave or
            ' above is always closed.
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try

            ' A RowIndex of -1 is a header click. The last grid row is refused too.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If

            vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            rdat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            ' Cell 3 holds the counterparty name, which is loaded as the debit ledger. rBuy is
            ' left as the party ledger on display.
            pSup.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            ' Cell 6 is the Credit column, where a debit note's amount sits in the party ledger's
            ' row.
            adjAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            rema.Text = dg1.Rows(e.RowIndex).Cells(8).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally

        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Uses the voucher number and the two ledger names currently in the inputs, normally filled by
    ''' a grid click. It removes the entry from both ledger tables and then the voucher record
    ''' itself.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim lid As Integer = LedgerId(rBuy.Text)
            st = "delete from L" & lid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            lid = LedgerId(pSup.Text)
            st = "delete from L" & lid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
            disp_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally

            cn.Close()

        End Try

    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
