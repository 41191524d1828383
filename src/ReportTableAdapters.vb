''' <summary>
''' What the TableAdapters of the three report DataSets share: each fills its table from the shop
''' database on My.Settings.ConnString, by a date or by a month and year, and returns the row
''' count.
''' </summary>
Public MustInherit Class ReportTableAdapter
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' One row per order with its amounts, carrier, method, delivery, status and names. The
    ''' carrier's net charge, which UpdateOrder stores, is fldShipping. An order counts as
    ''' wholesale when any of its shipments rows is.
    ''' </summary>
    Protected Const strOrderColumns As String = "orders.id AS OrderID, orders.fldSubtotal, orders.fldTax, ISNULL(orders.fldShippingAmount, 0.0) AS fldShipping, " & _
        "orders.fldTotal, orders.fldShipDate, orders.fldCarrier, orders.fldMethod, orders.fldDelivery, orders.fldFirst, orders.fldLast, " & _
        "orders.fldStatus, orders.fldDiscount, orders.fldTimeStamp, " & _
        "CAST(ISNULL((SELECT MAX(CAST(shipments.fldWholesaleShipment AS int)) FROM shipments WHERE shipments.fldOrder=orders.id), 0) AS bit) AS fldWholesaleShipment, " & _
        "orders.fldShipFirst, orders.fldShipLast, orders.fldShipCompany"

    Protected Function Fill(ByVal dataTable As DataTable, ByVal strSql As String, ByVal ParamArray prmValues() As SqlClient.SqlParameter) As Integer
        Dim cmd As New SqlClient.SqlCommand(strSql, New SqlClient.SqlConnection(My.Settings.ConnString))
        cmd.Parameters.AddRange(prmValues)
        dataTable.Clear()
        Return New SqlClient.SqlDataAdapter(cmd).Fill(dataTable)
    End Function

    Protected Function FillByMonth(ByVal dataTable As DataTable, ByVal strSql As String, ByVal intMonth As Integer, ByVal intYear As Integer) As Integer
        Return Fill(dataTable, strSql, New SqlClient.SqlParameter("@Month", SqlDbType.Int) With {.Value = intMonth}, New SqlClient.SqlParameter("@Year", SqlDbType.Int) With {.Value = intYear})
    End Function
End Class

Namespace DailySummaryReportDataSetTableAdapters

    ''' <summary>
    ''' The units of each product on the paid orders shipped on a ship date or in a month,
    ''' wholesale and retail apart.
    ''' </summary>
    Public Class DailySummaryRptTableAdapter
        Inherits ReportTableAdapter

        Private Const strSelect As String = "SELECT products.fldName AS ProductName, SUM(orderitems.fldQuantity) AS FlavorTotal, " & _
            "CAST(ISNULL(w.Wholesale, 0) AS bit) AS fldWholesaleShipment " & _
            "FROM orders INNER JOIN orderitems ON orderitems.fldOrder=orders.id INNER JOIN products ON orderitems.fldProduct=products.id " & _
            "LEFT JOIN (SELECT fldOrder, MAX(CAST(fldWholesaleShipment AS int)) AS Wholesale FROM shipments GROUP BY fldOrder) AS w ON w.fldOrder=orders.id " & _
            "WHERE orders.fldStatus='Paid' AND orders.fldShipped=1 AND "

        Private Const strGroup As String = " GROUP BY products.fldName, ISNULL(w.Wholesale, 0) ORDER BY products.fldName"

        Public Function FillByShipDate(ByVal dataTable As DailySummaryReportDataSet.DailySummaryRptDataTable, ByVal ShipDate As String) As Integer
            Return Fill(dataTable, strSelect & "orders.fldShipDate=@ShipDate" & strGroup, New SqlClient.SqlParameter("@ShipDate", SqlDbType.VarChar) With {.Value = ShipDate})
        End Function

        Public Function FillByMonthAndYear(ByVal dataTable As DailySummaryReportDataSet.DailySummaryRptDataTable, ByVal ShipMonth As Integer, ByVal ShipYear As Integer) As Integer
            Return FillByMonth(dataTable, strSelect & "MONTH(orders.fldShipDate)=@Month AND YEAR(orders.fldShipDate)=@Year" & strGroup, ShipMonth, ShipYear)
        End Function
    End Class
End Namespace

Namespace MonthlyOrderSummaryDataSetTableAdapters

    ''' <summary>
    ''' The orders shipped on a ship date or in a month, behind the FedEx audits.
    ''' </summary>
    Public Class MonthlyOrderSummaryTableAdapter
        Inherits ReportTableAdapter

        Private Const strSelect As String = "SELECT " & strOrderColumns & " FROM orders WHERE orders.fldShipped=1 AND "

        Public Function FillByShipDate(ByVal dataTable As MonthlyOrderSummaryDataSet.MonthlyOrderSummaryDataTable, ByVal ShipDate As String) As Integer
            Return Fill(dataTable, strSelect & "orders.fldShipDate=@ShipDate ORDER BY orders.id", New SqlClient.SqlParameter("@ShipDate", SqlDbType.VarChar) With {.Value = ShipDate})
        End Function

        Public Function FillByShipMonthAndYear(ByVal dataTable As MonthlyOrderSummaryDataSet.MonthlyOrderSummaryDataTable, ByVal ShipMonth As Integer, ByVal ShipYear As Integer) As Integer
            Return FillByMonth(dataTable, strSelect & "MONTH(orders.fldShipDate)=@Month AND YEAR(orders.fldShipDate)=@Year ORDER BY orders.id", ShipMonth, ShipYear)
        End Function
    End Class
End Namespace

Namespace DailyPaypalSummaryReportDataSetTableAdapters

    ''' <summary>
    ''' The order lines, with their order's amounts, of the orders placed (fldTimeStamp) on a day
    ''' or in a month, behind the PayPal summaries.
    ''' </summary>
    Public Class DailyPaypalSummaryTableAdapter
        Inherits ReportTableAdapter

        Private Const strSelect As String = "SELECT " & strOrderColumns & ", orderitems.fldQuantity, products.fldName " & _
            "FROM orders INNER JOIN orderitems ON orderitems.fldOrder=orders.id LEFT JOIN products ON orderitems.fldProduct=products.id WHERE "

        ' The day runs from its midnight up to the next midnight.
        Public Function FillByDate(ByVal dataTable As DailyPaypalSummaryReportDataSet.DailyPaypalSummaryDataTableDataTable, ByVal OrderDate As Date) As Integer
            Return Fill(dataTable, strSelect & "orders.fldTimeStamp>=@Date AND orders.fldTimeStamp<@NextDate ORDER BY orders.id, orderitems.id", _
                New SqlClient.SqlParameter("@Date", SqlDbType.DateTime) With {.Value = OrderDate.Date}, _
                New SqlClient.SqlParameter("@NextDate", SqlDbType.DateTime) With {.Value = OrderDate.Date.AddDays(1)})
        End Function

        Public Function FillByMonthYear(ByVal dataTable As DailyPaypalSummaryReportDataSet.DailyPaypalSummaryDataTableDataTable, ByVal OrderMonth As Integer, ByVal OrderYear As Integer) As Integer
            Return FillByMonth(dataTable, strSelect & "MONTH(orders.fldTimeStamp)=@Month AND YEAR(orders.fldTimeStamp)=@Year ORDER BY orders.id, orderitems.id", OrderMonth, OrderYear)
        End Function
    End Class
End Namespace
