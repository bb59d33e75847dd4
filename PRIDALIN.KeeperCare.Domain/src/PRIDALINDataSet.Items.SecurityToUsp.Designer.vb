Option Strict Off
Option Explicit On

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetSecurity
    
    Private securityNoField As Integer
    
    Private activeField As Boolean
    
    Private roleNoField As Integer
    
    Private accountField As String
    
    Private passwordField As String
    
    Private firstNameField As String
    
    Private lastNameField As String
    
    Private lastModifiedField As Date
    
    Public Property SecurityNo() As Integer
        Get
            Return Me.securityNoField
        End Get
        Set
            Me.securityNoField = value
        End Set
    End Property
    
    Public Property Active() As Boolean
        Get
            Return Me.activeField
        End Get
        Set
            Me.activeField = value
        End Set
    End Property
    
    Public Property RoleNo() As Integer
        Get
            Return Me.roleNoField
        End Get
        Set
            Me.roleNoField = value
        End Set
    End Property
    
    Public Property Account() As String
        Get
            Return Me.accountField
        End Get
        Set
            Me.accountField = value
        End Set
    End Property
    
    Public Property Password() As String
        Get
            Return Me.passwordField
        End Get
        Set
            Me.passwordField = value
        End Set
    End Property
    
    Public Property FirstName() As String
        Get
            Return Me.firstNameField
        End Get
        Set
            Me.firstNameField = value
        End Set
    End Property
    
    Public Property LastName() As String
        Get
            Return Me.lastNameField
        End Get
        Set
            Me.lastNameField = value
        End Set
    End Property
    
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetTransactionJobs
    
    Private transactionJobNoField As Integer
    
    Private transactionNoField As Integer
    
    Private jobNoField As Integer
    
    Private lastModifiedField As Date
    
    Public Property TransactionJobNo() As Integer
        Get
            Return Me.transactionJobNoField
        End Get
        Set
            Me.transactionJobNoField = value
        End Set
    End Property
    
    Public Property TransactionNo() As Integer
        Get
            Return Me.transactionNoField
        End Get
        Set
            Me.transactionNoField = value
        End Set
    End Property
    
    Public Property JobNo() As Integer
        Get
            Return Me.jobNoField
        End Get
        Set
            Me.jobNoField = value
        End Set
    End Property
    
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetTransactions
    
    Private transactionNoField As Integer
    
    Private transactionDTField As Date
    
    Private machineNoField As Integer
    
    Private cardNoField As Integer
    
    Private binField As Integer
    
    Private productNoField As Integer
    
    Private quantityField As Integer
    
    Private lastModifiedField As Date
    
    Public Property TransactionNo() As Integer
        Get
            Return Me.transactionNoField
        End Get
        Set
            Me.transactionNoField = value
        End Set
    End Property
    
    Public Property TransactionDT() As Date
        Get
            Return Me.transactionDTField
        End Get
        Set
            Me.transactionDTField = value
        End Set
    End Property
    
    Public Property MachineNo() As Integer
        Get
            Return Me.machineNoField
        End Get
        Set
            Me.machineNoField = value
        End Set
    End Property
    
    Public Property CardNo() As Integer
        Get
            Return Me.cardNoField
        End Get
        Set
            Me.cardNoField = value
        End Set
    End Property
    
    Public Property Bin() As Integer
        Get
            Return Me.binField
        End Get
        Set
            Me.binField = value
        End Set
    End Property
    
    Public Property ProductNo() As Integer
        Get
            Return Me.productNoField
        End Get
        Set
            Me.productNoField = value
        End Set
    End Property
    
    Public Property Quantity() As Integer
        Get
            Return Me.quantityField
        End Get
        Set
            Me.quantityField = value
        End Set
    End Property
    
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetUsers
    
    Private userNoField As Integer
    
    Private activeField As Boolean
    
    Private nameField As String
    
    Private cardNoField As Integer
    
    Private idField As String
    
    Private deptNoField As Integer
    
    Private deptNoFieldSpecified As Boolean
    
    Private lastModifiedField As Date
    
    Private supervisorField As Boolean
    
    Public Property UserNo() As Integer
        Get
            Return Me.userNoField
        End Get
        Set
            Me.userNoField = value
        End Set
    End Property
    
    Public Property Active() As Boolean
        Get
            Return Me.activeField
        End Get
        Set
            Me.activeField = value
        End Set
    End Property
    
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property CardNo() As Integer
        Get
            Return Me.cardNoField
        End Get
        Set
            Me.cardNoField = value
        End Set
    End Property
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property DeptNo() As Integer
        Get
            Return Me.deptNoField
        End Get
        Set
            Me.deptNoField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DeptNoSpecified() As Boolean
        Get
            Return Me.deptNoFieldSpecified
        End Get
        Set
            Me.deptNoFieldSpecified = value
        End Set
    End Property
    
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property
    
    Public Property Supervisor() As Boolean
        Get
            Return Me.supervisorField
        End Get
        Set
            Me.supervisorField = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetVendors
    
    Private vendorNoField As Integer
    
    Private activeField As Boolean
    
    Private nameField As String
    
    Private phoneField As String
    
    Private lastModifiedField As Date
    
    Public Property VendorNo() As Integer
        Get
            Return Me.vendorNoField
        End Get
        Set
            Me.vendorNoField = value
        End Set
    End Property
    
    Public Property Active() As Boolean
        Get
            Return Me.activeField
        End Get
        Set
            Me.activeField = value
        End Set
    End Property
    
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property Phone() As String
        Get
            Return Me.phoneField
        End Get
        Set
            Me.phoneField = value
        End Set
    End Property
    
    Public Property LastModified() As Date
        Get
            Return Me.lastModifiedField
        End Get
        Set
            Me.lastModifiedField = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetUsp_GetLowMachineInventory
    
    Private machinesIdField As String
    
    Private productsPartNumField As String
    
    Private productsDescriptionField As String
    
    Private machineBinsBinField As Integer
    
    Private machineBinsMinQtyField As Integer
    
    Private machineBinsMinQtyTotalField As Integer
    
    Private machineBinsMinQtyTotalFieldSpecified As Boolean
    
    Private machineBinsMaxQtyField As Integer
    
    Private machineBinsCurrentQtyField As Integer
    
    Private machineBinsCurrentQtyTotalField As Integer
    
    Private machineBinsCurrentQtyTotalFieldSpecified As Boolean
    
    Private productsPackageQtyField As Integer
    
    Private productsOrderQtyField As Integer
    
    Private productsPriceField As Decimal
    
    Private machineNoField As Integer
    
    Private machineNoFieldSpecified As Boolean
    
    Private productNoField As Integer
    
    Private productNoFieldSpecified As Boolean
    
    Public Property MachinesId() As String
        Get
            Return Me.machinesIdField
        End Get
        Set
            Me.machinesIdField = value
        End Set
    End Property
    
    Public Property ProductsPartNum() As String
        Get
            Return Me.productsPartNumField
        End Get
        Set
            Me.productsPartNumField = value
        End Set
    End Property
    
    Public Property ProductsDescription() As String
        Get
            Return Me.productsDescriptionField
        End Get
        Set
            Me.productsDescriptionField = value
        End Set
    End Property
    
    Public Property MachineBinsBin() As Integer
        Get
            Return Me.machineBinsBinField
        End Get
        Set
            Me.machineBinsBinField = value
        End Set
    End Property
    
    Public Property MachineBinsMinQty() As Integer
        Get
            Return Me.machineBinsMinQtyField
        End Get
        Set
            Me.machineBinsMinQtyField = value
        End Set
    End Property
    
    Public Property MachineBinsMinQtyTotal() As Integer
        Get
            Return Me.machineBinsMinQtyTotalField
        End Get
        Set
            Me.machineBinsMinQtyTotalField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MachineBinsMinQtyTotalSpecified() As Boolean
        Get
            Return Me.machineBinsMinQtyTotalFieldSpecified
        End Get
        Set
            Me.machineBinsMinQtyTotalFieldSpecified = value
        End Set
    End Property
    
    Public Property MachineBinsMaxQty() As Integer
        Get
            Return Me.machineBinsMaxQtyField
        End Get
        Set
            Me.machineBinsMaxQtyField = value
        End Set
    End Property
    
    Public Property MachineBinsCurrentQty() As Integer
        Get
            Return Me.machineBinsCurrentQtyField
        End Get
        Set
            Me.machineBinsCurrentQtyField = value
        End Set
    End Property
    
    Public Property MachineBinsCurrentQtyTotal() As Integer
        Get
            Return Me.machineBinsCurrentQtyTotalField
        End Get
        Set
            Me.machineBinsCurrentQtyTotalField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MachineBinsCurrentQtyTotalSpecified() As Boolean
        Get
            Return Me.machineBinsCurrentQtyTotalFieldSpecified
        End Get
        Set
            Me.machineBinsCurrentQtyTotalFieldSpecified = value
        End Set
    End Property
    
    Public Property ProductsPackageQty() As Integer
        Get
            Return Me.productsPackageQtyField
        End Get
        Set
            Me.productsPackageQtyField = value
        End Set
    End Property
    
    Public Property ProductsOrderQty() As Integer
        Get
            Return Me.productsOrderQtyField
        End Get
        Set
            Me.productsOrderQtyField = value
        End Set
    End Property
    
    Public Property ProductsPrice() As Decimal
        Get
            Return Me.productsPriceField
        End Get
        Set
            Me.productsPriceField = value
        End Set
    End Property
    
    Public Property MachineNo() As Integer
        Get
            Return Me.machineNoField
        End Get
        Set
            Me.machineNoField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property MachineNoSpecified() As Boolean
        Get
            Return Me.machineNoFieldSpecified
        End Get
        Set
            Me.machineNoFieldSpecified = value
        End Set
    End Property
    
    Public Property ProductNo() As Integer
        Get
            Return Me.productNoField
        End Get
        Set
            Me.productNoField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ProductNoSpecified() As Boolean
        Get
            Return Me.productNoFieldSpecified
        End Get
        Set
            Me.productNoFieldSpecified = value
        End Set
    End Property
End Class
