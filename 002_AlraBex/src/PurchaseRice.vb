' Rice purchase window opened from both programs: the Cash/Bank choice and the bank panel callers hide.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class PurchaseRice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both sit directly on the form, so rd11 and rd22 form one group: checking one clears the
    ''' other.
    ''' </summary>
    Public WithEvents rd11 As System.Windows.Forms.RadioButton
    Public WithEvents rd22 As System.Windows.Forms.RadioButton
    Public WithEvents PanelBankto As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.PanelBankto = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelBankto.SuspendLayout()
        Me.SuspendLayout()
        '
        'rd11
        '
        Me.rd11.Location = New System.Drawing.Point(12, 12)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(80, 24)
        Me.rd11.Text = "Cash"
        '
        'rd22
        '
        Me.rd22.Location = New System.Drawing.Point(100, 12)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(80, 24)
        Me.rd22.Text = "Bank"
        '
        'PanelBankto
        '
        Me.PanelBankto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBankto.Controls.Add(Me.Label1)
        Me.PanelBankto.Location = New System.Drawing.Point(12, 42)
        Me.PanelBankto.Name = "PanelBankto"
        Me.PanelBankto.Size = New System.Drawing.Size(300, 40)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Bank To"
        '
        'PurchaseRice
        '
        Me.ClientSize = New System.Drawing.Size(330, 100)
        Me.Controls.Add(Me.rd11)
        Me.Controls.Add(Me.rd22)
        Me.Controls.Add(Me.PanelBankto)
        Me.Name = "PurchaseRice"
        Me.Text = "Purchase Rice"
        Me.PanelBankto.ResumeLayout(False)
        Me.PanelBankto.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
