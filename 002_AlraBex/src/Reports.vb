' Typed reports RepotPRINT and the forms create (no .rpt here): the stand-in ReportClass keeps the table they show.
Public Class PL
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' Like every class in this file, PL2nd declares no members, so everything it does, from
''' SetDataSource to export, is inherited from ReportClass.
''' </summary>
Public Class PL2nd
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class PLCashBankBal
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class BSIncExpStatement
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' DueRecPrintSumm and DuePayPrintSumm are separate types with the same empty body, so a change to
''' one never reaches the other.
''' </summary>
Public Class DueRecPrintSumm
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class DuePayPrintSumm
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class MillingRepo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' DailySheetPrintPaddy derives from ReportClass directly rather than from DailySheetPrint.
''' </summary>
Public Class DailySheetPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class DailySheetPrintPaddy
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' SaleBillPrint, SaleBillPrintChallan, SaleBillSumPrint and SaleBillDuePrint share nothing beyond
''' ReportClass, so each must be created by its own name.
''' </summary>
Public Class SaleBillPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' The four MillWorkAgent classes are unrelated by inheritance: MillWorkAgentRate,
''' MillWorkAgentSumm and MillWorkAgentOpen do not derive from MillWorkAgent.
''' </summary>
Public Class MillWorkAgent
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class MillWorkAgentRate
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class MillWorkAgentSumm
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class MillWorkAgentOpen
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class StockSumm_Print
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class PurchDetail3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class StockALLValue
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' StockALLNewDate, StockALLNewDateBag and StockALLNewSite each inherit ReportClass directly rather
''' than StockALLNew, so a variable typed as StockALLNew cannot hold them.
''' </summary>
Public Class StockALLNew
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class StockALLNewDate
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class StockALLNewDateBag
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class Gatepass
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class SaleBillPrintChallan
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class SaleBillSumPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class SaleDetailPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class SaleBillDuePrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' DebitCreditPrint1st and DebitCreditPrint2nd are likewise siblings of DebitCreditPrint, not
''' subclasses of it.
''' </summary>
Public Class DebitCreditPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class DebitCreditPrint1st
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class DebitCreditPrint2nd
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class PurchasePaddyPay
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class LedgerPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class DayBookPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class SalaryPrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class IssuePrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class ShortagePrint
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
Public Class StockOpenClose
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
''' <summary>
''' Each class is Public and has an implicit parameterless constructor, so any code in the project
''' can create one with New.
''' </summary>
Public Class StockALLNewSite
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
