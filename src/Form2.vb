' Runs one unattended shipping pass against the orders database. It requests FedEx labels for
' today's paid, unshipped orders, records tracking numbers and charges, and emails customers and
' the shipping desk. It then builds Crystal Reports PDFs and emails them out. DoTasks drives
' everything: BatchShipments loops over the orders, and CreateShipments loads each order's
' packages into the shared Fedexship1 component. After the label request, UpdateOrder,
' UpdateShipment, SendTrackingEmail and SendOrderDetail all read their results back from that same
' component, so they must run before it is reset. Email text comes from templates in the emails
' table, with ##NAME## placeholders replaced by order data, and every step logs through LogError.
Imports nsoftware.InShip
Imports nsoftware.IBizFedEx
Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' The form holds the Fedexship1 shipping component, the txtLog box and three buttons. The package
''' totals below are form-level so that CreateShipments can accumulate them and BatchShipments can
''' read them back afterwards.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Sum of fldWeight over all packages of the order being shipped. BatchShipments zeroes it
    ''' before each call to CreateShipments and then copies it to Fedexship1.TotalWeight.
    ''' </summary>
    Dim TotalWeight As Double
    ''' <summary>
    ''' Dry ice weight in pounds, summed over non-wholesale packages only. It is converted to
    ''' kilograms when it is handed to the component.
    ''' </summary>
    Dim TotalDryIceWeight As Double = 0
    Dim MinPackageWeight As Double = 5000
    ''' <summary>
    ''' Sum of fldDeclaredValue over every package of the current order, wholesale or not. It is
    ''' passed to Fedexship1.InsuredValue.
    ''' </summary>
    Dim TotalInsuredValue As Double

    ''' <summary>
    ''' The order of these steps matters. Labels are created first, then express orders are handed
    ''' off by email, and only then are the reports built, so the reports come after this run's
    ''' order and shipment updates.
    ''' </summary>
    Private Sub DoTasks()
        'MAIN PROGRAM
        '1. Get all paypal orders shipping today.  
        '2. Figure out which shipping label to print and print it
        '3. Get the tracking number for the label and email to customer
        BatchShipments()

        'Clean Up
        If My.Settings.UsePelrorioAcctForExpress = "True" Then
            ' Runs only in the mode where BatchShipments skipped FDXE orders. Those express orders
            ' are emailed out in full here instead and marked shipped without a label.
            SendExpressOrdersToCorky()
        End If

        ' FormatDateTime with LongTime keeps only the clock time, and parsing it back yields
        ' today's date at that time, so this compares the time of day with 12:05 PM. An afternoon
        ' run sends the final daily ship summary and the daily audit. A morning run sends
        ' yesterday's Paypal summary and a tentative ship summary.
        If DateTime.Parse(FormatDateTime(Now(), DateFormat.LongTime)) > DateTime.Parse("12:05:00 PM") Then
            CreateDailyShipSummaryReport("Daily Shipment Summary")
            LogError("Daily Ship Summary Report Emailed")
            CreateDailyFedexAuditReport()
            LogError("Daily Fedex Audit Report Emailed")
        Else
            CreateDailyPaypalSummaryReport()
            LogError("Daily Paypal Summary Report Emailed")
            CreateDailyShipSummaryReport("Tentative Daily Shipment Summary")
            LogError("Daily Ship Summary Report Emailed")
        End If

        'Create monthly report on the first of month
        If Now.Day = 1 And DateTime.Parse(FormatDateTime(Now(), DateFormat.LongTime)) > DateTime.Parse("12:05:00 PM") Then
            CreateMonthlyShipSummaryReport()
            LogError("Monthly Ship Summary Report Emailed")
            CreateMonthlyFedexAuditReport()
            LogError("Monthly Fedex Audit Report Emailed")
            CreateMonthlyPaypalSummaryReport()
            LogError("Monthly Paypal Summary Report Emailed")
        End If

    End Sub

    ''' <summary>
    ''' The whole batch runs during Load, and End then terminates the application, so a normal start
    ''' does the work without any user input.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DoTasks()
        End
    End Sub

    ''' <summary>
    ''' Builds the shipment summary for today's ship date, exports it to a dated PDF and mails it to
    ''' the DailySummaryEmail setting. ReportTitle lets the morning run label the same report as
    ''' tentative.
    ''' </summary>
    Private Sub CreateDailyShipSummaryReport(ByVal ReportTitle As String)
        ' The connection is opened only after the export, and only for reading the email template.
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim mybody As String
        Dim mysubject As String
        Dim myfrom As String
        Dim DayOfWeek As Integer

        'Fill data set
        Dim DailyDataSet As New DailySummaryReportDataSet
        Dim DailyDataSetTableAdapters As New DailySummaryReportDataSetTableAdapters.DailySummaryRptTableAdapter
        Dim rptDoc As New DailySummaryReport
        ' The date is passed as a yyyy-MM-dd string, the same format used for fldShipDate
        ' elsewhere in this form.
        DailyDataSetTableAdapters.FillByShipDate(DailyDataSet.DailySummaryRpt, Format(Now, "yyyy-MM-dd"))
        ' With Monday as the first day, Weekday returns 1 for Monday through 7 for Sunday, so 6
        ' and 7 are Saturday and Sunday.
        DayOfWeek = Weekday(Now, FirstDayOfWeek.Monday)

        'open the report and save it to the report directory
        If Not DayOfWeek = 6 And Not DayOfWeek = 7 Then
            rptDoc.SetDataSource(DailyDataSet)
            Dim txtObj As CrystalDecisions.CrystalReports.Engine.TextObject 'Name of object we want to manipulate - on the report
            ' txtDate and txtTitle must exist as text objects in the report design, because the
            ' lookup is by object name.
            txtObj = rptDoc.ReportDefinition.ReportObjects("txtDate")
            txtObj.Text = Format(Now, "MM/dd/yyyy")
            txtObj = rptDoc.ReportDefinition.ReportObjects("txtTitle")
            txtObj.Text = ReportTitle

            'define where report will be output
            Dim strOutputFile As String = My.Settings.ReportDirectory & "DailyShipSummaryReport_" & Format(Now, "yyyy-MM-dd") & ".pdf"
            Dim objDiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions 'Sets export options for our report document
            objDiskOpts.DiskFileName = strOutputFile
            With rptDoc.ExportOptions 'define export options
                .DestinationOptions = objDiskOpts
                .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            End With

            'Export the file
            rptDoc.Export()

            'Get Email info from database
            cmd.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Daily Ship Summary'"
            cmd.Connection = cnn
            cnn.Open()
            Dim dReader As SqlDataReader = cmd.ExecuteReader()
            If dReader.Read() Then
                myfrom = dReader("fldFrom")
                mysubject = dReader("fldSubject")
                mybody = dReader("fldBody")
            End If
            dReader.Close()
            ' The attachment path is rebuilt from the same parts as strOutputFile, so both must
            ' change together if the name changes.
            SendEmailWithAttachment(My.Settings.DailySummaryEmail, myfrom, mysubject, mybody, _
                My.Settings.ReportDirectory & "DailyShipSummaryReport_" & Format(Now, "yyyy-MM-dd") & ".pdf")
        End If

        cnn.Close()
    End Sub

    ''' <summary>
    ''' Reports on the month of yesterday. Run on the first of a month, DateAdd of -1 day lands on
    ''' the last day of the previous month, so Month and Year pick that month; on the first of
    ''' January they give December of the previous year.
    ''' </summary>
    Private Sub CreateMonthlyShipSummaryReport()
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim mybody As String
        Dim mysubject As String
        Dim myfrom As String

        'Fill data set
        Dim MonthlyDataSet As New DailySummaryReportDataSet
        Dim MonthlyDataSetTableAdapters As New DailySummaryReportDataSetTableAdapters.DailySummaryRptTableAdapter
        Dim rptDoc As New DailySummaryReport
        MonthlyDataSetTableAdapters.FillByMonthAndYear(MonthlyDataSet.DailySummaryRpt, Month(DateAdd(DateInterval.Day, -1, Now)), Year(DateAdd(DateInterval.Day, -1, Now)))
        rptDoc.SetDataSource(MonthlyDataSet)
        Dim txtObj As CrystalDecisions.CrystalReports.Engine.TextObject 'Name of object we want to manipulate - on the report
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtDate")
        ' The MM-yyyy text labels the report by month, and the same string forms the PDF file name
        ' below.
        txtObj.Text = Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy")
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtTitle")
        txtObj.Text = "Monthly Shipment Summary"

        'define where report will be output
        Dim strOutputFile As String = My.Settings.ReportDirectory & "MonthlyShipSummaryReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy") & ".pdf"
        Dim objDiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions 'Sets export options for our report document
        objDiskOpts.DiskFileName = strOutputFile
        With rptDoc.ExportOptions 'define export options
            .DestinationOptions = objDiskOpts
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
        End With

        'Export the file
        rptDoc.Export()
        cmd.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Monthly Ship Summary'"
        cmd.Connection = cnn
        cnn.Open()
        Dim dReader As SqlDataReader = cmd.ExecuteReader()
        If dReader.Read() Then
            myfrom = dReader("fldFrom")
            mysubject = dReader("fldSubject")
            mybody = dReader("fldBody")
        End If
        dReader.Close()
        cnn.Close()
        ' Mailed to the MonthlySummaryEmail setting. The connection is already closed because only
        ' the template was read.
        SendEmailWithAttachment(My.Settings.MonthlySummaryEmail, myfrom, mysubject, mybody, My.Settings.ReportDirectory & "MonthlyShipSummaryReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy") & ".pdf")
    End Sub

    ''' <summary>
    ''' Fills the MonthlyOrderSummary dataset and report for today's ship date, titled Daily Fedex
    ''' Audit. There is no weekday check here, so it is produced on weekend afternoon runs too.
    ''' </summary>
    Private Sub CreateDailyFedexAuditReport()
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim mybody As String
        Dim mysubject As String
        Dim myfrom As String

        'Fill data set
        Dim DailyDataSet As New MonthlyOrderSummaryDataSet
        Dim DailyDataSetTableAdapters As New MonthlyOrderSummaryDataSetTableAdapters.MonthlyOrderSummaryTableAdapter
        Dim rptDoc As New MonthlyOrderSummaryReport
        DailyDataSetTableAdapters.FillByShipDate(DailyDataSet.MonthlyOrderSummary, Format(Now, "yyyy-MM-dd"))
        rptDoc.SetDataSource(DailyDataSet)
        Dim txtObj As CrystalDecisions.CrystalReports.Engine.TextObject 'Name of object we want to manipulate - on the report
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtDate")
        txtObj.Text = Format(Now, "MM/dd/yyyy")
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtTitle")
        txtObj.Text = "Daily Fedex Audit"

        'define where report will be output
        Dim strOutputFile As String = My.Settings.ReportDirectory & "DailyFedexAuditReport_" & Format(Now, "yyyy-MM-dd") & ".pdf"
        Dim objDiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions 'Sets export options for our report document
        objDiskOpts.DiskFileName = strOutputFile
        With rptDoc.ExportOptions 'define export options
            .DestinationOptions = objDiskOpts
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
        End With

        'Export the file
        rptDoc.Export()
        'Get Email info from database
        cmd.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Daily Fedex Audit'"
        cmd.Connection = cnn
        cnn.Open()
        Dim dReader As SqlDataReader = cmd.ExecuteReader()
        If dReader.Read() Then
            myfrom = dReader("fldFrom")
            mysubject = dReader("fldSubject")
            mybody = dReader("fldBody")
        End If
        dReader.Close()
        cnn.Close()
        ' Sent to the MonthlySummaryEmail setting, the same recipient as the monthly reports.
        SendEmailWithAttachment(My.Settings.MonthlySummaryEmail, myfrom, mysubject, mybody, My.Settings.ReportDirectory & "DailyFedexAuditReport_" & Format(Now, "yyyy-MM-dd") & ".pdf")
    End Sub

    ''' <summary>
    ''' Works like the daily audit but fills with FillByShipMonthAndYear for yesterday's month and
    ''' year, so when called on the first of a month it covers the month just ended.
    ''' </summary>
    Private Sub CreateMonthlyFedexAuditReport()
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim mybody As String
        Dim mysubject As String
        Dim myfrom As String

        'Fill data set
        Dim MonthlyDataSet As New MonthlyOrderSummaryDataSet
        Dim MonthlyDataSetTableAdapters As New MonthlyOrderSummaryDataSetTableAdapters.MonthlyOrderSummaryTableAdapter
        Dim rptDoc As New MonthlyOrderSummaryReport
        MonthlyDataSetTableAdapters.FillByShipMonthAndYear(MonthlyDataSet.MonthlyOrderSummary, Month(DateAdd(DateInterval.Day, -1, Now)), Year(DateAdd(DateInterval.Day, -1, Now)))
        rptDoc.SetDataSource(MonthlyDataSet)
        Dim txtObj As CrystalDecisions.CrystalReports.Engine.TextObject 'Name of object we want to manipulate - on the report
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtDate")
        txtObj.Text = Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy")
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtTitle")
        txtObj.Text = "Monthly Fedex Audit"

        'define where report will be output
        Dim strOutputFile As String = My.Settings.ReportDirectory & "MonthlyFedexAuditReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy") & ".pdf"
        Dim objDiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions 'Sets export options for our report document
        objDiskOpts.DiskFileName = strOutputFile
        With rptDoc.ExportOptions 'define export options
            .DestinationOptions = objDiskOpts
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
        End With

        'Export the file
        rptDoc.Export()

        'Get Email info from database
        cmd.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Monthly Fedex Audit'"
        cmd.Connection = cnn
        cnn.Open()
        Dim dReader As SqlDataReader = cmd.ExecuteReader()
        If dReader.Read() Then
            myfrom = dReader("fldFrom")
            mysubject = dReader("fldSubject")
            mybody = dReader("fldBody")
        End If
        dReader.Close()
        cnn.Close()
        SendEmailWithAttachment(My.Settings.MonthlySummaryEmail, myfrom, mysubject, mybody, My.Settings.ReportDirectory & _
                                "MonthlyFedexAuditReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy") & ".pdf")
    End Sub

    ''' <summary>
    ''' Reports on yesterday rather than today. The date is formatted to yyyy-MM-dd and turned back
    ''' into a date with CDate, so the adapter receives midnight of that day with no time part.
    ''' </summary>
    Private Sub CreateDailyPaypalSummaryReport()
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim mybody As String
        Dim mysubject As String
        Dim myfrom As String

        'Fill data set
        Dim PayPalDataSet As New DailyPaypalSummaryReportDataSet
        Dim PayPalDataSetTableAdapters As New DailyPaypalSummaryReportDataSetTableAdapters.DailyPaypalSummaryTableAdapter
        ' The monthly Paypal report design is reused for the daily figures; only the title and
        ' date text differ.
        Dim rptDoc As New MonthlyPaypalSummaryReport
        PayPalDataSetTableAdapters.FillByDate(PayPalDataSet.DailyPaypalSummaryDataTable, CDate(Format(DateAdd(DateInterval.Day, -1, Now), "yyyy-MM-dd")))
        rptDoc.SetDataSource(PayPalDataSet)
        Dim txtObj As CrystalDecisions.CrystalReports.Engine.TextObject 'Name of object we want to manipulate - on the report
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtDate")
        txtObj.Text = Format(DateAdd(DateInterval.Day, -1, Now), "MM/dd/yyyy")
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtTitle")
        txtObj.Text = "Daily Paypal Summary"

        'define where report will be output
        Dim strOutputFile As String = My.Settings.ReportDirectory & "DailyPaypalSummaryReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "yyyy-MM-dd") & ".pdf"
        Dim objDiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions 'Sets export options for our report document
        objDiskOpts.DiskFileName = strOutputFile
        With rptDoc.ExportOptions 'define export options
            .DestinationOptions = objDiskOpts
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
        End With

        'Export the file
        rptDoc.Export()

        'Get Email info from database
        cmd.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Daily Paypal Summary'"
        cmd.Connection = cnn
        cnn.Open()
        Dim dReader As SqlDataReader = cmd.ExecuteReader()
        If dReader.Read() Then
            myfrom = dReader("fldFrom")
            mysubject = dReader("fldSubject")
            mybody = dReader("fldBody")
        End If
        dReader.Close()
        cnn.Close()
        SendEmailWithAttachment(My.Settings.MonthlySummaryEmail, myfrom, mysubject, mybody, My.Settings.ReportDirectory & "DailyPaypalSummaryReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "yyyy-MM-dd") & ".pdf")
    End Sub

    ''' <summary>
    ''' Fills the same Paypal table with FillByMonthYear for yesterday's month and year. When
    ''' DoTasks calls it on the first, it summarises the month just ended.
    ''' </summary>
    Private Sub CreateMonthlyPaypalSummaryReport()
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim mybody As String
        Dim mysubject As String
        Dim myfrom As String

        'Fill data set
        Dim PayPalDataSet As New DailyPaypalSummaryReportDataSet
        Dim PayPalDataSetTableAdapters As New DailyPaypalSummaryReportDataSetTableAdapters.DailyPaypalSummaryTableAdapter
        Dim rptDoc As New MonthlyPaypalSummaryReport
        PayPalDataSetTableAdapters.FillByMonthYear(PayPalDataSet.DailyPaypalSummaryDataTable, Month(DateAdd(DateInterval.Day, -1, Now)), Year(DateAdd(DateInterval.Day, -1, Now)))
        rptDoc.SetDataSource(PayPalDataSet)
        Dim txtObj As CrystalDecisions.CrystalReports.Engine.TextObject 'Name of object we want to manipulate - on the report
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtDate")
        txtObj.Text = Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy")
        txtObj = rptDoc.ReportDefinition.ReportObjects("txtTitle")
        txtObj.Text = "Monthly Paypal Summary"

        'define where report will be output
        Dim strOutputFile As String = My.Settings.ReportDirectory & "MonthlyPaypalSummaryReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy") & ".pdf"
        Dim objDiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions 'Sets export options for our report document
        objDiskOpts.DiskFileName = strOutputFile
        With rptDoc.ExportOptions 'define export options
            .DestinationOptions = objDiskOpts
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
        End With

        'Export the file
        rptDoc.Export()

        'Get Email info from database
        cmd.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Monthly Paypal Summary'"
        cmd.Connection = cnn
        cnn.Open()
        Dim dReader As SqlDataReader = cmd.ExecuteReader()
        If dReader.Read() Then
            myfrom = dReader("fldFrom")
            mysubject = dReader("fldSubject")
            mybody = dReader("fldBody")
        End If
        dReader.Close()
        cnn.Close()
        SendEmailWithAttachment(My.Settings.MonthlySummaryEmail, myfrom, mysubject, mybody, My.Settings.ReportDirectory & "MonthlyPaypalSummaryReport_" & Format(DateAdd(DateInterval.Day, -1, Now), "MM-yyyy") & ".pdf")
    End Sub

    ''' <summary>
    ''' Handles FDXE orders that are paid and due today without creating any labels. For each order
    ''' it fills the 'Order Detail' template with ship-to fields and an item list, and sends it to
    ''' the express shipment address in settings. It then marks the order shipped with UpdateOrder2.
    ''' </summary>
    Private Sub SendExpressOrdersToCorky()
        'Purpose:  Creates an email that contains detailed order information and emails it to Corky's Express in the event
        'that Fedex refuses a label creation,

        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim cmdProduct As New SqlCommand
        Dim dReader As SqlDataReader
        Dim dReaderProduct As SqlDataReader
        LogError("Batch Started (Corky Express Detail)")

        'Local Variables
        Dim strMethod As String
        Dim strComments As String
        Dim strInstructions As String
        Dim strOrderItems As String
        Dim strBody As String
        Dim strShipCompany As String, strShipFirst As String, strShipLast As String, strShipAddress1 As String, strShipAddress2 As String
        Dim strShipCity As String, strShipState As String, strShipZip As String, strShipPhone As String
        Dim strDeliv As String
        Dim strSubject As String
        Dim strFrom As String
        '----------------------------------
        Try
            ' RTRIM(LTRIM()) lets carrier codes stored with padding still match. The ship date is
            ' compared as a yyyy-MM-dd string.
            cmd.CommandText = "SELECT * FROM orders WHERE RTRIM(LTRIM(fldCarrier)) = 'FDXE' AND fldShipped=0 AND fldStatus='Paid' AND fldShipDate=@ShipDate"
            cmd.Parameters.Add(New SqlParameter("@ShipDate", SqlDbType.VarChar)).Value = Now.ToString("yyyy-MM-dd")
            cmd.Connection = cnn
            cnn.Open()
            ' cmdProduct runs on cnn while dReader is still open, so the connection string must
            ' allow multiple active result sets.
            dReader = cmd.ExecuteReader()
            ' The @Order parameter is added once, before the loop, and only its value changes for
            ' each order. The template query simply ignores it.
            cmdProduct.Parameters.Add(New SqlParameter("@Order", SqlDbType.Int)).Value = 0
            Do While dReader.Read()
                'Get email layout from shipments_Emails table
                cmdProduct.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Order Detail'"
                cmdProduct.Connection = cnn
                dReaderProduct = cmdProduct.ExecuteReader()
                If dReaderProduct.Read Then
                    strFrom = dReaderProduct("fldFrom")
                    strSubject = dReaderProduct("fldSubject")
                    strBody = dReaderProduct("fldBody")
                End If
                dReaderProduct.Close()

                'Set our variables to match the db values
                strShipFirst = dReader("fldShipFirst")
                strShipLast = dReader("fldShipLast")
                strShipCompany = dReader("fldShipCompany")
                strShipAddress1 = dReader("fldShipAddress1")
                strShipAddress2 = dReader("fldShipAddress2")
                strShipCity = dReader("fldShipCity")
                strShipState = dReader("fldShipState")
                strShipZip = dReader("fldShipZip")
                strMethod = dReader("fldMethod")
                strDeliv = dReader("fldDelivery")
                strComments = dReader("fldNote")
                strShipPhone = dReader("fldShipPhone")

                'Loop through this orders product records and build a list of 
                'order items that can then be sent to an email.
                cmdProduct.CommandText = "SELECT orderitems.*,products.fldName AS ProductName " & _
                "FROM orderitems LEFT JOIN products ON orderitems.fldProduct=products.id " & _
                "WHERE orderitems.fldOrder=@Order  ORDER BY OrderItems.id"
                cmdProduct.Parameters.Item("@Order").Value = dReader("id")
                cmdProduct.Connection = cnn
                dReaderProduct = cmdProduct.ExecuteReader()
                ' The list is cleared for each order so it holds only that order's items. Each
                ' item adds a Product line, a Quantity line and a blank line.
                strOrderItems = ""
                'Loop through the shipments of the record so we know how many orders to key the email
                Do While dReaderProduct.Read()
                    'Append the Product Name to the Order Items
                    strOrderItems &= "Product:    " & dReaderProduct("ProductName") & vbCrLf
                    strOrderItems &= "Quantity:   " & dReaderProduct("fldQuantity") & vbCrLf
                    strOrderItems &= vbCrLf
                Loop
                dReaderProduct.Close()

                'Subsitute the different values into the email body
                strBody = Replace(Replace(Replace(Replace(Replace(strBody, "##FIRSTNAME##", strShipFirst), "##LASTNAME##", strShipLast), "##SHIPCOMPANY##", strShipCompany), "##SHIPPHONE##", strShipPhone), "##SHIPADDRESS1##", strShipAddress1)
                ' A non-empty second address line gets its own line break. An empty one removes
                ' the placeholder entirely, so no blank line is left in the address block.
                If Not strShipAddress2 = "" Then
                    strBody = Replace(strBody, "##SHIPADDRESS2##", strShipAddress2 & vbCrLf)
                Else
                    strBody = Replace(strBody, "##SHIPADDRESS2##", strShipAddress2)
                End If
                strBody = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strBody, "##SHIPCITY##", strShipCity), "##SHIPSTATE##", strShipState), "##SHIPZIP##", strShipZip), "##SHIPMETHOD##", strMethod), "##NOTE##", strComments), "##SHIPINSTRUCTIONS##", strInstructions), "##ORDERITEMS##", strOrderItems), "##SHIPDELIVERY##", strDeliv)

                'Send Email
                SendEmail(My.Settings.CorkysExpressShipmentEmail, strFrom, strSubject, strBody)

                ' CopyMJ is a string setting compared with "True". When it is set, the same
                ' message also goes to a fixed staff address.
                If My.Settings.CopyMJ = "True" Then
                    SendEmail("staff@store.example", strFrom, strSubject, strBody)
                End If
                ' The order is marked shipped after the email is attempted. SendEmail handles its
                ' own failures, so a failed send still leads to UpdateOrder2 marking the order.
                LogError("Order " & dReader("id") & " - " & " Emailed to Corkys")

                'Update orders table to show shipped
                UpdateOrder2(dReader("id"))
            Loop
        Catch ex As Exception
            ' Any failure stops the remaining orders for this run. Orders not yet marked stay
            ' unshipped and match the query again in a later run with the same ship date.
            LogError(ex.ToString)
        Finally
            cnn.Close()
        End Try
        LogError("Batch Ended (Corky Express Detail)")
    End Sub

    ''' <summary>
    ''' Marks one order shipped on its own connection; this path has no label or charge data to
    ''' store. Errors are logged, not raised.
    ''' </summary>
    Private Sub UpdateOrder2(ByVal intId As Integer)
        Dim objCommand As New SqlCommand
        Dim objConnection As New SqlConnection(My.Settings.ConnString)

        Try
            'Update Order record
            objCommand.CommandText = "UPDATE orders SET fldShipped=1 WHERE id=@ORDER"
            objCommand.Parameters.Add(New SqlParameter("@ORDER", SqlDbType.Int)).Value = intId

            objCommand.Connection = objConnection
            objConnection.Open()
            objCommand.ExecuteNonQuery()
            objConnection.Close()

        Catch ex As Exception
            LogError(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' For each matching order it resets Fedexship1 and loads the account, sender, recipient,
    ''' service, special services, notifications and packages. It then requests labels and, package
    ''' by package, writes tracking and charges back and sends the emails. A failure on one order is
    ''' reported to support by email and the loop moves on; a failure outside that, such as in the
    ''' query, ends the batch.
    ''' </summary>
    Private Sub BatchShipments()
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim cmd As New SqlCommand
        Dim dReader As SqlDataReader
        LogError("Batch Started")
        'Local Variables
        Dim strZipGeneric As String = ""
        Dim cPackages As Short
        Dim ctr As Short
        '----------------------------------
        Try
            'check to see if corky is using this account
            If My.Settings.UsePelrorioAcctForExpress = "True" Then
                cmd.CommandText = "SELECT * FROM orders WHERE RTRIM(LTRIM(fldCarrier)) = 'FDXG' AND fldShipped=0 AND fldStatus='Paid' AND fldShipDate=@ShipDate ORDER BY ID"
            Else
                cmd.CommandText = "SELECT * FROM orders WHERE fldShipped=0 AND fldStatus='Paid' AND fldShipDate=@ShipDate ORDER BY ID"
            End If
            cmd.Parameters.Add(New SqlParameter("@ShipDate", SqlDbType.VarChar)).Value = Now.ToString("yyyy-MM-dd")
            cmd.Connection = cnn
            cnn.Open()
            dReader = cmd.ExecuteReader()
            ' Reset clears the packages, notifications and results of the previous order. The same
            ' Reset is repeated at the end of the loop so no state carries between orders.
            Do While dReader.Read()
                'Reset Variables
                Fedexship1.Reset()

                'Set the logon parameters
                Fedexship1.FedExAccount.Server = My.Settings.FedExUrl
                ' Account credentials have to be set again after every Reset.
                Fedexship1.FedExAccount.AccountNumber = My.Settings.FedExAccount
                Fedexship1.FedExAccount.MeterNumber = My.Settings.FedExMeter
                Fedexship1.FedExAccount.DeveloperKey = My.Settings.FedExKey
                Fedexship1.FedExAccount.Password = My.Settings.FedExPassword

                'Set Sender Information for label
                Fedexship1.SenderContact.Company = My.Settings.FromName
                ' GetPhone strips punctuation and keeps at most ten characters, the same cleanup
                ' used for the recipient phone.
                Fedexship1.SenderContact.Phone = GetPhone(My.Settings.FromPhone)
                Fedexship1.SenderAddress.Address1 = My.Settings.FromAddress
                Fedexship1.SenderAddress.City = My.Settings.FromCity
                Fedexship1.SenderAddress.State = My.Settings.FromState
                Fedexship1.SenderAddress.ZipCode = My.Settings.FromZip
                Fedexship1.SenderAddress.CountryCode = My.Settings.FromCountry

                'Set recipients information from our order
                Fedexship1.RecipientContact.FirstName = dReader("fldShipFirst")
                Fedexship1.RecipientContact.LastName = dReader("fldShipLast")
                Fedexship1.RecipientContact.Phone = GetPhone(dReader("fldShipPhone"))
                ' Company is set only when the order has one, so orders without a company leave
                ' the field blank.
                If Not dReader("fldShipCompany").ToString = "" Then Fedexship1.RecipientContact.Company = dReader("fldShipCompany")
                Fedexship1.RecipientAddress.Address1 = dReader("fldShipAddress1")
                Fedexship1.RecipientAddress.Address2 = dReader("fldShipAddress2")
                Fedexship1.RecipientAddress.City = dReader("fldShipCity")
                Fedexship1.RecipientAddress.State = dReader("fldShipState")
                ' Zip codes stored with a hyphen are sent without it, e.g. 12345-6789 becomes
                ' 123456789. The recipient country is fixed to US.
                strZipGeneric = dReader("fldShipZip")
                strZipGeneric = strZipGeneric.Replace("-", "")
                Fedexship1.RecipientAddress.ZipCode = strZipGeneric
                Fedexship1.RecipientAddress.CountryCode = "US"
                ' AddressFlags is set to 2 only when fldShipResidence is true; otherwise it keeps
                ' the value left by Reset.
                If dReader("fldShipResidence") = True Then
                    Fedexship1.RecipientAddress.AddressFlags = 2
                End If

                'Payment info
                Fedexship1.Payor.PayorType = 0 'sender
                Fedexship1.Payor.AccountNumber = My.Settings.FedExAccount 'myAccount
                Fedexship1.Payor.CountryCode = My.Settings.FromCountry 'fromCountry

                'Set the Fedex Service for the package
                'valid choices are:
                'SERVICE_FEDEX_EXPRESS_SAVER = 10
                'SERVICE_FEDEX_2DAY = 11
                'SERVICE_FEDEX_2DAY_AM = 12
                'SERVICE_FEDEX_2DAY_FREIGHT = 13
                'SERVICE_FEDEX_OVERNIGHT_FREIGHT = 14
                'SERVICE_FEDEX_OVERNIGHT = 15
                'SERVICE_FEDEX_1DAY_FREIGHT = 16
                Select Case dReader("fldMethodCode")
                    ' fldMethodCode picks the component's service type: 6 and 12 share overnight,
                    ' and 7 and 13 share 1-day freight. A code with no Case, such as 8 to 11,
                    ' leaves ServiceType as Reset left it. The same codes drive GetDeliveryTime.
                    Case 1
                        Fedexship1.ServiceType = ServiceTypes.fedexExpressSaver 'FEDEX_EXPRESS_SAVER
                    Case 2
                        Fedexship1.ServiceType = ServiceTypes.fedex2Day 'FEDEX_2DAY
                    Case 3
                        Fedexship1.ServiceType = ServiceTypes.fedex2DayAM '2_AM_DAY
                    Case 4
                        Fedexship1.ServiceType = ServiceTypes.fedex2DayFreight  '2_DAY_FREIGHT
                    Case 5
                        Fedexship1.ServiceType = ServiceTypes.fedexOvernightFreight
                    Case 6, 12
                        Fedexship1.ServiceType = ServiceTypes.fedexOvernight 'OVERNIGHT
                    Case 7, 13
                        Fedexship1.ServiceType = ServiceTypes.fedex1DayFreight
                End Select

                'DropoffType is set to regular pickup. Other Choices are:
                'dropoffRegularPickup 	(default)
                'dropoffRequestCourier 	
                'dropoffDropBox 	
                'dropoffBusinessService 	
                'dropoffStation 		 
                Fedexship1.DropoffType = FedexshipDropoffTypes.dropoffRegularPickup
                ' intSpecial is a bit mask built with Or, and every order gets signature release.
                Dim intSpecial As Integer
                intSpecial = 0
                'Can't add a SERVICE_PHONE_DELIVERY service type with a residential delivery location
                intSpecial = intSpecial Or SpecialServicesTypes.fedexSignatureRelease ' SERVICE_RELEASE_SIGNATURE
                ' Express orders always get the fedexDeliveryOnSaturday flag, and get the
                ' fedexSaturdayDelivery flag only when fldShipSaturday is set.
                If dReader("fldCarrier") = "FDXE" Then
                    'set express carrier options
                    intSpecial = intSpecial Or SpecialServicesTypes.fedexDeliveryOnSaturday
                    If dReader("fldShipSaturday") = True Then
                        intSpecial = intSpecial Or SpecialServicesTypes.fedexSaturdayDelivery  'SATURDAY_DELIVERY
                    End If
                End If
                Fedexship1.ShipmentSpecialServices = intSpecial

                'Notify Details
                'Service special is set to NOTIFY_ON_SHIPMENT = 2 and NOTIFY_ON_EXCEPTION = 4.
                'Set the recipient type to Shipper
                Fedexship1.Notify.Add(New NotifyDetail)
                ' Two notification slots are added so that indexes 0 and 1 exist. Slot 0 sends the
                ' shipment notice to the BatchEmail setting as shipper, and slot 1 sends shipment
                ' and exception notices to the customer's fldEmail.
                Fedexship1.Notify.Add(New NotifyDetail)
                Dim intSpecial1 As Integer = 0
                intSpecial1 = intSpecial1 Or NotificationTypes.NOTIFY_ON_SHIPMENT
                Fedexship1.Notify(0).Email = My.Settings.BatchEmail
                Fedexship1.Notify(0).RecipientType = nsoftware.InShip.TRecipientTypes.rtShipper
                Fedexship1.Notify(0).NotificationFlags = intSpecial1

                'Set the recipient type to Recipient
                Dim intSpecial2 As Integer = 0
                intSpecial2 = intSpecial2 Or NotificationTypes.NOTIFY_ON_SHIPMENT
                intSpecial2 = intSpecial2 Or NotificationTypes.NOTIFY_ON_EXCEPTION
                Fedexship1.Notify(1).Email = dReader("fldEmail")
                Fedexship1.Notify(1).RecipientType = nsoftware.InShip.TRecipientTypes.rtRecipient
                Fedexship1.Notify(1).NotificationFlags = intSpecial2

                'Label Image Type is set to LABEL_PDF (the default).
                Fedexship1.LabelImageType = FedexshipLabelImageTypes.labelPDF

                'Get the number of Packages
                TotalWeight = 0
                TotalDryIceWeight = 0
                TotalInsuredValue = 0
                ' CreateShipments fills Fedexship1.Packages and returns how many packages it
                ' added. An order with no shipments rows returns 0, so no label is requested and
                ' the order stays unshipped.
                cPackages = CreateShipments(dReader("id"), dReader("fldCarrier"))
                Fedexship1.TotalWeight = TotalWeight
                Fedexship1.Config("DryIceCount=" & cPackages)
                ' Multiplying pounds by 0.45359237 gives kilograms, e.g. 10 lb becomes 4.5359237,
                ' which is sent as "4.5".
                Fedexship1.Config("DryIceWeight=" & Format(TotalDryIceWeight * 0.45359237, "0.0"))
                Fedexship1.InsuredValue = TotalInsuredValue
                ' The ship date is always today, matching the fldShipDate filter of the orders
                ' query.
                Fedexship1.ShipDate = Format(Now, "yyyy-MM-dd")

                If cPackages > 0 Then
                    Try
                        ' After this call returns, the component holds each package's tracking
                        ' number plus the delivery date and charges. The calls that follow read
                        ' these values, and SendOrderDetail attaches the label files named in
                        ' CreateShipments.
                        Fedexship1.GetShipmentLabels()
                        ' The order is marked shipped before the per-package updates. An exception
                        ' inside the For loop therefore reaches the handlers below with the order
                        ' already marked.
                        UpdateOrder(dReader("id"))
                        ' ctr is 1-based: it equals the package index plus one and the label file
                        ' suffix OrderID_ctr.pdf.
                        For ctr = 1 To cPackages
                            UpdateShipment(ctr)
                            SendTrackingEmail(dReader("id"), ctr, dReader("fldCarrier"))
                            SendOrderDetail(dReader("id"), ctr)
                            LogError("Order " & dReader("id") & "-" & ctr & " Shipped")
                        Next
                    Catch ex As IBizFedExDomesticlabelsException
                        ' Both handlers log the error and email support with the order id, and the
                        ' loop then continues with the next order.
                        LogError(ex.Message)
                        SendEmail("support@developer.example", "info@store.example", "Batch Error - #1 Order " & dReader("id"), ex.Message)
                    Catch ex As Exception
                        LogError(ex.ToString)
                        SendEmail("support@developer.example", "info@store.example", "Batch Error - #2 Order " & dReader("id"), ex.Message)
                    End Try
                End If
                ' Clears the component so the next order starts from defaults.
                Fedexship1.Reset()
            Loop
        Catch ex As Exception
            ' Reached only by failures outside the per-order Try, such as the orders query or an
            ' unreadable field on an order row. Remaining orders are then not processed.
            LogError(ex.ToString)
            SendEmail("support@developer.example", "info@store.example", "Batch Error #3", ex.Message)
        Finally
            cnn.Close()
        End Try
        LogError("Batch Ended")
    End Sub

    ''' <summary>
    ''' Reads the order's shipments rows sorted by fldweight then id and adds one package per row to
    ''' Fedexship1.Packages, adding to the form-level totals. That sort is the package order that
    ''' UpdateShipment, SendOrderDetail and GetShipDetailField rely on, so GetShipDetailField must
    ''' keep the same ORDER BY. Returns the number of packages added.
    ''' </summary>
    Protected Function CreateShipments(ByVal OrderID As String, ByVal Carrier As String) As Short
        Dim cmdShipment As New SqlCommand
        Dim cnnShipment As New SqlConnection(My.Settings.ConnString)
        Dim dReaderShipment As SqlDataReader
        ' Starts at 1 so it doubles as the 1-based label number. The package index is
        ' intPackageCount - 1 because each row adds exactly one package.
        Dim intPackageCount As Integer = 1

        cmdShipment.CommandText = "SELECT * FROM shipments WHERE fldOrder=@Order ORDER BY fldweight,id"
        cmdShipment.Parameters.Add(New SqlParameter("@Order", SqlDbType.BigInt)).Value = OrderID
        cmdShipment.Connection = cnnShipment
        cnnShipment.Open()
        dReaderShipment = cmdShipment.ExecuteReader()

        Do While dReaderShipment.Read()
            'Add Package(s) 
            If dReaderShipment("fldWholesaleShipment") = False Then
                Fedexship1.Packages.Add(New PackageDetail)
                Fedexship1.Packages(intPackageCount - 1).PackagingType = PackageTypes.packageYourPackaging
                ' The reference "CR:" plus the shipments id is how UpdateShipment finds the row to
                ' update later, e.g. "CR:517" gives id 517.
                Fedexship1.Packages(intPackageCount - 1).Reference = "CR:" & dReaderShipment("id")
                Fedexship1.Packages(intPackageCount - 1).Weight = Format(dReaderShipment("fldWeight"), "0.0")

                'Set the dimensions depending on the size of the order
                'Set the dimensions depending on the size of box we can send the item in

                If CDbl(dReaderShipment("fldDeclaredValue")) = CDbl(My.Settings.DeclaredValue) Then
                    Fedexship1.Packages(intPackageCount - 1).Width = My.Settings.Width1
                    Fedexship1.Packages(intPackageCount - 1).Height = My.Settings.Height1
                    Fedexship1.Packages(intPackageCount - 1).Length = My.Settings.Length1
                Else
                    Fedexship1.Packages(intPackageCount - 1).Width = My.Settings.Width2
                    Fedexship1.Packages(intPackageCount - 1).Height = My.Settings.Height2
                    Fedexship1.Packages(intPackageCount - 1).Length = My.Settings.Length2
                End If

                'Add Weigth to the Total Weight
                TotalWeight += dReaderShipment("fldWeight")
                TotalDryIceWeight += dReaderShipment("fldDryIceWeight")
                TotalInsuredValue += dReaderShipment("fldDeclaredValue")
                ' The label path is LabelDirectory plus OrderID_n.pdf, e.g. the second package of
                ' order 1001 uses 1001_2.pdf. SendOrderDetail attaches the same path.
                Fedexship1.Packages(intPackageCount - 1).ShippingLabelFile = My.Settings.LabelDirectory & OrderID & "_" & intPackageCount & ".pdf"

                'Insured Value
                Fedexship1.Packages(intPackageCount - 1).InsuredValue = Format(dReaderShipment("fldDeclaredValue"), "0.00")

                'Special Services on FedEx Express
                If Carrier = "FDXE" Then
                    Dim SpecialService As Integer
                    SpecialService = 0
                    SpecialService = SpecialService Or SpecialServicesTypes.fedexDryIce
                    Fedexship1.Packages(intPackageCount - 1).SpecialServices = SpecialService
                    Fedexship1.Config("PackageDryIceWeight[" & intPackageCount - 1 & "]=" & Format(CDbl(dReaderShipment("fldDryIceWeight")) * 0.45359237, "0.0"))
                End If
            Else
                'Wholesale Shipment
                Fedexship1.Packages.Add(New PackageDetail)
                ' UpdateShipment strips the group after the hyphen again, e.g. "CR:517-3" updates
                ' shipments row 517.
                Fedexship1.Packages(intPackageCount - 1).Reference = "CR:" & dReaderShipment("id") & "-" & dReaderShipment("fldWholesaleShipmentGroup")
                Fedexship1.Packages(intPackageCount - 1).Weight = Format(dReaderShipment("fldWeight"), "0.0")
                Fedexship1.Packages(intPackageCount - 1).Width = Format(dReaderShipment("fldWidth"), "0.0")
                Fedexship1.Packages(intPackageCount - 1).Height = Format(dReaderShipment("fldHeight"), "0.0")
                Fedexship1.Packages(intPackageCount - 1).Length = Format(dReaderShipment("fldLength"), "0.0")

                'Add Weigth to the Total Weight
                TotalWeight += dReaderShipment("fldWeight")
                TotalInsuredValue += dReaderShipment("fldDeclaredValue")
                Fedexship1.Packages(intPackageCount - 1).ShippingLabelFile = My.Settings.LabelDirectory & OrderID & "_" & intPackageCount & ".pdf"

                'Insured Value
                Fedexship1.Packages(intPackageCount - 1).InsuredValue = Format(dReaderShipment("fldDeclaredValue"), "0.00")
            End If

            intPackageCount += 1

        Loop
        cnnShipment.Close()
        ' After n rows the counter is n + 1, so this returns n; with no rows it returns 0.
        CreateShipments = intPackageCount - 1
    End Function

    ''' <summary>
    ''' Returns the number as text, adding ".00" when it has no decimal point, e.g. 12 gives "12.00"
    ''' while 12.5 stays "12.5".
    ''' </summary>
    Private Function FormatValueForFedex(ByVal theValue As Double) As String
        Dim theString As String
        theString = theValue.ToString
        If Not theString.Contains(".") Then theString &= ".00"
        FormatValueForFedex = theString
    End Function

    ''' <summary>
    ''' Removes spaces, hyphens and parentheses and keeps at most the first ten characters. For
    ''' example, "+1 (555) 555-0100" becomes "+15555550100" and is cut to "+155555501". An empty
    ''' string is returned unchanged.
    ''' </summary>
    Function GetPhone(ByVal strPhone) As String
        If Not strPhone = "" Then       'Remove spaces in phone numbers
            GetPhone = Replace(Replace(Replace(Replace(strPhone, " ", ""), "-", ""), "(", ""), ")", "")
            If GetPhone.Length > 10 Then
                GetPhone = GetPhone.Substring(0, 10)
            End If
            Return GetPhone
        Else
            Return strPhone
        End If
    End Function

    ''' <summary>
    ''' ErrorDirectory is used as a full file path. The file is opened or created, the write
    ''' position moves to the end, and one timestamped line is appended, so the log only grows. The
    ''' same line is then added to txtLog, with a line break only between entries.
    ''' </summary>
    Private Sub LogError(ByVal strError As String)
        'Writes the message to the log file and shows it in the log text box

        Dim myStream As FileStream = New FileStream(My.Settings.ErrorDirectory, FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim mywriter As StreamWriter = New StreamWriter(myStream)
        mywriter.BaseStream.Seek(0, SeekOrigin.End)
        mywriter.WriteLine(Now & " - " & strError)
        mywriter.Flush()
        mywriter.Close()
        'Show the error in the ErrorLog parameter
        If txtLog.Text = "" Then
            txtLog.Text = Now & " - " & strError
        Else
            txtLog.Text &= vbCrLf & Now & " - " & strError
        End If
    End Sub

    ''' <summary>
    ''' Sends a plain-text message through the EmailHost setting and returns True. Any failure, such
    ''' as a missing sender, is logged and returns False instead of being raised.
    ''' </summary>
    Private Function SendEmail(ByVal strTo As String, ByVal strFrom As String, ByVal strSubject As String, ByVal strBody As String) As Boolean
        'Same as sendemailwith Attachments except it sends without attachment file.
        Try
            Dim objMailMessage As New System.Net.Mail.MailMessage(strFrom, strTo)
            objMailMessage.Subject = strSubject
            objMailMessage.Body = strBody
            objMailMessage.IsBodyHtml = False
            Dim mySmtpClient As New System.Net.Mail.SmtpClient
            mySmtpClient.Host = My.Settings.EmailHost
            mySmtpClient.Send(objMailMessage)
            Return True
        Catch ex As Exception
            SendEmail = False
            LogError(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Works like SendEmail but attaches the file at AttachLocation. The attachment is created
    ''' before the Try, so a missing file raises out of this method to the caller instead of
    ''' returning False. The Finally releases the file after sending.
    ''' </summary>
    Public Function SendEmailWithAttachment(ByVal strTo As String, ByVal strFrom As String, ByVal strSubject As String, ByVal strBody As String, ByVal AttachLocation As String) As Boolean
        'Send Tracking Email with attachment

        'Checks email settings and sends email with attachments
        Dim myAttachment As New System.Net.Mail.Attachment(AttachLocation)
        Try
            Dim objMailMessage As New System.Net.Mail.MailMessage(strFrom, strTo)
            objMailMessage.Subject = strSubject
            objMailMessage.Body = strBody
            objMailMessage.IsBodyHtml = False
            objMailMessage.Attachments.Add(myAttachment)
            Dim mySmtpClient As New System.Net.Mail.SmtpClient
            mySmtpClient.Host = My.Settings.EmailHost
            mySmtpClient.Send(objMailMessage)
            mySmtpClient.Dispose()
            Return True
        Catch ex As Exception
            SendEmailWithAttachment = False
            LogError(ex.ToString)
        Finally
            myAttachment.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Builds the pick list for one package of an order and emails it, with that package's label
    ''' PDF attached, to the BatchEmail setting. Retail orders list their items by unit position;
    ''' wholesale orders use the package's stored fldShipDetail text.
    ''' </summary>
    Protected Sub SendOrderDetail(ByVal OrderID As String, ByVal ShipmentNumber As Integer)
        '----------------------------------
        Dim cmdGetOrder As New SqlCommand
        Dim cmdGetOrderItem As New SqlCommand
        Dim cmdGetShipDetail As New SqlCommand
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim strShipString As String
        '----------------------------------
        Dim dr As DataRow
        Dim sFrom As String
        Dim iRowNumber As Integer
        Dim ShipDetail As New DataTable("LineItems")
        ShipDetail.Columns.Add("ID", GetType(Integer))
        ShipDetail.Columns.Add("Product", GetType(Integer))
        ShipDetail.Columns.Add("ProductName", GetType(String))
        ShipDetail.Columns.Add("Price", GetType(Decimal))
        ShipDetail.Columns.Add("Weight", GetType(Decimal))
        ShipDetail.Columns.Add("DryIceWeight", GetType(Decimal))
        ShipDetail.Columns.Add("Quantity", GetType(Decimal))
        Dim dReaderItem As SqlDataReader
        Dim dReader As SqlDataReader
        Dim strFirst, strLast As String
        Dim strShipFirst, strShipLast, strShipCompany, strShipPhone, strShipAddress1, strShipAddress2, strShipCity, strShipState, strShipZip As String, strMethod As String, strDelivery1 As String, strNote As String
        Dim strEmailAddress As String, strAddress1 As String, strAddress2 As String, strCity As String, strState As String, strZip As String, strHome As String
        Dim strBody As String, strInstructions As String
        Dim sSubject As String
        Dim boolWholeSaleOrder As Boolean
        'Find out whether this is a wholesale order
        cmdGetShipDetail.CommandText = "SELECT TOP 1 fldWholeSaleShipment FROM Shipments WHERE fldOrder=@Order"
        cmdGetShipDetail.Parameters.Add(New SqlParameter("@Order", SqlDbType.Int)).Value = OrderID
        cmdGetShipDetail.Connection = cnn
        cnn.Open()
        boolWholeSaleOrder = cmdGetShipDetail.ExecuteScalar

        cmdGetOrderItem.CommandText = "SELECT orderitems.*,products.fldName FROM orderitems LEFT JOIN products ON orderitems.fldProduct=products.id WHERE orderitems.fldOrder=@Order"
        cmdGetOrderItem.Parameters.Add(New SqlParameter("@Order", SqlDbType.Int)).Value = OrderID
        cmdGetOrderItem.Connection = cnn

        dReaderItem = cmdGetOrderItem.ExecuteReader()
        iRowNumber = 1
        ' Each retail item is expanded into one row per unit, numbered from 1 in item order, so an
        ' item with quantity 3 gives three rows.
        If boolWholeSaleOrder = False Then
            'Not a whole sale order so build the table with the ship detail
            Do While dReaderItem.Read
                For packagesPerBox As Integer = 1 To dReaderItem("fldQuantity")
                    dr = ShipDetail.NewRow()
                    dr("ID") = iRowNumber
                    dr("Product") = dReaderItem("fldProduct")
                    dr("ProductName") = dReaderItem("fldName")
                    dr("Price") = dReaderItem("fldPrice")
                    dr("Weight") = dReaderItem("fldWeight")
                    dr("DryIceWeight") = dReaderItem("fldDryIceWeight")
                    dr("Quantity") = dReaderItem("fldQuantity")
                    ShipDetail.Rows().Add(dr)
                    iRowNumber += 1
                Next packagesPerBox
            Loop
        Else
            'Wholesale order so used the ship detail field
            Do While dReaderItem.Read
                'Loop through the number of cartons per item and add to datatable
                dr = ShipDetail.NewRow()
                dr("ID") = iRowNumber
                dr("Product") = dReaderItem("fldProduct")
                dr("ProductName") = dReaderItem("fldName")
                dr("Price") = dReaderItem("fldPrice")
                dr("Weight") = dReaderItem("fldWeight")
                dr("DryIceWeight") = dReaderItem("fldDryIceWeight")
                dr("Quantity") = dReaderItem("fldQuantity")
                ShipDetail.Rows().Add(dr)
                iRowNumber += 1
            Loop
        End If
        cnn.Close()

        ' These defaults make a missing template or order row yield empty fields rather than
        ' Nothing.
        sFrom = ""
        sSubject = ""
        strBody = ""
        strShipFirst = ""
        strShipLast = ""
        strShipCompany = ""
        strShipAddress1 = ""
        strShipAddress2 = ""
        strShipCity = ""
        strShipState = ""
        strShipZip = ""
        strMethod = ""
        strNote = ""
        strInstructions = ""
        strDelivery1 = ""
        strShipPhone = ""
        strFirst = ""
        strLast = ""
        strHome = ""
        strAddress1 = ""
        strAddress2 = ""
        strCity = ""
        strState = ""
        strZip = ""
        strEmailAddress = ""
        cmdGetOrder.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Order Detail'"
        cmdGetOrder.Connection = cnn
        cnn.Open()
        dReader = cmdGetOrder.ExecuteReader()
        If dReader.Read Then
            sFrom = dReader("fldFrom")
            sSubject = dReader("fldSubject")
            strBody = dReader("fldBody")
        End If
        cnn.Close()

        'Get information from our orders table
        cmdGetOrder.CommandText = "SELECT * FROM orders WHERE id=@OID"
        ' The template query had no parameters, so adding @OID to the reused command affects only
        ' this orders query.
        cmdGetOrder.Parameters.Add(New SqlParameter("@OID", SqlDbType.Int)).Value = OrderID
        cmdGetOrder.Connection = cnn
        cnn.Open()
        dReader = cmdGetOrder.ExecuteReader()

        If dReader.Read Then
            strShipFirst = dReader("fldShipFirst")
            strShipLast = dReader("fldShipLast")
            strShipCompany = dReader("fldShipCompany")
            strShipAddress1 = dReader("fldShipAddress1")
            strShipAddress2 = dReader("fldShipAddress2")
            strShipCity = dReader("fldShipCity")
            strShipState = dReader("fldShipState")
            strShipZip = dReader("fldShipZip")
            strMethod = dReader("fldMethod")
            strDelivery1 = dReader("fldDelivery")
            strNote = dReader("fldNote")
            strShipPhone = dReader("fldShipPhone")
            strFirst = dReader("fldFirst")
            strLast = dReader("fldLast")
            strHome = dReader("fldPhone")
            strAddress1 = dReader("fldAddress1")
            strAddress2 = dReader("fldAddress2")
            strCity = dReader("fldCity")
            strState = dReader("fldState")
            strZip = dReader("fldZip")
            strEmailAddress = dReader("fldEmail")
        End If
        cnn.Close()

        strShipString = ""
        ' Wholesale orders take their package text from GetShipDetailField, using the same package
        ' number.
        If boolWholeSaleOrder = False Then
            ' Each retail package lists two unit rows, each as quantity 1: package k lists rows
            ' 2k-1 and 2k. For items A x3 and B x1 the rows are A,A,A,B, so package 1 lists A and
            ' A, and package 2 lists A and B.
            If ShipmentNumber > 1 Then
                'Not first page.  Get records to populate second page.
                'Uses table created earlier
                For Each dr In ShipDetail.Rows
                    If (dr("id") >= ((ShipmentNumber * 2) - 1)) And (dr("id") <= (ShipmentNumber * 2)) Then
                        strShipString &= "Product:    " & dr("ProductName") & vbCrLf
                        strShipString &= "Quantity:   1" & vbCrLf
                    End If
                Next
            Else
                'get values for first page
                'Uses table created earlier
                For Each dr In ShipDetail.Rows
                    ' For package 1 the same rule gives rows 1 and 2.
                    If dr("id") <= 2 Then
                        strShipString &= "Product:    " & dr("ProductName") & vbCrLf
                        strShipString &= "Quantity:   1" & vbCrLf
                    End If
                Next
            End If
        Else
            'Get wholesale order information
            strShipString = GetShipDetailField(OrderID, ShipmentNumber)
        End If

        'Perform string substitution
        strBody = Replace(Replace(Replace(Replace(Replace(strBody, "##FIRSTNAME##", strShipFirst), "##LASTNAME##", strShipLast), "##SHIPCOMPANY##", strShipCompany), "##SHIPPHONE##", strShipPhone), "##SHIPADDRESS1##", strShipAddress1)
        If Not strShipAddress2 = "" Then
            strBody = Replace(strBody, "##SHIPADDRESS2##", strShipAddress2 & vbCrLf)
        Else
            strBody = Replace(strBody, "##SHIPADDRESS2##", strShipAddress2)
        End If
        ' Billing fields come from the customer columns. ##BILLPHONE## also carries the email
        ' address on the following line.
        strBody = Replace(strBody, "##FIRST##", strFirst)
        strBody = Replace(strBody, "##LAST##", strLast)
        strBody = Replace(strBody, "##ADDRESS1##", strAddress1)
        strBody = Replace(strBody, "##CITY##", strCity)
        strBody = Replace(strBody, "##STATE##", strState)
        strBody = Replace(strBody, "##ZIP##", strZip)
        strBody = Replace(strBody, "##BILLPHONE##", strHome & vbCrLf & strEmailAddress)
        If Not strAddress2 = "" Then
            strBody = Replace(strBody, "##ADDRESS2##", strAddress2 & vbCrLf)
        Else
            strBody = Replace(strBody, "##ADDRESS2##", strAddress2)
        End If
        ' ##ORDERITEMS## receives the two-unit list or the wholesale text built above.
        strBody = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(strBody, "##SHIPCITY##", strShipCity), "##SHIPSTATE##", strShipState), "##SHIPZIP##", strShipZip), "##SHIPMETHOD##", strMethod), "##NOTE##", strNote), "##SHIPINSTRUCTIONS##", strInstructions), "##ORDERITEMS##", strShipString), "##SHIPDELIVERY##", strDelivery1)
        'Send Email with Attachment
        SendEmailWithAttachment(My.Settings.BatchEmail, sFrom, sSubject, strBody, My.Settings.LabelDirectory & OrderID & "_" & ShipmentNumber & ".pdf")
    End Sub

    ''' <summary>
    ''' Returns fldShipDetail of the N-th row (1-based) in CreateShipments' package order. A NULL
    ''' value gives "", as does a number past the last row. Errors are logged and give "".
    ''' </summary>
    Protected Function GetShipDetailField(ByVal OrderID As String, ByVal ShipmentNumber As Long) As String
        'Purpose:  Returns the correct Detail field for this shipment since Fedex ships query the wrong information
        Dim cmdGetShipDetail As New SqlCommand
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim dReaderShipment As SqlDataReader
        Dim strReturnValue As String
        Dim lngShipmentReviewed As Long = 0
        strReturnValue = ""
        Try
            'Sort so that the smallest is first and then get the correct ship detail data based on the ShipmentNumber
            cmdGetShipDetail.CommandText = "SELECT ISNULL(fldShipDetail,'') AS ShipDetail FROM Shipments WHERE fldOrder=@OrderID ORDER BY fldweight,id"
            cmdGetShipDetail.Parameters.Add(New SqlParameter("@OrderID", SqlDbType.BigInt)).Value = OrderID
            cmdGetShipDetail.Connection = cnn
            cnn.Open()
            dReaderShipment = cmdGetShipDetail.ExecuteReader()
            ' The loop reads every row even after the match. Counting starts at 1 so the position
            ' lines up with ctr in BatchShipments.
            Do While dReaderShipment.Read
                lngShipmentReviewed += 1
                If lngShipmentReviewed = ShipmentNumber Then
                    strReturnValue = dReaderShipment("ShipDetail")
                End If
            Loop
            dReaderShipment.Close()
        Catch ex As Exception
            LogError(ex.ToString)
        Finally
            cnn.Close()
            ' The value is assigned in Finally, so "" is returned after a logged error.
            GetShipDetailField = strReturnValue
        End Try
    End Function

    ''' <summary>
    ''' Emails the customer the tracking number and expected delivery of one package, using the
    ''' 'Tracking Email' template. It reads the tracking number, and for express orders the delivery
    ''' date, from Fedexship1. It must therefore be called after GetShipmentLabels and before the
    ''' component is reset.
    ''' </summary>
    Protected Sub SendTrackingEmail(ByVal OrderID As String, ByVal Package As String, ByVal Carrier As String)
        Dim cmd As New SqlCommand
        Dim cmdOrder As New SqlCommand
        Dim cnn As New SqlConnection(My.Settings.ConnString)
        Dim strDeliveryTime As String
        Dim dReader As SqlDataReader
        Dim strFirst As String, strLast As String, strMethod As String, strDelivery1 As String, strEmail As String
        Dim strSubject As String = ""
        Dim strFrom As String = ""
        strFirst = ""
        strLast = ""
        strMethod = ""
        strDelivery1 = ""
        strEmail = ""
        Dim strBody As String = ""
        strDeliveryTime = ""

        ' Sender, subject and body start as empty strings, so a missing template row leaves them
        ' empty.
        cmd.CommandText = "SELECT fldFrom,fldSubject,fldBody FROM emails WHERE fldName='Tracking Email'"
        cmd.Connection = cnn
        cnn.Open()
        dReader = cmd.ExecuteReader()
        If dReader.Read() Then
            strFrom = dReader("fldFrom")
            strSubject = dReader("fldSubject")
            strBody = dReader("fldBody")
        End If
        cnn.Close()

        ' Only the columns needed here are read. fldCarrier, fldMethodCode and fldShipResidence
        ' feed GetDeliveryTime.
        cmdOrder.CommandText = "SELECT fldFirst,fldLast,fldMethod,fldEmail,fldDelivery,fldCarrier,fldMethodCode,fldShipResidence FROM orders WHERE id=@Order"
        cmdOrder.Parameters.Add(New SqlParameter("@Order", SqlDbType.BigInt)).Value = OrderID
        cmdOrder.Connection = cnn
        cnn.Open()
        dReader = cmdOrder.ExecuteReader()

        If dReader.Read Then
            strFirst = dReader("fldFirst")
            strLast = dReader("fldLast")
            strMethod = dReader("fldMethod")
            strEmail = dReader("fldEmail")
            ' fldDelivery is formatted as MM/dd/yyyy for non-express orders. GetDeliveryTime adds
            ' a time of day based on the method code and residence flag.
            strDelivery1 = Format(dReader("fldDelivery"), "MM/dd/yyyy")
            strDeliveryTime = GetDeliveryTime(dReader("fldCarrier"), dReader("fldMethodCode"), dReader("fldShipResidence"))
        End If
        cnn.Close()
        ' Package arrives as text and is used as a number, so "2" selects Packages(1). The
        ' tracking URL is the TrackUrl setting with the tracking number appended.
        strBody = Replace(Replace(Replace(Replace(strBody, "##FIRSTNAME##", strFirst), "##LASTNAME##", strLast), "##TRACKINGNUM##", Fedexship1.Packages(Package - 1).TrackingNumber), "##TRACKINGURL##", My.Settings.TrackUrl & Fedexship1.Packages(Package - 1).TrackingNumber)
        strBody = Replace(Replace(strBody, "##ORDERNUM##", OrderID), "##SHIPMETHOD##", strMethod)
        'FEDEX_EXPRESS need the fedex quote time passed from Fedex
        'If carrier is fedex express then need to use that value instead of strDeliveryTime which is United States Postal Service time of day.
        If Carrier = "FDXE" Then
            strBody = Replace(strBody, "##DELIVERYDATE##", Fedexship1.DeliveryDate & " " & strDeliveryTime)
        Else
            strBody = Replace(strBody, "##DELIVERYDATE##", strDelivery1 & " " & strDeliveryTime)
        End If
        'Send Email
        SendEmail(strEmail, strFrom, strSubject, strBody)

        ' The same optional staff copy used by the express email routine.
        If My.Settings.CopyMJ = "True" Then
            SendEmail("staff@store.example", strFrom, strSubject, strBody)
        End If
    End Sub

    ''' <summary>
    ''' Maps the order's method code to the delivery time text that follows the delivery date.
    ''' Residential and business mappings differ only for codes 4 and 5: 7:00 PM for homes and 4:30
    ''' PM for businesses. Codes 8 to 11, and any code without a Case, give an empty string.
    ''' </summary>
    Private Function GetDeliveryTime(ByVal Carrier As String, ByVal ShipMethod As String, ByVal Residence As Boolean) As String
        Dim strDeliveryTime As String
        strDeliveryTime = ""

        'Set times based on residential delivery
        'Will not Drop off until after 9:00 am.  This should be fine unless
        'there is another problem we are not aware of.
        If Residence = True Then
            'Determine Delivery Time
            Select Case Convert.ToInt32(ShipMethod)
                Case 1
                    strDeliveryTime = "by 5:00 PM"
                Case 2
                    strDeliveryTime = "by 4:30 PM"
                Case 3
                    strDeliveryTime = "by 10:00 AM"
                Case 4
                    strDeliveryTime = "by 7:00 PM"
                Case 5
                    strDeliveryTime = "by 7:00 PM"
                Case 8, 9, 10, 11
                    strDeliveryTime = ""
                Case 6, 12
                    strDeliveryTime = "by 5:00 PM"
                Case 7, 13
                    strDeliveryTime = "by 8:00 PM"
            End Select
        Else
            'Determine Delivery Time
            Select Case Convert.ToInt32(ShipMethod)
                Case 1
                    strDeliveryTime = "by 5:00 PM"
                Case 2
                    strDeliveryTime = "by 4:30 PM"
                Case 3
                    strDeliveryTime = "by 10:00 AM"
                Case 4
                    strDeliveryTime = "by 4:30 PM"
                Case 5
                    strDeliveryTime = "by 4:30 PM"
                Case 8, 9, 10, 11
                    strDeliveryTime = ""
                Case 6, 12
                    strDeliveryTime = "by 5:00 PM"
                Case 7, 13
                    strDeliveryTime = "by 8:00 PM"
            End Select

        End If

        GetDeliveryTime = strDeliveryTime
    End Function

    ''' <summary>
    ''' Runs right after GetShipmentLabels. It stores the returned delivery date as text, marks the
    ''' order shipped and saves TotalNetCharge as the shipping amount. Errors are logged and the
    ''' batch continues.
    ''' </summary>
    Private Sub UpdateOrder(ByVal intId As Integer)
        Dim objCommand As New SqlCommand
        Dim objConnection As New SqlConnection(My.Settings.ConnString)

        Try
            'Update Order record
            objCommand.CommandText = "UPDATE orders SET fldDeliveryDate=@Delivery1,fldShipped=1,fldShippingAmount=@ShippingAmount WHERE id=@ORDER"
            objCommand.Parameters.Add(New SqlParameter("@ORDER", SqlDbType.Int)).Value = intId
            ' The delivery date is stored exactly as text, as the component returned it.
            objCommand.Parameters.Add(New SqlParameter("@Delivery1", SqlDbType.VarChar)).Value = Fedexship1.DeliveryDate
            objCommand.Parameters.Add(New SqlParameter("@ShippingAmount", SqlDbType.Float)).Value = CDbl(Fedexship1.TotalNetCharge)

            objCommand.Connection = objConnection
            objConnection.Open()
            objCommand.ExecuteNonQuery()
            objConnection.Close()

        Catch ex As Exception
            LogError(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the tracking number, delivery date, 'Shipped' status and price for one package's
    ''' shipments row. It finds the row id from the package reference set in CreateShipments.
    ''' </summary>
    Private Sub UpdateShipment(ByVal Package As Short)
        Dim objCommand As New SqlCommand
        Dim objConnection As New SqlConnection(My.Settings.ConnString)

        Try
            objCommand.CommandText = "UPDATE shipments SET fldTracking=@Tracking,fldDelivery=@Delivery,fldStatus='Shipped',fldPrice=@Shipping WHERE id=@Shipment"
            Dim Shipment As String = Fedexship1.Packages(Package - 1).Reference
            ' For example, "CR:517" becomes "517" and "CR:517-3" becomes "517"; a trailing ";" is
            ' also removed.
            Shipment = Replace(Shipment, "CR:", "")
            Shipment = Replace(Shipment, ";", "")
            If InStr(Shipment, "-") > 0 Then
                Shipment = Microsoft.VisualBasic.Left(Shipment, InStr(Shipment, "-") - 1)
            End If

            objCommand.Parameters.Add(New SqlParameter("@Shipment", SqlDbType.BigInt)).Value = Shipment
            objCommand.Parameters.Add(New SqlParameter("@Tracking", SqlDbType.VarChar)).Value = Fedexship1.Packages(Package - 1).TrackingNumber
            objCommand.Parameters.Add(New SqlParameter("@Delivery", SqlDbType.VarChar)).Value = Fedexship1.DeliveryDate
            ' The package price is BaseCharge plus TotalSurcharges minus TotalDiscount, e.g. 20.00
            ' + 3.50 - 2.00 = 21.50, sent as a VarChar parameter.
            objCommand.Parameters.Add(New SqlParameter("@Shipping", SqlDbType.VarChar)).Value = CDbl(Fedexship1.Packages(Package - 1).BaseCharge) + CDbl(Fedexship1.Packages(Package - 1).TotalSurcharges) - CDbl(Fedexship1.Packages(Package - 1).TotalDiscount)
            objCommand.Connection = objConnection
            objConnection.Open()
            objCommand.ExecuteNonQuery()
            objConnection.Close()

        Catch ex As Exception
            LogError(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the full batch again on demand; unlike Load, this leaves the form open afterwards.
    ''' </summary>
    Private Sub btnBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatch.Click
        DoTasks()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

    ''' <summary>
    ''' Clears only the on-screen log; the log file is untouched.
    ''' </summary>
    Private Sub bntClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntClear.Click
        txtLog.Text = ""
    End Sub

End Class
