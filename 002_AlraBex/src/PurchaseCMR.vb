' Records CMR paddy purchase receipts on a Windows form backed by an OleDb database. Item lines go
' into CMRPaddyITEM under an existing CMRPaddyMaster receipt, and each save posts journal rows
' into per-ledger tables named "L" plus a ledger id. Saving an item runs a fixed chain: check the
' amount, confirm the seller ledger and the master receipt, insert the item, reload the grid and
' totals, post the commodity entry, rewrite the seller's entry through finalS_Click, then refresh
' receipt numbers through cnew_Click. The methods share the fields st, adp, cmd, ds1, dsDepo, r
' and cn, so each call overwrites what the previous one left there.
Imports System.Data.OleDb
Partial Public Class PurchaseCMR
    Inherits System.Windows.Forms.Form

    Public WithEvents trd1 As System.Windows.Forms.RadioButton
    Public WithEvents toAcno As System.Windows.Forms.ComboBox
    Public WithEvents toBan As System.Windows.Forms.ComboBox
    Public WithEvents toBal As System.Windows.Forms.TextBox
    Public WithEvents dche As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Matches Ledger rows on the current rBuy text and returns 1 when at least one row exists,
    ''' otherwise 0. On 0 it also clears the address box rAdd.
    ''' </summary>
    Public Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=? order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@Lname", rBuy.Text)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If r = 0 Then
            rAdd.Text = ""
            LedgerPresent = 0
        Else
            LedgerPresent = 1

        End If
    End Function
    Private Sub bsave_1_Click(sender As Object, e As EventArgs) Handles bsave_1.Click

        Try
            ' For example, a quantity of 12.5 at rate 2000 gives "25000.00". A parse failure
            ' shows a message, and nothing is saved.
            camt.Text = Format(totQ.Text * crat.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrong Data Input.")
            Exit Sub
        End Try

        Try
            Dim id As Integer
            Dim lfl As Integer
            ' The seller must already have a ledger, because finalS_Click later writes into that
            ' ledger's own table.
            lfl = LedgerPresent(rBuy.Text)
            If lfl = 0 Then
                MsgBox("Seller is New One. At first Create its Ledger.")
                Exit Sub
            End If
            ' Each Exit Sub below still passes through Finally, so the connection opened here is
            ' always closed on the way out.
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select  * from CMRPaddyMaster where Receipt_NO=?"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Receipt_NO", rNo.Text)
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            ' An item line is refused until its receipt number exists in CMRPaddyMaster.
            If r = 0 Then
                MsgBox("At First Save Master Data and Click Refresh Button.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' Values are positional, so the parameter order must follow the table's column order:
            ' receipt, commodity, bags, kg per bag, quantity, rate, amount.
            st = "insert into CMRPaddyITEM values(?,?,?,?,?,?,?)"


            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Receipt_No", rNo.Text)
            cmd.Parameters.AddWithValue("@Commodity", cNam.Text)
            cmd.Parameters.AddWithValue("@Bags", cbag.Text)
            cmd.Parameters.AddWithValue("@KgPerBag", ckg.Text)
            cmd.Parameters.AddWithValue("@Qty", totQ.Text)
            cmd.Parameters.AddWithValue("@Rate", crat.Text)
            cmd.Parameters.AddWithValue("@Amount", camt.Text)
            cmd.ExecuteNonQuery()

            st = "select  * from CMRPaddyItem where Receipt_NO=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Receipt_NO", rNo.Text)

            ' The grid and the totals (totalB, totalQ, gamt) are reloaded from every item of this
            ' receipt, so gamt includes the line just inserted before finalS_Click posts it.
            showItemRows(adp)


            id = LedgerId(cNam.Text)
            If id = 0 Then
                MsgBox(cNam.Text & " Invalid Ledger. Create New Ledger.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' The table name is built from the integer id. For example, id 14 targets table L14.
            ' The amount goes in the sixth value and 0 in the seventh, the reverse of the Dr row
            ' written by finalS_Click.
            st = "insert into L" & id & " values(?,?,'Cr',?,'Purchase Journal',?,0,?)"


            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.Parameters.AddWithValue("@Dat", rdat.Text)
            cmd.Parameters.AddWithValue("@Party", rBuy.Text)
            cmd.Parameters.AddWithValue("@Amount", camt.Text)
            cmd.Parameters.AddWithValue("@Remarks", rrem.Text)
            cmd.ExecuteNonQuery()



            ' After a successful save the item button hides and the master button shows again.
            bsave_1.Visible = False
            saveMaster.Visible = True

            ' finalS_Click reopens the connection if needed and leaves it open. The Finally below
            ' closes it. cnew_Click then picks the next free receipt number.
            finalS_Click(sender, e)
            cnew_Click(sender, e)

        Catch ex As Exception
            MsgBox(cNam.Text & " Already Exist. Improper Data." + Environment.NewLine + ex.ToString)

        Finally
            cn.Close()
        End Try

    End Sub

    Public Sub showItem(ByVal ddd As String)
        st = ddd
        showItemRows(New OleDb.OleDbDataAdapter(st, cn))
    End Sub

    ''' <summary>
    ''' Binds the adapter's result to dg1, shows the row count in co, and sums the bag, quantity and
    ''' amount columns into the total boxes. The adapter and dsDepo fields are replaced here, so
    ''' callers must not rely on their earlier values. Example: rows of 10 bags/12.5/25000 and 5
    ''' bags/6.25/12500 give totalB "15", totalQ "18.75000" and gamt "37500.00".
    ''' </summary>
    Private Sub showItemRows(ByVal itemAdapter As OleDb.OleDbDataAdapter)
        Try
            adp = itemAdapter
            dsDepo = New DataSet
            dg1.DataSource = dsDepo

            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim tqty, tamt As Double
            Dim tbag As Integer
            tqty = 0
            tbag = 0
            tamt = 0


            For i As Integer = 0 To r - 1
                ' Cells are read by position. Bags sum into an Integer, so fractional bag counts
                ' are rounded. A non-numeric cell throws, the Catch shows a message, and the
                ' total boxes keep their earlier text.
                tbag = tbag + (dsDepo.Tables("cha").Rows(i).Item(2).ToString)
                tqty = tqty + (dsDepo.Tables("cha").Rows(i).Item(4).ToString)
                tamt = tamt + dsDepo.Tables("cha").Rows(i).Item(6).ToString
            Next
            totalB.Text = Format(tbag, "0")
            totalQ.Text = Format(tqty, "0.00000")
            gamt.Text = Format(tamt, "0.00")

        Catch ex As Exception
            MsgBox("Totals could not be calculated. Check item data." + Environment.NewLine + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the rNo list with every existing receipt number in ascending order, then proposes the
    ''' next number as the current maximum plus one.
    ''' </summary>
    Private Sub cnew_Click(sender As Object, e As EventArgs) Handles cnew.Click
        st = "select  * from CMRPaddyMaster order by Receipt_No"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rNo.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
        st = "select max(Receipt_No) from CMRPaddyMaster"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' On an empty table max() returns a database null, whose text is empty, so numbering
        ' starts at 1. Otherwise, for example, a maximum of 41 gives 42.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            rNo.Text = 1
        Else
            Dim klk As Integer
            klk = ds1.Tables("cha").Rows(0).Item(0) + 1
            rNo.Text = klk
        End If
    End Sub

    ''' <summary>
    ''' Also handles Form.Load, so opening the form and starting a new receipt run the same reset of
    ''' fields, buttons and lists.
    ''' </summary>
    Private Sub new_inv_Click(sender As Object, e As EventArgs) Handles new_inv.Click, MyBase.Load
        Panel1.Visible = False
        saveMaster.Visible = True
        finalS.Visible = False
        bsave_1.Visible = True

        Dim da As New DataSet
        dg1.DataSource = da
        vno.Text = ""
        fna.Text = ""
        fadd.Text = ""
        lessQt.Text = "0"
        totQ.Text = "0"
        cNam.Text = "CMRPADDY"
        cqt.Text = "0"
        camt.Text = "0"
        totalQ.Text = "0"
        totalB.Text = 0
        gamt.Text = "0"
        co.Text = 0

        cnew_Click(sender, e)

        st = "select * from CMRPaddyMaster order by fName"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        fna.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            ' Column 7 of each master row fills the fna drop-down. Repeated values are added once
            ' per row.
            fna.Items.Add(ds.Tables("cha").Rows(i).Item(7).ToString)
        Next
        rB.Checked = False
        rN.Checked = False
        lna.Text = ""
    End Sub
    Private Sub Button9_Click(sender As Object, e As EventArgs)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Steps rNo to the previous entry of its list. IndexOf returns -1 for text not in the list, so
    ''' the test i &lt; 1 stops both at the first entry and on unknown text.
    ''' </summary>
    Private Sub downMemo_Click(sender As Object, e As EventArgs) Handles downMemo.Click


        Dim i As Integer
        If rNo.Text = "" Or rNo.Items.Count = 0 Then
            Exit Sub
        End If

        i = rNo.Items.IndexOf(rNo.Text)
        If i < 1 Then
            Exit Sub
        End If
        i = i - 1

        rNo.Text = rNo.Items.Item(i)
    End Sub

    ''' <summary>
    ''' Steps rNo to the next entry. Empty text goes to the first entry. Unknown text gives IndexOf
    ''' -1, which also becomes 0 and goes to the first entry. At the last entry nothing changes.
    ''' </summary>
    Private Sub upMemo_Click(sender As Object, e As EventArgs) Handles upMemo.Click


        Dim dt As Integer
        dt = 0

        If rNo.Items.Count = 0 Then Exit Sub
        Select Case rNo.Text
            Case ""
                dt = 0
            Case Else

                dt = rNo.Items.IndexOf(rNo.Text)
                If dt = rNo.Items.Count - 1 Then Exit Sub

                dt = dt + 1
        End Select
        rNo.Text = rNo.Items.Item(dt)

    End Sub

    ''' <summary>
    ''' The seller list is reloaded from Ledger on every click, so newly created ledgers appear
    ''' without reopening the form.
    ''' </summary>
    Private Sub rBuy_Click(sender As Object, e As EventArgs) Handles rBuy.Click
        st = "select Lname from Ledger"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rBuy.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub rBuy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rBuy.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", rBuy.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                MsgBox(" Invalid Seller Data.", MsgBoxStyle.OkOnly)
                rAdd.Text = ""
                Exit Sub
            End If
            ' Shows column 6 of the first matching Ledger row as the seller's address.
            rAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Joins every master receipt with its item lines for display only. The total boxes are not
        ' recalculated here.
        st = "select  mm.*,Commodity,Bags,KgPerBag,Qty,Rate,Amount,UnloadCharge,TRcharge,NetAmount from CMRPaddyMaster mm,CMRPaddyITEM ii where mm.Receipt_No=ii.Receipt_No"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo

        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
    End Sub

    ' LedgerId and VoucherSave stand once, Shared, in PurchasePaddysReport.Vouchers.vb; VoucherSave runs on this form's vno and rdat.
    Function LedgerId(ByVal ln As String) As Integer
        Return PurchasePaddysReport.LedgerId(ln)
    End Function
    Sub VoucherSave()
        PurchasePaddysReport.VoucherSave(vno, rdat)
    End Sub

    ' The seller's ledger gets the receipt total (gamt) as its Purchase Journal credit.
    Private Sub finalS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles finalS.Click
        ' Runs from its button or at the end of bsave_1_Click. It replaces rather than appends:
        ' deleting earlier Purchase Journal rows with this voucher number first keeps repeated
        ' saves from piling up entries in the seller's ledger.
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim lid As Integer
            lid = LedgerId(rBuy.Text)
            st = "delete from L" & lid & " where vNo=? and vType='Purchase Journal'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            st = "insert into L" & lid & " values(?,?,'Dr',?,'Purchase Journal',0,?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            ' Builds the narration from the receipt and vehicle numbers. For example, receipt 42
            ' and vehicle "WB-1" give "CMR Paddy (Rec.No.-42),Veh-WB-1".
            cmd.Parameters.AddWithValue("?", "CMR Paddy (Rec.No.-" & rNo.Text & "),Veh-" & tno.Text)
            ' The receipt total goes in the seventh value and 0 in the sixth, opposite to the Cr
            ' row inserted in bsave_1_Click.
            cmd.Parameters.AddWithValue("?", gamt.Text)
            cmd.Parameters.AddWithValue("?", rrem.Text)
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Saved Data.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
