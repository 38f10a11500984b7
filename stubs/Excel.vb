' Stand-in for Excel's automation interface (Microsoft.Office.Interop.Excel); there is no Excel and
' no COM here. A worksheet keeps the cells it is given, and SaveAs writes them as tab-separated text.
Imports System.IO

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Public Function Add(Optional template As Object = Nothing) As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets
        Public Sub Close(ParamArray options As Object())
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly sheet1 As New Worksheet
        Default Public ReadOnly Property Item(index As Object) As Object
            Get
                ' Every index gives the same worksheet in this stub, unlike Excel, where
                ' Sheets(index) picks that sheet and fails on one that does not exist.
                Return sheet1
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public ReadOnly Property Cells As New Range

        ''' <summary>Writes the cells, row by row, as tab-separated text.</summary>
        Public Sub SaveAs(fileName As String, ParamArray options As Object())
            ' Any file format passed in options is ignored here; Excel writes the format asked
            ' for.
            File.WriteAllLines(fileName, Cells.Lines())
        End Sub
    End Class

    Public Class Range
        Private ReadOnly values As New Dictionary(Of Integer, Dictionary(Of Integer, Object))

        Default Public Property Item(row As Object, column As Object) As Object
            Get
                Dim cols As Dictionary(Of Integer, Object) = Nothing
                Dim v As Object = Nothing
                If values.TryGetValue(CInt(row), cols) AndAlso cols.TryGetValue(CInt(column), v) Then Return v
                Return Nothing
            End Get
            Set(value As Object)
                If Not values.ContainsKey(CInt(row)) Then values(CInt(row)) = New Dictionary(Of Integer, Object)
                values(CInt(row))(CInt(column)) = value
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        Public Sub AutoFit()
        End Sub

        Friend Function Lines() As IEnumerable(Of String)
            If values.Count = 0 Then Return New String() {}
            Dim lastCol = values.Values.Max(Function(c) c.Keys.Max())
            Return Enumerable.Range(1, values.Keys.Max()).Select(Function(r) String.Join(vbTab,
                Enumerable.Range(1, lastCol).Select(Function(c) Convert.ToString(Item(r, c)))))
        End Function
    End Class
End Namespace
