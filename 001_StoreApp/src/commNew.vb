''' <summary>
''' Value type holding one record: the string sdat plus sixteen Double fields, in four groups (ope,
''' pur, iss, clo), each with Bag, Qty, Rat and Amt.
''' </summary>
Friend Structure commNew
    Dim sdat As String
    Dim opeBag As Double
    Dim opeQty As Double
    Dim opeRat As Double
    Dim opeAmt As Double
    Dim purBag As Double
    Dim purQty As Double
    Dim purRat As Double
    Dim purAmt As Double
    Dim issBag As Double
    Dim issQty As Double
    Dim issRat As Double
    Dim issAmt As Double
    Dim cloBag As Double
    Dim cloQty As Double
    Dim cloRat As Double
    Dim cloAmt As Double
End Structure
