' Forms that only AlraBex opens: each has only the members its callers use, as
' plain controls placed so the callers' settings show.
Imports System.Data.OleDb

Friend Module PlainLayout
    ''' <summary>
    ''' A top-down column filling its form: a String becomes a caption Label, a Control is placed as
    ''' given (text boxes 250 wide).
    ''' </summary>
    Function PlainColumn(ByVal ParamArray items() As Object) As FlowLayoutPanel
        ' TopDown with WrapContents off keeps everything in a single column, and AutoScroll adds a
        ' scroll bar once the items are taller than the form.
        Dim p As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        For Each o As Object In items
            If TypeOf o Is String Then
                ' o is an Object here, and VB converts it to the label's String text at run time.
                p.Controls.Add(New Label With {.Text = o, .AutoSize = True})
            Else
                ' Only text boxes are resized; every other control keeps its own size. The
                ' argument order is the order on screen, top to bottom.
                If TypeOf o Is TextBox Then o.Width = 250
                p.Controls.Add(o)
            End If
        Next
        Return p
    End Function

    ''' <summary>A bordered panel holding its caption.</summary>
    Function PlainPanel(ByVal caption As String) As Panel
        ' The 250 width matches the text boxes from PlainColumn, so a panel lines up with them in
        ' a column.
        Dim p As New Panel With {.BorderStyle = BorderStyle.FixedSingle, .Size = New Size(250, 26)}
        p.Controls.Add(New Label With {.Text = caption, .AutoSize = True})
        Return p
    End Function
End Module

''' <summary>
''' This form and the ones after it, down to SetOpeningBag, set nothing but their title.
''' </summary>
Public Class BSdisplay
    Inherits Form
    Public Sub New()
        Text = "Balance Sheet"
    End Sub
End Class

Public Class LoanEntry
    Inherits Form
    Public Sub New()
        Text = "Loan Entry"
    End Sub
End Class

Public Class BankBook
    Inherits Form
    Public Sub New()
        Text = "Bank Book"
    End Sub
End Class

Public Class BagHandle
    Inherits Form
    Public Sub New()
        Text = "Bag Handle"
    End Sub
End Class

Public Class CashWithdrawl
    Inherits Form
    Public Sub New()
        Text = "Cash Withdrawl"
    End Sub
End Class

Public Class BankAccHandle
    Inherits Form
    Public Sub New()
        Text = "Bank Account Handle"
    End Sub
End Class

Public Class DailySheet
    Inherits Form
    Public Sub New()
        Text = "Daily Sheet"
    End Sub
End Class

Public Class MillWork
    Inherits Form
    Public Sub New()
        Text = "Mill Work"
    End Sub
End Class

Public Class GatePassToday
    Inherits Form
    Public Sub New()
        Text = "Gate Pass Today"
    End Sub
End Class

Public Class MillingProcess
    Inherits Form
    Public Sub New()
        Text = "Milling Process"
    End Sub
End Class

Public Class BankToBankTranfer
    Inherits Form
    Public Sub New()
        Text = "Bank To Bank Transfer"
    End Sub
End Class

Public Class DayBook
    Inherits Form
    Public Sub New()
        Text = "Day Book"
    End Sub
End Class

Public Class DailySheetCash
    Inherits Form
    Public Sub New()
        Text = "Daily Sheet (Cash)"
    End Sub
End Class

Public Class DailySheetBank
    Inherits Form
    Public Sub New()
        Text = "Daily Sheet (Bank)"
    End Sub
End Class

Public Class StockReg
    Inherits Form
    Public Sub New()
        Text = "Stock Register"
    End Sub
End Class

Public Class SaleOthersComp
    Inherits Form
    Public Sub New()
        Text = "Sale Others Comp"
    End Sub
End Class

Public Class SaleOthersRetu
    Inherits Form
    Public Sub New()
        Text = "Sale Return"
    End Sub
End Class

Public Class DueRece
    Inherits Form
    Public Sub New()
        Text = "Bills Receivable"
    End Sub
End Class

Public Class DuePay
    Inherits Form
    Public Sub New()
        Text = "Bills Payable"
    End Sub
End Class

Public Class SetOpeningBag
    Inherits Form
    Public Sub New()
        Text = "Set Opening Bag"
    End Sub
End Class

