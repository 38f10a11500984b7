' Record structures of AlraBex: comm, a day of a stock register (PLdisplay.StockBalance, stock.PeriodicRegister); DenaPauna,
' a ledger name with its amount (CashBook).
Friend Structure comm
    Dim sdat As String
    Dim open As Double
    Dim rece As Double
    Dim tota As Double
    Dim deli As Double
    Dim clos As Double
End Structure

Friend Structure DenaPauna
    Dim na As String
    Dim amt As Double
End Structure
