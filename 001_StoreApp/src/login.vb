' Login dialog MainMenu_Load opens: checks the user id and password against the PASSWORD table and sets
' Module1's uuid, uuname and utype; closing it without a successful login ends the program.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class login
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents uid As System.Windows.Forms.TextBox
    Friend WithEvents pas As System.Windows.Forms.TextBox
    Friend WithEvents loginBt As System.Windows.Forms.Button
    ''' <summary>
    ''' Set only when a password matched; FormClosing ends the program while it is False.
    ''' </summary>
    Dim logged As Boolean = False

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.uid = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pas = New System.Windows.Forms.TextBox()
        Me.loginBt = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "User Id"
        '
        'uid
        '
        Me.uid.Location = New System.Drawing.Point(90, 15)
        Me.uid.Name = "uid"
        Me.uid.Size = New System.Drawing.Size(180, 20)
        Me.uid.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Password"
        '
        'pas
        '
        Me.pas.Location = New System.Drawing.Point(90, 45)
        Me.pas.Name = "pas"
        Me.pas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pas.Size = New System.Drawing.Size(180, 20)
        Me.pas.TabIndex = 1
        '
        'loginBt
        '
        Me.loginBt.Location = New System.Drawing.Point(90, 78)
        Me.loginBt.Name = "loginBt"
        Me.loginBt.Size = New System.Drawing.Size(90, 28)
        Me.loginBt.TabIndex = 2
        Me.loginBt.Text = "Login"
        '
        'login
        '
        Me.AcceptButton = Me.loginBt
        Me.ClientSize = New System.Drawing.Size(290, 120)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.uid)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pas)
        Me.Controls.Add(Me.loginBt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub loginBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loginBt.Click
        Try
            ' State 0 means the connection is closed, so Open runs only then and an already open
            ' connection is reused as it is; the Finally block closes it either way.
            If cn.State = 0 Then
                cn.Open()
            End If
            st = "select * from PASSWORD where uid=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", uid.Text)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' Only the first row returned for the id is checked. AndAlso stops Rows(0) from being
            ' read when nothing matched, so an unknown id and a wrong password get the same
            ' message; the password test is an exact, case-sensitive string match.
            If r <> 0 AndAlso ds.Tables("cha").Rows(0).Item("upass").ToString = pas.Text Then
                uuid = ds.Tables("cha").Rows(0).Item("uid").ToString
                uuname = ds.Tables("cha").Rows(0).Item("uname").ToString
                utype = ds.Tables("cha").Rows(0).Item("utype").ToString
                ' This must be set before Me.Close, because Close raises FormClosing at once and
                ' that handler ends the program while logged is False.
                logged = True
                Me.Close()
            Else
                MsgBox("Wrong User Id or Password.")
            End If
        Catch ex As Exception
            ' Any error shows in full and leaves the dialog open for another try.
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub login_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' MainMenu goes on after the dialog whatever happened, so without a login the program ends here.
        If Not logged Then
            ' Closing the dialog by any route except a matched login ends the process with exit
            ' code 0.
            Environment.Exit(0)
        End If
    End Sub
End Class
