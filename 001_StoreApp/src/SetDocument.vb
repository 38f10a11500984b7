' Scanned document of an issue (SetDocumentIssue) or shortage (SetDocumentShortage) number bno: shows the
' image kept in the Photo folder for it, and Choose copies an image file there as <Issue_|Shortage_><bno>.jpg.
Public Class SetDocumentIssue
    Inherits System.Windows.Forms.Form

    Public bno As String
    ''' <summary>
    ''' Start of the file name, so an issue and a shortage with the same number keep separate files.
    ''' </summary>
    Protected pre As String = "Issue_"
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents choose As System.Windows.Forms.Button

    Public Sub New()
        pic = New System.Windows.Forms.PictureBox()
        pic.Dock = System.Windows.Forms.DockStyle.Fill
        pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        choose = New System.Windows.Forms.Button()
        choose.Dock = System.Windows.Forms.DockStyle.Bottom
        choose.Height = 32
        choose.Text = "Choose Document"
        Me.Controls.Add(pic)
        Me.Controls.Add(choose)
        Me.ClientSize = New System.Drawing.Size(500, 600)
        Me.Text = "Document"
    End Sub

    ''' <summary>
    ''' The callers create the folder as Application.StartupPath + "\Photo", so the same folder is used here.
    ''' </summary>
    Private Function docFile() As String
        Return System.IO.Path.Combine(Application.StartupPath + "\Photo", pre & bno & ".jpg")
    End Function

    Private Sub showDoc()
        If System.IO.File.Exists(docFile()) Then
            ' Read through a stream and copied, so the file is not held open and Choose can replace it.
            Using fs As New System.IO.FileStream(docFile(), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                pic.Image = New Bitmap(Image.FromStream(fs))
            End Using
        End If
    End Sub

    Private Sub SetDocument_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Document : " & bno
        Try
            showDoc()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub choose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles choose.Click
        Dim f As New OpenFileDialog
        f.Filter = "Image Files|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All Files|*.*"
        If f.ShowDialog() = DialogResult.OK Then
            Try
                Using img As Image = Image.FromFile(f.FileName), fs As New System.IO.FileStream(docFile(), System.IO.FileMode.Create)
                    img.Save(fs, System.Drawing.Imaging.ImageFormat.Jpeg)
                End Using
                showDoc()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub
End Class

Public Class SetDocumentShortage
    Inherits SetDocumentIssue

    Public Sub New()
        pre = "Shortage_"
    End Sub
End Class
