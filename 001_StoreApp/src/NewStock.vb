''' <summary>
''' Value type holding one record: a string, three Double values, then two more strings.
''' </summary>
Friend Structure NewStock
    Dim dat As String
    Dim pur As Double
    Dim iss As Double
    Dim bal As Double
    Dim des As String
    Dim loc As String

End Structure
