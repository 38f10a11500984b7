' Declares the designer-managed part of a Windows Forms form: its text boxes, combo boxes, labels,
' buttons and date picker, plus string and numeric working fields. The constructor calls
' InitializeComponent before any other setup, and Dispose releases the component container before
' handing off to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form's Dispose run even if releasing the component container
        ' throws.
        Try
            ' Components are released only on explicit disposal (disposing True), never during
            ' finalization, and only when the container exists.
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
    ''' WithEvents lets handlers declared with Handles clauses attach to these controls; assigning a
    ''' new control to a field moves those handlers to it.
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
    Friend WithEvents rNo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents rdat1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button

    Dim pFlag As Integer
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma, forma2, forma3 As String
    ''' <summary>
    ''' VB array sizes are upper bounds, so u(10) holds 11 elements (0 to 10), t(9) and teen(9) hold
    ''' 10, and mon(12) holds 13.
    ''' </summary>
    Dim u(10) As String
    Dim t(9) As String
    Dim teen(9) As String
    Dim mon(12) As String
    Dim w As String
    Dim TextToPrint As String = ""

    ''' <summary>
    ''' Control fields stay Nothing until assigned, so any setup code that touches them belongs
    ''' after the InitializeComponent call.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class
