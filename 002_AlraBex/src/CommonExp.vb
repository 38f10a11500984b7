' Expense voucher window opened from both programs: callers run CommonExp_Load, then set the title
' (ti), ledger (lna, lnagrp), payment mode (dche, rd11/rd22/rd33, PanelBnk) and show one section panel.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class CommonExp
    Inherits System.Windows.Forms.Form

    Public WithEvents ti As System.Windows.Forms.Label
    Public WithEvents lna As System.Windows.Forms.TextBox
    ''' <summary>
    ''' UseMnemonic is off so an ampersand in a group name shows as typed, whereas Label4 needs a
    ''' doubled ampersand to show one.
    ''' </summary>
    Public WithEvents lnagrp As System.Windows.Forms.Label
    Public WithEvents dche As System.Windows.Forms.Label
    ''' <summary>
    ''' rd11, rd22 and rd33 sit directly on the form and form one group, so checking one clears the
    ''' others; rdBank and rdOD sit inside PanelBnk and form their own group.
    ''' </summary>
    Public WithEvents rd11 As System.Windows.Forms.RadioButton
    Public WithEvents rd22 As System.Windows.Forms.RadioButton
    Public WithEvents rd33 As System.Windows.Forms.RadioButton
    Public WithEvents PanelBnk As System.Windows.Forms.Panel
    Public WithEvents rdBank As System.Windows.Forms.RadioButton
    Public WithEvents rdOD As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' All five section panels share one position and size and start hidden, so showing more than
    ''' one stacks them in the same slot.
    ''' </summary>
    Public WithEvents loan As System.Windows.Forms.Panel
    Public WithEvents tax As System.Windows.Forms.Panel
    Public WithEvents salary As System.Windows.Forms.Panel
    ''' <summary>
    ''' rdSal is the only radio button in its group, so once it is checked a click cannot clear it.
    ''' </summary>
    Public WithEvents rdSal As System.Windows.Forms.RadioButton
    Public WithEvents common As System.Windows.Forms.Panel
    Public WithEvents Depre As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.ti = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lna = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnagrp = New System.Windows.Forms.Label()
        Me.dche = New System.Windows.Forms.Label()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.rd33 = New System.Windows.Forms.RadioButton()
        Me.PanelBnk = New System.Windows.Forms.Panel()
        Me.rdBank = New System.Windows.Forms.RadioButton()
        Me.rdOD = New System.Windows.Forms.RadioButton()
        Me.loan = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tax = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.salary = New System.Windows.Forms.Panel()
        Me.rdSal = New System.Windows.Forms.RadioButton()
        Me.common = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Depre = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ti
        '
        Me.ti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ti.Location = New System.Drawing.Point(12, 10)
        Me.ti.Name = "ti"
        Me.ti.Size = New System.Drawing.Size(330, 24)
        Me.ti.Text = "Expenses"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Ledger"
        '
        'lna
        '
        Me.lna.Location = New System.Drawing.Point(90, 42)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(250, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Group"
        '
        'lnagrp
        '
        Me.lnagrp.AutoSize = True
        Me.lnagrp.Location = New System.Drawing.Point(90, 72)
        Me.lnagrp.Name = "lnagrp"
        Me.lnagrp.UseMnemonic = False
        '
        'dche
        '
        Me.dche.AutoSize = True
        Me.dche.Location = New System.Drawing.Point(12, 100)
        Me.dche.Name = "dche"
        Me.dche.Text = "Pay By"
        '
        'rd11
        '
        Me.rd11.Location = New System.Drawing.Point(90, 98)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(80, 24)
        Me.rd11.Text = "Cash"
        '
        'rd22
        '
        Me.rd22.Location = New System.Drawing.Point(170, 98)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(80, 24)
        Me.rd22.Text = "Bank"
        '
        'rd33
        '
        Me.rd33.Location = New System.Drawing.Point(250, 98)
        Me.rd33.Name = "rd33"
        Me.rd33.Size = New System.Drawing.Size(80, 24)
        Me.rd33.Text = "Others"
        '
        'PanelBnk
        '
        Me.PanelBnk.Controls.Add(Me.rdBank)
        Me.PanelBnk.Controls.Add(Me.rdOD)
        Me.PanelBnk.Location = New System.Drawing.Point(84, 124)
        Me.PanelBnk.Name = "PanelBnk"
        Me.PanelBnk.Size = New System.Drawing.Size(256, 30)
        '
        'rdBank
        '
        Me.rdBank.Location = New System.Drawing.Point(6, 5)
        Me.rdBank.Name = "rdBank"
        Me.rdBank.Size = New System.Drawing.Size(80, 24)
        Me.rdBank.Text = "Bank A/c"
        '
        'rdOD
        '
        Me.rdOD.Location = New System.Drawing.Point(100, 5)
        Me.rdOD.Name = "rdOD"
        Me.rdOD.Size = New System.Drawing.Size(80, 24)
        Me.rdOD.Text = "OD A/c"
        '
        'loan
        '
        Me.loan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.loan.Controls.Add(Me.Label3)
        Me.loan.Location = New System.Drawing.Point(12, 162)
        Me.loan.Name = "loan"
        Me.loan.Size = New System.Drawing.Size(330, 36)
        Me.loan.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Loan"
        '
        'tax
        '
        Me.tax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tax.Controls.Add(Me.Label4)
        Me.tax.Location = New System.Drawing.Point(12, 162)
        Me.tax.Name = "tax"
        Me.tax.Size = New System.Drawing.Size(330, 36)
        Me.tax.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Tax && Licence"
        '
        'salary
        '
        Me.salary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.salary.Controls.Add(Me.rdSal)
        Me.salary.Location = New System.Drawing.Point(12, 162)
        Me.salary.Name = "salary"
        Me.salary.Size = New System.Drawing.Size(330, 36)
        Me.salary.Visible = False
        '
        'rdSal
        '
        Me.rdSal.Location = New System.Drawing.Point(6, 7)
        Me.rdSal.Name = "rdSal"
        Me.rdSal.Size = New System.Drawing.Size(80, 24)
        Me.rdSal.Text = "Salary"
        '
        'common
        '
        Me.common.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.common.Controls.Add(Me.Label5)
        Me.common.Location = New System.Drawing.Point(12, 162)
        Me.common.Name = "common"
        Me.common.Size = New System.Drawing.Size(330, 36)
        Me.common.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Common"
        '
        'Depre
        '
        Me.Depre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Depre.Controls.Add(Me.Label6)
        Me.Depre.Location = New System.Drawing.Point(12, 162)
        Me.Depre.Name = "Depre"
        Me.Depre.Size = New System.Drawing.Size(330, 36)
        Me.Depre.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Depreciation"
        '
        'CommonExp
        '
        Me.ClientSize = New System.Drawing.Size(356, 212)
        Me.Controls.Add(Me.ti)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lna)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lnagrp)
        Me.Controls.Add(Me.dche)
        Me.Controls.Add(Me.rd11)
        Me.Controls.Add(Me.rd22)
        Me.Controls.Add(Me.rd33)
        Me.Controls.Add(Me.PanelBnk)
        Me.Controls.Add(Me.loan)
        Me.Controls.Add(Me.tax)
        Me.Controls.Add(Me.salary)
        Me.Controls.Add(Me.common)
        Me.Controls.Add(Me.Depre)
        Me.Name = "CommonExp"
        Me.Text = "CommonExp"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Callers run this before they set the captions and visibility; it runs again when the form
    ''' loads and changes nothing they set.
    ''' </summary>
    Public Sub CommonExp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
