Imports System.IO
Imports System.Reflection

''' <summary>
''' What the job tests share: a working folder of their own (so Store.mdb is made anew from
''' Store.sql), the program's message boxes answered and recorded, and forms shown as a user sees
''' them (a control's PerformClick does nothing until its form is shown).
''' </summary>
Public Class Harness
    Implements IDisposable

    ''' <summary>The texts of the message boxes shown so far, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next Yes/No questions, in order; when empty, a question is answered Yes.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Files to choose in the next file dialogs, in order.</summary>
    Public ReadOnly Files As New Queue(Of String)
    Private ReadOnly watcher As New Timer With {.Interval = 50}
    Private ReadOnly shown As New List(Of Form)

    Public Sub New()
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "job-" & Guid.NewGuid().ToString("N"))).FullName
        AddHandler watcher.Tick, AddressOf CloseMessageBoxes
        watcher.Start()
    End Sub

    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso Files.Count > 0 Then
                Dim dialog = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox).Text = Files.Dequeue()
                CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button).PerformClick()
            End If
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            Dim buttons = f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f).ToString()
            f.DialogResult = If(buttons.Contains("Yes"), If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes), DialogResult.OK)
        Next
    End Sub

    ''' <summary>Shows a form as the menu does and lets its Load run.</summary>
    Public Function Open(Of T As Form)(form As T) As T
        shown.Add(form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Clicks a button of a shown form, as a user does.</summary>
    Public Sub Click(button As Button)
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The forms opened since the harness began (e.g. the report viewer) of one type.</summary>
    Public Function OpenForms(Of T As Form)() As List(Of T)
        Return Application.OpenForms.OfType(Of T)().ToList()
    End Function

    ''' <summary>Runs a query on Store.mdb through the program's own data layer and returns its rows.</summary>
    Public Function Query(sql As String, ParamArray values As Object()) As DataTable
        Using cn As New OleDbConnection(StoreApp.Module1.cn.ConnectionString)
            Dim adp As New OleDbDataAdapter(sql, cn)
            For Each v In values
                adp.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            Dim dt As New DataTable
            adp.Fill(dt)
            Return dt
        End Using
    End Function

    ''' <summary>The rows of a query on Store.mdb, each as its values joined by "|".</summary>
    Public Function Rows(sql As String, ParamArray values As Object()) As String()
        Return Query(sql, values).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>Runs a statement on Store.mdb, e.g. to lay down the data a job starts from.</summary>
    Public Sub Execute(sql As String, ParamArray values As Object())
        Using cn As New OleDbConnection(StoreApp.Module1.cn.ConnectionString)
            cn.Open()
            Dim cmd As New OleDbCommand(sql, cn)
            For Each v In values
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Lays down a ledger as made by the user: its row in Ledger and its own entries table L&lt;id&gt;.</summary>
    Public Sub Ledger(id As Integer, name As String, group As String, Optional address As String = "", Optional head As String = "",
                      Optional openDate As String = "01-04-2025", Optional openDebit As Double = 0, Optional openCredit As Double = 0)
        Execute("insert into Ledger values(?,?,?,'','',?,?,?,?,?)", id, name, group, head, address, openDate, openDebit, openCredit)
        Execute("create table L" & id & " (vNo number, vDate text, DrCr text, Lname text, vType text, Debit number, Credit number, Remark text)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        watcher.Stop()
        StoreApp.Module1.cn.Close()
        AlraBex.Module1.cn.Close()
    End Sub

    ''' <summary>
    ''' Raises a control's event as the user's action does where PerformClick cannot reach it (a ComboBox or menu item
    ''' clicked, a grid cell double-clicked, a field left, a hidden button or one of a form not shown): onEvent names the control's On... method.
    ''' </summary>
    Public Shared Sub Raise(control As Object, onEvent As String, Optional e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        control.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a cell of a grid, as a user does.</summary>
    Public Sub ClickCell(grid As DataGridView, column As Integer, row As Integer)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(column, row))
    End Sub
End Class
