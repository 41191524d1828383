''' <summary>
''' The daily and monthly FedEx audits: one line per shipped order, from MonthlyOrderSummaryDataSet.
''' Form2 sets its text objects txtDate and txtTitle before it exports the report.
''' </summary>
Public Class MonthlyOrderSummaryReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        AddTextObject("txtDate")
        AddTextObject("txtTitle")
    End Sub
End Class
