' Declares the controls of a Windows Forms stock register screen: groups, panels, date pickers,
' combo boxes, labels and many report buttons. The constructor calls InitializeComponent before
' anything else uses these controls. Dispose frees the component container and then the base form.
' The imports put SQL Server client and Crystal Reports engine types in scope for this class file,
' and two private fields hold string state for the form.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StockRegNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's Dispose run even if disposing the container throws.
        Try
            ' disposing is False when cleanup comes from the finalizer, and managed objects must
            ' not be touched then. The Nothing check covers a form that never created a container.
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
    ''' WithEvents lets methods attach to these controls' events with Handles clauses. Friend makes
    ''' them reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents pur_gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents StockItemBased As System.Windows.Forms.Button
    Friend WithEvents dp As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents StockAll As System.Windows.Forms.Button
    Friend WithEvents ti As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cnam As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents comStoDate As System.Windows.Forms.Button
    Friend WithEvents comSto As System.Windows.Forms.Button
    Friend WithEvents recWise2nd As System.Windows.Forms.Button
    Friend WithEvents recWise As System.Windows.Forms.Button
    Friend WithEvents God As System.Windows.Forms.ComboBox
    Friend WithEvents uni1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents StockSiteBased As System.Windows.Forms.Button
    Friend WithEvents StockDateWise As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents balSumm As System.Windows.Forms.Button
    Friend WithEvents balDetail As System.Windows.Forms.Button
    Friend WithEvents balALL As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button

    ''' <summary>
    ''' A class-level Dim is Private, and the string starts as Nothing.
    ''' </summary>
    Dim endDat As String
    ''' <summary>
    ''' arr(1) gives an upper bound of 1, so it holds two strings at indices 0 and 1, both Nothing
    ''' at first.
    ''' </summary>
    Dim arr(1) As String

End Class
