' Data backup window opened from both programs' menus (Show/ShowDialog only).
Public Class backup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Data Backup"
    End Sub
End Class
