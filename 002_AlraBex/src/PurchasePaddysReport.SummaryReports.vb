' Builds paddy-purchase reports for the date range typed in dp1 and dp2, mostly by emptying the
' SalePrint scratch table, refilling it from PaddyMaster/PaddyItem and stamping report titles on
' it. Every handler shares the connection cn and the command, adapter and SQL-text fields, opening
' cn if it is closed and closing it in a Finally block. The printable handlers leave their report
' kind in Type and their final select in stPrint before they show a RepotPRINT form. The dues
' report also rebuilds LedgerPrint once for each seller to work out a running balance. The last
' handler exports its data through a Crystal report to a PDF file instead.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Partial Public Class PurchasePaddysReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dues report: for each seller who has receipts in the range, works out that ledger's totals
    ''' and writes them back onto the seller's SalePrint row.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Gives one SalePrint row per seller, holding their summed NetAmount. The Buyer column
            ' then serves as the key for the later per-seller updates.
            st = "insert into SalePrint(Buyer,NetAmt) select Seller,sum(NetAmount) from PaddyMaster where  cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') group by Seller"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsDepo As New DataSet
            Dim rc As Integer
            rc = adp.Fill(dsDepo, "cha")
            Dim i, lid As Integer
            Dim nam As String
            Dim LAmt As Double
            For i = 0 To rc - 1
                nam = dsDepo.Tables("cha").Rows(i).Item(0).ToString
                ' A ledger id of 0 means no ledger matches the seller. That seller's row is left
                ' with only its summed amount, and the loop moves on.
                lid = LedgerId(nam)
                If lid = 0 Then
                    MsgBox(nam & " invalid Ledger.")
                Else
                    If cn.State = ConnectionState.Closed Then cn.Open()
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    ' Each ledger keeps its entries in its own table, named L followed by the id.
                    ' The in-range entries are copied into LedgerPrint, which this loop empties
                    ' and reuses for each seller.
                    st = "insert into LedgerPrint SELECT * from L" & lid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                    cmd = New OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                    ' An empty period still gets one blank row, dated dp2. That row carries the
                    ' opening-balance update, and Rows(0) exists for the totals read further down.
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()

                    End If
                    Dim dsMI As New DataSet
                    Dim dOP, crOP As Double
                    dOP = 0
                    crOP = 0

                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", nam)
                    Dim dsR As New DataSet
                    r = adp.Fill(dsR, "cha")
                    Dim dD As String

                    If r <> 0 Then
                        ' Reads the ledger's stored opening date, debit and credit by position
                        ' (columns 7, 8 and 9). They stay 0 if no ledger row matches the name.
                        dD = dsR.Tables("cha").Rows(0).Item(7).ToString
                        dOP = dsR.Tables("cha").Rows(0).Item(8).ToString
                        crOP = dsR.Tables("cha").Rows(0).Item(9).ToString
                    End If

                    dsMI = New DataSet
                    ' Takes every entry dated before dp1. Their debit and credit columns (5 and 6)
                    ' are added to the stored opening figures to carry the balance forward to the
                    ' start of the period.
                    st = "SELECT * from L" & lid & " where cdate(vDate)< cdate('" & dp1.Text & "')"
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(dsMI, "INV")
                    Dim dL, crl As Double
                    dL = 0 : crl = 0
                    For j As Integer = 0 To r - 1
                        dL = dL + Val(dsMI.Tables("INV").Rows(j).Item(5).ToString)
                        crl = crl + Val(dsMI.Tables("INV").Rows(j).Item(6).ToString)
                    Next
                    dL = dL + dOP
                    crl = crl + crOP
                    Dim dif As Double
                    ' Example: earlier debits 500 plus an opening debit of 100 give 600, and
                    ' credits of 200 give dif = 400. That goes in as OpenDrCr 'Cr' with OpenDebit
                    ' 400. A dif of 0 or less goes to the 'Dr' branch with OpenCredit set to the
                    ' absolute value.
                    dif = dL - crl
                    If dif > 0 Then
                        st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & dif & ",OpenCredit=0"

                    Else
                        st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(dif) & ""

                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    dOP = 0 : crOP = 0
                    Try
                        ' Matches the ledger only when dp1 falls on or before its OpenDate. In
                        ' that case the balance carried forward above is replaced by the stored
                        ' opening figures and the stored date.
                        st = "select * from Ledger where LName=? and cdate('" & dp1.Text & "')<=cdate(OpenDate) "

                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", nam)
                        Dim dsRO As New DataSet
                        r = adp.Fill(dsRO, "cha")
                        If r <> 0 Then
                            Dim dD1 As String

                            dD1 = dsRO.Tables("cha").Rows(0).Item(7).ToString
                            dOP = dsRO.Tables("cha").Rows(0).Item(8).ToString
                            crOP = dsRO.Tables("cha").Rows(0).Item(9).ToString
                            ' If both the stored debit and credit are nonzero, both are written.
                            If (dOP = 0 And crOP <> 0) Then
                                ' Only a credit is stored, so it is written as 'Dr' with
                                ' OpenCredit set. The next branch does the mirror case, writing a
                                ' lone debit as 'Cr'.
                                st = "update LedgerPrint set OpenDate='" & dD1 & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & crOP & ""
                            ElseIf (crOP = 0 And dOP <> 0) Then
                                st = "update LedgerPrint set OpenDate='" & dD1 & "',OpenDrCr='Cr',OpenDebit=" & dOP & ",OpenCredit=0"
                            ElseIf (crOP = 0 And dOP = 0) Then
                                st = "update LedgerPrint set OpenDate='" & dD1 & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                            Else
                                st = "update LedgerPrint set OpenDate='" & dD1 & "',OpenDrCr='',OpenDebit=?,OpenCredit=?"
                            End If
                            cmd = New OleDbCommand(st, cn)
                            If dOP <> 0 And crOP <> 0 Then
                                cmd.Parameters.AddWithValue("?", dOP)
                                cmd.Parameters.AddWithValue("?", crOP)
                            End If
                            cmd.ExecuteNonQuery()

                        End If

                    Catch ex As Exception
                        ' A failure here only shows the exception; the totals below still run on
                        ' LedgerPrint as it stands.
                        MsgBox(ex.ToString)
                    End Try
                    Dim ds1 As New DataSet
                    st = "select * from LedgerPrint order by cdate(vDate)"
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds1, "INV")
                    Dim dp As Double
                    Dim tV1, tV2 As Double
                    tV1 = 0
                    tV2 = 0
                    Try
                        ' Totals the debit and credit columns (5 and 6) over every LedgerPrint
                        ' row.
                        For j As Integer = 0 To r - 1
                            tV1 = tV1 + Val(ds1.Tables("INV").Rows(j).Item(5).ToString)
                            tV2 = tV2 + Val(ds1.Tables("INV").Rows(j).Item(6).ToString)
                        Next
                        ' Columns 13 and 14 are read from the first row only. The updates above
                        ' write the same opening values to every row, so adding them once is
                        ' enough. Any error here, such as a missing row, is swallowed, and the
                        ' sums gathered so far are kept.
                        tV1 = tV1 + Val(ds1.Tables("INV").Rows(0).Item(13).ToString)
                        tV2 = tV2 + Val(ds1.Tables("INV").Rows(0).Item(14).ToString)
                    Catch ex As Exception

                    End Try
                    dp = tV2 - tV1
                    st = "Update SalePrint set NetAmt=" & tV1 & ",LessAmt=" & tV2 & ",Amount=" & dp & " where Buyer=?"
                    ' Example: with tV1 = 600 and tV2 = 1000, the seller's row gets NetAmt 1000,
                    ' LessAmt 600 and Amount 400, where Amount is tV2 - tV1.
                    st = "Update SalePrint set NetAmt=" & tV2 & ",LessAmt=" & tV1 & ",Amount=" & dp & " where Buyer=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", nam)
                    cmd.ExecuteNonQuery()
                End If

            Next
            ' Stamps the report title and the date range on every SalePrint row once all sellers
            ' are done.
            st = "update SalePrint set Remark='Dues to Paddy-Party in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "PurDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim menu As New RepotPRINT
            menu.Show()

        Catch ex As Exception
            ' Any exception in the whole report shows this text along with the exception details.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the receipt lines for the paddy chosen in cNam1 within the range, then shows the row
    ''' count and totals.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If cNam1.Text = "" Then
            MsgBox(" Empty Paddy.")
            Exit Sub
        End If
        st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and UnderPaddy=? and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat),m.Receipt_NO"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", cNam1.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170

        Dim totB, totQ, totAmt As Double
        totB = 0 : totQ = 0 : totAmt = 0
        ' Sums bags, quantity and amount from grid columns 4, 5 and 7. Each cell's text is
        ' converted to Double as it is added.
        For i = 0 To r - 1
            totB = totB + dsDepo.Tables("cha").Rows(i).Item(4).ToString
            totQ = totQ + dsDepo.Tables("cha").Rows(i).Item(5).ToString
            totAmt = totAmt + dsDepo.Tables("cha").Rows(i).Item(7).ToString

        Next

        totalB.Text = totB
        totalQ.Text = totQ
        totalAmt.Text = totAmt
    End Sub

    ''' <summary>
    ''' Commodity-wise purchase detail: one SalePrint row per commodity in the range.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try

            Type = "BillDetail"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Bags, Qty and Amount are sums, but Rate is a plain average of the item rates.
            ' Example: rates 20 and 30 on quantities 100 and 900 give 25, whatever the quantities
            ' are.
            st = "insert into SalePrint(Commodity,Bags,Qty,Rate,Amount) select Commodity,sum(Bags),sum(Qty),avg(Rate),sum(Amount)  from PaddyMaster mm,PaddyItem ii where mm.Receipt_NO=ii.Receipt_NO and  cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') group by Commodity"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Zeroes the columns this report does not fill and puts the range and title into
            ' Remark and BankDetails.
            st = "update SalePrint set KgPerBag=0,GSTAmt=0,LessAmt=0,NetAmt=0,Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='Commodity-Wise Detail Purchase Report',Challan_Date='',Challan=0,Vehicle=''"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Commodity"
            stPrint = st
            Dim menu As New RepotPRINT
            menu.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try

            Type = "BillSumm"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Groups by Receipt_Dat, so each receipt date in the range gets one row with the
            ' summed item Amount in NetAmt.
            st = "insert into SalePrint(Challan_Date,NetAmt) select Receipt_Dat,sum(Amount) from PaddyMaster mm,PaddyItem ii where  cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') AND mm.Receipt_NO=ii.Receipt_NO group by Receipt_Dat"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set Remark='Daywise Credit Purchase in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Sorts by the converted date, so the day-wise rows follow calendar order rather than
            ' the text order of the dates.
            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim menu As New RepotPRINT
            menu.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Does the same as the commodity-wise detail, but groups by UnderPaddy. The UnderPaddy value
    ''' is stored in the Commodity column, so the same report layout can show it.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try

            Type = "BillDetail"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' As in the detail report, Rate here is an unweighted average of the item rates within
            ' each UnderPaddy group.
            st = "insert into SalePrint(Commodity,Bags,Qty,Rate,Amount) select UnderPaddy,sum(Bags),sum(Qty),avg(Rate),sum(Amount)  from PaddyMaster mm,PaddyItem ii where mm.Receipt_NO=ii.Receipt_NO and  cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') group by UnderPaddy"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set KgPerBag=0,GSTAmt=0,LessAmt=0,NetAmt=0,Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='Commodity-Wise Summary Purchase Report',Challan_Date='',Challan=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Commodity"
            stPrint = st
            Dim menu As New RepotPRINT
            menu.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Prints a range of receipts: after the Yes/No prompt, collects the receipt numbers between
    ''' rNo1 and rNo2 into rNo and the arr field, then shows RepotPRINT.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Type = "CashMemoAllPrint"
        If MessageBox.Show(" Confirm to Print ALL?   ", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub

        Try
            ' Both ends must be filled in and ordered numerically. For example, rNo1 "10" with
            ' rNo2 "5" is rejected.
            If rNo1.Text = "" Or rNo2.Text = "" Or Val(rNo2.Text) < Val(rNo1.Text) Then
                MsgBox("Invalid Range.")
                Return
            End If
            st = "select  * from PaddyMaster where Receipt_NO=" & rNo.Text
            st = "select  * from PaddyMaster where Receipt_NO between ? and ? order by Receipt_NO"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Val(rNo1.Text))
            adp.SelectCommand.Parameters.AddWithValue("?", Val(rNo2.Text))
            Dim dsR As New DataSet
            r = adp.Fill(dsR, "cha")
            ' Return leaves the whole Sub, so arr is not rebuilt and no print form is opened.
            If r = 0 Then
                MsgBox("Invalid No.")
                Return

            End If
            Dim i As Integer
            rNo.Items.Clear()
            ' The first receipt found becomes the selected text, and the loop lists every matching
            ' number.
            rNo.Text = dsR.Tables("cha").Rows(0).Item(0).ToString

            For i = 0 To r - 1

                rNo.Items.Add(dsR.Tables("cha").Rows(i).Item(0).ToString)

            Next
            MsgBox("No of Print=" & r)

        Catch ex As Exception
            ' If an exception occurs, the code still falls through and builds arr from whatever
            ' rNo already holds.
            MsgBox(" Selection Error" & ex.ToString)

        End Try
        Dim str As String

        ReDim arr(1)

        ' arr is grown one step ahead of the index, so it ends with Count + 1 slots and the last
        ' one empty. Example: 3 receipts give arr(0) to arr(2) filled and arr(3) empty.
        For i As Integer = 0 To rNo.Items.Count - 1
            ReDim Preserve arr(i + 1)
            str = rNo.Items(i).ToString
            arr(i) = str

        Next
        Dim menu1 As New RepotPRINT
        menu1.Show()
    End Sub
    ''' <summary>
    ''' Exports every purchase line in the range to a PDF file through the SaleDetailPrint Crystal
    ''' report, without opening RepotPRINT.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Try
        If cn.State = ConnectionState.Closed Then cn.Open()
        st = "delete from SalePrint"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        st = "insert into SalePrint(Challan,Commodity,Bags,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,Buyer,Challan_Date,Vehicle) select ii.Challan,Commodity,Bags,KgPerBag,Qty,Rate,Amount,GSTRate,LessRate,GSTAmt,LessAmt,NetAmt,Buyer,Challan_Date,Vehicle  from SaleItem ii,SaleMaster mm where mm.Challan=ii.Challan and cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Challan_Date),ii.Challan"

        st = "select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,UnderPaddy,Vehicle from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat),m.Receipt_NO"

        ' Copies each receipt line into SalePrint, with Receipt_NO going into Challan and Seller
        ' into Buyer, so the sale-detail layout can show purchases.
        st = "insert into SalePrint(Challan,Challan_Date,Buyer,Commodity,Bags,Qty,Rate,Amount,Vehicle) select m.Receipt_NO,Receipt_Dat,Seller,Commodity,Bags,Qty,Rate,Amount,Vehicle  from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Receipt_Dat),m.Receipt_NO"


        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()


        st = "update SalePrint set KgPerBag=0,GSTAmt=0,LessAmt=0,NetAmt=0,Remark='" & dp1.Text & " To " & dp2.Text & "',BankDetails='ALL Purchase Detail Report'"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        st = "Select * from SalePrint order by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        pds = New DataSet
        ' The rows are kept in the pds field. They stay usable after cn is closed, because the
        ' report below is fed from this DataSet and not from the connection.
        r = adp.Fill(pds, "INV")
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' On failure, Finally still closes cn, and the export is skipped.
            Exit Sub
        Finally
            cn.Close()
        End Try
        Dim SaleRep As New SaleDetailPrint
        SaleRep.SetDataSource(pds.Tables("INV"))
        Dim DiskOpts As CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim exportOpts As CrystalDecisions.Shared.ExportOptions
        Dim WordOptions As CrystalDecisions.Shared.PdfRtfWordFormatOptions


        Try
            DiskOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions
            WordOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions

            ' The file name includes the range text, so each range gets its own PDF and running
            ' the same range again targets the same file.
            DiskOpts.DiskFileName = "D:\PurchaseReport" & "=" & dp1.Text & " To " & dp2.Text & ".pdf"

            exportOpts = SaleRep.ExportOptions
            With exportOpts
                .ExportDestinationType = ExportDestinationType.DiskFile
                .ExportFormatType = ExportFormatType.PortableDocFormat
                .DestinationOptions = DiskOpts
                ' Sets the export to write a PDF to disk, using the Crystal PDF/RTF/Word format
                ' options.
                .FormatOptions = WordOptions
            End With

            ' Any export failure is caught and shown, so the success box appears only when
            ' Export returns normally.
            SaleRep.Export()
            MsgBox("Successfully Saved :" & DiskOpts.DiskFileName)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub
End Class
