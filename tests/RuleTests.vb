' The rules, branches and error paths that the jobs rest on.
Public Class RuleTests
    Inherits ShopTest

    Public Sub New(ByVal fixture As ShopFixture)
        MyBase.New(fixture)
    End Sub

    <Fact>
    Public Sub DeliveryTimeDiffersForResidencesOnlyWhereTheCodeSaysSo()
        ' The arguments are carrier, method code and whether the address is a residence. Express
        ' method 4 promises 7:00 PM to a residence and 4:30 PM to a business. Express 3 promises
        ' 10:00 AM, and ground 9 gives an empty string.
        Assert.Equal("by 7:00 PM", RunStep("GetDeliveryTime", "FDXE", "4", True))
        Assert.Equal("by 4:30 PM", RunStep("GetDeliveryTime", "FDXE", "4", False))
        Assert.Equal("by 10:00 AM", RunStep("GetDeliveryTime", "FDXE", "3", True))
        Assert.Equal("", RunStep("GetDeliveryTime", "FDXG", "9", True))
    End Sub

    <Fact>
    Public Sub PhoneKeepsTenDigitsAndLeavesAnEmptyOneAlone()
        ' Non-digits are dropped and only the first ten digits stay, so the extension 89 is lost.
        Assert.Equal("5551234567", frm.GetPhone("(555) 123-4567 x89"))
        ' Empty input comes back empty rather than failing.
        Assert.Equal("", frm.GetPhone(""))
    End Sub

    <Fact>
    Public Sub EachPackingSheetListsTwoUnitsOfItsOwn()
        ' Five units go over three packages, two per sheet in item order. Sheet 1 gets both Pecan
        ' Pie, sheet 2 gets two of the three Apple Pie, and sheet 3 gets the last Apple Pie. Each
        ' unit is on its own Product line.
        AddOrder(20, "FDXG")
        AddItem(20, "Pecan Pie", 2)
        AddItem(20, "Apple Pie", 3)
        AddShipment(201, 20, 10)
        AddShipment(202, 20, 10)
        AddShipment(203, 20, 10)
        RunStep("BatchShipments")
        Dim strSheets As List(Of String) = Mails(Settings.BatchEmail)
        ' There is one sheet per package.
        Assert.Equal(3, strSheets.Count)
        Assert.Equal(2, CountOf(SheetFor(strSheets, "20_1.pdf"), "Product:    Pecan Pie"))
        Assert.Equal(2, CountOf(SheetFor(strSheets, "20_2.pdf"), "Product:    Apple Pie"))
        Assert.Equal(1, CountOf(SheetFor(strSheets, "20_3.pdf"), "Product:"))
    End Sub

    <Fact>
    Public Sub WholesaleSheetsCarryTheDetailOfTheirOwnPackage()
        AddOrder(21, "FDXG")
        AddItem(21, "Pecan Pie", 18)
        ' The two wholesale cartons each have their own detail text.
        AddShipment(211, 21, 30, "Carton of 12 Pecan Pie")
        AddShipment(212, 21, 10, "Carton of 6 Pecan Pie")
        RunStep("BatchShipments")
        Dim strSheets As List(Of String) = Mails(Settings.BatchEmail)
        ' Package 1 turns out to be shipment 212, not 211, so each sheet must carry the detail of
        ' the package whose label it attaches.
        Assert.Contains("Carton of 6 Pecan Pie", SheetFor(strSheets, "21_1.pdf"))
        Assert.Contains("Carton of 12 Pecan Pie", SheetFor(strSheets, "21_2.pdf"))
        ' The wholesale reference is shipment id 212 followed by -3, the wholesale group that
        ' every AddShipment row stores.
        Assert.Contains("Reference: CR:212-3", File.ReadAllText("labels/21_1.pdf"))
    End Sub

    <Fact>
    Public Sub AMissingTemplateLosesOnlyItsOwnMail()
        ' The emails table is not cleared between tests, so the template is saved here and put
        ' back in Finally even if the batch throws.
        Dim strBody As String = Sql("SELECT fldBody FROM emails WHERE fldName='Tracking Email'")
        Sql("DELETE FROM emails WHERE fldName='Tracking Email'")
        Try
            AddOrder(22, "FDXG")
            AddShipment(221, 22, 10)
            RunStep("BatchShipments")
        Finally
            Sql("INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Tracking Email', 'shipping@shop.example', 'Your order has shipped', @p0)", strBody)
        End Try
        ' Without the template the order still ships and the packing sheet still goes out; only
        ' the customer's mail is lost.
        Assert.True(CBool(Sql("SELECT fldShipped FROM orders WHERE id=22")))
        Assert.Empty(Mails("ann@customer.example"))
        Assert.Single(Mails(Settings.BatchEmail))
    End Sub

    <Fact>
    Public Sub NoDailyShipSummaryOnAWeekend()
        ' This Saturday afternoon run skips the daily ship summary but still makes the FedEx
        ' audit.
        RunProgram("2026-12-12 13:00:00")
        Assert.False(File.Exists("reports/DailyShipSummaryReport_2026-12-12.pdf"))
        Assert.DoesNotContain("Daily Ship Summary", Subjects(Settings.DailySummaryEmail))
        Assert.True(File.Exists("reports/DailyFedexAuditReport_2026-12-12.pdf"))
    End Sub

    <Fact>
    Public Sub TheFirstOfTheMonthAfterNoonAlsoMailsLastMonthsReports()
        ' On the first of the month after noon, the run also makes the three monthly reports for
        ' the month before.
        RunProgram("2026-12-01 13:00:00")
        For Each strReport As String In {"MonthlyShipSummaryReport_11-2026.pdf", "MonthlyFedexAuditReport_11-2026.pdf", "MonthlyPaypalSummaryReport_11-2026.pdf"}
            Assert.True(File.Exists(Path.Combine("reports", strReport)), strReport)
        Next
        Assert.Contains("Monthly Ship Summary", Subjects(Settings.MonthlySummaryEmail))
    End Sub

    Private Function SheetFor(ByVal strSheets As List(Of String), ByVal strLabel As String) As String
        ' This fails unless exactly one sheet attaches the named label.
        Return Assert.Single(strSheets, Function(strSheet) strSheet.Contains("filename=" & strLabel))
    End Function

    Private Function CountOf(ByVal strText As String, ByVal strPart As String) As Integer
        ' Split gives one more piece than there are matches: text with two Product lines splits
        ' into 3 pieces, so the count is 2.
        Return Split(strText, strPart).Length - 1
    End Function
End Class
