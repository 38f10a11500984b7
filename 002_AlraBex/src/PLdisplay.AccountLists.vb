' PLdisplay's Add/Remove buttons of the cost, salary, expense and bank lists (PLCost, PLSalary, PLExp, PLBank),
' Remove PL A/c, and the row click of their grids.
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>Runs one insert or delete on a P&amp;L list table, values in the order of its ? marks.</summary>
    Sub PLListSave(ByVal sql As String, ByVal ParamArray values() As Object)
        ' Opens cn only when it is closed, and the Finally block closes it on every path, so cn is
        ' closed after each call. Any error is shown as a message and not rethrown, so the
        ' caller's list refresh still runs.
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = sql
            cmd = New OleDb.OleDbCommand(st, cn)
            ' OleDb binds parameters by position, not by name, so values must come in the same
            ' order as the ? marks. With no values, as in remov_Click, the statement runs with no
            ' parameters.
            For Each v As Object In values
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub CostAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CostAdd.Click
        ' The insert has no column list, so PLCost must have exactly these two columns in this
        ' order. Val turns amount text into a number, so "12abc" gives 12 and empty text gives 0.
        PLListSave("insert into PLCost values(?,?)", costAc.Text, Val(costAmt.Text))
        LoanShow_Click(sender, e)
    End Sub

    Private Sub CostRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CostRemo.Click
        ' Every PLCost row with this AcName is deleted, so duplicate names all go at once.
        PLListSave("delete from PLCost where AcName=?", costAc.Text)
        LoanShow_Click(sender, e)
    End Sub

    Private Sub SalAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalAdd.Click
        PLListSave("insert into PLSalary values(?,?)", salAc.Text, Val(salAmt.Text))
        LiabShow_Click(sender, e)
    End Sub

    Private Sub SalRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalRemo.Click
        PLListSave("delete from PLSalary where AcName=?", salAc.Text)
        LiabShow_Click(sender, e)
    End Sub

    Private Sub ExpAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpAdd.Click
        ' PLExp takes a third value, lna.Text, which dg4_CellClick fills back from column 2.
        PLListSave("insert into PLExp values(?,?,?)", expAc.Text, Val(expAmt.Text), lna.Text)
        DepoShow_Click(sender, e)
    End Sub

    Private Sub ExpRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpRemo.Click
        PLListSave("delete from PLExp where AcName=?", expAc.Text)
        DepoShow_Click(sender, e)
    End Sub

    Private Sub BankAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankAdd.Click
        PLListSave("insert into PLBank values(?,?)", BankAc.Text, Val(BankAmt.Text))
        BankShow_Click(sender, e)
    End Sub

    Private Sub BankRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankRemo.Click
        PLListSave("delete from PLBank where AcName=?", BankAc.Text)
        BankShow_Click(sender, e)
    End Sub

    ''' <summary>Removes the saved P&amp;L (the PLpint row that Reset and Print read).</summary>
    Private Sub remov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles remov.Click
        ' Button1, Yes, is the default. Only an explicit No cancels.
        If (MessageBox.Show("Confirm Remove PL A/c?", "Delete", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1) = DialogResult.No) Then
            Exit Sub
        End If
        ' The delete has no where clause, so it removes every PLpint row.
        PLListSave("delete from PLpint")
    End Sub

    ' A row click puts the row back into its list's fields, so Remove takes that account.
    Private Sub dg2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellClick, dg2.CellContentClick
        ' A RowIndex of -1 is a header click, and the last grid row is skipped too. Both click
        ' events are handled, so one click can run this twice, and it writes the same values each
        ' time.
        If e.RowIndex < 0 Or e.RowIndex = dg2.RowCount - 1 Then Exit Sub
        costAc.Text = dg2(0, e.RowIndex).Value.ToString
        costAmt.Text = dg2(1, e.RowIndex).Value.ToString
    End Sub

    Private Sub dg3_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellClick, dg3.CellContentClick
        If e.RowIndex < 0 Or e.RowIndex = dg3.RowCount - 1 Then Exit Sub
        salAc.Text = dg3(0, e.RowIndex).Value.ToString
        salAmt.Text = dg3(1, e.RowIndex).Value.ToString
    End Sub

    Private Sub dg4_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg4.CellClick, dg4.CellContentClick
        If e.RowIndex < 0 Or e.RowIndex = dg4.RowCount - 1 Then Exit Sub
        expAc.Text = dg4(0, e.RowIndex).Value.ToString
        expAmt.Text = dg4(1, e.RowIndex).Value.ToString
        ' The third column goes back into lna, so Add re-inserts the same three values.
        lna.Text = dg4(2, e.RowIndex).Value.ToString
    End Sub

    Private Sub dg5_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg5.CellClick, dg5.CellContentClick
        If e.RowIndex < 0 Or e.RowIndex = dg5.RowCount - 1 Then Exit Sub
        BankAc.Text = dg5(0, e.RowIndex).Value.ToString
        BankAmt.Text = dg5(1, e.RowIndex).Value.ToString
    End Sub
End Class
