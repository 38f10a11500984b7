' Holds the controls, working fields and lifetime code for a Windows Forms form. The constructor
' builds the controls before anything else runs. The fields keep their values for as long as the
' form instance lives, and the public ones can be read or set from outside the class. Dispose
' releases the designer's component container when there is one. The base form's disposal then
' runs even if that release fails.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so Handles clauses elsewhere in the class can bind to
    ''' its events. Assigning a new control to one of these fields moves those bindings to the new
    ''' control.
    ''' </summary>
    Friend WithEvents lessRat As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents OtherAmt1 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TyNa As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents OtherAmt3 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents OtherAmt2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents OtherLess3 As System.Windows.Forms.ComboBox
    Friend WithEvents OtherLess2 As System.Windows.Forms.ComboBox
    Friend WithEvents OtherLess1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents crem As System.Windows.Forms.ComboBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents cNo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cNo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button

    Private printAmt As String
    ''' <summary>
    ''' Visual Basic array bounds give the highest index, not the length. So u(10) has eleven slots
    ''' (0 to 10), t and teen have ten each, and mon has thirteen.
    ''' </summary>
    Private u(10) As String
    Private t(9) As String
    Private teen(9) As String
    Private mon(12) As String
    Private w As String
    Private pFlag As Integer
    ''' <summary>
    ''' totamt and count start at zero, and they are public so outside code can read or reset them.
    ''' </summary>
    Public totamt As Double = 0.0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String
    Private TextToPrint As String = ""
    Public oi As String
    Public oiP As String
    Public oiR As String
    Public ff As String
    Public ffR As String

    ''' <summary>
    ''' These are matched pairs, one charge name and one amount for each of three slots, both stored
    ''' as strings. Any arithmetic on the amounts needs them parsed first.
    ''' </summary>
    Public OthChar1 As String
    Public OthAmt1 As String
    Public OthChar2 As String
    Public OthAmt2 As String
    Public OthChar3 As String
    Public OthAmt3 As String

    ''' <summary>
    ''' Code added to this constructor belongs after InitializeComponent, so that the controls
    ''' already exist when it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing, so it is checked first. disposing is False during
            ' finalization, and managed objects must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, this runs even when releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
