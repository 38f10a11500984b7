' Ledger window opened from both programs: callers preset the kind (rIn, rLi, rAs), the ledger name
' (leg) and group (grp), and may hide updat and remov.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class LedgerEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rIn, rLi and rAs are the only radio buttons on the form, so checking one clears the other
    ''' two.
    ''' </summary>
    Public WithEvents rIn As System.Windows.Forms.RadioButton
    Public WithEvents rLi As System.Windows.Forms.RadioButton
    Public WithEvents rAs As System.Windows.Forms.RadioButton
    Public WithEvents leg As System.Windows.Forms.TextBox
    Public WithEvents grp As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Hiding updat leaves remov at its own position, with a gap where updat sat.
    ''' </summary>
    Public WithEvents updat As System.Windows.Forms.Button
    Public WithEvents remov As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.rIn = New System.Windows.Forms.RadioButton()
        Me.rLi = New System.Windows.Forms.RadioButton()
        Me.rAs = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.leg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grp = New System.Windows.Forms.TextBox()
        Me.updat = New System.Windows.Forms.Button()
        Me.remov = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rIn
        '
        Me.rIn.Location = New System.Drawing.Point(12, 12)
        Me.rIn.Name = "rIn"
        Me.rIn.Size = New System.Drawing.Size(80, 24)
        Me.rIn.Text = "Income"
        '
        'rLi
        '
        Me.rLi.Location = New System.Drawing.Point(110, 12)
        Me.rLi.Name = "rLi"
        Me.rLi.Size = New System.Drawing.Size(80, 24)
        Me.rLi.Text = "Liability"
        '
        'rAs
        '
        Me.rAs.Location = New System.Drawing.Point(208, 12)
        Me.rAs.Name = "rAs"
        Me.rAs.Size = New System.Drawing.Size(80, 24)
        Me.rAs.Text = "Asset"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Ledger"
        '
        'leg
        '
        Me.leg.Location = New System.Drawing.Point(80, 45)
        Me.leg.Name = "leg"
        Me.leg.Size = New System.Drawing.Size(220, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Group"
        '
        'grp
        '
        Me.grp.Location = New System.Drawing.Point(80, 75)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(220, 20)
        '
        'updat
        '
        Me.updat.Location = New System.Drawing.Point(80, 108)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(90, 28)
        Me.updat.Text = "Update"
        '
        'remov
        '
        Me.remov.Location = New System.Drawing.Point(180, 108)
        Me.remov.Name = "remov"
        Me.remov.Size = New System.Drawing.Size(90, 28)
        Me.remov.Text = "Remove"
        '
        'LedgerEntry
        '
        Me.ClientSize = New System.Drawing.Size(320, 150)
        Me.Controls.Add(Me.rIn)
        Me.Controls.Add(Me.rLi)
        Me.Controls.Add(Me.rAs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.leg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.updat)
        Me.Controls.Add(Me.remov)
        Me.Name = "LedgerEntry"
        Me.Text = "Ledger Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
