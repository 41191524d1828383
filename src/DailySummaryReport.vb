''' <summary>
''' The daily and monthly ship summaries: units per product, from DailySummaryReportDataSet.
''' Form2 sets its text objects txtDate and txtTitle before it exports the report.
''' </summary>
Public Class DailySummaryReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        AddTextObject("txtDate")
        AddTextObject("txtTitle")
    End Sub
End Class
