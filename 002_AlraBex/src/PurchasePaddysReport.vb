' Declares the designer-managed half of a Windows Forms window: its controls, its disposal logic
' and a set of state fields. The imports bring in Crystal Reports, printing, imaging and Office
' interop types for the rest of the class. The constructor hands all setup to InitializeComponent.
' Dispose frees the components container before the base form.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Image
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchasePaddysReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any setup added here must follow InitializeComponent, because the control fields below are
    ''' Nothing until they are assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The Nothing check covers a form with no registered components.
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
    ''' WithEvents lets Handles clauses in the class's other code attach to these controls.
    ''' Assigning a new control to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents dgSum As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cinw1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckg As System.Windows.Forms.TextBox
    Friend WithEvents TRq As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents BGq As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents KHq As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents NTb As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintDocument1 is declared WithEvents, so its print events can be handled through Handles
    ''' clauses like the controls' events.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents rdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BagTy As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents gqty As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents uCh As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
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
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents totalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents rNo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rNo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents totalR As System.Windows.Forms.TextBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button

    ''' <summary>
    ''' pFlag is Private and starts at 0 until other code sets it.
    ''' </summary>
    Private pFlag As Integer
    ''' <summary>
    ''' totamt and count are Public and start at zero, so code outside the form can read or reset
    ''' them.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    ''' <summary>
    ''' All three strings are declared in one statement and start as Nothing.
    ''' </summary>
    Public forma, forma2, forma3 As String
    ''' <summary>
    ''' A VB array bound is the highest index. u has 11 slots (0 to 10), t and teen have 10 (0 to
    ''' 9), and mon has 13 (0 to 12). Every element starts as Nothing.
    ''' </summary>
    Dim u(10) As String
    Dim t(9) As String
    Dim teen(9) As String
    Dim mon(12) As String
    ''' <summary>
    ''' A Dim at class level is Private, like pFlag.
    ''' </summary>
    Dim w As String
    ''' <summary>
    ''' Unlike the other String fields, TextToPrint starts as an empty string rather than Nothing.
    ''' </summary>
    Private TextToPrint As String = ""

End Class
