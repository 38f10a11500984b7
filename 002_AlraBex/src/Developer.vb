' Notice window opened by both programs (expiry notices, Support menu): the mes label shows the text
' the caller sets, and OK closes the window.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class Developer
    Inherits System.Windows.Forms.Form

    Public WithEvents mes As System.Windows.Forms.Label
    ''' <summary>
    ''' ok is the AcceptButton, so pressing Enter also runs ok_Click and closes the window.
    ''' </summary>
    Friend WithEvents ok As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.mes = New System.Windows.Forms.Label()
        Me.ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'mes
        '
        Me.mes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.mes.Location = New System.Drawing.Point(12, 12)
        Me.mes.Name = "mes"
        Me.mes.Size = New System.Drawing.Size(410, 90)
        Me.mes.Text = "Contact the developer for support."
        Me.mes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(172, 110)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(90, 28)
        Me.ok.Text = "OK"
        '
        'Developer
        '
        Me.AcceptButton = Me.ok
        Me.ClientSize = New System.Drawing.Size(434, 150)
        Me.Controls.Add(Me.mes)
        Me.Controls.Add(Me.ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Developer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Developer"
        Me.ResumeLayout(False)
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        Me.Close()
    End Sub
End Class
