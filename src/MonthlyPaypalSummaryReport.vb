''' <summary>
''' The daily and monthly PayPal summaries: the order lines, from DailyPaypalSummaryReportDataSet.
''' Form2 sets its text objects txtDate and txtTitle before it exports the report.
''' </summary>
Public Class MonthlyPaypalSummaryReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        AddTextObject("txtDate")
        AddTextObject("txtTitle")
    End Sub
End Class
