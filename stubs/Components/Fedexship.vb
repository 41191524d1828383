' Stand-in for the /n software FedEx ship component (Shipping Integrator / IBiz FedEx,
' nsoftware.InShip.Fedexship), for running WeldeVio where the real component can't be had. It
' has only what Form2 uses and never calls FedEx: GetShipmentLabels checks what was set, refuses
' what the carrier would refuse, and otherwise works out tracking numbers, charges and the
' delivery date from what was set and writes each package's label as a PDF.

Namespace nsoftware.IBizFedEx

    ''' <summary>
    ''' Thrown by GetShipmentLabels when the shipment is refused. Form2 logs and mails Message.
    ''' </summary>
    Public Class IBizFedExDomesticlabelsException
        Inherits Exception

        Private intErrorCode As Integer

        Public Sub New(ByVal intCode As Integer, ByVal strMessage As String)
            MyBase.New(strMessage)
            intErrorCode = intCode
        End Sub

        Public ReadOnly Property Code() As Integer
            Get
                Return intErrorCode
            End Get
        End Property
    End Class

End Namespace

Namespace nsoftware.InShip

    ' Form2 names the services with methods 1 to 7. Ground (the Reset default) is what its FDXG
    ' orders, methods 8 to 11, ship with. The numbers are the ones in Form2's comment.
    Public Enum ServiceTypes
        fedexGround = 0
        fedexExpressSaver = 10
        fedex2Day = 11
        fedex2DayAM = 12
        fedex2DayFreight = 13
        fedexOvernightFreight = 14
        fedexOvernight = 15
        fedex1DayFreight = 16
    End Enum

    Public Enum FedexshipDropoffTypes
        dropoffRegularPickup = 0
    End Enum

    ' Bit flags, so Form2 can Or them together.
    <Flags()> _
    Public Enum SpecialServicesTypes As Long
        fedexSignatureRelease = 1
        fedexDeliveryOnSaturday = 2
        fedexSaturdayDelivery = 4
        fedexDryIce = 8
    End Enum

    <Flags()> _
    Public Enum NotificationTypes
        NOTIFY_ON_SHIPMENT = 2
        NOTIFY_ON_EXCEPTION = 4
    End Enum

    Public Enum TRecipientTypes
        rtShipper = 0
        rtRecipient = 1
    End Enum

    Public Enum FedexshipLabelImageTypes
        labelPDF = 0
    End Enum

    Public Enum PackageTypes
        packageYourPackaging = 0
    End Enum

    Public Class FedExAccountDetail
        ' Kept only: the stand-in never connects.
        Public Property Server() As String = ""
        Public Property AccountNumber() As String = ""
        Public Property MeterNumber() As String = ""
        Public Property DeveloperKey() As String = ""
        Public Property Password() As String = ""
    End Class

    Public Class ContactDetail
        Public Property Company() As String = ""
        Public Property FirstName() As String = ""
        Public Property LastName() As String = ""
        Public Property Phone() As String = ""
    End Class

    Public Class AddressDetail
        Public Property Address1() As String = ""
        Public Property Address2() As String = ""
        Public Property City() As String = ""
        Public Property State() As String = ""
        Public Property ZipCode() As String = ""
        Public Property CountryCode() As String = ""
        ' Bit 2 marks a residential address.
        Public Property AddressFlags() As Integer = 0
    End Class

    Public Class PayorDetail
        ' 0 is the sender.
        Public Property PayorType() As Integer = 0
        Public Property AccountNumber() As String = ""
        Public Property CountryCode() As String = ""
    End Class

    Public Class CloseRequestDetail
        Public Property Time() As String = ""
    End Class

    Public Class NotifyDetail
        Public Property Email() As String = ""
        Public Property RecipientType() As TRecipientTypes = TRecipientTypes.rtShipper
        Public Property NotificationFlags() As Integer = 0
    End Class

    ''' <summary>
    ''' One package. Weight is in pounds; sizes, weight and insured value are text, as Form2 sets
    ''' them from Format(...). The last four are filled in by GetShipmentLabels, charges as
    ''' "0.00" text.
    ''' </summary>
    Public Class PackageDetail
        Public Property PackagingType() As PackageTypes = PackageTypes.packageYourPackaging
        Public Property Reference() As String = ""
        Public Property Weight() As String = ""
        Public Property Width() As String = ""
        Public Property Height() As String = ""
        Public Property Length() As String = ""
        Public Property InsuredValue() As String = ""
        Public Property SpecialServices() As Long = 0
        Public Property ShippingLabelFile() As String = ""

        Public Property TrackingNumber() As String = ""
        Public Property BaseCharge() As String = ""
        Public Property TotalSurcharges() As String = ""
        Public Property TotalDiscount() As String = ""
    End Class

    Public Class Fedexship
        Inherits System.ComponentModel.Component

        ' Made-up prices, only so the charges follow weight, service and options.
        Const dblResidentialSurcharge As Double = 4.5
        Const dblSaturdaySurcharge As Double = 16.0
        Const dblDryIceSurcharge As Double = 6.0
        Const dblDiscountRate As Double = 0.1

        ' Refusal codes for IBizFedExDomesticlabelsException.
        Const intCodeAccount As Integer = 101
        Const intCodeRecipient As Integer = 102
        Const intCodePackages As Integer = 103
        Const intCodeShipDate As Integer = 104

        ' Counts packages across the whole run, so no two packages get one tracking number.
        Private Shared intTrackingCounter As Integer = 0

        Private dicConfig As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private strDeliveryDate As String = ""
        Private strTotalNetCharge As String = ""

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>
        ''' The designer's constructor: the container disposes the component with the form.
        ''' </summary>
        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property About() As String = ""
        Public Property CloseRequest() As CloseRequestDetail
        Public Property FedExAccount() As FedExAccountDetail
        Public Property SenderContact() As ContactDetail
        Public Property SenderAddress() As AddressDetail
        Public Property RecipientContact() As ContactDetail
        Public Property RecipientAddress() As AddressDetail
        Public Property Payor() As PayorDetail
        Public Property ServiceType() As ServiceTypes
        Public Property DropoffType() As FedexshipDropoffTypes
        Public Property ShipmentSpecialServices() As Long
        Public Property LabelImageType() As FedexshipLabelImageTypes
        Public Property TotalWeight() As String
        Public Property InsuredValue() As String
        ' "yyyy-MM-dd"; empty means today.
        Public Property ShipDate() As String
        Public Property Notify() As List(Of NotifyDetail)
        Public Property Packages() As List(Of PackageDetail)

        ''' <summary>
        ''' "yyyy-MM-dd", set by GetShipmentLabels.
        ''' </summary>
        Public ReadOnly Property DeliveryDate() As String
            Get
                Return strDeliveryDate
            End Get
        End Property

        ''' <summary>
        ''' All packages' base charge plus surcharges less discount, "0.00", set by
        ''' GetShipmentLabels.
        ''' </summary>
        Public ReadOnly Property TotalNetCharge() As String
            Get
                Return strTotalNetCharge
            End Get
        End Property

        ''' <summary>
        ''' Puts every setting and result back to its default and empties Notify, Packages and the
        ''' Config values. About is left alone: it names the component, not the shipment.
        ''' </summary>
        Public Sub Reset()
            CloseRequest = New CloseRequestDetail
            FedExAccount = New FedExAccountDetail
            SenderContact = New ContactDetail
            SenderAddress = New AddressDetail
            RecipientContact = New ContactDetail
            RecipientAddress = New AddressDetail
            Payor = New PayorDetail
            ServiceType = ServiceTypes.fedexGround
            DropoffType = FedexshipDropoffTypes.dropoffRegularPickup
            ShipmentSpecialServices = 0
            LabelImageType = FedexshipLabelImageTypes.labelPDF
            TotalWeight = ""
            InsuredValue = ""
            ShipDate = ""
            Notify = New List(Of NotifyDetail)
            Packages = New List(Of PackageDetail)
            dicConfig.Clear()
            strDeliveryDate = ""
            strTotalNetCharge = ""
        End Sub

        ''' <summary>
        ''' "Name=value" keeps the value and returns "". A bare "Name" returns the kept value, or
        ''' "" when there is none.
        ''' </summary>
        Public Function Config(ByVal strSetting As String) As String
            Dim intEquals As Integer = InStr(strSetting, "=")
            If intEquals > 0 Then
                dicConfig(Trim(Left(strSetting, intEquals - 1))) = Mid(strSetting, intEquals + 1)
                Return ""
            ElseIf dicConfig.ContainsKey(Trim(strSetting)) Then
                Return dicConfig(Trim(strSetting))
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Refuses the shipment with an IBizFedExDomesticlabelsException, writing no label, when
        ''' the account, the recipient or a package is missing something the carrier needs.
        ''' Otherwise gives each package a tracking number and charges, writes its label, and sets
        ''' DeliveryDate and TotalNetCharge.
        ''' </summary>
        Public Sub GetShipmentLabels()
            Dim strProblems As String = ""
            Dim datShip As Date
            Dim intIndex As Integer

            strDeliveryDate = ""
            strTotalNetCharge = ""

            ' Everything is checked before anything is written, so a refused shipment leaves no
            ' labels behind.
            If Trim(FedExAccount.AccountNumber) = "" Or Trim(FedExAccount.MeterNumber) = "" Or _
               Trim(FedExAccount.DeveloperKey) = "" Or Trim(FedExAccount.Password) = "" Then
                Throw New nsoftware.IBizFedEx.IBizFedExDomesticlabelsException(intCodeAccount, _
                    "FedEx refused the shipment: the account number, meter number, developer key and password are all required.")
            End If

            If Trim(RecipientContact.Company) = "" And (Trim(RecipientContact.FirstName) = "" Or Trim(RecipientContact.LastName) = "") Then
                strProblems &= " the recipient has no name (first and last name, or company);"
            End If
            If Trim(RecipientAddress.Address1) = "" Then strProblems &= " the recipient has no street address;"
            If Trim(RecipientAddress.City) = "" Then strProblems &= " the recipient has no city;"
            If Trim(RecipientAddress.State) = "" Then strProblems &= " the recipient has no state;"
            If Not IsZipCode(RecipientAddress.ZipCode) Then
                strProblems &= " the recipient ZIP code '" & RecipientAddress.ZipCode & "' is not 5 or 9 digits;"
            End If
            If strProblems <> "" Then
                Throw New nsoftware.IBizFedEx.IBizFedExDomesticlabelsException(intCodeRecipient, "FedEx refused the shipment:" & strProblems.TrimEnd(";"c) & ".")
            End If

            If Packages.Count = 0 Then
                Throw New nsoftware.IBizFedEx.IBizFedExDomesticlabelsException(intCodePackages, "FedEx refused the shipment: it has no packages.")
            End If
            For intIndex = 0 To Packages.Count - 1
                If ToNumber(Packages(intIndex).Weight) <= 0 Then
                    strProblems &= " package " & (intIndex + 1) & " has no weight above zero ('" & Packages(intIndex).Weight & "');"
                End If
                If Trim(Packages(intIndex).ShippingLabelFile) = "" Then
                    strProblems &= " package " & (intIndex + 1) & " has no label file;"
                End If
            Next
            If strProblems <> "" Then
                Throw New nsoftware.IBizFedEx.IBizFedExDomesticlabelsException(intCodePackages, "FedEx refused the shipment:" & strProblems.TrimEnd(";"c) & ".")
            End If

            If Trim(ShipDate) = "" Then
                datShip = Today
            ElseIf Not Date.TryParseExact(Trim(ShipDate), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, datShip) Then
                Throw New nsoftware.IBizFedEx.IBizFedExDomesticlabelsException(intCodeShipDate, "FedEx refused the shipment: the ship date '" & ShipDate & "' is not yyyy-MM-dd.")
            End If

            Dim strServiceName As String = ""
            Dim dblFirstPound As Double
            Dim dblPerPound As Double
            Dim intTransitDays As Integer
            GetServiceTerms(ServiceType, strServiceName, dblFirstPound, dblPerPound, intTransitDays)

            ' Count business days from the ship date. Saturday counts only when Saturday delivery
            ' was asked for; Sunday never does.
            Dim blnSaturday As Boolean = (ShipmentSpecialServices And SpecialServicesTypes.fedexSaturdayDelivery) <> 0
            Dim datDelivery As Date = datShip
            Dim intDaysLeft As Integer = intTransitDays
            Do While intDaysLeft > 0
                datDelivery = datDelivery.AddDays(1)
                If datDelivery.DayOfWeek = DayOfWeek.Saturday Then
                    If blnSaturday Then intDaysLeft -= 1
                ElseIf datDelivery.DayOfWeek <> DayOfWeek.Sunday Then
                    intDaysLeft -= 1
                End If
            Loop

            Dim dblNetTotal As Double = 0
            For intIndex = 0 To Packages.Count - 1
                Dim objPackage As PackageDetail = Packages(intIndex)
                ' Carriers bill whole pounds, rounding up.
                Dim dblPounds As Double = Math.Ceiling(ToNumber(objPackage.Weight))
                Dim dblBase As Double = dblFirstPound + dblPerPound * (dblPounds - 1)
                Dim dblSurcharges As Double = 0
                Dim dblDiscount As Double

                If (RecipientAddress.AddressFlags And 2) <> 0 Then dblSurcharges += dblResidentialSurcharge
                ' Saturday delivery is only charged when the package does arrive on a Saturday.
                If datDelivery.DayOfWeek = DayOfWeek.Saturday Then dblSurcharges += dblSaturdaySurcharge
                If (objPackage.SpecialServices And SpecialServicesTypes.fedexDryIce) <> 0 Then dblSurcharges += dblDryIceSurcharge
                dblBase = Math.Round(dblBase, 2)
                dblDiscount = Math.Round(dblBase * dblDiscountRate, 2)

                objPackage.TrackingNumber = NewTrackingNumber()
                objPackage.BaseCharge = dblBase.ToString("0.00", CultureInfo.InvariantCulture)
                objPackage.TotalSurcharges = dblSurcharges.ToString("0.00", CultureInfo.InvariantCulture)
                objPackage.TotalDiscount = dblDiscount.ToString("0.00", CultureInfo.InvariantCulture)
                dblNetTotal += dblBase + dblSurcharges - dblDiscount
            Next

            strDeliveryDate = datDelivery.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            strTotalNetCharge = dblNetTotal.ToString("0.00", CultureInfo.InvariantCulture)

            For intIndex = 0 To Packages.Count - 1
                WriteLabel(intIndex, strServiceName, datShip)
            Next
        End Sub

        ''' <summary>
        ''' Name, price of the first pound, price of each further pound, and business days in
        ''' transit, for each service.
        ''' </summary>
        Private Sub GetServiceTerms(ByVal intService As ServiceTypes, ByRef strName As String, ByRef dblFirstPound As Double, ByRef dblPerPound As Double, ByRef intTransitDays As Integer)
            Select Case intService
                Case ServiceTypes.fedexExpressSaver
                    strName = "FedEx Express Saver" : dblFirstPound = 21.5 : dblPerPound = 1.9 : intTransitDays = 3
                Case ServiceTypes.fedex2Day
                    strName = "FedEx 2Day" : dblFirstPound = 24.75 : dblPerPound = 2.4 : intTransitDays = 2
                Case ServiceTypes.fedex2DayAM
                    strName = "FedEx 2Day A.M." : dblFirstPound = 28.25 : dblPerPound = 2.7 : intTransitDays = 2
                Case ServiceTypes.fedex2DayFreight
                    strName = "FedEx 2Day Freight" : dblFirstPound = 95.0 : dblPerPound = 1.6 : intTransitDays = 2
                Case ServiceTypes.fedexOvernightFreight
                    strName = "FedEx Overnight Freight" : dblFirstPound = 140.0 : dblPerPound = 2.1 : intTransitDays = 1
                Case ServiceTypes.fedexOvernight
                    strName = "FedEx Standard Overnight" : dblFirstPound = 38.5 : dblPerPound = 3.5 : intTransitDays = 1
                Case ServiceTypes.fedex1DayFreight
                    strName = "FedEx 1Day Freight" : dblFirstPound = 155.0 : dblPerPound = 2.3 : intTransitDays = 1
                Case Else
                    strName = "FedEx Ground" : dblFirstPound = 9.25 : dblPerPound = 0.95 : intTransitDays = 3
            End Select
        End Sub

        Private Sub WriteLabel(ByVal intIndex As Integer, ByVal strServiceName As String, ByVal datShip As Date)
            Dim objPackage As PackageDetail = Packages(intIndex)
            Dim lstLines As New List(Of String)
            Dim strTracking As String = objPackage.TrackingNumber

            lstLines.Add("STAND-IN LABEL - NOT A FEDEX LABEL, DO NOT SHIP WITH IT")
            lstLines.Add("")
            lstLines.Add(strServiceName)
            lstLines.Add("Tracking number: " & strTracking.Substring(0, 4) & " " & strTracking.Substring(4, 4) & " " & strTracking.Substring(8, 4))
            lstLines.Add("Package " & (intIndex + 1) & " of " & Packages.Count)
            lstLines.Add("Ship date: " & datShip.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "    Delivery date: " & strDeliveryDate)
            lstLines.Add("")
            lstLines.Add("FROM:")
            AddAddressLines(lstLines, SenderContact, SenderAddress)
            lstLines.Add("")
            lstLines.Add("TO:")
            AddAddressLines(lstLines, RecipientContact, RecipientAddress)
            If (RecipientAddress.AddressFlags And 2) <> 0 Then lstLines.Add("  (residential)")
            lstLines.Add("")
            lstLines.Add("Weight: " & objPackage.Weight & " LB")
            If objPackage.Length <> "" Or objPackage.Width <> "" Or objPackage.Height <> "" Then
                lstLines.Add("Dimensions: " & objPackage.Length & " x " & objPackage.Width & " x " & objPackage.Height & " IN")
            End If
            lstLines.Add("Reference: " & objPackage.Reference)
            If objPackage.InsuredValue <> "" Then lstLines.Add("Declared value: " & objPackage.InsuredValue)
            If (objPackage.SpecialServices And SpecialServicesTypes.fedexDryIce) <> 0 Then
                lstLines.Add("DRY ICE " & Config("PackageDryIceWeight[" & intIndex & "]") & " KG")
            End If
            If (ShipmentSpecialServices And SpecialServicesTypes.fedexSaturdayDelivery) <> 0 Then lstLines.Add("SATURDAY DELIVERY")
            If (ShipmentSpecialServices And SpecialServicesTypes.fedexSignatureRelease) <> 0 Then lstLines.Add("Signature release")

            PdfWriter.WriteTextPdf(objPackage.ShippingLabelFile, lstLines)
        End Sub

        Private Sub AddAddressLines(ByVal lstLines As List(Of String), ByVal objContact As ContactDetail, ByVal objAddress As AddressDetail)
            Dim strName As String = Trim(Trim(objContact.FirstName) & " " & Trim(objContact.LastName))
            If Trim(objContact.Company) <> "" Then lstLines.Add("  " & objContact.Company)
            If strName <> "" Then lstLines.Add("  " & strName)
            lstLines.Add("  " & objAddress.Address1)
            If Trim(objAddress.Address2) <> "" Then lstLines.Add("  " & objAddress.Address2)
            lstLines.Add("  " & objAddress.City & ", " & objAddress.State & " " & objAddress.ZipCode & " " & objAddress.CountryCode)
            If Trim(objContact.Phone) <> "" Then lstLines.Add("  Phone: " & objContact.Phone)
        End Sub

        ''' <summary>
        ''' 12 digits: 8 from the time in seconds and 4 from the run's package counter, so
        ''' numbers differ within a run and from one run to the next.
        ''' </summary>
        Private Shared Function NewTrackingNumber() As String
            Dim lngSeconds As Long = CLng((Date.UtcNow - New Date(2000, 1, 1)).TotalSeconds)
            intTrackingCounter += 1
            Return Format(lngSeconds Mod 100000000, "00000000") & Format(intTrackingCounter Mod 10000, "0000")
        End Function

        Private Shared Function IsZipCode(ByVal strZip As String) As Boolean
            Dim chrDigit As Char
            strZip = Trim(strZip)
            If strZip.Length <> 5 And strZip.Length <> 9 Then Return False
            For Each chrDigit In strZip
                If chrDigit < "0"c Or chrDigit > "9"c Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' Form2 writes numbers with Format, which uses the current culture, so they are read
        ''' back the same way. Text that is not a number gives 0.
        ''' </summary>
        Private Shared Function ToNumber(ByVal strValue As String) As Double
            Dim dblValue As Double
            If Double.TryParse(Trim(strValue), NumberStyles.Float, CultureInfo.CurrentCulture, dblValue) Then
                Return dblValue
            Else
                Return 0
            End If
        End Function

    End Class

End Namespace
