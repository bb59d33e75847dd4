Option Strict Off
Option Explicit On

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetAttributeValues
    
    Private attributeValueNoField As Integer
    
    Private attributeNoField As Integer
    
    Private valueField As String
    
    Private valueTypeField As String
    
    Private parentAttributeValueNoField As Integer
    
    Private parentEligibleField As Boolean
    
    Private lastModifiedField As Date
    
    Public Property AttributeValueNo() As Integer
        Get
            Return Me.attributeValueNoField
        End Get
        Set
            Me.attributeValueNoField = value
        End Set
    End Property
    
    Public Property AttributeNo() As Integer
        Get
            Return Me.attributeNoField
        End Get
        Set
            Me.attributeNoField = value
        End Set
    End Property
    
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
    
    Public Property ValueType() As String
        Get
            Return Me.valueTypeField
        End Get
        Set
            Me.valueTypeField = value
        End Set
    End Property
    
    Public Property ParentAttributeValueNo() As Integer
        Get
            Return Me.parentAttributeValueNoField
        End Get
        Set
            Me.parentAttributeValueNoField = value
        End Set
    End Property
    
    Public Property ParentEligible() As Boolean
        Get
            Return Me.parentEligibleField
        End Get
        Set
            Me.parentEligibleField = value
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
Public Class PRIDALINDataSetAttributes
    
    Private attributeNoField As Integer
    
    Private nameField As String
    
    Private isEditableField As Boolean
    
    Private lastModifiedField As Date
    
    Public Property AttributeNo() As Integer
        Get
            Return Me.attributeNoField
        End Get
        Set
            Me.attributeNoField = value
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
    
    Public Property IsEditable() As Boolean
        Get
            Return Me.isEditableField
        End Get
        Set
            Me.isEditableField = value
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
Public Class PRIDALINDataSetCards
    
    Private cardNoField As Integer
    
    Private activeField As Boolean
    
    Private idField As String
    
    Private pinField As String
    
    Private lastModifiedField As Date
    
    Public Property CardNo() As Integer
        Get
            Return Me.cardNoField
        End Get
        Set
            Me.cardNoField = value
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
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property PIN() As String
        Get
            Return Me.pinField
        End Get
        Set
            Me.pinField = value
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
Public Class PRIDALINDataSetEmailAddresses
    
    Private emailAddressNoField As Integer
    
    Private addressField As String
    
    Private lastModifiedField As Date
    
    Public Property EmailAddressNo() As Integer
        Get
            Return Me.emailAddressNoField
        End Get
        Set
            Me.emailAddressNoField = value
        End Set
    End Property
    
    Public Property Address() As String
        Get
            Return Me.addressField
        End Get
        Set
            Me.addressField = value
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
Public Class PRIDALINDataSetGroupUsers
    
    Private groupUserNoField As Integer
    
    Private groupNoField As Integer
    
    Private userNoField As Integer
    
    Private lastModifiedField As Date
    
    Public Property GroupUserNo() As Integer
        Get
            Return Me.groupUserNoField
        End Get
        Set
            Me.groupUserNoField = value
        End Set
    End Property
    
    Public Property GroupNo() As Integer
        Get
            Return Me.groupNoField
        End Get
        Set
            Me.groupNoField = value
        End Set
    End Property
    
    Public Property UserNo() As Integer
        Get
            Return Me.userNoField
        End Get
        Set
            Me.userNoField = value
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
Public Class PRIDALINDataSetGroups
    
    Private groupNoField As Integer
    
    Private groupNameField As String
    
    Private lastModifiedField As Date
    
    Public Property GroupNo() As Integer
        Get
            Return Me.groupNoField
        End Get
        Set
            Me.groupNoField = value
        End Set
    End Property
    
    Public Property GroupName() As String
        Get
            Return Me.groupNameField
        End Get
        Set
            Me.groupNameField = value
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
Public Class PRIDALINDataSetJobs
    
    Private jobNoField As Integer
    
    Private activeField As Boolean
    
    Private locationNoField As Integer
    
    Private jobField As String
    
    Private descriptionField As String
    
    Private lastModifiedField As Date
    
    Public Property JobNo() As Integer
        Get
            Return Me.jobNoField
        End Get
        Set
            Me.jobNoField = value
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
    
    Public Property LocationNo() As Integer
        Get
            Return Me.locationNoField
        End Get
        Set
            Me.locationNoField = value
        End Set
    End Property
    
    Public Property Job() As String
        Get
            Return Me.jobField
        End Get
        Set
            Me.jobField = value
        End Set
    End Property
    
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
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
Public Class PRIDALINDataSetMachineBins
    
    Private machineBinNoField As Integer
    
    Private machineNoField As Integer
    
    Private binField As Integer
    
    Private productNoField As Integer
    
    Private capacityField As Integer
    
    Private currentQtyField As Integer
    
    Private minQtyField As Integer
    
    Private lastModifiedField As Date
    
    Private groupVendingField As Boolean
    
    Private limitVendingField As Boolean
    
    Private groupNoField As Integer
    
    Private itemPerDayField As Integer
    
    Private itemPerWeekField As Integer
    
    Public Property MachineBinNo() As Integer
        Get
            Return Me.machineBinNoField
        End Get
        Set
            Me.machineBinNoField = value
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
    
    Public Property Capacity() As Integer
        Get
            Return Me.capacityField
        End Get
        Set
            Me.capacityField = value
        End Set
    End Property
    
    Public Property CurrentQty() As Integer
        Get
            Return Me.currentQtyField
        End Get
        Set
            Me.currentQtyField = value
        End Set
    End Property
    
    Public Property MinQty() As Integer
        Get
            Return Me.minQtyField
        End Get
        Set
            Me.minQtyField = value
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
    
    Public Property GroupVending() As Boolean
        Get
            Return Me.groupVendingField
        End Get
        Set
            Me.groupVendingField = value
        End Set
    End Property
    
    Public Property LimitVending() As Boolean
        Get
            Return Me.limitVendingField
        End Get
        Set
            Me.limitVendingField = value
        End Set
    End Property
    
    Public Property GroupNo() As Integer
        Get
            Return Me.groupNoField
        End Get
        Set
            Me.groupNoField = value
        End Set
    End Property
    
    Public Property ItemPerDay() As Integer
        Get
            Return Me.itemPerDayField
        End Get
        Set
            Me.itemPerDayField = value
        End Set
    End Property
    
    Public Property ItemPerWeek() As Integer
        Get
            Return Me.itemPerWeekField
        End Get
        Set
            Me.itemPerWeekField = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetMachineCards
    
    Private machineCardNoField As Integer
    
    Private machineNoField As Integer
    
    Private cardNoField As Integer
    
    Private lastModifiedField As Date
    
    Public Property MachineCardNo() As Integer
        Get
            Return Me.machineCardNoField
        End Get
        Set
            Me.machineCardNoField = value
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
Public Class PRIDALINDataSetMachineSettings
    
    Private machineSettingNoField As Integer
    
    Private machineNoField As Integer
    
    Private attributeValueNoField As Integer
    
    Private valueField As String
    
    Private lastModifiedField As Date
    
    Public Property MachineSettingNo() As Integer
        Get
            Return Me.machineSettingNoField
        End Get
        Set
            Me.machineSettingNoField = value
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
    
    Public Property AttributeValueNo() As Integer
        Get
            Return Me.attributeValueNoField
        End Get
        Set
            Me.attributeValueNoField = value
        End Set
    End Property
    
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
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
Public Class PRIDALINDataSetMachines
    
    Private machineNoField As Integer
    
    Private activeField As Boolean
    
    Private idField As String
    
    Private ipField As String
    
    Private portField As Integer
    
    Private locationNoField As Integer
    
    Private statusNoField As Integer
    
    Private firmwareField As String
    
    Private lastModifiedField As Date
    
    Private machineTypeField As String
    
    Private previousMachineTypeField As String
    
    Public Property MachineNo() As Integer
        Get
            Return Me.machineNoField
        End Get
        Set
            Me.machineNoField = value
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
    
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property IP() As String
        Get
            Return Me.ipField
        End Get
        Set
            Me.ipField = value
        End Set
    End Property
    
    Public Property Port() As Integer
        Get
            Return Me.portField
        End Get
        Set
            Me.portField = value
        End Set
    End Property
    
    Public Property LocationNo() As Integer
        Get
            Return Me.locationNoField
        End Get
        Set
            Me.locationNoField = value
        End Set
    End Property
    
    Public Property StatusNo() As Integer
        Get
            Return Me.statusNoField
        End Get
        Set
            Me.statusNoField = value
        End Set
    End Property
    
    Public Property Firmware() As String
        Get
            Return Me.firmwareField
        End Get
        Set
            Me.firmwareField = value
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
    
    Public Property MachineType() As String
        Get
            Return Me.machineTypeField
        End Get
        Set
            Me.machineTypeField = value
        End Set
    End Property
    
    Public Property PreviousMachineType() As String
        Get
            Return Me.previousMachineTypeField
        End Get
        Set
            Me.previousMachineTypeField = value
        End Set
    End Property
