' Builds a day-by-day running stock ledger for one commodity, and then a period summary across
' commodities, through OleDb on the shared connection cn. stockCommNew reads the stock<name> table
' and starts from the first stored date. It carries each day's closing bag, quantity and amount
' into the next day's opening, through today, and rewrites Stock<name>Temp with one row per day.
' stockCopyLocatNew reads those Temp tables for each name in arr from index 1 on, totals movements
' between dp1 and dp2, writes one row per name into RateAmtTempNew and shows RepotPRINT, so
' stockCommNew has to run first for each name. Both methods open cn only when it is closed and
' close it in Finally.
Partial Public Class stock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' chh is spliced into table names, so it must form a valid name; an empty startDat selects
    ''' every stored row, otherwise rows from startDat to dp.Text are selected.
    ''' </summary>
    Public Sub stockCommNew(ByVal chh As String)
        Try
            Dim dt, dt1 As Date
            Dim ds As New DataSet

            Dim m, n As Integer

            Try
                ' isopen is True when cn is closed, and only then is it opened; the outer Finally
                ' closes cn on every path, including the early Exit Sub returns.
                Dim isopen As Boolean = cn.State = ConnectionState.Closed
                If isopen = True Then cn.Open()

                Try
                    ' Creating the Temp table fails when it already exists; the Catch then empties
                    ' it instead, so each run starts from an empty table either way.
                    st = "CREATE TABLE Stock" & chh & "Temp " & _
                         "(" & _
                         "SDate text ," & _
                         "OpeBag number," & _
                         "OpeQty number," & _
                         "OpeRat number," & _
                         "OpeAmt number," & _
                         "PurBag number," & _
                         "PurQty number," & _
                         "PurRat number," & _
                         "PurAmt number," & _
                         "IssBag number," & _
                         "IssQty number," & _
                         "IssRat number," & _
                         "IssAmt number," & _
                         "CloBag number," & _
                         "CloQty number," & _
                         "CloRat number," & _
                         "CloAmt number)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "delete from Stock" & chh & "Temp"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                If startDat = "" Then
                    st = "select * from stock" & chh & " order by cdate(SDate)"
                Else
                    st = "select * from stock" & chh & " where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?)   order by cdate(SDate)"
                End If

                adp = New OleDb.OleDbDataAdapter(st, cn)
                If startDat <> "" Then
                    ' OleDb matches ? placeholders by position, so the start date must be added
                    ' before the end date.
                    adp.SelectCommand.Parameters.AddWithValue("@startDat", startDat)
                    adp.SelectCommand.Parameters.AddWithValue("@endDat", dp.Text)
                End If
                ds = New DataSet
                r = adp.Fill(ds, "cha")
                If r = 0 Then
                    MsgBox("" & chh & " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If

            Catch ex As Exception
                ' Any failure above, such as a missing stock table, is reported as a missing
                ' opening balance and ends the method.
                MsgBox("" & chh & "  has not been set with Opening Balance. At first Set Opening Balance.")
                Exit Sub
            End Try

            ' Today's date is built as dd-MM-yyyy and parsed back with CDate, so the result
            ' depends on the current culture reading that order.
            Dim aa As String = "" & Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000") & ""
            dt = ds.Tables("cha").Rows(0).Item(0).ToString

            dt1 = CDate(aa)
            ' m counts days from the first stored date through today inclusive: first row on the
            ' 1st and today the 4th gives m = 4, days 0 to 3.
            m = DateDiff(DateInterval.Day, dt, dt1) + 1

            ' VB array bounds are inclusive, so com has m + 1 slots; the loops below fill and
            ' insert indexes 0 to m - 1.
            Dim com(m) As commNew

            ' Day 0 takes its opening and its purchase and issue figures straight from the first
            ' stored row, the opening-balance row.
            com(0).sdat = ds.Tables("cha").Rows(0).Item(0).ToString
            com(0).opeBag = CDbl(ds.Tables("cha").Rows(0).Item(1).ToString)
            com(0).opeQty = CDbl(ds.Tables("cha").Rows(0).Item(2).ToString)
            com(0).opeRat = CDbl(ds.Tables("cha").Rows(0).Item(3).ToString)
            com(0).opeAmt = CDbl(ds.Tables("cha").Rows(0).Item(4).ToString)
            com(0).purBag = CDbl(ds.Tables("cha").Rows(0).Item(5).ToString)
            com(0).purQty = CDbl(ds.Tables("cha").Rows(0).Item(6).ToString)
            com(0).purRat = CDbl(ds.Tables("cha").Rows(0).Item(7).ToString)
            com(0).purAmt = CDbl(ds.Tables("cha").Rows(0).Item(8).ToString)
            com(0).issBag = CDbl(ds.Tables("cha").Rows(0).Item(9).ToString)
            com(0).issQty = CDbl(ds.Tables("cha").Rows(0).Item(10).ToString)
            com(0).issRat = CDbl(ds.Tables("cha").Rows(0).Item(11).ToString)
            com(0).issAmt = CDbl(ds.Tables("cha").Rows(0).Item(12).ToString)

            ' Closing = opening + purchases - issues: opening qty 100, purchase 20, issue 10 gives
            ' 110; amounts 5000 + 1000 - 400 = 5600 give a closing rate of 5600 / 110, about
            ' 50.91.
            com(0).cloBag = com(0).opeBag + com(0).purBag - com(0).issBag
            com(0).cloQty = com(0).opeQty + com(0).purQty - com(0).issQty
            com(0).cloAmt = com(0).opeAmt + com(0).purAmt - com(0).issAmt

            ' The rate is amount per quantity; a zero quantity gives rate 0 instead of dividing by
            ' zero.
            If com(0).cloQty = 0 Then
                com(0).cloRat = 0
            Else
                com(0).cloRat = com(0).cloAmt / com(0).cloQty
            End If

            Dim s1, s2, s3, s4, s5, s6, s7, s8, Sq As String

            ' p is the next unused stored row, since row 0 is already used as day 0, and j is the
            ' row count from the fill; p and r are not declared in this method.
            p = 1
            Dim j As Integer = r

            For i = 1 To m - 1
                ' aa is the day's text stored in sdat; stored rows are matched by date value.
                aa = dt.AddDays(i).ToString.Substring(0, 10)
                ' Stored rows dated on or before this day are applied to it, and p advances past
                ' each one used; once every row is used, the day gets zero movement.
                If p < j Then
                    s8 = ds.Tables("cha").Rows(p).Item(0).ToString
                    s1 = ds.Tables("cha").Rows(p).Item(5).ToString
                    s2 = ds.Tables("cha").Rows(p).Item(6).ToString
                    s3 = ds.Tables("cha").Rows(p).Item(7).ToString
                    s4 = ds.Tables("cha").Rows(p).Item(8).ToString
                    s5 = ds.Tables("cha").Rows(p).Item(9).ToString
                    s6 = ds.Tables("cha").Rows(p).Item(10).ToString
                    s7 = ds.Tables("cha").Rows(p).Item(11).ToString
                    Sq = ds.Tables("cha").Rows(p).Item(12).ToString
                Else
                    s8 = CStr(aa)
                    s1 = CStr(0)
                    s2 = CStr(0)
                    s3 = CStr(0)
                    s4 = CStr(0)
                    s5 = CStr(0)
                    s6 = CStr(0)
                    s7 = CStr(0)
                    Sq = CStr(0)
                End If

                com(i).sdat = CStr(aa)
                ' Each day opens with the previous day's closing figures, so a change to one day
                ' flows forward through every later day.
                com(i).opeBag = com(i - 1).cloBag
                com(i).opeQty = com(i - 1).cloQty
                com(i).opeRat = com(i - 1).cloRat
                com(i).opeAmt = com(i - 1).cloAmt
                ' All rows dated on or before this day are summed into it, so two entries on one
                ' date give one combined day; rows dated after today are never reached because the
                ' loop stops at today.
                If p < j AndAlso CDate(s8) <= dt.AddDays(i) Then

                    com(i).purBag = CDbl(s1)
                    com(i).purQty = CDbl(s2)
                    com(i).purRat = CDbl(s3)
                    com(i).purAmt = CDbl(s4)
                    com(i).issBag = CDbl(s5)
                    com(i).issQty = CDbl(s6)
                    com(i).issRat = CDbl(s7)
                    com(i).issAmt = CDbl(Sq)
                    p = p + 1
                    Do While p < j AndAlso CDate(ds.Tables("cha").Rows(p).Item(0).ToString) <= dt.AddDays(i)
                        com(i).purBag += CDbl(ds.Tables("cha").Rows(p).Item(5).ToString)
                        com(i).purQty += CDbl(ds.Tables("cha").Rows(p).Item(6).ToString)
                        ' Rates are added like the other columns, so a day built from several rows
                        ' stores the sum of their rates.
                        com(i).purRat += CDbl(ds.Tables("cha").Rows(p).Item(7).ToString)
                        com(i).purAmt += CDbl(ds.Tables("cha").Rows(p).Item(8).ToString)
                        com(i).issBag += CDbl(ds.Tables("cha").Rows(p).Item(9).ToString)
                        com(i).issQty += CDbl(ds.Tables("cha").Rows(p).Item(10).ToString)
                        com(i).issRat += CDbl(ds.Tables("cha").Rows(p).Item(11).ToString)
                        com(i).issAmt += CDbl(ds.Tables("cha").Rows(p).Item(12).ToString)
                        p = p + 1
                    Loop

                    com(i).cloBag = com(i).opeBag + com(i).purBag - com(i).issBag
                    com(i).cloQty = com(i).opeQty + com(i).purQty - com(i).issQty
                    com(i).cloAmt = com(i).opeAmt + com(i).purAmt - com(i).issAmt

                    If com(i).cloQty = 0 Then
                        com(i).cloRat = 0
                    Else
                        com(i).cloRat = com(i).cloAmt / com(i).cloQty
                    End If
                Else

                    ' With no row for the day, movements are zero and the closing equals the
                    ' opening.
                    com(i).purBag = 0
                    com(i).purQty = 0
                    com(i).purRat = 0
                    com(i).purAmt = 0
                    com(i).issBag = 0
                    com(i).issQty = 0
                    com(i).issRat = 0
                    com(i).issAmt = 0

                    com(i).cloBag = com(i).opeBag + com(i).purBag - com(i).issBag
                    com(i).cloQty = com(i).opeQty + com(i).purQty - com(i).issQty
                    com(i).cloAmt = com(i).opeAmt + com(i).purAmt - com(i).issAmt

                    If com(i).cloQty = 0 Then
                        com(i).cloRat = 0
                    Else
                        com(i).cloRat = com(i).cloAmt / com(i).cloQty
                    End If
                End If

            Next

            For i = 0 To m - 1
                Dim dd As String
                Try
                    ' Numbers go into the SQL text in their default string form, while the date
                    ' string is passed as the only parameter.
                    st = "insert into Stock" & chh & "Temp " & _
                         "values(" & _
                         "?," & _
                         com(i).opeBag & "," & _
                         com(i).opeQty & "," & _
                         com(i).opeRat & "," & _
                         com(i).opeAmt & "," & _
                         com(i).purBag & "," & _
                         com(i).purQty & "," & _
                         com(i).purRat & "," & _
                         com(i).purAmt & "," & _
                         com(i).issBag & "," & _
                         com(i).issQty & "," & _
                         com(i).issRat & "," & _
                         com(i).issAmt & "," & _
                         com(i).cloBag & "," & _
                         com(i).cloQty & "," & _
                         com(i).cloRat & "," & _
                         com(i).cloAmt & _
                         ")"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@sdat", com(i).sdat)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' A failed insert is shown with its date and commodity, and the loop goes on
                    ' with the next day, so the Temp table can miss that day.
                    dd = com(i).sdat & " * " & chh & "*" & ex.ToString
                    MsgBox(dd)
                End Try

            Next

        Catch ex As Exception
            ' Errors outside the inner handlers, such as a failed date or number conversion, are
            ' reported here.
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the Stock&lt;name&gt;Temp tables written by stockCommNew over the period dp1.Text to
    ''' dp2.Text.
    ''' </summary>
    Public Sub stockCopyLocatNew()
        Try
            Dim ds As DataSet
            Dim Sq As String

            Dim c, r As Integer

            Dim oBag1, oBag2, oBag3, cBag, cBag1, cBag2, cBag3 As Double
            Dim oBag4, cBag4, cBag5, cBag6, cBag7, opeBag, closBg, closBg1, closBg2 As Double

            Try
                Dim isopen As Boolean = cn.State = ConnectionState.Closed
                If isopen = True Then cn.Open()

                ' The summary table is emptied first so it holds only this run's commodities.
                st = "delete from RateAmtTempNew"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' Index 0 of arr is skipped; each name from 1 on gets its own Try, so one failure
                ' does not stop the rest.
                For c = 1 To arr.Length - 1
                    Try
                        Dim com As String = arr(c)
                        st = "select * from Stock" & com & "Temp" & " where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
                        adp = New OleDb.OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("@fromDat", dp1.Text)
                        adp.SelectCommand.Parameters.AddWithValue("@toDat", dp2.Text)
                        ds = New DataSet
                        r = adp.Fill(ds, "cha")

                        ' Opening bag, qty, rate and amount come from the first day in the range,
                        ' whose opening is the previous day's closing in the ledger.
                        oBag2 = CDbl(ds.Tables("cha").Rows(0).Item(1).ToString)
                        oBag3 = CDbl(ds.Tables("cha").Rows(0).Item(2).ToString)
                        oBag4 = CDbl(ds.Tables("cha").Rows(0).Item(3).ToString)
                        oBag1 = CDbl(ds.Tables("cha").Rows(0).Item(4).ToString)
                        cBag4 = 0
                        cBag5 = 0
                        cBag6 = 0
                        cBag1 = 0
                        cBag2 = 0
                        cBag3 = 0
                        cBag = 0
                        cBag7 = 0
                        ' Purchase and issue columns 5 to 12 are summed across every day in the
                        ' range.
                        For i = 0 To r - 1
                            cBag4 = cBag4 + CDbl(ds.Tables("cha").Rows(i).Item(5).ToString)
                            cBag5 = cBag5 + CDbl(ds.Tables("cha").Rows(i).Item(6).ToString)
                            cBag6 = cBag6 + CDbl(ds.Tables("cha").Rows(i).Item(7).ToString)
                            cBag1 = cBag1 + CDbl(ds.Tables("cha").Rows(i).Item(8).ToString)

                            cBag2 = cBag2 + CDbl(ds.Tables("cha").Rows(i).Item(9).ToString)
                            cBag3 = cBag3 + CDbl(ds.Tables("cha").Rows(i).Item(10).ToString)
                            cBag = cBag + CDbl(ds.Tables("cha").Rows(i).Item(11).ToString)
                            cBag7 = cBag7 + CDbl(ds.Tables("cha").Rows(i).Item(12).ToString)

                        Next
                        ' The summed purchase and issue rates are replaced by amount / quantity
                        ' when quantity is nonzero; with zero quantity the summed rate is kept.
                        If cBag5 <> 0 Then cBag6 = (cBag1 / cBag5)
                        If cBag3 <> 0 Then cBag = (cBag7 / cBag3)

                        ' Opening qty 50 and amount 2500, purchases 30 and 1500, issues 20 and
                        ' 1000 give closing qty 60, amount 3000 and, below, rate 50.
                        closBg = oBag2 + cBag4 - cBag2
                        closBg1 = oBag3 + cBag5 - cBag3
                        closBg2 = oBag1 + cBag1 - cBag7

                        opeBag = 0

                        ' opeBag holds the closing rate, amount / quantity, or 0 when the closing
                        ' quantity is zero.
                        If closBg1 <> 0 Then opeBag = closBg2 / closBg1

                        Sq = "."

                        ' Values go in column order: commodity, '.', opening four, purchase four,
                        ' issue four, closing bag, qty, rate and amount, then seven empty text
                        ' columns.
                        st = "Insert into RateAmtTempNew values(?,'" & Sq & "'," & oBag2 & "," & oBag3 & "," & oBag4 & "," & oBag1 & "," & cBag4 & "," & cBag5 & "," & cBag6 & "," & cBag1 & "," & cBag2 & "," & cBag3 & "," & cBag & "," & cBag7 & "," & closBg & "," & closBg1 & "," & opeBag & "," & closBg2 & ",'','','','','','','')"

                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@commodity", com)
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        ' A commodity with no rows in the range makes Rows(0) throw; the message
                        ' is shown and the next commodity is still processed.
                        MsgBox(ex.ToString)
                    Finally
                    End Try
                Next

                ' There is no WHERE clause, so every summary row gets the same period text and
                ' remark.
                st = "update RateAmtTempNew set FromDate=?,Remark=' Stock Report '"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@fromDate", dp1.Text & " To " & dp2.Text)
                cmd.ExecuteNonQuery()

                ' [Type] and stPrint are set before RepotPRINT is created; stPrint selects the
                ' summary rows sorted by commodity.
                [Type] = "weekALL"
                stPrint = "select * from RateAmtTempNew order by Commodity"
                Dim rp As New RepotPRINT
                rp.Show()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Finally
            ' cn is closed here even when an error was shown above.
            cn.Close()
        End Try
    End Sub

End Class
