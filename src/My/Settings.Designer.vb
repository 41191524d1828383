Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://gateway.fedex.com:443/xml")>  _
        Public Property FedExUrl() As String
            Get
                Return CType(Me("FedExUrl"),String)
            End Get
            Set
                Me("FedExUrl") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_FEDEX_ACCOUNT")>  _
        Public Property FedExAccount() As String
            Get
                Return CType(Me("FedExAccount"),String)
            End Get
            Set
                Me("FedExAccount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_FEDEX_METER")>  _
        Public Property FedExMeter() As String
            Get
                Return CType(Me("FedExMeter"),String)
            End Get
            Set
                Me("FedExMeter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_FEDEX_KEY")>  _
        Public Property FedExKey() As String
            Get
                Return CType(Me("FedExKey"),String)
            End Get
            Set
                Me("FedExKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_FEDEX_PASSWORD")>  _
        Public Property FedExPassword() As String
            Get
                Return CType(Me("FedExPassword"),String)
            End Get
            Set
                Me("FedExPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sample Shop")>  _
        Public Property FromName() As String
            Get
                Return CType(Me("FromName"),String)
            End Get
            Set
                Me("FromName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100 Main St")>  _
        Public Property FromAddress() As String
            Get
                Return CType(Me("FromAddress"),String)
            End Get
            Set
                Me("FromAddress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Anytown")>  _
        Public Property FromCity() As String
            Get
                Return CType(Me("FromCity"),String)
            End Get
            Set
                Me("FromCity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("TN")>  _
        Public Property FromState() As String
            Get
                Return CType(Me("FromState"),String)
            End Get
            Set
                Me("FromState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("37000")>  _
        Public Property FromZip() As String
            Get
                Return CType(Me("FromZip"),String)
            End Get
            Set
                Me("FromZip") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("US")>  _
        Public Property FromCountry() As String
            Get
                Return CType(Me("FromCountry"),String)
            End Get
            Set
                Me("FromCountry") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5555550100")>  _
        Public Property FromPhone() As String
            Get
                Return CType(Me("FromPhone"),String)
            End Get
            Set
                Me("FromPhone") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Data\Projects\Web\WeldeVio\labels\")>  _
        Public Property LabelDirectory() As String
            Get
                Return CType(Me("LabelDirectory"),String)
            End Get
            Set
                Me("LabelDirectory") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Data\Projects\Web\WeldeVio\labels\log.txt")>  _
        Public Property ErrorDirectory() As String
            Get
                Return CType(Me("ErrorDirectory"),String)
            End Get
            Set
                Me("ErrorDirectory") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.fedex.com/Tracking?cntry_code=us&tracknumbers=")>  _
        Public Property TrackUrl() As String
            Get
                Return CType(Me("TrackUrl"),String)
            End Get
            Set
                Me("TrackUrl") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("mail.shop.example")>  _
        Public Property EmailHost() As String
            Get
                Return CType(Me("EmailHost"),String)
            End Get
            Set
                Me("EmailHost") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("shipping@shop.example")>  _
        Public Property BatchEmail() As String
            Get
                Return CType(Me("BatchEmail"),String)
            End Get
            Set
                Me("BatchEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CopyMJ() As String
            Get
                Return CType(Me("CopyMJ"),String)
            End Get
            Set
                Me("CopyMJ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property DeclaredValue() As String
            Get
                Return CType(Me("DeclaredValue"),String)
            End Get
            Set
                Me("DeclaredValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16")>  _
        Public Property Width1() As String
            Get
                Return CType(Me("Width1"),String)
            End Get
            Set
                Me("Width1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property Height1() As String
            Get
                Return CType(Me("Height1"),String)
            End Get
            Set
                Me("Height1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("14")>  _
        Public Property Length1() As String
            Get
                Return CType(Me("Length1"),String)
            End Get
            Set
                Me("Length1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16")>  _
        Public Property Width2() As String
            Get
                Return CType(Me("Width2"),String)
            End Get
            Set
                Me("Width2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property Height2() As String
            Get
                Return CType(Me("Height2"),String)
            End Get
            Set
                Me("Height2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("28")>  _
        Public Property Length2() As String
            Get
                Return CType(Me("Length2"),String)
            End Get
            Set
                Me("Length2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UsePelrorioAcctForExpress() As String
            Get
                Return CType(Me("UsePelrorioAcctForExpress"),String)
            End Get
            Set
                Me("UsePelrorioAcctForExpress") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=203.0.113.10,2433;Initial Catalog=ShopDb;Persist Security In"& _ 
            "fo=True;User ID=sa;Password=YOUR_DB_PASSWORD;Connection Timeout=30;")>  _
        Public ReadOnly Property ConnString() As String
            Get
                Return CType(Me("ConnString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\Data\Projects\Web\WeldeVio\reports\")>  _
        Public Property ReportDirectory() As String
            Get
                Return CType(Me("ReportDirectory"),String)
            End Get
            Set
                Me("ReportDirectory") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("shipping@shop.example")>  _
        Public Property DailySummaryEmail() As String
            Get
                Return CType(Me("DailySummaryEmail"),String)
            End Get
            Set
                Me("DailySummaryEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("info@shop.example")>  _
        Public Property MonthlySummaryEmail() As String
            Get
                Return CType(Me("MonthlySummaryEmail"),String)
            End Get
            Set
                Me("MonthlySummaryEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("orders@vendor.example")>  _
        Public Property CorkysExpressShipmentEmail() As String
            Get
                Return CType(Me("CorkysExpressShipmentEmail"),String)
            End Get
            Set
                Me("CorkysExpressShipmentEmail") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.WeldeVio.My.MySettings
            Get
                Return Global.WeldeVio.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
