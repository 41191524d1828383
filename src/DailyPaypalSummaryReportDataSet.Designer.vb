'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DailyPaypalSummaryReportDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DailyPaypalSummaryReportDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableDailyPaypalSummaryDataTable As DailyPaypalSummaryDataTableDataTable
    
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
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("DailyPaypalSummaryDataTable")) Is Nothing) Then
                MyBase.Tables.Add(New DailyPaypalSummaryDataTableDataTable(ds.Tables("DailyPaypalSummaryDataTable")))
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
    Public ReadOnly Property DailyPaypalSummaryDataTable() As DailyPaypalSummaryDataTableDataTable
        Get
            Return Me.tableDailyPaypalSummaryDataTable
        End Get
    End Property
    
    <Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        Dim cln As DailyPaypalSummaryReportDataSet = CType(MyBase.Clone,DailyPaypalSummaryReportDataSet)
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
            If (Not (ds.Tables("DailyPaypalSummaryDataTable")) Is Nothing) Then
                MyBase.Tables.Add(New DailyPaypalSummaryDataTableDataTable(ds.Tables("DailyPaypalSummaryDataTable")))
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
        Me.tableDailyPaypalSummaryDataTable = CType(MyBase.Tables("DailyPaypalSummaryDataTable"),DailyPaypalSummaryDataTableDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDailyPaypalSummaryDataTable) Is Nothing) Then
                Me.tableDailyPaypalSummaryDataTable.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DailyPaypalSummaryReportDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DailyPaypalSummaryReportDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDailyPaypalSummaryDataTable = New DailyPaypalSummaryDataTableDataTable()
        MyBase.Tables.Add(Me.tableDailyPaypalSummaryDataTable)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDailyPaypalSummaryDataTable() As Boolean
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
        Dim ds As DailyPaypalSummaryReportDataSet = New DailyPaypalSummaryReportDataSet()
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
    
    Public Delegate Sub DailyPaypalSummaryDataTableRowChangeEventHandler(ByVal sender As Object, ByVal e As DailyPaypalSummaryDataTableRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class DailyPaypalSummaryDataTableDataTable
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
        
        Private columnfldQuantity As Global.System.Data.DataColumn
        
        Private columnfldName As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DailyPaypalSummaryDataTable"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldQuantityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldQuantity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfldName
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DailyPaypalSummaryDataTableRow
            Get
                Return CType(Me.Rows(index),DailyPaypalSummaryDataTableRow)
            End Get
        End Property
        
        Public Event DailyPaypalSummaryDataTableRowChanging As DailyPaypalSummaryDataTableRowChangeEventHandler
        
        Public Event DailyPaypalSummaryDataTableRowChanged As DailyPaypalSummaryDataTableRowChangeEventHandler
        
        Public Event DailyPaypalSummaryDataTableRowDeleting As DailyPaypalSummaryDataTableRowChangeEventHandler
        
        Public Event DailyPaypalSummaryDataTableRowDeleted As DailyPaypalSummaryDataTableRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDailyPaypalSummaryDataTableRow(ByVal row As DailyPaypalSummaryDataTableRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDailyPaypalSummaryDataTableRow(ByVal fldSubtotal As Double, ByVal fldTax As Double, ByVal fldShipping As Double, ByVal fldTotal As Double, ByVal fldShipDate As String, ByVal fldCarrier As String, ByVal fldMethod As String, ByVal fldDelivery As Date, ByVal fldFirst As String, ByVal fldLast As String, ByVal fldStatus As String, ByVal fldDiscount As Double, ByVal fldTimeStamp As Date, ByVal fldWholesaleShipment As Boolean, ByVal fldShipFirst As String, ByVal fldShipLast As String, ByVal fldShipCompany As String, ByVal fldQuantity As Integer, ByVal fldName As String) As DailyPaypalSummaryDataTableRow
            Dim rowDailyPaypalSummaryDataTableRow As DailyPaypalSummaryDataTableRow = CType(Me.NewRow,DailyPaypalSummaryDataTableRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, fldSubtotal, fldTax, fldShipping, fldTotal, fldShipDate, fldCarrier, fldMethod, fldDelivery, fldFirst, fldLast, fldStatus, fldDiscount, fldTimeStamp, fldWholesaleShipment, fldShipFirst, fldShipLast, fldShipCompany, fldQuantity, fldName}
            rowDailyPaypalSummaryDataTableRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDailyPaypalSummaryDataTableRow)
            Return rowDailyPaypalSummaryDataTableRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DailyPaypalSummaryDataTableDataTable = CType(MyBase.Clone,DailyPaypalSummaryDataTableDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DailyPaypalSummaryDataTableDataTable()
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
            Me.columnfldQuantity = MyBase.Columns("fldQuantity")
            Me.columnfldName = MyBase.Columns("fldName")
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
            Me.columnfldQuantity = New Global.System.Data.DataColumn("fldQuantity", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldQuantity)
            Me.columnfldName = New Global.System.Data.DataColumn("fldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfldName)
            Me.columnOrderID.AutoIncrement = true
            Me.columnOrderID.AutoIncrementSeed = -1
            Me.columnOrderID.AutoIncrementStep = -1
            Me.columnOrderID.AllowDBNull = false
            Me.columnOrderID.ReadOnly = true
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
            Me.columnfldName.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDailyPaypalSummaryDataTableRow() As DailyPaypalSummaryDataTableRow
            Return CType(Me.NewRow,DailyPaypalSummaryDataTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DailyPaypalSummaryDataTableRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DailyPaypalSummaryDataTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DailyPaypalSummaryDataTableRowChangedEvent) Is Nothing) Then
                RaiseEvent DailyPaypalSummaryDataTableRowChanged(Me, New DailyPaypalSummaryDataTableRowChangeEvent(CType(e.Row,DailyPaypalSummaryDataTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DailyPaypalSummaryDataTableRowChangingEvent) Is Nothing) Then
                RaiseEvent DailyPaypalSummaryDataTableRowChanging(Me, New DailyPaypalSummaryDataTableRowChangeEvent(CType(e.Row,DailyPaypalSummaryDataTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DailyPaypalSummaryDataTableRowDeletedEvent) Is Nothing) Then
                RaiseEvent DailyPaypalSummaryDataTableRowDeleted(Me, New DailyPaypalSummaryDataTableRowChangeEvent(CType(e.Row,DailyPaypalSummaryDataTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DailyPaypalSummaryDataTableRowDeletingEvent) Is Nothing) Then
                RaiseEvent DailyPaypalSummaryDataTableRowDeleting(Me, New DailyPaypalSummaryDataTableRowChangeEvent(CType(e.Row,DailyPaypalSummaryDataTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDailyPaypalSummaryDataTableRow(ByVal row As DailyPaypalSummaryDataTableRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DailyPaypalSummaryReportDataSet = New DailyPaypalSummaryReportDataSet()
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
            attribute2.FixedValue = "DailyPaypalSummaryDataTableDataTable"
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
    Public Class DailyPaypalSummaryDataTableRow
        Inherits Global.System.Data.DataRow
        
        Private tableDailyPaypalSummaryDataTable As DailyPaypalSummaryDataTableDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDailyPaypalSummaryDataTable = CType(Me.Table,DailyPaypalSummaryDataTableDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrderID() As Integer
            Get
                Return CType(Me(Me.tableDailyPaypalSummaryDataTable.OrderIDColumn),Integer)
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.OrderIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldSubtotal() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldSubtotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldSubtotal' in table 'DailyPaypalSummaryDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldSubtotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldTax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldTaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldTax' in table 'DailyPaypalSummaryDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldTaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipping() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldShippingColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipping' in table 'DailyPaypalSummaryDataTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldShippingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldTotal() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldTotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldTotal' in table 'DailyPaypalSummaryDataTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldShipDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipDate' in table 'DailyPaypalSummaryDataTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldShipDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldCarrier() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldCarrierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldCarrier' in table 'DailyPaypalSummaryDataTable' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldCarrierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldMethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldMethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldMethod' in table 'DailyPaypalSummaryDataTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldMethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldDelivery() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldDeliveryColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldDelivery' in table 'DailyPaypalSummaryDataTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldDeliveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldFirst() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldFirstColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldFirst' in table 'DailyPaypalSummaryDataTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldFirstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldLast() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldLastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldLast' in table 'DailyPaypalSummaryDataTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldLastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldStatus' in table 'DailyPaypalSummaryDataTable' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldDiscount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldDiscountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldDiscount' in table 'DailyPaypalSummaryDataTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldDiscountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldTimeStamp() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldTimeStampColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldTimeStamp' in table 'DailyPaypalSummaryDataTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldTimeStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldWholesaleShipment() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldWholesaleShipmentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldWholesaleShipment' in table 'DailyPaypalSummaryDataTabl"& _ 
                            "e' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldWholesaleShipmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipFirst() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldShipFirstColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipFirst' in table 'DailyPaypalSummaryDataTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldShipFirstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipLast() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldShipLastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipLast' in table 'DailyPaypalSummaryDataTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldShipLastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldShipCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldShipCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldShipCompany' in table 'DailyPaypalSummaryDataTable' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldShipCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldQuantity() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldQuantityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldQuantity' in table 'DailyPaypalSummaryDataTable' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldQuantityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fldName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDailyPaypalSummaryDataTable.fldNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fldName' in table 'DailyPaypalSummaryDataTable' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDailyPaypalSummaryDataTable.fldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldSubtotalNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldSubtotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldSubtotalNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldSubtotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldTaxNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldTaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldTaxNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldTaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShippingNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldShippingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShippingNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldShippingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldTotalNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldTotalNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipDateNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldShipDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipDateNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldShipDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldCarrierNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldCarrierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldCarrierNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldCarrierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldMethodNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldMethodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldMethodNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldMethodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldDeliveryNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldDeliveryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldDeliveryNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldDeliveryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldFirstNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldFirstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldFirstNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldFirstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldLastNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldLastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldLastNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldLastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldStatusNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldStatusNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldDiscountNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldDiscountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldDiscountNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldDiscountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldTimeStampNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldTimeStampColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldTimeStampNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldTimeStampColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldWholesaleShipmentNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldWholesaleShipmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldWholesaleShipmentNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldWholesaleShipmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipFirstNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldShipFirstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipFirstNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldShipFirstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipLastNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldShipLastColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipLastNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldShipLastColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldShipCompanyNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldShipCompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldShipCompanyNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldShipCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldQuantityNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldQuantityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldQuantityNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldQuantityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfldNameNull() As Boolean
            Return Me.IsNull(Me.tableDailyPaypalSummaryDataTable.fldNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfldNameNull()
            Me(Me.tableDailyPaypalSummaryDataTable.fldNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DailyPaypalSummaryDataTableRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DailyPaypalSummaryDataTableRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As DailyPaypalSummaryDataTableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As DailyPaypalSummaryDataTableRow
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
End Class
