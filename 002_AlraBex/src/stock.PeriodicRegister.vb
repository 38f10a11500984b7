' Keeps a daily stock ledger for each commodity in an OleDb database and reports on it for the
' date range taken from dp1 and dp2. creat_Click rebuilds every commodity's Temp ledger through
' stockComm. stockComm fills each calendar day from the stored stock rows and carries a running
' opening and closing balance. periodic_Click then stamps and totals one commodity's ledger for
' the range, which enables perrepo_Click to copy those rows into stockPrint for the report form,
' and stockCopy writes a summary of every commodity into CommoStockTemp. All of them share the
' form-level connection cn and the st, cmd and adp fields, and all get their table names from
' StockTable.
Imports System.Data.OleDb
Partial Public Class stock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the remark and period label onto the commodity's Temp ledger, then loads the rows
    ''' dated between dp1 and dp2 and totals them. The opening comes from the first row only, while
    ''' production and deliveries are summed over all rows; for example an opening of 100,
    ''' productions of 20 and 30 and deliveries of 10 and 15 give 50 produced, 25 delivered and a
    ''' closing of 125.
    ''' </summary>
    Private Sub periodic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles periodic.Click
        If cnam.Text = "" Then
            MsgBox("Commodity Name Empty.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The update has no WHERE clause, so every row of the ledger, including rows outside
            ' the range, gets the same Remark and Period; perrepo_Click later copies these columns
            ' into stockPrint.
            st = "update " + StockTable(cnam.Text, "Temp") + " set Remark=?, period=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Remark", cMon.Text)
            cmd.Parameters.AddWithValue("@period", cWee.Text + " ( From " + dp1.Text + " To " + dp2.Text + " )")
            cmd.ExecuteNonQuery()
            cn.Close()

            st = "select * from " + StockTable(cnam.Text, "Temp") + " where cdate(SDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(SDate)"
            ' The connection was closed just above; the adapter's Fill opens a closed connection
            ' itself and closes it again afterwards.
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim i As Integer = adp.Fill(ds, "cha")

            Dim open As Double = 0
            Dim rec As Double = 0
            Dim tot As Double
            Dim deli As Double = 0
            Dim clos As Double

            ' With no rows in the range the opening stays 0 and the loop runs zero times, so every
            ' total shows 0.
            If i <> 0 Then
                ' Column indexes follow the Temp table layout created in stockComm: 1 is Opening,
                ' 2 Production and 4 Delivered.
                open = CDbl(ds.Tables("cha").Rows(0)(1).ToString())
            End If

            For k = 0 To i - 1
                rec = rec + CDbl(ds.Tables("cha").Rows(k)(2).ToString())
                ' Val yields 0 for text it cannot read as a number, whereas CDbl in the line above
                ' throws and lands in the Catch.
                deli = deli + Val(ds.Tables("cha").Rows(k)(4).ToString())
            Next
            tot = open + rec
            clos = tot - deli

            tpro.Text = rec
            tdeli.Text = deli
            tclo.Text = clos
            co.Text = i
            dg1.DataSource = ds
            dg1.DataMember = "cha"

        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            cn.Close()
        End Try
        ' The print button is enabled even when the query failed, because this line sits after the
        ' Try block.
        perrepo.Enabled = True
    End Sub

    ''' <summary>
    ''' Prints the range by copying its ledger rows into the shared stockPrint table, tagging them
    ''' with the commodity name and passing the query to RepotPRINT through stPrint. Type is set to
    ''' the Paddy variant when the name contains PADDY in any letter case.
    ''' </summary>
    Private Sub perrepo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles perrepo.Click
        If cnam.Text.ToUpper.Contains("PADDY") Then
            Type = "stockcommPaddy"
        Else
            Type = "stockcomm"
        End If
        If cnam.Text = "" Then
            MsgBox("Empty Commodity.")
            Exit Sub
        End If
        Try
            st = "select * from " + StockTable(cnam.Text, "Temp") + " where cdate(SDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(SDate)"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            ' The range is read here only to refuse printing when it holds no rows; the data set
            ' is not used after this check.
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox("At First Display Report. Then Print.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' stockPrint is emptied before each copy, so it holds just the rows of this printout.
            st = "delete from stockPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into stockPrint select SDate,Opening,Production,Total,Delivered,Closing,Remark,Period from " + StockTable(cnam.Text, "Temp") + " where cdate(SDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(SDate)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Commodity is not among the copied columns, so it is filled in for all rows
            ' afterwards.
            st = "update  stockPrint set Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Commodity", cnam.Text)
            cmd.ExecuteNonQuery()
            cn.Close()
            st = "select * from stockPrint"
            stPrint = st
            Dim repo As New RepotPRINT
            repo.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Disabling the button means periodic_Click has to run again before the next print.
        perrepo.Enabled = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Binding an empty DataSet clears the grid.
        ds1 = New DataSet
        dg1.DataSource = ds1

    End Sub

    Private Sub dp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dp1.ValueChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the Temp ledger of every commodity listed in Commo. The opening balance date is
    ''' read from the fourth column of the first Commo row into startDat, which stockComm uses as
    ''' its lower bound; without that date the rebuild is refused.
    ''' </summary>
    Private Sub creat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creat.Click
        If cnam.Text = "Milling" Then
            MsgBox("Use Milling Menu for Milling Stock.")
            Exit Sub
        End If
        ds1 = New DataSet
        st = "select * from Commo"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        If Not r = 0 Then
            startDat = ds1.Tables("cha").Rows(0)(3).ToString
        End If
        If Not startDat = Nothing Then
            MsgBox("Current Opening Balance Date =" + startDat)
        Else
            MsgBox("First Set Opening Balance Date from 'Set Date for Opening Balance' Option.")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        st = "select * from commo"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        Dim j As Integer = adp.Fill(ds, "cha")

        ' An exception for one commodity is discarded and the loop moves on to the next, so the
        ' success message appears either way.
        For i = 0 To j - 1
            Try
                Dim cha As String
                cha = ds.Tables("cha").Rows(i)(0).ToString
                stockComm(cha)
            Catch ex As Exception

            End Try
        Next
        Me.Cursor = Cursors.Default
        MsgBox(" Account Successfully Created.")
    End Sub
    ''' <summary>
    ''' Regenerates one commodity's Temp ledger as one row per calendar day, from the first stored
    ''' record up to today. The source table is stock plus the name with no suffix. Its rows are
    ''' read with column 0 as the date, 1 as opening, 2 as receipts and 3 as deliveries, which is a
    ''' different column order from the Temp layout.
    ''' </summary>
    Public Sub stockComm(ByVal chh As String)
        Try
            Dim com(), ch, repchi, chit, deli, curdate As String
            Dim z As Integer
            Dim u, firs, lastd As Date
            Dim c As Integer
            Dim rep() As comm
            Dim ds As New DataSet
            Try
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' Emptying the Temp table fails when the table does not exist yet, and that
                ' failure is the cue to create it with the eight columns that the other handlers
                ' index by position.
                Try
                    st = "delete from " + StockTable(chh, "Temp")
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "CREATE TABLE " + StockTable(chh, "Temp") + " (SDate text,Opening number,Production number,Total number,Delivered number,Closing number,Remark Text,Period Text)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                ' startDat is the shared opening balance date set in creat_Click; rows dated
                ' before it are skipped.
                If startDat = "" Then
                    st = "select * from " + StockTable(chh, "") + " order by cdate(SDate)"
                Else
                    st = "select * from " + StockTable(chh, "") + " where cdate(SDate)>=cdate('" + startDat + "')  order by cdate(SDate)"
                End If

                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet
                r = adp.Fill(ds, "cha")

                If r = 0 Then
                    MsgBox("" + chh + " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("" + chh + "  has not been set with Opening Balance. At first Set Opening Balance.")
                ' Exit Sub inside the Try still runs the outer Finally, so the connection is
                ' closed.
                Exit Sub
            End Try
            com = New String(4) {}
            com(0) = Format(Date.Now.Day, "00")
            com(1) = "-"
            com(2) = Format(Date.Now.Month, "00")
            com(3) = "-"
            com(4) = Format(Date.Now.Year, "0000")
            ' Today's date is built as day-month-year text with a two-digit day and month and a
            ' four-digit year, then converted to a Date for lastd under the current culture.
            curdate = com(0) + com(1) + com(2) + com(3) + com(4)
            firs = ds.Tables("cha").Rows(0)(0).ToString()
            lastd = curdate
            ' z counts days including both ends: a first record three days before today gives z =
            ' 4, and rows 0 to 3 are built and inserted.
            z = DateDiff(DateInterval.Day, firs, lastd) + 1

            ReDim rep(z)
            rep(0).sdat = ds.Tables("cha").Rows(0)(0).ToString()
            rep(0).open = CDbl(ds.Tables("cha").Rows(0)(1).ToString())
            rep(0).rece = CDbl(ds.Tables("cha").Rows(0)(2).ToString())
            rep(0).tota = rep(0).open + rep(0).rece
            rep(0).deli = CDbl(ds.Tables("cha").Rows(0)(3).ToString())
            rep(0).clos = rep(0).tota - rep(0).deli
            ' p is the index of the next unmatched record and c is the number of records read; row
            ' 0 has already consumed record 0.
            p = 1

            c = r
            For i = 1 To z - 1
                u = firs.AddDays(i)
                '  matching date
                ch = u.ToString.Substring(0, 10)
                If p < c Then
                    repchi = ds.Tables("cha").Rows(p)(0).ToString()
                    chit = ds.Tables("cha").Rows(p)(2).ToString()
                    deli = ds.Tables("cha").Rows(p)(3).ToString()
                Else
                    repchi = ch
                    chit = 0
                    deli = 0
                End If
                rep(i).sdat = ch
                ' Each day opens with the previous day's closing, so on a day without a record the
                ' closing equals the opening.
                rep(i).open = rep(i - 1).clos
                ' totalise
                If ch = repchi Then
                    rep(i).rece = chit
                    rep(i).tota = rep(i).open + rep(i).rece
                    rep(i).deli = deli
                    rep(i).clos = rep(i).tota - rep(i).deli
                    p = p + 1
                Else
                    rep(i).rece = 0
                    rep(i).tota = rep(i).open + rep(i).rece
                    rep(i).deli = 0
                    rep(i).clos = rep(i).tota - rep(i).deli
                End If

            Next
            For i = 0 To z - 1
                Try
                    ' No rows are inserted for Milling here; its stock is handled from its own
                    ' menu.
                    If chh = "Milling" Then
                        Continue For
                    End If

                    ' Each row is inserted on its own; a failed insert stops the rebuild and is reported.
                    st = "insert into " + StockTable(chh, "Temp") + " values('" + rep(i).sdat + "'," + CStr(rep(i).open) + "," + CStr(rep(i).rece) + "," + CStr(rep(i).tota) + "," + CStr(rep(i).deli) + "," + CStr(rep(i).clos) + ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Throw
                End Try

            Next

        Catch ex As Exception
            ' Any failure, including a rethrown insert error, is shown here, and the Finally then
            ' closes the connection.
            MsgBox(" Selection Error" + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Builds a bracketed table name from the prefix stock, the commodity name and a suffix; for
    ''' example Rice with Temp gives [stockRiceTemp]. A name holding a square bracket is rejected
    ''' with ArgumentException, since a bracket inside the name would end the quoted identifier
    ''' early.
    ''' </summary>
    Private Function StockTable(ByVal name As String, ByVal suffix As String) As String
        Dim t As String = "stock" + name + suffix
        If t.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("Invalid commodity name: " + name)
        End If
        Return "[" + t + "]"
    End Function
    ''' <summary>
    ''' Writes one summary row per commodity into CommoStockTemp for the dp1 to dp2 range. It takes
    ''' the opening from the first row and sums production and deliveries over all rows, the same
    ''' way periodic_Click does. A commodity with no rows in the range throws when row 0 is read;
    ''' its message is shown and the loop moves on to the next commodity.
    ''' </summary>
    Public Sub stockCopy()
        Dim deli, oclo, dpro, opro, dclo, oclovar As Double
        Dim openar, deliar As String
        Dim closa As Double
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from commo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim j As Integer = adp.Fill(ds, "cha")

            For i = 0 To j - 1
                Try
                    Dim cha As String
                    cha = ds.Tables("cha").Rows(i)(0).ToString
                    st = "select * from " + StockTable(cha, "Temp") + " where cdate(SDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds1 As New DataSet
                    Dim i1 As Integer = adp.Fill(ds1, "cha")
                    Dim open1 As Double
                    Dim prod As Double
                    Dim total As Double
                    open1 = CDbl(ds1.Tables("cha").Rows(0)(1).ToString())
                    ' The accumulators are reset for each commodity so that totals do not carry
                    ' over from the previous one.
                    prod = 0
                    dpro = 0
                    deli = 0
                    opro = 0
                    dclo = 0
                    oclovar = 0
                    openar = ""
                    deliar = ""

                    For k = 0 To i1 - 1
                        prod = prod + CDbl(ds1.Tables("cha").Rows(k)(2).ToString())
                        dpro = dpro + Val(ds1.Tables("cha").Rows(k)(4).ToString())
                    Next

                    total = open1 + prod + oclo
                    closa = total - (dpro + deli + oclovar)
                    ' OleDb binds ? markers by position, not by name, so the AddWithValue calls
                    ' must stay in the column order of CommoStockTemp; dp1 is written both as the
                    ' row date and as the start of the range.
                    st = "Insert into CommoStockTemp values(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@p1", cha)
                    cmd.Parameters.AddWithValue("@p2", dp1.Text)
                    cmd.Parameters.AddWithValue("@p3", open1)
                    cmd.Parameters.AddWithValue("@p4", prod)
                    cmd.Parameters.AddWithValue("@p5", total)
                    cmd.Parameters.AddWithValue("@p6", dpro)
                    cmd.Parameters.AddWithValue("@p7", oclovar)
                    cmd.Parameters.AddWithValue("@p8", closa)
                    cmd.Parameters.AddWithValue("@p9", dp1.Text)
                    cmd.Parameters.AddWithValue("@p10", dp2.Text)
                    cmd.Parameters.AddWithValue("@p11", opro)
                    cmd.Parameters.AddWithValue("@p12", openar)
                    cmd.Parameters.AddWithValue("@p13", dclo)
                    cmd.Parameters.AddWithValue("@p14", deliar)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


End Class
