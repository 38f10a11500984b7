' Holds the field and control declarations of a Windows Forms form: working values shared by the
' form's methods, a constructor that builds the controls through InitializeComponent, and a
' Dispose override that frees the designer's component container before the base form.
Imports StoreApp.global_Db
Imports StoreApp.global_Var
Imports StoreApp.GlobalFunctions
Imports System.Data.SqlClient
Imports System.IO
Imports StoreApp.inward_subs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fMat_purchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts at -1, not zero, so code that reads it before any assignment sees -1.
    ''' </summary>
    Dim iwei As Double = -1
    Dim ss, fn As String
    Dim sw As StreamWriter
    Dim itype As String = "NA"
    Dim qu As String
    ''' <summary>
    ''' rs starts at 0 by default, while stock_flag starts at 1.
    ''' </summary>
    Dim rs As Integer, stock_flag As Integer = 1
    Dim i As Integer
    Dim tw As Double = 0.0
    ''' <summary>
    ''' One DataSet is created per form instance and shared by all its methods.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim ty As String
    Dim st As String

    ''' <summary>
    ''' InitializeComponent must run first so every control field below is set before any other code
    ''' uses it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips disposing when the container is Nothing, and nothing is freed when
        ' disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents qdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents qna As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents qph As System.Windows.Forms.TextBox
    Friend WithEvents tcrem As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents updatQC As System.Windows.Forms.Button
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents remK As System.Windows.Forms.TextBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents all_Inw As System.Windows.Forms.Button
    Friend WithEvents repo_supl As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents billAmt As System.Windows.Forms.TextBox
    Friend WithEvents billDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
