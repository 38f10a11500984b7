' A Windows Form whose members here handle its disposal, hold its text boxes, combo boxes, labels
' and buttons, and keep working state: a running total, a counter, format strings and several
' string arrays. The constructor builds the controls before anything else uses them.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), never
            ' from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents NetQ As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents kExp As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents adv As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents pamt As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents cNam1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TyNa As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents totalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Button16 As System.Windows.Forms.Button

    Dim pFlag As Integer
    ''' <summary>
    ''' totamt and count start at 0 on every new form and are Public, so code outside the form can
    ''' read or change them.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String
    ''' <summary>
    ''' VB array sizes give the upper index, so u holds 11 elements, t and teen 10 each, and mon 13.
    ''' </summary>
    Private u(10) As String
    Private t(9) As String
    Private teen(9) As String
    Private mon(12) As String
    Private w As String
    ''' <summary>
    ''' TextToPrint starts as an empty string rather than Nothing.
    ''' </summary>
    Private TextToPrint As String = ""

    ''' <summary>
    ''' InitializeComponent must run first so the control fields are set before any use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
