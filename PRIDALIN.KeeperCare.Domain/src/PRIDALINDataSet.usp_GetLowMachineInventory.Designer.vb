Option Strict Off
Option Explicit On

Partial Public Class PRIDALINDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub usp_GetLowMachineInventoryRowChangeEventHandler(ByVal sender As Object, ByVal e As usp_GetLowMachineInventoryRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class usp_GetLowMachineInventoryDataTable
        Inherits Global.System.Data.TypedTableBase(Of usp_GetLowMachineInventoryRow)
        
        Private columnMachinesId As Global.System.Data.DataColumn
        
        Private columnProductsPartNum As Global.System.Data.DataColumn
        
        Private columnProductsDescription As Global.System.Data.DataColumn
        
        Private columnMachineBinsBin As Global.System.Data.DataColumn
        
        Private columnMachineBinsMinQty As Global.System.Data.DataColumn
        
        Private columnMachineBinsMinQtyTotal As Global.System.Data.DataColumn
        
        Private columnMachineBinsMaxQty As Global.System.Data.DataColumn
        
        Private columnMachineBinsCurrentQty As Global.System.Data.DataColumn
        
        Private columnMachineBinsCurrentQtyTotal As Global.System.Data.DataColumn
        
        Private columnProductsPackageQty As Global.System.Data.DataColumn
        
        Private columnProductsOrderQty As Global.System.Data.DataColumn
        
        Private columnProductsPrice As Global.System.Data.DataColumn
        
        Private columnMachineNo As Global.System.Data.DataColumn
        
        Private columnProductNo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "usp_GetLowMachineInventory"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachinesIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachinesId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProductsPartNumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductsPartNum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProductsDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductsDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachineBinsBinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineBinsBin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachineBinsMinQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineBinsMinQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachineBinsMinQtyTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineBinsMinQtyTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachineBinsMaxQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineBinsMaxQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachineBinsCurrentQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineBinsCurrentQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachineBinsCurrentQtyTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineBinsCurrentQtyTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProductsPackageQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductsPackageQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProductsOrderQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductsOrderQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProductsPriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductsPrice
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MachineNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProductNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As usp_GetLowMachineInventoryRow
            Get
                Return CType(Me.Rows(index),usp_GetLowMachineInventoryRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event usp_GetLowMachineInventoryRowChanging As usp_GetLowMachineInventoryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event usp_GetLowMachineInventoryRowChanged As usp_GetLowMachineInventoryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event usp_GetLowMachineInventoryRowDeleting As usp_GetLowMachineInventoryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event usp_GetLowMachineInventoryRowDeleted As usp_GetLowMachineInventoryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addusp_GetLowMachineInventoryRow(ByVal row As usp_GetLowMachineInventoryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As usp_GetLowMachineInventoryDataTable = CType(MyBase.Clone,usp_GetLowMachineInventoryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New usp_GetLowMachineInventoryDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMachinesId = MyBase.Columns("MachinesId")
            Me.columnProductsPartNum = MyBase.Columns("ProductsPartNum")
            Me.columnProductsDescription = MyBase.Columns("ProductsDescription")
            Me.columnMachineBinsBin = MyBase.Columns("MachineBinsBin")
            Me.columnMachineBinsMinQty = MyBase.Columns("MachineBinsMinQty")
            Me.columnMachineBinsMinQtyTotal = MyBase.Columns("MachineBinsMinQtyTotal")
            Me.columnMachineBinsMaxQty = MyBase.Columns("MachineBinsMaxQty")
            Me.columnMachineBinsCurrentQty = MyBase.Columns("MachineBinsCurrentQty")
            Me.columnMachineBinsCurrentQtyTotal = MyBase.Columns("MachineBinsCurrentQtyTotal")
            Me.columnProductsPackageQty = MyBase.Columns("ProductsPackageQty")
            Me.columnProductsOrderQty = MyBase.Columns("ProductsOrderQty")
            Me.columnProductsPrice = MyBase.Columns("ProductsPrice")
            Me.columnMachineNo = MyBase.Columns("MachineNo")
            Me.columnProductNo = MyBase.Columns("ProductNo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMachinesId = New Global.System.Data.DataColumn("MachinesId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachinesId)
            Me.columnProductsPartNum = New Global.System.Data.DataColumn("ProductsPartNum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductsPartNum)
            Me.columnProductsDescription = New Global.System.Data.DataColumn("ProductsDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductsDescription)
            Me.columnMachineBinsBin = New Global.System.Data.DataColumn("MachineBinsBin", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineBinsBin)
            Me.columnMachineBinsMinQty = New Global.System.Data.DataColumn("MachineBinsMinQty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineBinsMinQty)
            Me.columnMachineBinsMinQtyTotal = New Global.System.Data.DataColumn("MachineBinsMinQtyTotal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineBinsMinQtyTotal)
            Me.columnMachineBinsMaxQty = New Global.System.Data.DataColumn("MachineBinsMaxQty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineBinsMaxQty)
            Me.columnMachineBinsCurrentQty = New Global.System.Data.DataColumn("MachineBinsCurrentQty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineBinsCurrentQty)
            Me.columnMachineBinsCurrentQtyTotal = New Global.System.Data.DataColumn("MachineBinsCurrentQtyTotal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineBinsCurrentQtyTotal)
            Me.columnProductsPackageQty = New Global.System.Data.DataColumn("ProductsPackageQty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductsPackageQty)
            Me.columnProductsOrderQty = New Global.System.Data.DataColumn("ProductsOrderQty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductsOrderQty)
            Me.columnProductsPrice = New Global.System.Data.DataColumn("ProductsPrice", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductsPrice)
            Me.columnMachineNo = New Global.System.Data.DataColumn("MachineNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineNo)
            Me.columnProductNo = New Global.System.Data.DataColumn("ProductNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductNo)
            Me.columnMachinesId.MaxLength = 50
            Me.columnProductsPartNum.MaxLength = 50
            Me.columnProductsDescription.MaxLength = 250
            Me.columnMachineBinsBin.AllowDBNull = false
            Me.columnMachineBinsMinQty.AllowDBNull = false
            Me.columnMachineBinsMaxQty.AllowDBNull = false
            Me.columnMachineBinsCurrentQty.AllowDBNull = false
            Me.columnProductsPackageQty.AllowDBNull = false
            Me.columnProductsOrderQty.AllowDBNull = false
            Me.columnProductsPrice.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newusp_GetLowMachineInventoryRow() As usp_GetLowMachineInventoryRow
            Return CType(Me.NewRow,usp_GetLowMachineInventoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New usp_GetLowMachineInventoryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(usp_GetLowMachineInventoryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.usp_GetLowMachineInventoryRowChangedEvent) Is Nothing) Then
                RaiseEvent usp_GetLowMachineInventoryRowChanged(Me, New usp_GetLowMachineInventoryRowChangeEvent(CType(e.Row,usp_GetLowMachineInventoryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.usp_GetLowMachineInventoryRowChangingEvent) Is Nothing) Then
                RaiseEvent usp_GetLowMachineInventoryRowChanging(Me, New usp_GetLowMachineInventoryRowChangeEvent(CType(e.Row,usp_GetLowMachineInventoryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.usp_GetLowMachineInventoryRowDeletedEvent) Is Nothing) Then
                RaiseEvent usp_GetLowMachineInventoryRowDeleted(Me, New usp_GetLowMachineInventoryRowChangeEvent(CType(e.Row,usp_GetLowMachineInventoryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.usp_GetLowMachineInventoryRowDeletingEvent) Is Nothing) Then
                RaiseEvent usp_GetLowMachineInventoryRowDeleting(Me, New usp_GetLowMachineInventoryRowChangeEvent(CType(e.Row,usp_GetLowMachineInventoryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removeusp_GetLowMachineInventoryRow(ByVal row As usp_GetLowMachineInventoryRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PRIDALINDataSet = New PRIDALINDataSet()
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
            attribute2.FixedValue = "usp_GetLowMachineInventoryDataTable"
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
    Partial Public Class usp_GetLowMachineInventoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableusp_GetLowMachineInventory As usp_GetLowMachineInventoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableusp_GetLowMachineInventory = CType(Me.Table,usp_GetLowMachineInventoryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachinesId() As String
            Get
                Try 
                    Return CType(Me(Me.tableusp_GetLowMachineInventory.MachinesIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachinesId' in table 'usp_GetLowMachineInventory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachinesIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductsPartNum() As String
            Get
                Try 
                    Return CType(Me(Me.tableusp_GetLowMachineInventory.ProductsPartNumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProductsPartNum' in table 'usp_GetLowMachineInventory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.ProductsPartNumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductsDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableusp_GetLowMachineInventory.ProductsDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProductsDescription' in table 'usp_GetLowMachineInventory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.ProductsDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachineBinsBin() As Integer
            Get
                Return CType(Me(Me.tableusp_GetLowMachineInventory.MachineBinsBinColumn),Integer)
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachineBinsBinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachineBinsMinQty() As Integer
            Get
                Return CType(Me(Me.tableusp_GetLowMachineInventory.MachineBinsMinQtyColumn),Integer)
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachineBinsMinQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachineBinsMinQtyTotal() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableusp_GetLowMachineInventory.MachineBinsMinQtyTotalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachineBinsMinQtyTotal' in table 'usp_GetLowMachineInventory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachineBinsMinQtyTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachineBinsMaxQty() As Integer
            Get
                Return CType(Me(Me.tableusp_GetLowMachineInventory.MachineBinsMaxQtyColumn),Integer)
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachineBinsMaxQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachineBinsCurrentQty() As Integer
            Get
                Return CType(Me(Me.tableusp_GetLowMachineInventory.MachineBinsCurrentQtyColumn),Integer)
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachineBinsCurrentQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachineBinsCurrentQtyTotal() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableusp_GetLowMachineInventory.MachineBinsCurrentQtyTotalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachineBinsCurrentQtyTotal' in table 'usp_GetLowMachineInventory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachineBinsCurrentQtyTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductsPackageQty() As Integer
            Get
                Return CType(Me(Me.tableusp_GetLowMachineInventory.ProductsPackageQtyColumn),Integer)
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.ProductsPackageQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductsOrderQty() As Integer
            Get
                Return CType(Me(Me.tableusp_GetLowMachineInventory.ProductsOrderQtyColumn),Integer)
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.ProductsOrderQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductsPrice() As Decimal
            Get
                Return CType(Me(Me.tableusp_GetLowMachineInventory.ProductsPriceColumn),Decimal)
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.ProductsPriceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MachineNo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableusp_GetLowMachineInventory.MachineNoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachineNo' in table 'usp_GetLowMachineInventory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.MachineNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductNo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableusp_GetLowMachineInventory.ProductNoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProductNo' in table 'usp_GetLowMachineInventory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableusp_GetLowMachineInventory.ProductNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMachinesIdNull() As Boolean
            Return Me.IsNull(Me.tableusp_GetLowMachineInventory.MachinesIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMachinesIdNull()
            Me(Me.tableusp_GetLowMachineInventory.MachinesIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProductsPartNumNull() As Boolean
            Return Me.IsNull(Me.tableusp_GetLowMachineInventory.ProductsPartNumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProductsPartNumNull()
            Me(Me.tableusp_GetLowMachineInventory.ProductsPartNumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProductsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableusp_GetLowMachineInventory.ProductsDescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProductsDescriptionNull()
            Me(Me.tableusp_GetLowMachineInventory.ProductsDescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMachineBinsMinQtyTotalNull() As Boolean
            Return Me.IsNull(Me.tableusp_GetLowMachineInventory.MachineBinsMinQtyTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMachineBinsMinQtyTotalNull()
            Me(Me.tableusp_GetLowMachineInventory.MachineBinsMinQtyTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMachineBinsCurrentQtyTotalNull() As Boolean
            Return Me.IsNull(Me.tableusp_GetLowMachineInventory.MachineBinsCurrentQtyTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMachineBinsCurrentQtyTotalNull()
            Me(Me.tableusp_GetLowMachineInventory.MachineBinsCurrentQtyTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMachineNoNull() As Boolean
            Return Me.IsNull(Me.tableusp_GetLowMachineInventory.MachineNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMachineNoNull()
            Me(Me.tableusp_GetLowMachineInventory.MachineNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProductNoNull() As Boolean
            Return Me.IsNull(Me.tableusp_GetLowMachineInventory.ProductNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProductNoNull()
            Me(Me.tableusp_GetLowMachineInventory.ProductNoColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class usp_GetLowMachineInventoryRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As usp_GetLowMachineInventoryRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As usp_GetLowMachineInventoryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As usp_GetLowMachineInventoryRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
    
End Class
