Imports System.Data
Imports System.Data.OleDb
Imports System
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Module Module1

    ''' <summary>
    ''' The data source has no folder, so the database file is looked up relative to the process
    ''' working directory.
    ''' </summary>
    Public st As String = "provider=Microsoft.Jet.OLEDB.4.0;Data Source=Store.mdb"
    ''' <summary>
    ''' One shared connection for the whole program; each routine opens it and closes it again.
    ''' </summary>
    Public cn As OleDbConnection = New OleDbConnection(st)
    Public adp As New OleDbDataAdapter
    Public cmd As OleDbCommand
    Public ds, dsDepo, ds1, ds2, ds3, pds As New DataSet
    Public sitem(12), sblock(5), smonth(12), mon(12) As String
    Public stLeg As String = "provider=Microsoft.Jet.OLEDB.4.0;Data Source=Account.mdb"
    Public cnLeg As OleDbConnection = New OleDbConnection(stLeg)
    Public adpLeg As New OleDbDataAdapter
    Public cmdLeg As OleDbCommand
    Public startDat, uuid, uuname, utype, QPst, CH, tables() As String
    Public BYear As String = "2526"
    Public r, p As Integer
    Public Type, stPrint As String
    Public sPrint As String
    Public uptoFlag As Integer = 0
    ' AlraBex: receipt/memo numbers for RepotPRINT's batch prints; the amount in words built in w
    ' by RepotPRINT.fun from u (1-9), teen (11-19, by n Mod 10) and t (tens, by n \ 10).
    Public arr() As String
    Public w As String
    Public u(9), teen(9), t(9) As String
    ' Character offset into the memo text, carried across PrintPage calls (SaleOthersReport.MemoPrint).
    Public v As Integer
    ' One row per rice of the cost-per-kg report (stock.RiceCost).
    Public arrCom() As RiceCost
    Public Structure RiceCost
        Dim Rna, Pna As String
        Dim Rqty, Pqty, Prat, Pcost, millingPercent, DayReq, DaysExp, TotCost, RatePerKg As Double
    End Structure
    Public Sub loadTables()
        If (cn.State = ConnectionState.Closed) Then
            cn.Open()
        End If
        ' The connection is closed afterwards even if it was already open when this was called.
        Dim dt As DataTable = cn.GetSchema("tables")
        Dim noOfRow As Integer = dt.Rows.Count

        ' ReDim gives noOfRow + 1 slots, so the last entry stays Nothing.
        ReDim tables(noOfRow)

        For i As Integer = 0 To noOfRow - 1

            ' Column 2 of the "tables" schema is TABLE_NAME; it is lowercased so lookups can
            ' ignore case.
            tables(i) = dt.Rows(i)(2).ToString().ToLower()
        Next
        cn.Close()
    End Sub

    Public Sub initItem()
        ' Indexes 1 to 12 match Month() values; index 0 is never set.
        smonth(1) = "Jan."
        smonth(2) = "Feb."
        smonth(3) = "Mar."
        smonth(4) = "Apr."
        smonth(5) = "May."
        smonth(6) = "Jun."
        smonth(7) = "Jul."
        smonth(8) = "Aug."
        smonth(9) = "Sept."
        smonth(10) = "Oct."
        smonth(11) = "Nov."
        smonth(12) = "Dec."
        ' Number words for RepotPRINT's amount in words: u(1..9) units, teen(1..9) for 11..19, t(1..9) tens.
        u = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine"}
        teen = {"", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        t = {"", "Ten", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
    End Sub

    ' After a failed Excel export: the book is closed unsaved, Excel quits and the three objects
    ' are released. Nothing is done when Excel was never started.
    Public Sub QuitExcel(ByVal app As Object, ByVal book As Object, ByVal sheet As Object)
        If app Is Nothing Then Exit Sub
        Try
            If book IsNot Nothing Then book.Close(False)
            app.Quit()
        Catch
        End Try
        For Each obj As Object In {sheet, book, app}
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            Catch
            End Try
        Next
        GC.Collect()
    End Sub

    ' A sum read back from the database: an all-null sum (DBNull or empty) counts as 0.
    Public Function sum_value(ByVal value As Object) As Double
        If IsDBNull(value) OrElse value.ToString = "" Then Return 0
        Return CDbl(value.ToString)
    End Function
End Module
