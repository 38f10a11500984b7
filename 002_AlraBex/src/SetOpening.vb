' Opening balance window opened from both programs (Show/ShowDialog only).
Public Class SetOpening
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Set Opening"
    End Sub
End Class