End Class

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Diagnostics.DebuggerStepThrough(),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://tempuri.org/PRIDALINDataSet.xsd")>  _
Public Class PRIDALINDataSetProductVendingLimits
    
    Private productVendingLimitNoField As Integer
    
    Private productNoField As Integer
    
    Private machineNoField As Integer
    
    Private isGroupField As Boolean
    
    Private groupNoField As Integer
    
    Private userNoField As Integer
    
    Private periodTypeField As String
    
    Private limitPeriodField As Integer
    
    Private limitAmountField As Integer
    
    Private activeField As Boolean
    
    Private lastModifiedField As Date
    
    Public Property ProductVendingLimitNo() As Integer
        Get
            Return Me.productVendingLimitNoField
        End Get
        Set
            Me.productVendingLimitNoField = value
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
    
    Public Property MachineNo() As Integer
        Get
            Return Me.machineNoField
        End Get
        Set
            Me.machineNoField = value
        End Set
    End Property
    
    Public Property IsGroup() As Boolean
        Get
            Return Me.isGroupField
        End Get
        Set
            Me.isGroupField = value
        End Set
    End Property
    
    Public Property GroupNo() As Integer
        Get
            Return Me.groupNoField
        End Get
        Set
            Me.groupNoField = value
        End Set
    End Property
    
    Public Property UserNo() As Integer
        Get
            Return Me.userNoField
        End Get
        Set
            Me.userNoField = value
        End Set
    End Property
    
    Public Property PeriodType() As String
        Get
            Return Me.periodTypeField
        End Get
        Set
            Me.periodTypeField = value
        End Set
    End Property
    
    Public Property LimitPeriod() As Integer
        Get
            Return Me.limitPeriodField
        End Get
        Set
            Me.limitPeriodField = value
        End Set
    End Property
    
    Public Property LimitAmount() As Integer
        Get
            Return Me.limitAmountField
        End Get
        Set
            Me.limitAmountField = value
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
Public Class PRIDALINDataSetProducts
    
    Private productNoField As Integer
    
    Private activeField As Boolean
    
    Private isEditableField As Boolean
    
    Private partNumField As String
    
    Private descriptionField As String
    
    Private vendorNoField As Integer
    
    Private packageQtyField As Integer
    
    Private priceField As Decimal
    
    Private currentQtyField As Integer
    
    Private minQtyField As Integer
    
    Private orderQtyField As Integer
    
    Private lastModifiedField As Date
    
    Public Property ProductNo() As Integer
        Get
            Return Me.productNoField
        End Get
        Set
            Me.productNoField = value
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
    
    Public Property IsEditable() As Boolean
        Get
            Return Me.isEditableField
        End Get
        Set
            Me.isEditableField = value
        End Set
    End Property
    
    Public Property PartNum() As String
        Get
            Return Me.partNumField
        End Get
        Set
            Me.partNumField = value
        End Set
    End Property
    
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
    
    Public Property VendorNo() As Integer
        Get
            Return Me.vendorNoField
        End Get
        Set
            Me.vendorNoField = value
        End Set
    End Property
    
    Public Property PackageQty() As Integer
        Get
            Return Me.packageQtyField
        End Get
        Set
            Me.packageQtyField = value
        End Set
    End Property
    
    Public Property Price() As Decimal
        Get
            Return Me.priceField
        End Get
        Set
            Me.priceField = value
        End Set
    End Property
    
    Public Property CurrentQty() As Integer
        Get
            Return Me.currentQtyField
        End Get
        Set
            Me.currentQtyField = value
        End Set
    End Property
    
    Public Property MinQty() As Integer
        Get
            Return Me.minQtyField
        End Get
        Set
            Me.minQtyField = value
        End Set
    End Property
    
    Public Property OrderQty() As Integer
        Get
            Return Me.orderQtyField
        End Get
        Set
            Me.orderQtyField = value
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
Public Class PRIDALINDataSetReportEmails
    
    Private reportEmailNoField As Integer
    
    Private reportNoField As Integer
    
    Private emailAddressNoField As Integer
    
    Private lastModifiedField As Date
    
    Public Property ReportEmailNo() As Integer
        Get
            Return Me.reportEmailNoField
        End Get
        Set
            Me.reportEmailNoField = value
        End Set
    End Property
    
    Public Property ReportNo() As Integer
        Get
            Return Me.reportNoField
        End Get
        Set
            Me.reportNoField = value
        End Set
    End Property
    
    Public Property EmailAddressNo() As Integer
        Get
            Return Me.emailAddressNoField
        End Get
        Set
            Me.emailAddressNoField = value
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
Public Class PRIDALINDataSetReports
    
    Private reportNoField As Integer
    
    Private autoEnableField As Boolean
    
    Private nameField As String
    
    Private frequencyNoField As Integer
    
    Private nextRunDTField As Date
    
    Private lastModifiedField As Date
    
    Public Property ReportNo() As Integer
        Get
            Return Me.reportNoField
        End Get
        Set
            Me.reportNoField = value
        End Set
    End Property
    
    Public Property AutoEnable() As Boolean
        Get
            Return Me.autoEnableField
        End Get
        Set
            Me.autoEnableField = value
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
    
    Public Property FrequencyNo() As Integer
        Get
            Return Me.frequencyNoField
        End Get
        Set
            Me.frequencyNoField = value
        End Set
    End Property
    
    Public Property NextRunDT() As Date
        Get
            Return Me.nextRunDTField
        End Get
        Set
            Me.nextRunDTField = value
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
