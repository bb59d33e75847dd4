Partial Public Class PRIDALINDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAttributes = CType(MyBase.Tables("Attributes"),AttributesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAttributes) Is Nothing) Then
                Me.tableAttributes.InitVars
            End If
        End If
        Me.tableVendors = CType(MyBase.Tables("Vendors"),VendorsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVendors) Is Nothing) Then
                Me.tableVendors.InitVars
            End If
        End If
        Me.tableAttributeValues = CType(MyBase.Tables("AttributeValues"),AttributeValuesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAttributeValues) Is Nothing) Then
                Me.tableAttributeValues.InitVars
            End If
        End If
        Me.tableCards = CType(MyBase.Tables("Cards"),CardsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCards) Is Nothing) Then
                Me.tableCards.InitVars
            End If
        End If
        Me.tableEmailAddresses = CType(MyBase.Tables("EmailAddresses"),EmailAddressesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmailAddresses) Is Nothing) Then
                Me.tableEmailAddresses.InitVars
            End If
        End If
        Me.tableJobs = CType(MyBase.Tables("Jobs"),JobsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJobs) Is Nothing) Then
                Me.tableJobs.InitVars
            End If
        End If
        Me.tableMachineBins = CType(MyBase.Tables("MachineBins"),MachineBinsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMachineBins) Is Nothing) Then
                Me.tableMachineBins.InitVars
            End If
        End If
        Me.tableMachineCards = CType(MyBase.Tables("MachineCards"),MachineCardsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMachineCards) Is Nothing) Then
                Me.tableMachineCards.InitVars
            End If
        End If
        Me.tableMachines = CType(MyBase.Tables("Machines"),MachinesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMachines) Is Nothing) Then
                Me.tableMachines.InitVars
            End If
        End If
        Me.tableMachineSettings = CType(MyBase.Tables("MachineSettings"),MachineSettingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMachineSettings) Is Nothing) Then
                Me.tableMachineSettings.InitVars
            End If
        End If
        Me.tableProducts = CType(MyBase.Tables("Products"),ProductsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProducts) Is Nothing) Then
                Me.tableProducts.InitVars
            End If
        End If
        Me.tableReportEmails = CType(MyBase.Tables("ReportEmails"),ReportEmailsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReportEmails) Is Nothing) Then
                Me.tableReportEmails.InitVars
            End If
        End If
        Me.tableReports = CType(MyBase.Tables("Reports"),ReportsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReports) Is Nothing) Then
                Me.tableReports.InitVars
            End If
        End If
        Me.tableSecurity = CType(MyBase.Tables("Security"),SecurityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSecurity) Is Nothing) Then
                Me.tableSecurity.InitVars
            End If
        End If
        Me.tableTransactionJobs = CType(MyBase.Tables("TransactionJobs"),TransactionJobsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTransactionJobs) Is Nothing) Then
                Me.tableTransactionJobs.InitVars
            End If
        End If
        Me.tableTransactions = CType(MyBase.Tables("Transactions"),TransactionsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTransactions) Is Nothing) Then
                Me.tableTransactions.InitVars
            End If
        End If
        Me.tableUsers = CType(MyBase.Tables("Users"),UsersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUsers) Is Nothing) Then
                Me.tableUsers.InitVars
            End If
        End If
        Me.tableGroups = CType(MyBase.Tables("Groups"),GroupsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGroups) Is Nothing) Then
                Me.tableGroups.InitVars
            End If
        End If
        Me.tableGroupUsers = CType(MyBase.Tables("GroupUsers"),GroupUsersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGroupUsers) Is Nothing) Then
                Me.tableGroupUsers.InitVars
            End If
        End If
        Me.tableProductVendingLimits = CType(MyBase.Tables("ProductVendingLimits"),ProductVendingLimitsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProductVendingLimits) Is Nothing) Then
                Me.tableProductVendingLimits.InitVars
            End If
        End If
        Me.tableusp_GetLowMachineInventory = CType(MyBase.Tables("usp_GetLowMachineInventory"),usp_GetLowMachineInventoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableusp_GetLowMachineInventory) Is Nothing) Then
                Me.tableusp_GetLowMachineInventory.InitVars
            End If
        End If
        Me.relationFK_Attributes_AttributeValues = Me.Relations("FK_Attributes_AttributeValues")
        Me.relationFK_AttributeValues_AttributeValues_ParentAttributeNo = Me.Relations("FK_AttributeValues_AttributeValues_ParentAttributeNo")
        Me.relationFK_AttributeValues_Jobs_LocationNo = Me.Relations("FK_AttributeValues_Jobs_LocationNo")
        Me.relationFK_Machine_MachineBins = Me.Relations("FK_Machine_MachineBins")
        Me.relationFK_Products_MachineBins = Me.Relations("FK_Products_MachineBins")
        Me.relationFK_Cards_MachineCards = Me.Relations("FK_Cards_MachineCards")
        Me.relationFK_Machines_MachineCards = Me.Relations("FK_Machines_MachineCards")
        Me.relationFK_AttributeValues_Machines_LocationNo = Me.Relations("FK_AttributeValues_Machines_LocationNo")
        Me.relationFK_AttributeValues_Machines_StatusNo = Me.Relations("FK_AttributeValues_Machines_StatusNo")
        Me.relationFK_AttributeValues_MachineSettings = Me.Relations("FK_AttributeValues_MachineSettings")
        Me.relationFK_Machines_MachineSettings = Me.Relations("FK_Machines_MachineSettings")
        Me.relationFK_Vendors_Products = Me.Relations("FK_Vendors_Products")
        Me.relationFK_EmailAddresses_ReportEmails = Me.Relations("FK_EmailAddresses_ReportEmails")
        Me.relationFK_Reports_ReportEmails = Me.Relations("FK_Reports_ReportEmails")
        Me.relationFK_AttributeValues_Reports = Me.Relations("FK_AttributeValues_Reports")
        Me.relationFK_AttributeValues_Security = Me.Relations("FK_AttributeValues_Security")
        Me.relationFK_Jobs_TransactionJobs = Me.Relations("FK_Jobs_TransactionJobs")
        Me.relationFK_Transactions_TransactionJobs = Me.Relations("FK_Transactions_TransactionJobs")
        Me.relationFK_Cards_Transactions = Me.Relations("FK_Cards_Transactions")
        Me.relationFK_Machines_Transactions = Me.Relations("FK_Machines_Transactions")
        Me.relationFK_Products_Transactions = Me.Relations("FK_Products_Transactions")
        Me.relationFK_AttributeValues_Users_DeptNo = Me.Relations("FK_AttributeValues_Users_DeptNo")
        Me.relationFK_Cards_Users = Me.Relations("FK_Cards_Users")
        Me.relationFK_ProductVendingLimits_Products = Me.Relations("FK_ProductVendingLimits_Products")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "PRIDALINDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PRIDALINDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAttributes = New AttributesDataTable()
        MyBase.Tables.Add(Me.tableAttributes)
        Me.tableVendors = New VendorsDataTable()
        MyBase.Tables.Add(Me.tableVendors)
        Me.tableAttributeValues = New AttributeValuesDataTable()
        MyBase.Tables.Add(Me.tableAttributeValues)
        Me.tableCards = New CardsDataTable()
        MyBase.Tables.Add(Me.tableCards)
        Me.tableEmailAddresses = New EmailAddressesDataTable()
        MyBase.Tables.Add(Me.tableEmailAddresses)
        Me.tableJobs = New JobsDataTable()
        MyBase.Tables.Add(Me.tableJobs)
        Me.tableMachineBins = New MachineBinsDataTable()
        MyBase.Tables.Add(Me.tableMachineBins)
        Me.tableMachineCards = New MachineCardsDataTable()
        MyBase.Tables.Add(Me.tableMachineCards)
        Me.tableMachines = New MachinesDataTable()
        MyBase.Tables.Add(Me.tableMachines)
        Me.tableMachineSettings = New MachineSettingsDataTable()
        MyBase.Tables.Add(Me.tableMachineSettings)
        Me.tableProducts = New ProductsDataTable()
        MyBase.Tables.Add(Me.tableProducts)
        Me.tableReportEmails = New ReportEmailsDataTable()
        MyBase.Tables.Add(Me.tableReportEmails)
        Me.tableReports = New ReportsDataTable()
        MyBase.Tables.Add(Me.tableReports)
        Me.tableSecurity = New SecurityDataTable()
        MyBase.Tables.Add(Me.tableSecurity)
        Me.tableTransactionJobs = New TransactionJobsDataTable()
        MyBase.Tables.Add(Me.tableTransactionJobs)
        Me.tableTransactions = New TransactionsDataTable()
        MyBase.Tables.Add(Me.tableTransactions)
        Me.tableUsers = New UsersDataTable()
        MyBase.Tables.Add(Me.tableUsers)
        Me.tableGroups = New GroupsDataTable()
        MyBase.Tables.Add(Me.tableGroups)
        Me.tableGroupUsers = New GroupUsersDataTable()
        MyBase.Tables.Add(Me.tableGroupUsers)
        Me.tableProductVendingLimits = New ProductVendingLimitsDataTable()
        MyBase.Tables.Add(Me.tableProductVendingLimits)
        Me.tableusp_GetLowMachineInventory = New usp_GetLowMachineInventoryDataTable()
        MyBase.Tables.Add(Me.tableusp_GetLowMachineInventory)
        Me.relationFK_Attributes_AttributeValues = New Global.System.Data.DataRelation("FK_Attributes_AttributeValues", New Global.System.Data.DataColumn() {Me.tableAttributes.AttributeNoColumn}, New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Attributes_AttributeValues)
        Me.relationFK_AttributeValues_AttributeValues_ParentAttributeNo = New Global.System.Data.DataRelation("FK_AttributeValues_AttributeValues_ParentAttributeNo", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableAttributeValues.ParentAttributeValueNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_AttributeValues_ParentAttributeNo)
        Me.relationFK_AttributeValues_Jobs_LocationNo = New Global.System.Data.DataRelation("FK_AttributeValues_Jobs_LocationNo", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableJobs.LocationNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_Jobs_LocationNo)
        Me.relationFK_Machine_MachineBins = New Global.System.Data.DataRelation("FK_Machine_MachineBins", New Global.System.Data.DataColumn() {Me.tableMachines.MachineNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachineBins.MachineNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Machine_MachineBins)
        Me.relationFK_Products_MachineBins = New Global.System.Data.DataRelation("FK_Products_MachineBins", New Global.System.Data.DataColumn() {Me.tableProducts.ProductNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachineBins.ProductNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Products_MachineBins)
        Me.relationFK_Cards_MachineCards = New Global.System.Data.DataRelation("FK_Cards_MachineCards", New Global.System.Data.DataColumn() {Me.tableCards.CardNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachineCards.CardNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Cards_MachineCards)
        Me.relationFK_Machines_MachineCards = New Global.System.Data.DataRelation("FK_Machines_MachineCards", New Global.System.Data.DataColumn() {Me.tableMachines.MachineNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachineCards.MachineNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Machines_MachineCards)
        Me.relationFK_AttributeValues_Machines_LocationNo = New Global.System.Data.DataRelation("FK_AttributeValues_Machines_LocationNo", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachines.LocationNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_Machines_LocationNo)
        Me.relationFK_AttributeValues_Machines_StatusNo = New Global.System.Data.DataRelation("FK_AttributeValues_Machines_StatusNo", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachines.StatusNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_Machines_StatusNo)
        Me.relationFK_AttributeValues_MachineSettings = New Global.System.Data.DataRelation("FK_AttributeValues_MachineSettings", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachineSettings.AttributeValueNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_MachineSettings)
        Me.relationFK_Machines_MachineSettings = New Global.System.Data.DataRelation("FK_Machines_MachineSettings", New Global.System.Data.DataColumn() {Me.tableMachines.MachineNoColumn}, New Global.System.Data.DataColumn() {Me.tableMachineSettings.MachineNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Machines_MachineSettings)
        Me.relationFK_Vendors_Products = New Global.System.Data.DataRelation("FK_Vendors_Products", New Global.System.Data.DataColumn() {Me.tableVendors.VendorNoColumn}, New Global.System.Data.DataColumn() {Me.tableProducts.VendorNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Vendors_Products)
        Me.relationFK_EmailAddresses_ReportEmails = New Global.System.Data.DataRelation("FK_EmailAddresses_ReportEmails", New Global.System.Data.DataColumn() {Me.tableEmailAddresses.EmailAddressNoColumn}, New Global.System.Data.DataColumn() {Me.tableReportEmails.EmailAddressNoColumn}, false)
        Me.Relations.Add(Me.relationFK_EmailAddresses_ReportEmails)
        Me.relationFK_Reports_ReportEmails = New Global.System.Data.DataRelation("FK_Reports_ReportEmails", New Global.System.Data.DataColumn() {Me.tableReports.ReportNoColumn}, New Global.System.Data.DataColumn() {Me.tableReportEmails.ReportNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Reports_ReportEmails)
        Me.relationFK_AttributeValues_Reports = New Global.System.Data.DataRelation("FK_AttributeValues_Reports", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableReports.FrequencyNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_Reports)
        Me.relationFK_AttributeValues_Security = New Global.System.Data.DataRelation("FK_AttributeValues_Security", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableSecurity.RoleNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_Security)
        Me.relationFK_Jobs_TransactionJobs = New Global.System.Data.DataRelation("FK_Jobs_TransactionJobs", New Global.System.Data.DataColumn() {Me.tableJobs.JobNoColumn}, New Global.System.Data.DataColumn() {Me.tableTransactionJobs.JobNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Jobs_TransactionJobs)
        Me.relationFK_Transactions_TransactionJobs = New Global.System.Data.DataRelation("FK_Transactions_TransactionJobs", New Global.System.Data.DataColumn() {Me.tableTransactions.TransactionNoColumn}, New Global.System.Data.DataColumn() {Me.tableTransactionJobs.TransactionNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Transactions_TransactionJobs)
        Me.relationFK_Cards_Transactions = New Global.System.Data.DataRelation("FK_Cards_Transactions", New Global.System.Data.DataColumn() {Me.tableCards.CardNoColumn}, New Global.System.Data.DataColumn() {Me.tableTransactions.CardNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Cards_Transactions)
        Me.relationFK_Machines_Transactions = New Global.System.Data.DataRelation("FK_Machines_Transactions", New Global.System.Data.DataColumn() {Me.tableMachines.MachineNoColumn}, New Global.System.Data.DataColumn() {Me.tableTransactions.MachineNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Machines_Transactions)
        Me.relationFK_Products_Transactions = New Global.System.Data.DataRelation("FK_Products_Transactions", New Global.System.Data.DataColumn() {Me.tableProducts.ProductNoColumn}, New Global.System.Data.DataColumn() {Me.tableTransactions.ProductNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Products_Transactions)
        Me.relationFK_AttributeValues_Users_DeptNo = New Global.System.Data.DataRelation("FK_AttributeValues_Users_DeptNo", New Global.System.Data.DataColumn() {Me.tableAttributeValues.AttributeValueNoColumn}, New Global.System.Data.DataColumn() {Me.tableUsers.DeptNoColumn}, false)
        Me.Relations.Add(Me.relationFK_AttributeValues_Users_DeptNo)
        Me.relationFK_Cards_Users = New Global.System.Data.DataRelation("FK_Cards_Users", New Global.System.Data.DataColumn() {Me.tableCards.CardNoColumn}, New Global.System.Data.DataColumn() {Me.tableUsers.CardNoColumn}, false)
        Me.Relations.Add(Me.relationFK_Cards_Users)
        Me.relationFK_ProductVendingLimits_Products = New Global.System.Data.DataRelation("FK_ProductVendingLimits_Products", New Global.System.Data.DataColumn() {Me.tableProducts.ProductNoColumn}, New Global.System.Data.DataColumn() {Me.tableProductVendingLimits.ProductNoColumn}, false)
        Me.Relations.Add(Me.relationFK_ProductVendingLimits_Products)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeAttributes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeVendors() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeAttributeValues() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeCards() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeEmailAddresses() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeJobs() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMachineBins() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMachineCards() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMachines() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMachineSettings() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeProducts() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeReportEmails() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeReports() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSecurity() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeTransactionJobs() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeTransactions() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeUsers() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeGroups() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeGroupUsers() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeProductVendingLimits() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeusp_GetLowMachineInventory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As PRIDALINDataSet = New PRIDALINDataSet()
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
    
    <System.Xml.Serialization.XmlElementAttribute("AttributeValues", GetType(PRIDALINDataSetAttributeValues)),  _
     System.Xml.Serialization.XmlElementAttribute("Attributes", GetType(PRIDALINDataSetAttributes)),  _
     System.Xml.Serialization.XmlElementAttribute("Cards", GetType(PRIDALINDataSetCards)),  _
     System.Xml.Serialization.XmlElementAttribute("EmailAddresses", GetType(PRIDALINDataSetEmailAddresses)),  _
     System.Xml.Serialization.XmlElementAttribute("GroupUsers", GetType(PRIDALINDataSetGroupUsers)),  _
     System.Xml.Serialization.XmlElementAttribute("Groups", GetType(PRIDALINDataSetGroups)),  _
     System.Xml.Serialization.XmlElementAttribute("Jobs", GetType(PRIDALINDataSetJobs)),  _
     System.Xml.Serialization.XmlElementAttribute("MachineBins", GetType(PRIDALINDataSetMachineBins)),  _
     System.Xml.Serialization.XmlElementAttribute("MachineCards", GetType(PRIDALINDataSetMachineCards)),  _
     System.Xml.Serialization.XmlElementAttribute("MachineSettings", GetType(PRIDALINDataSetMachineSettings)),  _
     System.Xml.Serialization.XmlElementAttribute("Machines", GetType(PRIDALINDataSetMachines)),  _
     System.Xml.Serialization.XmlElementAttribute("ProductVendingLimits", GetType(PRIDALINDataSetProductVendingLimits)),  _
     System.Xml.Serialization.XmlElementAttribute("Products", GetType(PRIDALINDataSetProducts)),  _
     System.Xml.Serialization.XmlElementAttribute("ReportEmails", GetType(PRIDALINDataSetReportEmails)),  _
     System.Xml.Serialization.XmlElementAttribute("Reports", GetType(PRIDALINDataSetReports)),  _
     System.Xml.Serialization.XmlElementAttribute("Security", GetType(PRIDALINDataSetSecurity)),  _
     System.Xml.Serialization.XmlElementAttribute("TransactionJobs", GetType(PRIDALINDataSetTransactionJobs)),  _
     System.Xml.Serialization.XmlElementAttribute("Transactions", GetType(PRIDALINDataSetTransactions)),  _
     System.Xml.Serialization.XmlElementAttribute("Users", GetType(PRIDALINDataSetUsers)),  _
     System.Xml.Serialization.XmlElementAttribute("Vendors", GetType(PRIDALINDataSetVendors)),  _
     System.Xml.Serialization.XmlElementAttribute("usp_GetLowMachineInventory", GetType(PRIDALINDataSetUsp_GetLowMachineInventory))>  _
    Public Property Items() As Object()
        Get
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = value
        End Set
    End Property
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class AttributesDataTable
        Inherits Global.System.Data.TypedTableBase(Of AttributesRow)
        
        Private columnAttributeNo As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnIsEditable As Global.System.Data.DataColumn
        
        Private columnLastModified As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Attributes"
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
        Public ReadOnly Property AttributeNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IsEditableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsEditable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LastModifiedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastModified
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AttributesRow
            Get
                Return CType(Me.Rows(index),AttributesRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AttributesRowChanging As AttributesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AttributesRowChanged As AttributesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AttributesRowDeleting As AttributesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AttributesRowDeleted As AttributesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAttributesRow(ByVal row As AttributesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AttributesDataTable = CType(MyBase.Clone,AttributesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AttributesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnAttributeNo = MyBase.Columns("AttributeNo")
            Me.columnName = MyBase.Columns("Name")
            Me.columnIsEditable = MyBase.Columns("IsEditable")
            Me.columnLastModified = MyBase.Columns("LastModified")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnAttributeNo = New Global.System.Data.DataColumn("AttributeNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAttributeNo)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnIsEditable = New Global.System.Data.DataColumn("IsEditable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsEditable)
            Me.columnLastModified = New Global.System.Data.DataColumn("LastModified", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastModified)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnAttributeNo}, true))
            Me.columnAttributeNo.AutoIncrement = true
            Me.columnAttributeNo.AutoIncrementSeed = -1
            Me.columnAttributeNo.AutoIncrementStep = -1
            Me.columnAttributeNo.AllowDBNull = false
            Me.columnAttributeNo.ReadOnly = true
            Me.columnAttributeNo.Unique = true
            Me.columnName.AllowDBNull = false
            Me.columnName.MaxLength = 50
            Me.columnIsEditable.AllowDBNull = false
            Me.columnLastModified.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAttributesRow() As AttributesRow
            Return CType(Me.NewRow,AttributesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AttributesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AttributesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AttributesRowChangedEvent) Is Nothing) Then
                RaiseEvent AttributesRowChanged(Me, New AttributesRowChangeEvent(CType(e.Row,AttributesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AttributesRowChangingEvent) Is Nothing) Then
                RaiseEvent AttributesRowChanging(Me, New AttributesRowChangeEvent(CType(e.Row,AttributesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AttributesRowDeletedEvent) Is Nothing) Then
                RaiseEvent AttributesRowDeleted(Me, New AttributesRowChangeEvent(CType(e.Row,AttributesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AttributesRowDeletingEvent) Is Nothing) Then
                RaiseEvent AttributesRowDeleting(Me, New AttributesRowChangeEvent(CType(e.Row,AttributesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAttributesRow(ByVal row As AttributesRow)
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
            attribute2.FixedValue = "AttributesDataTable"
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
    
End Class