Public Class DrawExp
    Inherits Form
    Public Sub New()
        Text = "Drawing Expenses"
    End Sub
    ''' <summary>Called before Show, as CommonExp's is; this plain form has nothing to load.</summary>
    Public Sub CommonExp_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class

Public Class PayToParty
    Inherits Form
    ''' <summary>
    ''' The fields are public so callers can set captions and values before Show. Field initializers
    ''' run before the body of New, so PlainColumn receives controls that already exist.
    ''' </summary>
    Public ti As New Label With {.AutoSize = True}
    ''' <summary>
    ''' With As New, VB creates a separate TextBox for each name in the list.
    ''' </summary>
    Public lna, lnagrp, payTo, rema, dDat, dAmt As New TextBox
    ''' <summary>
    ''' The three radio buttons end up in the same FlowLayoutPanel, so they form one group and only
    ''' one of them can be checked.
    ''' </summary>
    Public rd11 As New RadioButton With {.Text = "Cash"}
    Public rd22 As New RadioButton With {.Text = "Bank"}
    Public rd33 As New RadioButton With {.Text = "Credit"}
    Public Sub New()
        Text = "Payment To Party"
        ' Each caption string becomes a label directly above the control that follows it.
        Controls.Add(PlainColumn(ti, "Ledger", lna, "Group", lnagrp, "Pay By", payTo, "Remark", rema, "Date", dDat, "Amount", dAmt, rd11, rd22, rd33))
    End Sub
    ''' <summary>Called before the captions are set, as CommonExp's is; this plain form has nothing to load.</summary>
    Public Sub CommonExp_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class

Public Class CashReceive
    Inherits Form
    Public tit As New Label With {.Text = "Cash Receive", .AutoSize = True}
    Public recFrom, grp As New TextBox
    Public Sub New()
        Text = "Cash Receive"
        Controls.Add(PlainColumn(tit, "Receive From", recFrom, "Group", grp))
    End Sub
End Class

Public Class BankDeposit
    Inherits Form
    Public recFrom As New TextBox
    Public rd11 As New RadioButton With {.Text = "Cash"}
    Public rd22 As New RadioButton With {.Text = "Bank"}
    ''' <summary>
    ''' PlainPanel runs as a field initializer, so the panel exists before New adds it to the
    ''' column.
    ''' </summary>
    Public PanelBankFrom As Panel = PlainPanel("From Bank")
    Public Sub New()
        Text = "Bank Deposit"
        Controls.Add(PlainColumn("Receive From", recFrom, rd11, rd22, PanelBankFrom))
    End Sub
    ''' <summary>Called before the captions are set; this plain form has nothing to load.</summary>
    Public Sub BankDeposit_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class

''' <summary>
''' The statement MainMenu has just put in SalePrint, in a grid: receivables (Button72, rows 'rec':
''' NetAmt, LessAmt, Amount) or payables (Button73, rows 'pay': OtherChargeAmt2, OtherChargeAmt,
''' NetAmount), beside the report.
''' </summary>
Public Class DashBoardSelect
    Inherits Form
    ''' <summary>
    ''' WithEvents is needed for the Handles clauses on sale_Click and Purchase_Click.
    ''' </summary>
    Public WithEvents sale As New Button With {.Text = "Receivables", .Dock = DockStyle.Top}
    Public WithEvents Purchase As New Button With {.Text = "Payables", .Dock = DockStyle.Top}
    ''' <summary>
    ''' With AllowUserToAddRows off, the grid shows no blank new row under the data.
    ''' </summary>
    Public dg1 As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    Public Sub New()
        Text = "DashBoard"
        Size = New Size(600, 450)
        ' Docking works in reverse order of the collection, so sale docks at the top, Purchase
        ' sits below it, and dg1, added first, fills the space that is left.
        Controls.AddRange(New Control() {dg1, Purchase, sale})
    End Sub

    Public Sub sale_Click(ByVal sender As Object, ByVal e As EventArgs) Handles sale.Click
        Text = "DashBoard - Receivables"
        ' Both queries alias their columns as Debit, Credit and Balance, so the grid headings are
        ' the same for either button.
        ShowRows("select Buyer,NetAmt as Debit,LessAmt as Credit,Amount as Balance from SalePrint where BrandName='rec' order by Buyer")
    End Sub

    Public Sub Purchase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Purchase.Click
        Text = "DashBoard - Payables"
        ShowRows("select Buyer,OtherChargeAmt2 as Debit,OtherChargeAmt as Credit,NetAmount as Balance from SalePrint where BrandName='pay' order by Buyer")
    End Sub

    Private Sub ShowRows(ByVal sql As String)
        Dim d As New DataSet
        Dim a As New OleDbDataAdapter(sql, cn)
        ' Fill opens cn if it is closed and closes it again. Exceptions are not caught here, so
        ' they pass up to the click handler.
        a.Fill(d, "cha")
        ' Each call builds a new DataSet, so binding its table replaces any rows shown before.
        dg1.DataSource = d.Tables("cha")
    End Sub
End Class
