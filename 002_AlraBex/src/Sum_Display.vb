' Shows the sum of the selected grid cells: callers put the text in t1 and set the title.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class Sum_Display
    Inherits System.Windows.Forms.Form

    Public WithEvents t1 As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Me.t1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        't1
        '
        Me.t1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.t1.Multiline = True
        Me.t1.Name = "t1"
        Me.t1.ReadOnly = True
        Me.t1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Sum_Display
        '
        Me.ClientSize = New System.Drawing.Size(360, 300)
        Me.Controls.Add(Me.t1)
        Me.Name = "Sum_Display"
        Me.Text = "Sum_Display"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
