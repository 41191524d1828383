' One short test for each of the program's jobs, through Form2 as the program joins it.

Public Class JobTests
    Inherits ShopTest

    ''' <summary>
    ''' The base constructor reloads the settings and empties the order tables, labels, reports and
    ''' received mail before each test.
    ''' </summary>
    Public Sub New(ByVal fixture As ShopFixture)
        MyBase.New(fixture)
    End Sub

    <Fact>
    Public Sub DailyRunShipsMailsReportsAndEnds()
        ' The ship date falls on the faked clock's day, which is also the date in each daily
        ' report name checked below.
        AddOrder(1, "FDXG", strShipDate:="2026-12-15")
        AddItem(1, "Pecan Pie", 2)
        AddShipment(11, 1, 10)
        ' At 13:00 the run ships the order and makes the afternoon reports. The previous day's
        ' PayPal summary, which the 09:00 run makes, and last month's reports, which only the
        ' first of the month brings, must stay absent.
        RunProgram("2026-12-15 13:00:00")
        ' Labels are named by order id and package number, counted from 1 within the order.
        Assert.True(File.Exists("labels/1_1.pdf"))
        Assert.True(CBool(Sql("SELECT fldShipped FROM orders WHERE id=1")))
        ' The batch writes both markers around its work, so finding both shows it ran to its end.
        Assert.Contains("Batch Started", LogText())
        Assert.Contains("Batch Ended", LogText())
        Assert.Contains("Daily Shipment Summary", ReportText("DailyShipSummaryReport_2026-12-15.pdf"))
        Assert.True(File.Exists("reports/DailyFedexAuditReport_2026-12-15.pdf"))
        Assert.False(File.Exists("reports/DailyPaypalSummaryReport_2026-12-14.pdf"))
        Assert.False(File.Exists("reports/MonthlyShipSummaryReport_11-2026.pdf"))
        ' The FedEx audit goes to the monthly summary address, not the daily one.
        Assert.Contains("Daily Fedex Audit", Subjects(Settings.MonthlySummaryEmail))
        ' The shipped notice goes to the billing email that AddOrder stores.
        Assert.Contains("Your order has shipped", Subjects("ann@customer.example"))
    End Sub

    <Fact>
    Public Sub BatchBuysOneLabelPerShipmentsRowAndRecordsIt()
        ' The batch needs two pooled connections, its order reader's and the one each helper
        ' opens and closes, so a helper that keeps its own makes the next one wait and fail.
        Settings("ConnString") = Settings.ConnString & ";Max Pool Size=2;Connect Timeout=3"
        AddOrder(2, "FDXG")
        AddShipment(21, 2, 10)
        ' The second row is a wholesale package, so both kinds of row must get their own label.
        AddShipment(22, 2, 20, "Wholesale box")
        ' RunStep calls Form2's method by reflection on this test's form, in this process, with
        ' the real clock.
        RunStep("BatchShipments")
        Assert.True(CBool(Sql("SELECT fldShipped FROM orders WHERE id=2")))
        Dim strDelivery As String = Sql("SELECT fldDeliveryDate FROM orders WHERE id=2")
        ' The order's delivery date comes back as yyyy-MM-dd text, and each shipments row must
        ' carry that same text.
        Assert.Matches("^\d{4}-\d{2}-\d{2}$", strDelivery)
        ' The order's shipping amount must equal the per-package prices summed, compared to 2
        ' decimal places.
        Assert.Equal(CDbl(Sql("SELECT SUM(fldPrice) FROM shipments WHERE fldOrder=2")), CDbl(Sql("SELECT fldShippingAmount FROM orders WHERE id=2")), 2)
        For intPackage As Integer = 1 To 2
            ' Package numbers follow the rows here: shipment 21 is package 1 and 22 is package 2.
            Dim intShipment As Integer = 20 + intPackage
            Assert.Equal("Shipped", Sql("SELECT fldStatus FROM shipments WHERE id=@p0", intShipment))
            Assert.Equal(strDelivery, Sql("SELECT fldDelivery FROM shipments WHERE id=@p0", intShipment))
            ' Each package gets its own twelve-digit tracking number.
            Assert.Matches("^\d{12}$", Sql("SELECT fldTracking FROM shipments WHERE id=@p0", intShipment))
            ' The label file is read as text; its reference is CR: followed by the shipment id.
            Assert.Contains("Reference: CR:" & intShipment, File.ReadAllText("labels/2_" & intPackage & ".pdf"))
        Next
    End Sub

    <Fact>
    Public Sub TrackingEmailIsFilledAndCopiedToStaff()
        ' Method code 2, unlike the default 9, yields a delivery time after the date below.
        AddOrder(3, "FDXG", 2)
        AddShipment(31, 3, 10)
        RunStep("BatchShipments")
        Dim strTracking As String = Sql("SELECT fldTracking FROM shipments WHERE id=31")
        ' A one-package order sends exactly one mail to the customer.
        Dim strMail As String = Assert.Single(Mails("ann@customer.example"))
        Assert.Contains("Dear Ann Lee,", strMail)
        ' The method text is the fldMethod value that AddOrder builds from carrier and code.
        Assert.Contains("Your order 3 has shipped by FDXG method 2.", strMail)
        Assert.Contains("Tracking number: " & strTracking, strMail)
        ' The tracking link is the TrackUrl setting with the number appended directly.
        Assert.Contains("Track it at: " & Settings.TrackUrl & strTracking, strMail)
        ' Expected delivery is the order's fldDelivery, three days from today, in MM/dd/yyyy form,
        ' followed by the delivery time for ground method 2.
        Assert.Contains("Expected delivery: " & Format(Date.Today.AddDays(3), "MM/dd/yyyy") & " by 4:30 PM", strMail)
        ' A copy carrying the same tracking number goes to the staff address.
        Assert.Contains(strTracking, Assert.Single(Mails("staff@store.example")))
    End Sub

    <Fact>
    Public Sub PackingSheetListsShipToBillToItemsAndCarriesTheLabel()
        AddOrder(4, "FDXG")
        AddItem(4, "Pecan Pie", 1)
        AddItem(4, "Apple Pie", 1)
        AddShipment(41, 4, 10)
        RunStep("BatchShipments")
        ' One package yields one packing sheet, mailed to the BatchEmail address.
        Dim strMail As String = Assert.Single(Mails(Settings.BatchEmail))
        ' The ship-to block has one line each for the name, company, street, city with state and
        ' ZIP, and the phone as stored.
        Assert.Contains("Sam Ray" & vbLf & "Ray Bakery" & vbLf & "1 Elm St" & vbLf & "Nashville, TN 37201-1234" & vbLf & "(615) 555-0199", strMail)
        ' The bill-to block has no company line and ends with the billing email.
        Assert.Contains("Ann Lee" & vbLf & "9 Oak Ave" & vbLf & "Memphis, TN 38103" & vbLf & "615-555-0101" & vbLf & "ann@customer.example", strMail)
        ' Items follow in the order they were added, each label padded so the values line up.
        Assert.Contains("Product:    Pecan Pie" & vbLf & "Quantity:   1" & vbLf & "Product:    Apple Pie", strMail)
        ' The sheet carries the package's label as an attachment named like the label file.
        Assert.Contains("filename=4_1.pdf", strMail)
    End Sub

    <Fact>
    Public Sub RefusedLabelIsMailedToSupportAndOrdersWithoutPackagesWait()
        ' A four-digit ZIP makes the label request for order 5 fail.
        AddOrder(5, "FDXG", strZip:="3720")
        AddShipment(51, 5, 10)
        ' Order 6 has no shipments rows, so the batch passes over it without an error.
        AddOrder(6, "FDXG")
        RunStep("BatchShipments")
        ' Exactly one error mail is sent, and it names order 5, so order 6 raised nothing.
        Assert.Equal({"Batch Error - #1 Order 5"}, Subjects("support@developer.example").ToArray())
        ' A refused label leaves no file behind.
        Assert.Empty(Directory.GetFiles("labels", "*.pdf"))
        ' Neither order is marked shipped: not the refused one, and not the one without packages.
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM orders WHERE fldShipped=1")))
        ' The refusal, which mentions the ZIP, is written to the log.
        Assert.Contains("ZIP", LogText())
    End Sub

    <Fact>
    Public Sub ExpressOrdersGoToThePartnerWhileGroundOrdersGetLabels()
        ' The setting is stored as text, and True sends express orders to the partner step.
        Settings.UsePelrorioAcctForExpress = "True"
        AddOrder(7, "FDXE", 6)
        AddItem(7, "Pecan Pie", 2)
        AddShipment(71, 7, 10)
        AddOrder(8, "FDXG")
        AddShipment(81, 8, 10)
        RunStep("BatchShipments")
        ' The partner step runs after the batch, which has already passed over the express order.
        RunStep("SendExpressOrdersToCorky")
        ' Only the ground order gets a label; the express order gets none from either step.
        Assert.Equal({Path.Combine("labels", "8_1.pdf")}, Directory.GetFiles("labels", "*.pdf"))
        ' The partner gets one mail with the ship-to name and each item with its quantity.
        Dim strMail As String = Assert.Single(Mails(Settings.CorkysExpressShipmentEmail))
        Assert.Contains("Sam Ray", strMail)
        Assert.Contains("Product:    Pecan Pie" & vbLf & "Quantity:   2", strMail)
        ' A mail with the subject Packing sheet reaches staff.
        Assert.Contains("Packing sheet", Subjects("staff@store.example"))
        ' Both orders end up marked shipped, the express one without any label.
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM orders WHERE fldShipped=1")))
    End Sub

    <Fact>
    Public Sub MorningRunMailsTheTentativeDailyShipSummary()
        ' Orders 9 and 12 are plain ground orders. Order 10 carries a four-digit ZIP, so its label
        ' is refused. Order 11 is express.
        AddOrder(9, "FDXG", strShipDate:="2026-12-15")
        AddItem(9, "Pecan Pie", 3)
        AddShipment(91, 9, 10)
        AddOrder(10, "FDXG", strZip:="3720", strShipDate:="2026-12-15")
        AddItem(10, "Pecan Pie", 1)
        AddShipment(101, 10, 10)
        ' One shipped without shipments rows, as the express partner step ships them.
        AddOrder(11, "FDXE", strShipDate:="2026-12-15")
        AddItem(11, "Lemon Bar", 1)
        Sql("UPDATE orders SET fldShipped=1 WHERE id=11")
        AddOrder(12, "FDXG", strShipDate:="2026-12-15")
        AddItem(12, "Lemon Bar", 1)
        AddShipment(121, 12, 10)
        ' At 09:00 the summary is tentative, the previous day's PayPal summary is made and the
        ' FedEx audit is not.
        RunProgram("2026-12-15 09:00:00")
        Dim strReport As String = ReportText("DailyShipSummaryReport_2026-12-15.pdf")
        Assert.Contains("Tentative Daily Shipment Summary", strReport)
        Assert.Contains("12/15/2026", strReport)
        Assert.Contains("2 row(s)", strReport)
        ' Quantities add up by product: Lemon Bar is 1 from order 11 plus 1 from order 12, which
        ' gives 2. Pecan Pie gives 3 from order 9 alone, because refused order 10 and its 1 are
        ' left out.
        Assert.Contains("Lemon Bar | 2 | False", strReport)
        Assert.Contains("Pecan Pie | 3 | False", strReport)
        ' Other mail can reach the daily summary address, so the single summary mail is picked out
        ' by its subject.
        Dim strMail As String = Assert.Single(Mails(Settings.DailySummaryEmail), Function(m) m.Contains("Subject: Daily Ship Summary"))
        Assert.Contains("filename=DailyShipSummaryReport_2026-12-15.pdf", strMail)
        Assert.True(File.Exists("reports/DailyPaypalSummaryReport_2026-12-14.pdf"))
        Assert.False(File.Exists("reports/DailyFedexAuditReport_2026-12-15.pdf"))
    End Sub

    <Fact>
    Public Sub DailyFedexAuditListsTodaysShippedOrders()
        ' Only order 12 is both shipped and due today. Order 13 is unshipped, and order 14 was due
        ' the day before.
        AddOrder(12, "FDXG")
        AddOrder(13, "FDXG")
        AddOrder(14, "FDXG", strShipDate:=Format(Now.AddDays(-1), "yyyy-MM-dd"))
        Sql("UPDATE orders SET fldShipped=1, fldShippingAmount=22.5 WHERE id IN (12, 14)")
        RunStep("CreateDailyFedexAuditReport")
        Dim strReport As String = ReportText("DailyFedexAuditReport_" & strToday & ".pdf")
        Assert.Contains("1 row(s)", strReport)
        ' The columns are id, subtotal, tax, shipping, total, ship date and carrier. 40, 4 and 60
        ' are AddOrder's fixed amounts, and 22.5 is the shipping set above.
        Assert.Contains("12 | 40 | 4 | 22.5 | 60 | " & strToday & " | FDXG", strReport)
        Dim strMail As String = Assert.Single(Mails(Settings.MonthlySummaryEmail))
        Assert.Contains("Subject: Daily Fedex Audit", strMail)
        Assert.Contains("filename=DailyFedexAuditReport_" & strToday & ".pdf", strMail)
    End Sub

    <Fact>
    Public Sub DailyPaypalSummaryListsYesterdaysOrders()
        AddOrder(15, "FDXG")
        AddItem(15, "Pecan Pie", 2)
        AddOrder(16, "FDXG")
        AddItem(16, "Apple Pie", 1)
        ' AddOrder stamps each order one day back. Moving order 16 to now leaves only order 15 on
        ' the previous day, and that day names the report.
        Sql("UPDATE orders SET fldTimeStamp=@p0 WHERE id=16", Now)
        RunStep("CreateDailyPaypalSummaryReport")
        Dim strReport As String = ReportText("DailyPaypalSummaryReport_" & Format(Now.AddDays(-1), "yyyy-MM-dd") & ".pdf")
        Assert.Contains("1 row(s)", strReport)
        Assert.Contains("Pecan Pie", strReport)
        Assert.DoesNotContain("Apple Pie", strReport)
        Assert.Contains("Daily Paypal Summary", Subjects(Settings.MonthlySummaryEmail))
    End Sub

    <Fact>
    Public Sub MonthlyReportsCoverThePreviousDaysMonth()
        ' Order 17 is dated the previous day and order 18 a month earlier, so each monthly report
        ' must hold exactly one row.
        Dim dtmReported As Date = Now.AddDays(-1)
        AddOrder(17, "FDXG", strShipDate:=Format(dtmReported, "yyyy-MM-dd"))
        AddItem(17, "Pecan Pie", 2)
        AddOrder(18, "FDXG", strShipDate:=Format(dtmReported.AddMonths(-1), "yyyy-MM-dd"))
        AddItem(18, "Apple Pie", 1)
        Sql("UPDATE orders SET fldShipped=1, fldTimeStamp=@p0 WHERE id=17", dtmReported)
        Sql("UPDATE orders SET fldShipped=1, fldTimeStamp=@p0 WHERE id=18", dtmReported.AddMonths(-1))
        RunStep("CreateMonthlyShipSummaryReport")
        RunStep("CreateMonthlyFedexAuditReport")
        RunStep("CreateMonthlyPaypalSummaryReport")
        ' All three reports are named by the MM-yyyy of the previous day, which is last month when
        ' the run falls on the first.
        For Each strReport As String In {"MonthlyShipSummaryReport_", "MonthlyFedexAuditReport_", "MonthlyPaypalSummaryReport_"}
            Dim strText As String = ReportText(strReport & Format(dtmReported, "MM-yyyy") & ".pdf")
            Assert.Contains("1 row(s)", strText)
            Assert.Contains(Format(dtmReported, "MM-yyyy"), strText)
        Next
        Assert.Contains("Pecan Pie | 2", ReportText("MonthlyShipSummaryReport_" & Format(dtmReported, "MM-yyyy") & ".pdf"))
        ' Subjects are sorted so the check does not depend on the order the mails were sent.
        Assert.Equal({"Monthly Fedex Audit", "Monthly Paypal Summary", "Monthly Ship Summary"}, Subjects(Settings.MonthlySummaryEmail).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub LogAppendsEachStepWithItsTimeAndShowsIt()
        ' LogError appends a line to the file that the ErrorDirectory setting names, and shows it
        ' in txtLog.
        RunStep("LogError", "first step")
        RunStep("LogError", "second step")
        Dim strLines() As String = File.ReadAllLines(Settings.ErrorDirectory)
        Dim strLast As String = strLines(strLines.Length - 1)
        Assert.EndsWith(" - first step", strLines(strLines.Length - 2))
        Assert.EndsWith(" - second step", strLast)
        ' Each line is a timestamp, then " - ", then the message, and the part before the
        ' separator must parse as a date.
        Assert.True(IsDate(Split(strLast, " - ")(0)))
        ' The box shows the same lines joined by CRLF, newest last.
        Assert.EndsWith(" - first step" & vbCrLf & strLast, frm.txtLog.Text)
    End Sub

    <Fact>
    Public Sub BatchButtonRunsTheBatchAndClearEmptiesTheLog()
        AddOrder(19, "FDXG")
        AddShipment(191, 19, 10)
        ' Click raises the button's own Click event, so the form's handler runs the batch.
        Click(frm.btnBatch)
        Assert.True(CBool(Sql("SELECT fldShipped FROM orders WHERE id=19")))
        Assert.Contains("Batch Ended", frm.txtLog.Text)
        ' The clear button empties the log box.
        Click(frm.bntClear)
        Assert.Equal("", frm.txtLog.Text)
    End Sub
End Class
