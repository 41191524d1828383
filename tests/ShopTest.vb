' What every test starts from: empty orders, items, shipments and products, no mail, labels or
' reports, and the settings as src/app.config gives them. Its helpers put a test's own rows into
' the database through the SQL Server stand-in and read back what the program wrote.
Imports System.Reflection

<Collection("Shop")>
Public MustInherit Class ShopTest
    Protected ReadOnly shop As ShopFixture
    Protected ReadOnly strToday As String = Format(Now, "yyyy-MM-dd")
    Private frmShop As Global.WeldeVio.Form2

    Protected Sub New(ByVal fixture As ShopFixture)
        shop = fixture
        ' Mono reads My.Settings from the entry assembly's config, which under the test host is
        ' not the program's: its settings are taken from the tests' copy of src/app.config.
        Settings.Reload()
        Dim objSection As System.Configuration.ClientSettingsSection = System.Configuration.ConfigurationManager.GetSection("applicationSettings/WeldeVio.My.MySettings")
        For Each objSetting As System.Configuration.SettingElement In objSection.Settings
            Settings(objSetting.Name) = objSetting.Value.ValueXml.InnerText
        Next
        For Each strTable As String In {"orders", "orderitems", "shipments", "products"}
            Sql("DELETE FROM " & strTable)
        Next
        For Each strFolder As String In {"labels", "reports", Path.Combine("mail", "new")}
            If Directory.Exists(strFolder) Then
                For Each strFile As String In Directory.GetFiles(strFolder)
                    File.Delete(strFile)
                Next
            End If
        Next
    End Sub

    Friend ReadOnly Property Settings() As Global.WeldeVio.My.MySettings
        Get
            Return Global.WeldeVio.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Form2 as the program creates it. Its steps are called as the program calls them.
    ''' </summary>
    Protected ReadOnly Property frm() As Global.WeldeVio.Form2
        Get
            If frmShop Is Nothing Then frmShop = New Global.WeldeVio.Form2
            Return frmShop
        End Get
    End Property

    Protected Function RunStep(ByVal strStep As String, ByVal ParamArray args() As Object) As Object
        Return GetType(Global.WeldeVio.Form2).GetMethod(strStep, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(frm, args)
    End Function

    ''' <summary>
    ''' Clicks a button of the window as a user does, through its Click event.
    ''' </summary>
    Protected Sub Click(ByVal btnWindow As System.Windows.Forms.Button)
        GetType(System.Windows.Forms.Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(btnWindow, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs one statement with its values as @p0, @p1 ... and returns the first value it gives.
    ''' </summary>
    Protected Function Sql(ByVal strSql As String, ByVal ParamArray values() As Object) As Object
        Using cnn As New SqlConnection(Settings.ConnString)
            Dim cmd As New SqlCommand(strSql, cnn)
            For intValue As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & intValue, values(intValue))
            Next
            cnn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' A paid, unshipped order of the given ship date (today when none), to Sam Ray at a
    ''' business address, billed to Ann Lee.
    ''' </summary>
    Protected Sub AddOrder(ByVal intId As Integer, ByVal strCarrier As String, Optional ByVal intMethodCode As Integer = 9, Optional ByVal strZip As String = "37201-1234", Optional ByVal strShipDate As String = Nothing)
        Sql("INSERT INTO orders (id, fldTimeStamp, fldStatus, fldCarrier, fldMethod, fldMethodCode, fldShipDate, fldDelivery, fldSubtotal, fldTax, fldTotal, " & _
            "fldFirst, fldLast, fldEmail, fldPhone, fldAddress1, fldCity, fldState, fldZip, " & _
            "fldShipFirst, fldShipLast, fldShipCompany, fldShipPhone, fldShipAddress1, fldShipCity, fldShipState, fldShipZip, fldNote) " & _
            "VALUES (@p0, @p1, 'Paid', @p2, @p3, @p4, @p5, @p6, 40, 4, 60, " & _
            "'Ann', 'Lee', 'ann@customer.example', '615-555-0101', '9 Oak Ave', 'Memphis', 'TN', '38103', " & _
            "'Sam', 'Ray', 'Ray Bakery', '(615) 555-0199', '1 Elm St', 'Nashville', 'TN', @p7, 'Leave at door')", _
            intId, Now.AddDays(-1), strCarrier, strCarrier & " method " & intMethodCode, intMethodCode, If(strShipDate, strToday), Date.Today.AddDays(3), strZip)
    End Sub

    Protected Sub AddItem(ByVal intOrder As Integer, ByVal strProduct As String, ByVal intQuantity As Integer)
        Dim intProduct As Object = Sql("SELECT id FROM products WHERE fldName=@p0", strProduct)
        If intProduct Is Nothing Then
            Sql("INSERT INTO products (fldName) VALUES (@p0)", strProduct)
            intProduct = Sql("SELECT id FROM products WHERE fldName=@p0", strProduct)
        End If
        Sql("INSERT INTO orderitems (fldOrder, fldProduct, fldQuantity, fldPrice, fldWeight) VALUES (@p0, @p1, @p2, 20, 2)", intOrder, intProduct, intQuantity)
    End Sub

    Protected Sub AddShipment(ByVal intId As Integer, ByVal intOrder As Integer, ByVal dblWeight As Double, Optional ByVal strWholesaleDetail As String = Nothing)
        Sql("INSERT INTO shipments (id, fldOrder, fldWeight, fldDryIceWeight, fldDeclaredValue, fldWholesaleShipment, fldWholesaleShipmentGroup, fldWidth, fldHeight, fldLength, fldShipDetail) " & _
            "VALUES (@p0, @p1, @p2, 5, 50, @p3, 3, 20, 12, 24, @p4)", intId, intOrder, dblWeight, strWholesaleDetail IsNot Nothing, If(strWholesaleDetail, DBNull.Value))
    End Sub

    ''' <summary>
    ''' The text of each message the mail server received for an address, with its line breaks as LF.
    ''' </summary>
    Protected Function Mails(ByVal strTo As String) As List(Of String)
        Dim lstMails As New List(Of String)
        If Directory.Exists(Path.Combine("mail", "new")) Then
            For Each strFile As String In Directory.GetFiles(Path.Combine("mail", "new"))
                Dim strMail As String = File.ReadAllText(strFile).Replace(vbCrLf, vbLf)
                If strMail.Contains("X-RcptTo: " & strTo) Then lstMails.Add(strMail)
            Next
        End If
        Return lstMails
    End Function

    Protected Function Subjects(ByVal strTo As String) As List(Of String)
        Dim lstSubjects As New List(Of String)
        For Each strMail As String In Mails(strTo)
            lstSubjects.Add(Split(Split(strMail, "Subject: ")(1), vbLf)(0).Trim())
        Next
        Return lstSubjects
    End Function

    Protected Function LogText() As String
        Return File.ReadAllText(Settings.ErrorDirectory)
    End Function

    ''' <summary>
    ''' Runs WeldeVio.exe as the shop does, with its clock set by faketime, and waits for it to end
    ''' by itself.
    ''' </summary>
    Protected Sub RunProgram(ByVal strClock As String)
        Dim psi As New ProcessStartInfo("faketime", "'" & strClock & "' mono " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WeldeVio.exe"))
        psi.UseShellExecute = False
        psi.WorkingDirectory = shop.strWork
        Using proc As Process = Process.Start(psi)
            Assert.True(proc.WaitForExit(120000), "WeldeVio did not end by itself")
        End Using
    End Sub

    Protected Function ReportText(ByVal strName As String) As String
        Return File.ReadAllText(Path.Combine(Settings.ReportDirectory, strName)).Replace("\(", "(").Replace("\)", ")")
    End Function
End Class
