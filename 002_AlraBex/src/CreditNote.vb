' Records credit notes between two ledgers and lists a party ledger's entries for a date range.
' Each ledger has its own transaction table, named "L" followed by the ledger id that LedgerId
' looks up. Display runs a parameterised query through dispVoucher, which binds the grid and
' totals its debit and credit columns. Clicking a grid row copies its fields into the edit boxes.
' Save takes a new voucher number, then writes a mirrored pair of rows into the two ledger tables;
' delete removes that voucher number from both tables and from Voucher.
Imports System.Data.OleDb
Public Class CreditNote

    ''' <summary>
    ''' Fills the rBuy list with every ledger name, looping over the r rows that Fill reports.
    ''' </summary>
    Private Sub Adjustment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        st = "select Lname from Ledger where gname='Sundry Debtors' UNION select Distinct Buyer from SaleMasterATTA order by 1"
        st = "select Lname from Ledger order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rBuy.Items.Clear()
        For i As Integer = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, converted with Val. It
    ''' returns 0 when nothing matches, and callers treat 0 as an invalid ledger. After an exception
    ''' it shows a message and falls through, returning the default 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            Dim rct As Integer
            rct = adp.Fill(ds, "cha")
            If rct <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString())
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Overload for queries that have no placeholders.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        dispVoucher(ss, New Object() {})
    End Sub

    ''' <summary>
    ''' OleDb parameters are positional, so args must follow the order of the ? marks. The rows are
    ''' bound to dg1, the row count is shown in co, and cells 5 and 6 are summed. For example, Debit
    ''' values 100 and 50 give totD = 150.
    ''' </summary>
    Private Sub dispVoucher(ByVal ss As String, ByVal args() As Object)
        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            For Each a As Object In args
                adp.SelectCommand.Parameters.AddWithValue("?", a)
            Next
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim dd As Double = 0
            Dim db As Double = 0
            ' Grid rows are read by index, relying on them matching the "cha" table rows one for
            ' one.
            For i As Integer = 0 To r - 1
                dd = dd + Val(dg1.Rows(i).Cells(5).Value.ToString)
                db = db + Val(dg1.Rows(i).Cells(6).Value.ToString)
            Next
            totD.Text = dd
            totc.Text = db
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub

    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim lid As Integer
        lid = LedgerId(pSup.Text)
        If lid = 0 Then
            MsgBox("Invalid Party Ledger.")
            Exit Sub
        End If
        st = "select * from L" & lid & " order by cdate(VDate),VNo"
        ' This column order fixes the cell indexes used elsewhere: 5 and 6 for the totals, and 0,
        ' 1, 3, 5 and 8 in dg1_CellClick. Text dates are passed through cdate, so the range and
        ' the sort are compared as dates.
        st = "select vNo,vDate,DrCr,Lname,vType,Debit,Credit,Lname,Remark from L" & lid & " where cdate(vDate) between cdate(?) and cdate(?)  order by cdate(VDate),VNo"
        dispVoucher(st, New Object() {dp1.Text, dp2.Text})
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' Index -1 is the header row, and the last grid row is rejected too.
            If (e.RowIndex < 0) Or (e.RowIndex = (dg1.RowCount - 1)) Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            rdat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            rBuy.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            adjAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            rema.Text = dg1.Rows(e.RowIndex).Cells(8).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Returns 1 if the name exists and 0 if not. Unlike LedgerId, exceptions pass to the caller.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", lna)
        ds1 = New DataSet
        Dim rc As Integer = adp.Fill(ds1, "cha")
        If rc = 0 Then
            Return 0 '0 mean false mean does not exist
        Else
            Return 1 '1 mean true mean exist
        End If
    End Function

    ''' <summary>
    ''' Overwrites vno with a freshly numbered voucher, so each save creates a new number even when
    ''' a grid row was selected. Rethrowing lets Button2_Click report the error before any ledger
    ''' rows are written.
    ''' </summary>
    Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Next number is max(vNo) + 1. An empty table yields a null that prints as "", which gives 1;
    ''' a maximum of 41 gives 42. Subtracting 0 forces the text to a number. On error it returns 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim ss As String
            ss = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(ss, cn)
            Dim ds As New DataSet
            adp.Fill(ds, "cha")
            If (ds.Tables("cha").Rows(0).Item(0).ToString = "") Then
                Return 1
            Else
                Dim v As Long
                v = ds.Tables("cha").Rows(0).Item(0).ToString - 0 + 1
                Return v
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Every check (amount above zero, both ledgers exist) runs before anything is written.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If Val(adjAmt.Text) <= 0 Then
                MsgBox("Amount is Empty.")
                Exit Sub
            End If
            Dim lid As Integer
            lid = LedgerPresent(rBuy.Text)
            If lid = 0 Then
                MsgBox("Invalid Credit Ledger.")
                Exit Sub
            End If
            lid = LedgerPresent(pSup.Text)
            If lid = 0 Then
                MsgBox("Invalid Debit Ledger.")
                Exit Sub
            End If
            VoucherSave()
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim vid As Integer
            vid = LedgerId(rBuy.Text)
            'delete from transaction of this voucher number and ledger.
            st = "delete from L" & vid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            'insert record in to transaction of new voucher and ledger
            st = "insert into L" & vid & " values(?,?,'Dr',?,'Credit Note',0,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", pSup.Text)
            cmd.Parameters.AddWithValue("?", adjAmt.Text)
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()

            'delete from transaction 
            vid = LedgerId(pSup.Text)
            ' The same number is cleared in the pSup ledger before its mirror row is written.
            st = "delete from L" & vid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            ' Mirror row: the amount goes in the Debit column and Lname names rBuy, so the two
            ' ledgers carry the amount on opposite sides.
            st = "insert into L" & vid & " values(?,?,'Cr',?,'Credit Note',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", rBuy.Text)
            cmd.Parameters.AddWithValue("?", adjAmt.Text)
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()

            MsgBox("Successfully Save.")
            ' Refreshes the grid with the current pSup and date range.
            disp_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closing here runs whether or not the save succeeded.
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick
    End Sub

    ''' <summary>
    ''' Removes the voucher number shown in vno from both ledger tables, then from Voucher, using
    ''' the names currently in rBuy and pSup.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim vid As Integer
            vid = LedgerId(rBuy.Text)
            st = "delete from L" & vid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            vid = LedgerId(pSup.Text)
            st = "delete from L" & vid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()

            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()

            MsgBox("Successfully Deleted.")
            disp_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
