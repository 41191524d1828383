Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("MonthlyOrderSummaryDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class MonthlyOrderSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableMonthlyOrderSummary As MonthlyOrderSummaryDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("MonthlyOrderSummary")) Is Nothing) Then
                MyBase.Tables.Add(New MonthlyOrderSummaryDataTable(ds.Tables("MonthlyOrderSummary")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MonthlyOrderSummary() As MonthlyOrderSummaryDataTable
        Get
            Return Me.tableMonthlyOrderSummary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As MonthlyOrderSummaryDataSet = CType(MyBase.Clone,MonthlyOrderSummaryDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("MonthlyOrderSummary")) Is Nothing) Then
                MyBase.Tables.Add(New MonthlyOrderSummaryDataTable(ds.Tables("MonthlyOrderSummary")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableMonthlyOrderSummary = CType(MyBase.Tables("MonthlyOrderSummary"),MonthlyOrderSummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMonthlyOrderSummary) Is Nothing) Then
                Me.tableMonthlyOrderSummary.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "MonthlyOrderSummaryDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/MonthlyOrderSummaryDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableMonthlyOrderSummary = New MonthlyOrderSummaryDataTable()
        MyBase.Tables.Add(Me.tableMonthlyOrderSummary)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeMonthlyOrderSummary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As MonthlyOrderSummaryDataSet = New MonthlyOrderSummaryDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class MonthlyOrderSummaryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnOrderID As Global.System.Data.DataColumn
        
        Private columnfldSubtotal As Global.System.Data.DataColumn
        
        Private columnfldTax As Global.System.Data.DataColumn
        
        Private columnfldShipping As Global.System.Data.DataColumn
        
        Private columnfldTotal As Global.System.Data.DataColumn
        
        Private columnfldShipDate As Global.System.Data.DataColumn
        
        Private columnfldCarrier As Global.System.Data.DataColumn
        
        Private columnfldMethod As Global.System.Data.DataColumn
        
        Private columnfldDelivery As Global.System.Data.DataColumn
        
        Private columnfldFirst As Global.System.Data.DataColumn
        
        Private columnfldLast As Global.System.Data.DataColumn
        
        Private columnfldStatus As Global.System.Data.DataColumn
        
        Private columnfldDiscount As Global.System.Data.DataColumn
        
        Private columnfldTimeStamp As Global.System.Data.DataColumn
        
        Private columnfldWholesaleShipment As Global.System.Data.DataColumn
        
        Private columnfldShipFirst As Global.System.Data.DataColumn
        
        Private columnfldShipLast As Global.System.Data.DataColumn
        
        Private columnfldShipCompany As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MonthlyOrderSummary"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OrderIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldSubtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldSubtotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldTaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldTax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldShippingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldShipping
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldShipDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldShipDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldCarrierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldCarrier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldMethodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldMethod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldDeliveryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldDelivery
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldFirstColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldFirst
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldLastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldLast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldDiscountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldDiscount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldTimeStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldTimeStamp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldWholesaleShipmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldWholesaleShipment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldShipFirstColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldShipFirst
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldShipLastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldShipLast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldShipCompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldShipCompany
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As MonthlyOrderSummaryRow
            Get
                Return CType(Me.Rows(index),MonthlyOrderSummaryRow)
            End Get
        End Property
        
        Public Event MonthlyOrderSummaryRowChanging As MonthlyOrderSummaryRowChangeEventHandler
        
        Public Event MonthlyOrderSummaryRowChanged As MonthlyOrderSummaryRowChangeEventHandler
        
        Public Event MonthlyOrderSummaryRowDeleting As MonthlyOrderSummaryRowChangeEventHandler
        
        Public Event MonthlyOrderSummaryRowDeleted As MonthlyOrderSummaryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddMonthlyOrderSummaryRow(ByVal row As MonthlyOrderSummaryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddMonthlyOrderSummaryRow( _
                    ByVal fldSubtotal As Double,  _
                    ByVal fldTax As Double,  _
                    ByVal fldShipping As Double,  _
                    ByVal fldTotal As Double,  _
                    ByVal fldShipDate As String,  _
                    ByVal fldCarrier As String,  _
                    ByVal fldMethod As String,  _
                    ByVal fldDelivery As Date,  _
                    ByVal fldFirst As String,  _
                    ByVal fldLast As String,  _
                    ByVal fldStatus As String,  _
                    ByVal fldDiscount As Double,  _
                    ByVal fldTimeStamp As Date,  _
                    ByVal fldWholesaleShipment As Boolean,  _
                    ByVal fldShipFirst As String,  _
                    ByVal fldShipLast As String,  _
                    ByVal fldShipCompany As String) As MonthlyOrderSummaryRow
            Dim rowMonthlyOrderSummaryRow As MonthlyOrderSummaryRow = CType(Me.NewRow,MonthlyOrderSummaryRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, fldSubtotal, fldTax, fldShipping, fldTotal, fldShipDate, fldCarrier, fldMethod, fldDelivery, fldFirst, fldLast, fldStatus, fldDiscount, fldTimeStamp, fldWholesaleShipment, fldShipFirst, fldShipLast, fldShipCompany}
            rowMonthlyOrderSummaryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMonthlyOrderSummaryRow)
            Return rowMonthlyOrderSummaryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByOrderID(ByVal OrderID As Integer) As MonthlyOrderSummaryRow
            Return CType(Me.Rows.Find(New Object() {OrderID}),MonthlyOrderSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MonthlyOrderSummaryDataTable = CType(MyBase.Clone,MonthlyOrderSummaryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MonthlyOrderSummaryDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnOrderID = MyBase.Columns("OrderID")
            Me.columnfldSubtotal = MyBase.Columns("fldSubtotal")
            Me.columnfldTax = MyBase.Columns("fldTax")
            Me.columnfldShipping = MyBase.Columns("fldShipping")
            Me.columnfldTotal = MyBase.Columns("fldTotal")
            Me.columnfldShipDate = MyBase.Columns("fldShipDate")
            Me.columnfldCarrier = MyBase.Columns("fldCarrier")
            Me.columnfldMethod = MyBase.Columns("fldMethod")
            Me.columnfldDelivery = MyBase.Columns("fldDelivery")
            Me.columnfldFirst = MyBase.Columns("fldFirst")
            Me.columnfldLast = MyBase.Columns("fldLast")
            Me.columnfldStatus = MyBase.Columns("fldStatus")
            Me.columnfldDiscount = MyBase.Columns("fldDiscount")
            Me.columnfldTimeStamp = MyBase.Columns("fldTimeStamp")
            Me.columnfldWholesaleShipment = MyBase.Columns("fldWholesaleShipment")
            Me.columnfldShipFirst = MyBase.Columns("fldShipFirst")
            Me.columnfldShipLast = MyBase.Columns("fldShipLast")
            Me.columnfldShipCompany = MyBase.Columns("fldShipCompany")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnOrderID = New Global.System.Data.DataColumn("OrderID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderID)
            Me.columnfldSubtotal = New Global.System.Data.DataColumn("fldSubtotal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldSubtotal)
            Me.columnfldTax = New Global.System.Data.DataColumn("fldTax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldTax)
            Me.columnfldShipping = New Global.System.Data.DataColumn("fldShipping", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldShipping)
            Me.columnfldTotal = New Global.System.Data.DataColumn("fldTotal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldTotal)
            Me.columnfldShipDate = New Global.System.Data.DataColumn("fldShipDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldShipDate)
            Me.columnfldCarrier = New Global.System.Data.DataColumn("fldCarrier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldCarrier)
            Me.columnfldMethod = New Global.System.Data.DataColumn("fldMethod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldMethod)
            Me.columnfldDelivery = New Global.System.Data.DataColumn("fldDelivery", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldDelivery)
            Me.columnfldFirst = New Global.System.Data.DataColumn("fldFirst", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldFirst)
            Me.columnfldLast = New Global.System.Data.DataColumn("fldLast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldLast)
            Me.columnfldStatus = New Global.System.Data.DataColumn("fldStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldStatus)
            Me.columnfldDiscount = New Global.System.Data.DataColumn("fldDiscount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldDiscount)
            Me.columnfldTimeStamp = New Global.System.Data.DataColumn("fldTimeStamp", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldTimeStamp)
            Me.columnfldWholesaleShipment = New Global.System.Data.DataColumn("fldWholesaleShipment", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldWholesaleShipment)
            Me.columnfldShipFirst = New Global.System.Data.DataColumn("fldShipFirst", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldShipFirst)
            Me.columnfldShipLast = New Global.System.Data.DataColumn("fldShipLast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldShipLast)
            Me.columnfldShipCompany = New Global.System.Data.DataColumn("fldShipCompany", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldShipCompany)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnOrderID}, true))
            Me.columnOrderID.AutoIncrement = true
            Me.columnOrderID.AllowDBNull = false
            Me.columnOrderID.ReadOnly = true
            Me.columnOrderID.Unique = true
            Me.columnfldShipping.ReadOnly = true
            Me.columnfldShipDate.MaxLength = 50
            Me.columnfldCarrier.MaxLength = 50
            Me.columnfldMethod.MaxLength = 50
            Me.columnfldFirst.MaxLength = 50
            Me.columnfldLast.MaxLength = 50
            Me.columnfldStatus.MaxLength = 50
            Me.columnfldShipFirst.MaxLength = 50
            Me.columnfldShipLast.MaxLength = 50
            Me.columnfldShipCompany.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewMonthlyOrderSummaryRow() As MonthlyOrderSummaryRow
            Return CType(Me.NewRow,MonthlyOrderSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MonthlyOrderSummaryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MonthlyOrderSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MonthlyOrderSummaryRowChanged(Me, New MonthlyOrderSummaryRowChangeEvent(CType(e.Row,MonthlyOrderSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MonthlyOrderSummaryRowChanging(Me, New MonthlyOrderSummaryRowChangeEvent(CType(e.Row,MonthlyOrderSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MonthlyOrderSummaryRowDeleted(Me, New MonthlyOrderSummaryRowChangeEvent(CType(e.Row,MonthlyOrderSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MonthlyOrderSummaryRowDeleting(Me, New MonthlyOrderSummaryRowChangeEvent(CType(e.Row,MonthlyOrderSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveMonthlyOrderSummaryRow(ByVal row As MonthlyOrderSummaryRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MonthlyOrderSummaryDataSet = New MonthlyOrderSummaryDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MonthlyOrderSummaryDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class MonthlyOrderSummaryRow
        Inherits Global.System.Data.DataRow
        
        Private tableMonthlyOrderSummary As MonthlyOrderSummaryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMonthlyOrderSummary = CType(Me.Table,MonthlyOrderSummaryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrderID() As Integer
            Get
                Return CType(Me(Me.tableMonthlyOrderSummary.OrderIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.OrderIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldSubtotal() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldSubtotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldSubtotal' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldSubtotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldTax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldTaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldTax' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldTaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipping() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldShippingColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipping' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldShippingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldTotal() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldTotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldTotal' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldShipDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipDate' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldShipDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldCarrier() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldCarrierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldCarrier' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldCarrierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldMethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldMethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldMethod' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldMethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldDelivery() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldDeliveryColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldDelivery' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldDeliveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldFirst() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldFirstColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldFirst' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldFirstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldLast() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldLastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldLast' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldLastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldStatus' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldDiscount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldDiscountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldDiscount' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldDiscountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldTimeStamp() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldTimeStampColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldTimeStamp' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldTimeStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldWholesaleShipment() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldWholesaleShipmentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldWholesaleShipment' in table 'MonthlyOrderSummary' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldWholesaleShipmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipFirst() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldShipFirstColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipFirst' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldShipFirstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipLast() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldShipLastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipLast' in table 'MonthlyOrderSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldShipLastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyOrderSummary.fldShipCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipCompany' in table 'MonthlyOrderSummary' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyOrderSummary.fldShipCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldSubtotalNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldSubtotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldSubtotalNull()
            Me(Me.tableMonthlyOrderSummary.fldSubtotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldTaxNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldTaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldTaxNull()
            Me(Me.tableMonthlyOrderSummary.fldTaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShippingNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldShippingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShippingNull()
            Me(Me.tableMonthlyOrderSummary.fldShippingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldTotalNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldTotalNull()
            Me(Me.tableMonthlyOrderSummary.fldTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipDateNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldShipDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipDateNull()
            Me(Me.tableMonthlyOrderSummary.fldShipDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldCarrierNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldCarrierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldCarrierNull()
            Me(Me.tableMonthlyOrderSummary.fldCarrierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldMethodNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldMethodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldMethodNull()
            Me(Me.tableMonthlyOrderSummary.fldMethodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldDeliveryNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldDeliveryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldDeliveryNull()
            Me(Me.tableMonthlyOrderSummary.fldDeliveryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldFirstNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldFirstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldFirstNull()
            Me(Me.tableMonthlyOrderSummary.fldFirstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldLastNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldLastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldLastNull()
            Me(Me.tableMonthlyOrderSummary.fldLastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldStatusNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldStatusNull()
            Me(Me.tableMonthlyOrderSummary.fldStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldDiscountNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldDiscountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldDiscountNull()
            Me(Me.tableMonthlyOrderSummary.fldDiscountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldTimeStampNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldTimeStampColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldTimeStampNull()
            Me(Me.tableMonthlyOrderSummary.fldTimeStampColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldWholesaleShipmentNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldWholesaleShipmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldWholesaleShipmentNull()
            Me(Me.tableMonthlyOrderSummary.fldWholesaleShipmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipFirstNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldShipFirstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipFirstNull()
            Me(Me.tableMonthlyOrderSummary.fldShipFirstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipLastNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldShipLastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipLastNull()
            Me(Me.tableMonthlyOrderSummary.fldShipLastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipCompanyNull() As Boolean
            Return Me.IsNull(Me.tableMonthlyOrderSummary.fldShipCompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipCompanyNull()
            Me(Me.tableMonthlyOrderSummary.fldShipCompanyColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class MonthlyOrderSummaryRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As MonthlyOrderSummaryRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As MonthlyOrderSummaryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As MonthlyOrderSummaryRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub MonthlyOrderSummaryRowChangeEventHandler(ByVal sender As Object, ByVal e As MonthlyOrderSummaryRowChangeEvent)
End Class
