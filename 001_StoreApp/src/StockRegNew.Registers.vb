' Windows form handlers that build and print stock registers from an OleDb database. The three
' build buttons (all sites, one site, or one site and item) each read CommoLocation to set
' startDat. They fill arr with "site_item" names from index 1 and call createStockFile for each
' pair while cn is open. They then call stockCommNew for each name and finally rewrite the stock
' table with one row per name. Button3 and its two aliases reload arr from that table and print,
' while comStoDate copies one register's date range into RateAmtTempNew for printing. The
' form-level fields cn, st, cmd, adp, arr, Type and stPrint carry state between these steps.
Imports System.Data.OleDb
Partial Public Class StockRegNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one site/item register between dp1 and dp2. It empties RateAmtTempNew, copies the
    ''' matching rows of that pair's Stock...Temp table into it, stamps every row with a label and
    ''' the date range, then opens the report.
    ''' </summary>
    Private Sub comStoDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStoDate.Click

        ' Both the site (God) and the item (cnam) are needed to form the register's table name
        ' below.
        If (God.Text = "" Or cnam.Text = "") Then
            MsgBox("Empty Data, Site Name or Item Name.")
            Exit Sub
        End If

        Try
            ' The Finally below closes cn even on the early Exit Sub paths inside this Try.
            If (cn.State = ConnectionState.Closed) Then cn.Open()
            ' RateAmtTempNew is cleared first so the report shows only this run's rows; if the
            ' register is missing, the table is left empty.
            st = "delete from RateAmtTempNew"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim vn As String = God.Text + "_" + cnam.Text
            ' Example: site "North" and item "Rice" give the table StockNorth_RiceTemp, built from
            ' the same "site_item" form that the build handlers store in arr and the stock table.
            Dim stockTable As String = "Stock" & vn & "Temp"
            ' The schema lookup, restricted to this table name, checks that the register exists
            ' before it is queried, so a missing pair gets a message rather than an OleDb error.
            Dim tables As DataTable = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, stockTable, Nothing})
            If tables Is Nothing OrElse tables.Rows.Count = 0 Then
                MsgBox("Stock Register not found for " & cnam.Text & " in " & God.Text & ".")
                Exit Sub
            End If
            ' A table name cannot be a parameter, so it is quoted with the builder. The dates are
            ' bound by position, because OleDb ignores the parameter names, and both sides go
            ' through CDate so the between compares dates rather than text.
            st = "select * from " & New OleDbCommandBuilder().QuoteIdentifier(stockTable, cn) & " where CDate(SDate) between CDate(?) and CDate(?) order by CDate(SDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
            Dim dac As New DataSet
            Dim i As Integer = 0
            Dim rd As Integer = adp.Fill(dac, "cha")
            Dim sDate As String
            ' vn is split back at its first underscore into site (vnameSS) and item (vn); site
            ' "A_B" with item "Rice" would give "A" and "B_Rice".
            Dim vnameSS As String = vn.Substring(0, vn.IndexOf("_"))
            vn = vn.Substring(vn.IndexOf("_") + 1)
            For i = 0 To rd - 1
                Try
                    ' Columns are read by position, so the register table's column order must
                    ' match: 0 is the date, 1 to 16 are the quantities.
                    sDate = dac.Tables("cha").Rows(i).Item(0).ToString
                    ' Each Double is converted from the field's text; a null field gives "", which
                    ' fails conversion, and the Catch below reports it and skips only this row.
                    Dim SClos As Double = dac.Tables("cha").Rows(i).Item(1).ToString
                    Dim Temp1 As Double = dac.Tables("cha").Rows(i).Item(2).ToString
                    Dim Temp2 As Double = dac.Tables("cha").Rows(i).Item(3).ToString
                    Dim smill As Double = dac.Tables("cha").Rows(i).Item(4).ToString
                    Dim sout1 As Double = dac.Tables("cha").Rows(i).Item(5).ToString
                    Dim sout1Trol1g As Double = dac.Tables("cha").Rows(i).Item(6).ToString
                    Dim sout1Trol2g As Double = dac.Tables("cha").Rows(i).Item(7).ToString
                    Dim sout2 As Double = dac.Tables("cha").Rows(i).Item(8).ToString
                    Dim rece As Double = dac.Tables("cha").Rows(i).Item(9).ToString
                    Dim ssReject As Double = dac.Tables("cha").Rows(i).Item(10).ToString
                    Dim sss As Double = dac.Tables("cha").Rows(i).Item(11).ToString
                    Dim tariom As Double = dac.Tables("cha").Rows(i).Item(12).ToString
                    Dim wasteMan As Double = dac.Tables("cha").Rows(i).Item(13).ToString
                    Dim wasteFence As Double = dac.Tables("cha").Rows(i).Item(14).ToString
                    Dim wasteOth As Double = dac.Tables("cha").Rows(i).Item(15).ToString
                    Dim wasteTot As Double = dac.Tables("cha").Rows(i).Item(16).ToString

                    ' Values go in by position: item, site, the sixteen quantities, an empty
                    ' column, the date, then five empty columns, 25 in all; the Add calls must
                    ' follow that order exactly.
                    st = "Insert into RateAmtTempNew values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,'',?,'','','','','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@vn", vn)
                    cmd.Parameters.AddWithValue("@vnameSS", vnameSS)
                    cmd.Parameters.AddWithValue("@SClos", SClos)
                    cmd.Parameters.AddWithValue("@Temp1", Temp1)
                    cmd.Parameters.AddWithValue("@Temp2", Temp2)
                    cmd.Parameters.AddWithValue("@smill", smill)
                    cmd.Parameters.AddWithValue("@sout1", sout1)
                    cmd.Parameters.AddWithValue("@sout1Trol1g", sout1Trol1g)
                    cmd.Parameters.AddWithValue("@sout1Trol2g", sout1Trol2g)
                    cmd.Parameters.AddWithValue("@sout2", sout2)
                    cmd.Parameters.AddWithValue("@rece", rece)
                    cmd.Parameters.AddWithValue("@ssReject", ssReject)
                    cmd.Parameters.AddWithValue("@sss", sss)
                    cmd.Parameters.AddWithValue("@tariom", tariom)
                    cmd.Parameters.AddWithValue("@wasteMan", wasteMan)
                    cmd.Parameters.AddWithValue("@wasteFence", wasteFence)
                    cmd.Parameters.AddWithValue("@wasteOth", wasteOth)
                    cmd.Parameters.AddWithValue("@wasteTot", wasteTot)
                    cmd.Parameters.AddWithValue("@sDate", sDate)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Next

            ' With no WHERE, this stamps every row just inserted, e.g. Commodity "Rice in North",
            ' and FromDate as the two picker texts joined by " To ".
            st = "update RateAmtTempNew set Commodity=?,FromDate=?,Remark=' Stock Report '"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Commodity", cnam.Text & " in " & God.Text)
            cmd.Parameters.AddWithValue("@FromDate", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are assigned before RepotPRINT is created and shown, so they are in
            ' place when it opens.
            Type = "weekALLDate"
            stPrint = "select * from RateAmtTempNew order by CDate(ToDate)"
            Dim newreport As New RepotPRINT()
            newreport.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the chosen item in CommoLocation and shows its fifth column in uni1. The adapter
    ''' opens and closes cn itself when it is closed. Fill returns the row count, so r is nonzero
    ''' (True) only when a row matched; any exception, whatever its cause, shows the same
    ''' opening-balance message.
    ''' </summary>
    Private Sub cnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged
        Try
            st = "select * from CommoLocation where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", cnam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r Then
                uni1.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            Else
                MsgBox("Invalid Commodity.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Close()
    End Sub

    ''' <summary>
    ''' Clears both selectors and the unit field, so the handlers that check God or cnam refuse to
    ''' run until they are chosen again.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        cnam.Text = ""
        God.Text = ""
        uni1.Text = ""
    End Sub


    ''' <summary>
    ''' Builds registers for every site/item pair in CommoLocation. Slot 0 of arr is left unused and
    ''' names start at index 1, which every later loop over arr relies on.
    ''' </summary>
    Private Sub StockAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockAll.Click
        ReDim arr(0)
        Dim k As Integer = 0
        ' This opening read is not inside any Try here, so a failure is not caught by this
        ' handler.
        If (cn.State = ConnectionState.Closed) Then cn.Open()
        ds1 = New DataSet
        st = "select * from CommoLocation"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        If r Then
            ' startDat takes the fourth column of the first CommoLocation row and is set before
            ' createStockFile and stockCommNew run.
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Data Not Present.")
            cn.Close()
            Exit Sub
        End If

        Try
            st = "select distinct Commodity from CommoLocation order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds22 As New DataSet
            Dim rd As Integer = adp.Fill(ds22, "cha")
            Dim l As Integer
            For l = 0 To rd - 1
                Dim noun As String = ds22.Tables("cha").Rows(l).Item(0).ToString
                st = "select distinct SiteName from CommoLocation where Commodity=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@Commodity", noun)
                Dim ds23 As New DataSet
                Dim rd1 As Integer = adp.Fill(ds23, "cha")
                Dim l1 As Integer
                ' Each distinct site for the item yields one register; k counts them and arr grows
                ' by one each time, e.g. two items stocked at two sites each give arr(1) to
                ' arr(4).
                For l1 = 0 To rd1 - 1
                    Dim vnameSS As String = ds23.Tables("cha").Rows(l1).Item(0).ToString
                    Dim noun1 As String = noun
                    createStockFile(vnameSS, noun1)
                    k = k + 1
                    ReDim Preserve arr(k)
                    arr(k) = vnameSS + "_" + noun1
                Next
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            cn.Close()
            ' The cursor is reset here and set to WaitCursor only afterwards, so it shows waiting
            ' during the stockCommNew loop and the stock rebuild.
            Cursor = Cursors.Default
        End Try

        Cursor = Cursors.WaitCursor
        Dim i As Integer
        For i = 1 To arr.Length - 1
            Try
                Dim nn As String = arr(i)
                ' Errors from stockCommNew are swallowed, so one failing register neither stops
                ' the others nor is reported.
                stockCommNew(nn)
            Catch ex As Exception
            End Try
        Next

        Try
            If (cn.State = ConnectionState.Closed) Then cn.Open()
            ' The stock table is emptied and refilled with one row per name in arr, so it lists
            ' only this build's registers; Button3 reads it back.
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim j As Integer
            For j = 1 To arr.Length - 1
                Dim vn As String = arr(j)
                ' Only the name is bound; the other four columns get '' and zeros.
                st = "insert into stock values(?,'',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vn", vn)
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Stock Register Created.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shared by three buttons, so all three print the same report. It rebuilds arr from the stock
    ''' table in Item_Name order, again from index 1, then calls stockCopyLocatNew; Fill opens cn
    ''' itself here.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button7.Click, Button8.Click
        Try
            st = "select * from stock order by Item_Name"
            adp = New OleDbDataAdapter(st, cn)
            ' This local ds1 hides the form-level ds1, which this handler leaves unchanged.
            Dim ds1 As New DataSet
            Dim rd As Integer = adp.Fill(ds1, "cha")
            ' With no rows there is nothing to put in arr, so the handler stops before printing.
            If rd = 0 Then
                MsgBox("Create Stock Register First.")
                Exit Sub
            Else
                ReDim arr(0)
                Dim k As Integer = 0
                Dim i As Integer
                For i = 0 To rd - 1
                    k = k + 1
                    ReDim Preserve arr(k)
                    arr(k) = ds1.Tables("cha").Rows(i).Item(0).ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        stockCopyLocatNew()

        Type = "weekALLSite"
        stPrint = "select * from RateAmtTempNew order by Commodity"
        Dim newreport As New RepotPRINT()
        newreport.Show()
    End Sub

    ''' <summary>
    ''' Same flow as StockAll_Click, limited to the site in God: one register per distinct item at
    ''' that site, each named site_item.
    ''' </summary>
    Private Sub StockSiteBased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockSiteBased.Click
        If (God.Text = "") Then
            MsgBox("Empty Site.")
            Exit Sub
        End If

        ReDim arr(0)
        Dim k As Integer = 0
        If (cn.State = ConnectionState.Closed) Then cn.Open()
        ds1 = New DataSet
        st = "select * from CommoLocation  where SiteName=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@SiteName", God.Text)
        r = adp.Fill(ds1, "cha")
        If r Then
            ' startDat comes from the first CommoLocation row for this site.
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Balance Data Not Present.")
            cn.Close()
            Exit Sub
        End If
        Try
            st = "select distinct Commodity from CommoLocation where SiteName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@SiteName", God.Text)
            Dim ds22 As New DataSet
            Dim rd As Integer = adp.Fill(ds22, "cha")
            Dim l As Integer
            For l = 0 To rd - 1
                Dim vnameSS As String = God.Text
                Dim noun As String = ds22.Tables("cha").Rows(l).Item(0).ToString
                createStockFile(vnameSS, noun)
                k = k + 1
                ReDim Preserve arr(k)
                arr(k) = vnameSS + "_" + noun
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try

        Cursor = Cursors.WaitCursor
        Dim i As Integer
        For i = 1 To arr.Length - 1
            Try
                Dim nn As String = arr(i)
                stockCommNew(nn)
            Catch ex As Exception
            End Try
        Next

        Try
            If (cn.State = ConnectionState.Closed) Then cn.Open()
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim j As Integer
            For j = 1 To arr.Length - 1
                Dim vn As String = arr(j)
                st = "insert into stock values(?,'',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vn", vn)
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Stock Register Created.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for a single site/item pair, so arr ends with one name at index 1. Because the
    ''' stock table is rewritten afterwards, a later Button3 report covers only this pair.
    ''' </summary>
    Private Sub StockDateWise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockDateWise.Click
        If (cnam.Text = "" Or God.Text = "") Then
            MsgBox("Empty Item-Name or Site-Name.")
            Exit Sub
        End If

        ReDim arr(0)
        Dim k As Integer = 0
        If (cn.State = ConnectionState.Closed) Then cn.Open()
        ds1 = New DataSet
        ' The pair must exist in CommoLocation; otherwise the handler stops before creating
        ' anything.
        st = "select * from CommoLocation " & " where Commodity=? and SiteName=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@Commodity", cnam.Text)
        adp.SelectCommand.Parameters.AddWithValue("@SiteName", God.Text)
        r = adp.Fill(ds1, "cha")
        If r Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Data Not Present.")
            cn.Close()
            Exit Sub
        End If

        Try
            Dim vnameSS As String = God.Text
            Dim noun As String = cnam.Text
            createStockFile(vnameSS, noun)
            k = k + 1
            ReDim Preserve arr(k)
            arr(k) = vnameSS + "_" + noun
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try

        Cursor = Cursors.WaitCursor
        Dim i As Integer
        For i = 1 To arr.Length - 1
            Try
                Dim nn As String = arr(i)
                stockCommNew(nn)
            Catch ex As Exception
            End Try
        Next

        Try
            If (cn.State = ConnectionState.Closed) Then cn.Open()
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim j As Integer
            For j = 1 To arr.Length - 1
                Dim vn As String = arr(j)
                st = "insert into stock values(?,'',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vn", vn)
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Stock Register Created.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
