' Builds a day-by-day stock ledger for one register, then summarises a list of registers over a
' chosen date range for a printed report. stockCommNew reads a register's stored rows and walks
' from its first date to today. Each day's closing figures become the next day's opening, and the
' days are written into a matching Stock...Temp table. Button2_Click collects names into arr from
' index 1, and stockCopyLocatNew reads each name's Temp table between dp1 and dp2 and writes one
' summary row per name into RateAmtTempNew. The form's shared fields (cn, st, cmd, adp, r, p, arr)
' carry the connection and intermediate state between these steps.
Imports System.Data.OleDb
Partial Public Class StockRegNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the ledger for the register named by chh. Each run creates or empties the Temp
    ''' table first, so the ledger holds only the latest run. If the register can't be read or has
    ''' no rows, the method shows a message and exits, since row 0 supplies the opening balance.
    ''' </summary>
    Sub stockCommNew(ByVal chh As String)
        Try
            Dim dstock As New DataSet
            Dim registerTable, tempTable As String

            Try
                If cn.State = ConnectionState.Closed Then cn.Open()
                ' The register and its ledger are named from the site and item, so the names are
                ' quoted to keep spaces in them.
                registerTable = New OleDbCommandBuilder().QuoteIdentifier("stock" + chh, cn)
                tempTable = New OleDbCommandBuilder().QuoteIdentifier("Stock" + chh + "Temp", cn)
                ' CREATE TABLE fails when the ledger table already exists; the Catch then deletes
                ' its rows instead, so either way the ledger starts empty.
                Try
                    st = "CREATE TABLE " + tempTable + " (SDate text ,OpeBag number,OpeQty number,OpeRat number,OpeAmt number,PurBag number,PurQty number,PurRat number,PurAmt number," + _
                            "IssBag number,IssQty number,IssRat number,IssAmt number,CloBag number,CloQty number,CloRat number,CloAmt number)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    st = "delete from " + tempTable
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                ' Ordering by CDate(SDate) sorts the text dates as dates, so the day walk below
                ' meets stored rows in calendar order.
                If startDat = "" Then
                    st = "select * from " + registerTable + " order by CDate(SDate)"
                Else
                    st = "select * from " + registerTable + " where CDate(SDate)<=CDate(?)   order by CDate(SDate)"
                End If
                adp = New OleDbDataAdapter(st, cn)
                ' The upper bound is dp.Text. The register holds only its own pair's rows, from that
                ' pair's opening date on, so startDat (the last pair's) is no lower bound here.
                ' With no startDat, every stored row is read.
                If startDat <> "" Then
                    adp.SelectCommand.Parameters.AddWithValue("?", dp.Text)
                End If
                dstock = New DataSet
                ' r keeps the stored row count; the day walk uses it to tell when stored rows have
                ' run out.
                r = adp.Fill(dstock, "cha")
                If r = 0 Then
                    MsgBox("" + chh + " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("" + chh + "  has not been set with Opening Balance. At first Set Opening Balance.")
                Exit Sub
            End Try

            ' Today is built as dd-MM-yyyy text, the same form as SDate, and parsed back so that
            ' the walk ends on today.
            Dim toda As String = Format(Date.Now.Day, "00") + "-" + Format(Date.Now.Month, "00") + "-" + Format(Date.Now.Year, "0000")

            Dim d0, d1 As Date
            d0 = dstock.Tables("cha").Rows(0).Item(0).ToString
            d1 = CDate(toda)

            ' The day count includes both ends: a first stored row two days before today gives
            ' DateDiff 2 and nod 3, so days 0, 1 and 2 are produced. The array's upper bound is
            ' nod, so it has nod+1 entries, and the last is never filled or written.
            Dim nod As Integer = DateDiff(DateInterval.Day, d0, d1) + 1

            Dim commNew(nod) As commNew


            ' Day 0 takes all of its figures straight from the first stored row, which acts as the
            ' opening balance.
            commNew(0).sdat = dstock.Tables("cha").Rows(0).Item(0).ToString
            commNew(0).opeBag = dstock.Tables("cha").Rows(0).Item(1).ToString
            commNew(0).opeQty = dstock.Tables("cha").Rows(0).Item(2).ToString
            commNew(0).opeRat = dstock.Tables("cha").Rows(0).Item(3).ToString
            commNew(0).opeAmt = dstock.Tables("cha").Rows(0).Item(4).ToString

            commNew(0).purBag = dstock.Tables("cha").Rows(0).Item(5).ToString
            commNew(0).purQty = dstock.Tables("cha").Rows(0).Item(6).ToString
            commNew(0).purRat = dstock.Tables("cha").Rows(0).Item(7).ToString
            commNew(0).purAmt = dstock.Tables("cha").Rows(0).Item(8).ToString

            commNew(0).issBag = dstock.Tables("cha").Rows(0).Item(9).ToString
            commNew(0).issQty = dstock.Tables("cha").Rows(0).Item(10).ToString
            commNew(0).issRat = dstock.Tables("cha").Rows(0).Item(11).ToString
            commNew(0).issAmt = dstock.Tables("cha").Rows(0).Item(12).ToString


            ' Closing = opening + purchase - issue, applied the same way to bags, quantity, rate
            ' and amount. For example, opening 10 bags, purchase 5 and issue 3 give closing 12.
            commNew(0).cloBag = commNew(0).opeBag + commNew(0).purBag - commNew(0).issBag
            commNew(0).cloQty = commNew(0).opeQty + commNew(0).purQty - commNew(0).issQty
            commNew(0).cloRat = commNew(0).opeRat + commNew(0).purRat - commNew(0).issRat
            commNew(0).cloAmt = commNew(0).opeAmt + commNew(0).purAmt - commNew(0).issAmt


            ' p indexes the next stored row not yet matched to a day; row 0 has already been used
            ' for day 0.
            p = 1
            Dim i As Integer
            For i = 1 To nod - 1
                Dim d11 As Date
                d11 = d0.AddDays(i)
                ' The date string uses the stored day-month-year text format, so it can equal a
                ' stored SDate; otherwise the day counts as having no movement.
                Dim da1 As String = d11.ToString("dd-MM-yyyy")
                Dim dastock1, dabag1, daqty1, darat1, daamt1 As String
                Dim daissbag1, daissqty1, daissrat1, daissamt1 As String
                ' Once p reaches r, the day's own date is used as the match and all movements are
                ' zero, so the day just carries the balance forward.
                If p < r Then
                    dastock1 = dstock.Tables("cha").Rows(p).Item(0).ToString
                    dabag1 = dstock.Tables("cha").Rows(p).Item(5).ToString
                    daqty1 = dstock.Tables("cha").Rows(p).Item(6).ToString
                    darat1 = dstock.Tables("cha").Rows(p).Item(7).ToString
                    daamt1 = dstock.Tables("cha").Rows(p).Item(8).ToString

                    daissbag1 = dstock.Tables("cha").Rows(p).Item(9).ToString
                    daissqty1 = dstock.Tables("cha").Rows(p).Item(10).ToString
                    daissrat1 = dstock.Tables("cha").Rows(p).Item(11).ToString
                    daissamt1 = dstock.Tables("cha").Rows(p).Item(12).ToString
                Else
                    dastock1 = da1
                    dabag1 = 0
                    daqty1 = 0
                    darat1 = 0
                    daamt1 = 0

                    daissbag1 = 0
                    daissqty1 = 0
                    daissrat1 = 0
                    daissamt1 = 0
                End If

                ' Each day opens at the previous day's closing, so balances chain through the
                ' whole range.
                commNew(i).sdat = da1
                commNew(i).opeBag = commNew(i - 1).cloBag
                commNew(i).opeQty = commNew(i - 1).cloQty
                commNew(i).opeRat = commNew(i - 1).cloRat
                commNew(i).opeAmt = commNew(i - 1).cloAmt
                ' A stored row is used only when its SDate text equals the day's text, and p then
                ' advances by one. Stored rows are therefore expected one per date in ascending
                ' order. A row whose text never matches holds p on it, and the rows after it are
                ' not reached.
                If da1 = dastock1 Then

                    commNew(i).purBag = dabag1
                    commNew(i).purQty = daqty1
                    commNew(i).purRat = darat1
                    commNew(i).purAmt = daamt1

                    commNew(i).issBag = daissbag1
                    commNew(i).issQty = daissqty1
                    commNew(i).issRat = daissrat1
                    commNew(i).issAmt = daissamt1

                    commNew(i).cloBag = commNew(i).opeBag + commNew(i).purBag - commNew(i).issBag
                    commNew(i).cloQty = commNew(i).opeQty + commNew(i).purQty - commNew(i).issQty
                    commNew(i).cloRat = commNew(i).opeRat + commNew(i).purRat - commNew(i).issRat
                    commNew(i).cloAmt = commNew(i).opeAmt + commNew(i).purAmt - commNew(i).issAmt

                    p += 1
                Else
                    commNew(i).purBag = 0
                    commNew(i).purQty = 0
                    commNew(i).purRat = 0
                    commNew(i).purAmt = 0

                    commNew(i).issBag = 0
                    commNew(i).issQty = 0
                    commNew(i).issRat = 0
                    commNew(i).issAmt = 0

                    commNew(i).cloBag = commNew(i).opeBag + commNew(i).purBag - commNew(i).issBag
                    commNew(i).cloQty = commNew(i).opeQty + commNew(i).purQty - commNew(i).issQty
                    commNew(i).cloRat = commNew(i).opeRat + commNew(i).purRat - commNew(i).issRat
                    commNew(i).cloAmt = commNew(i).opeAmt + commNew(i).purAmt - commNew(i).issAmt
                End If
            Next

            Dim j As Integer
            ' Writes days 0 to nod-1 in the Temp table's column order. The date goes in as a
            ' parameter, and the figures are joined into the SQL text.
            For j = 0 To nod - 1
                Try
                    st = "insert into " + tempTable + " " _
                        + "values(" _
                        + "?," _
                        + commNew(j).opeBag.ToString + "," _
                        + commNew(j).opeQty.ToString + "," _
                        + commNew(j).opeRat.ToString + "," _
                        + commNew(j).opeAmt.ToString + "," _
                        + commNew(j).purBag.ToString + "," _
                        + commNew(j).purQty.ToString + "," _
                        + commNew(j).purRat.ToString + "," _
                        + commNew(j).purAmt.ToString + "," _
                        + commNew(j).issBag.ToString + "," _
                        + commNew(j).issQty.ToString + "," _
                        + commNew(j).issRat.ToString + "," _
                        + commNew(j).issAmt.ToString + "," _
                        + commNew(j).cloBag.ToString + "," _
                        + commNew(j).cloQty.ToString + "," _
                        + commNew(j).cloRat.ToString + "," _
                        + commNew(j).cloAmt.ToString + ")"

                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", commNew(j).sdat)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' A failed insert reports the date and register and moves on, so one bad day
                    ' leaves a gap rather than stopping the ledger.
                    MsgBox("" + commNew(j).sdat + " * " & chh & "*" & ex.ToString())
                End Try
            Next
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString())
        Finally
            ' The connection is closed on every exit, including the early Exit Sub returns after a
            ' failed or empty read.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the contents of RateAmtTempNew with one summary row per name in arr for the range
    ''' dp1 to dp2. Each name's figures come from the Temp ledger that stockCommNew writes under the
    ''' same name.
    ''' </summary>
    Sub stockCopyLocatNew()
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from RateAmtTempNew"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim j As Integer
            ' Starts at 1 because Button2_Click leaves arr(0) empty.
            For j = 1 To arr.Length - 1
                Try
                    Dim str1 As String = arr(j)
                    st = "select * from " + New OleDbCommandBuilder().QuoteIdentifier("Stock" + str1 + "Temp", cn) + " where CDate(SDate) between CDate(?) and CDate(?) order by CDate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    Dim dsg As New DataSet
                    Dim cnt As Integer = adp.Fill(dsg, "cha")

                    Dim obq, orq, ooq, oaq As Double
                    ' The first row in range gives the opening figures. With no row in range,
                    ' Rows(0) throws, and the Catch below reports it and skips this name.
                    obq = dsg.Tables("cha").Rows(0).Item(1).ToString
                    orq = dsg.Tables("cha").Rows(0).Item(2).ToString
                    ooq = dsg.Tables("cha").Rows(0).Item(3).ToString
                    oaq = dsg.Tables("cha").Rows(0).Item(4).ToString

                    Dim bg, rc1, or1, oa As Double
                    bg = 0
                    rc1 = 0
                    or1 = 0
                    oa = 0

                    Dim ibg, irc, ior, ioa As Double
                    ibg = 0
                    irc = 0
                    ior = 0
                    ioa = 0

                    Dim v As Integer
                    ' Purchases and issues are summed over every day in range. For example, an
                    ' opening of 10 bags, purchases of 5 and 3 and an issue of 4 give closing 14.
                    For v = 0 To cnt - 1
                        bg = bg + dsg.Tables("cha").Rows(v).Item(5).ToString
                        rc1 = rc1 + dsg.Tables("cha").Rows(v).Item(6).ToString
                        or1 = or1 + dsg.Tables("cha").Rows(v).Item(7).ToString
                        oa = oa + dsg.Tables("cha").Rows(v).Item(8).ToString

                        ibg = ibg + dsg.Tables("cha").Rows(v).Item(9).ToString
                        irc = irc + dsg.Tables("cha").Rows(v).Item(10).ToString
                        ior = ior + dsg.Tables("cha").Rows(v).Item(11).ToString
                        ioa = ioa + dsg.Tables("cha").Rows(v).Item(12).ToString
                    Next
                    Dim cbq = obq + bg - ibg
                    Dim crq = orq + rc1 - irc
                    Dim cor = ooq + or1 - ior
                    Dim coa = oaq + oa - ioa

                    ' The name is split at its first underscore: the part before goes to sta, the
                    ' part after to sta1. A name with no underscore makes IndexOf return -1,
                    ' Substring throws, and that name is skipped through the Catch.
                    Dim sta As String = str1.Substring(0, str1.IndexOf("_"))
                    Dim sta1 As String = str1.Substring(str1.IndexOf("_") + 1)

                    ' sta1 fills the first value and sta the second. The sixteen figures follow in
                    ' opening, purchase, issue and closing order, then seven empty text columns.
                    st = "Insert into RateAmtTempNew values(?,?," + obq.ToString + "," + orq.ToString + "," + ooq.ToString + "," + oaq.ToString + "," + bg.ToString + "," + rc1.ToString + "," + or1.ToString + "," + oa.ToString + "," + ibg.ToString + "," + irc.ToString + "," + ior.ToString + "," + ioa.ToString + "," + cbq.ToString + "," + crq.ToString + "," + cor.ToString + "," + coa.ToString + ",'','','','','','','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", sta1)
                    cmd.Parameters.AddWithValue("?", sta)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally

                End Try
            Next
            ' Runs once after the loop with no WHERE, so every summary row gets the same range
            ' text in FromDate and the same Remark.
            st = "update RateAmtTempNew set FromDate=?,Remark=' Stock Report '"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text + " To " + dp2.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills God with distinct site names and cnam with distinct commodities from CommoLocation.
    ''' Fill opens and closes cn itself when it is closed.
    ''' </summary>
    Private Sub StockReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        st = "select distinct SiteName from CommoLocation  order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        God.Items.Clear()
        Dim v As Integer
        For v = 0 To r - 1
            God.Items.Add(ds1.Tables("cha").Rows(v).Item(0).ToString)
        Next v


        st = "select distinct Commodity from CommoLocation  order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cnam.Items.Clear()
        Dim v1 As Integer
        For v1 = 0 To r - 1
            cnam.Items.Add(ds1.Tables("cha").Rows(v1).Item(0).ToString)
        Next v1

    End Sub

    ''' <summary>
    ''' Shared by Button2 and balALL. Collects the first column of every row in stock into arr,
    ''' builds the summary and opens the report.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, balALL.Click

        Try

            st = "select * from stock order by Item_Name"
            adp = New OleDbDataAdapter(st, cn)

            Dim dsg As New DataSet

            Dim cnt As Integer = adp.Fill(dsg, "cha")

            If cnt = 0 Then
                MsgBox("Create Stock Register First.")
                Exit Sub
            End If


            ' arr(0) stays empty and names fill from index 1, matching the loop in
            ' stockCopyLocatNew; three stock rows leave arr with upper bound 3.
            ReDim arr(0)
            Dim c1 As Integer = 0
            Dim v As Integer
            For v = 0 To cnt - 1
                c1 += 1
                ReDim Preserve arr(c1)
                arr(c1) = dsg.Tables("cha").Rows(v).Item(0).ToString
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
            ' A failed read returns before the summary and the report run.
            Exit Sub
        End Try

        stockCopyLocatNew()

        ' Type and stPrint are set before RepotPRINT is created and shown; stPrint selects the
        ' summary rows ordered by Commodity.
        Type = "weekALL"
        stPrint = "select * from RateAmtTempNew order by Commodity"
        Dim repot As New RepotPRINT
        repot.Show()
    End Sub


    Private Sub comSto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comSto.Click

    End Sub
End Class
