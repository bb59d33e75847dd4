' Provides one shared in-memory copy of the vending database, plus direct SQL queries that check
' machines, cards, jobs, groups and vending limits and record each vend. GetInstance creates the
' single object; its constructor builds the DataSet, adjusts its keys and constraints through
' Init, and loads every cached table with Fill_All. Cached tables reach the database through
' paired Fill_ and Update_ methods, each taking a shared lock around its adapter call. The
' validation and transaction methods mostly bypass the cache: each opens its own SqlConnection
' from the configured connection string, runs parameterized commands, and closes it in Finally.
' Three shared lock objects order access, taken outermost first as AddTransactionLocker, then
' classLocker, then dataLocker.
Imports System.Data.SqlClient
Imports System.Reflection
Imports log4net
Imports System.Configuration

''' <summary>
''' A singleton that encapsulates all access to the datasets and tableadaptors.
''' </summary>
Public Class PRIDALINDataSetSingleton

    'Fields common to all methods and property accessors
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' The one shared object. It is set only inside GetInstance, under both AddTransactionLocker
    ''' and classLocker.
    ''' </summary>
    Private Shared instance As PRIDALINDataSetSingleton
    ''' <summary>
    ''' The cached DataSet that every Fill_ and Update_ method and every in-memory lookup reads. The
    ''' constructor replaces this Nothing before any other member runs.
    ''' </summary>
    Private theDS As PRIDALINDataSet = Nothing

    'TableAdaptors
    Private attributesTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.AttributesTableAdapter
    Private attributeValuesTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.AttributeValuesTableAdapter
    Private cardsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.CardsTableAdapter
    Private emailAddressesTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.EmailAddressesTableAdapter
    Private jobsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.JobsTableAdapter
    Private machineBinsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachineBinsTableAdapter
    Private machineCardsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachineCardsTableAdapter
    Private machinesTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachinesTableAdapter
    Private machineSettingsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachineSettingsTableAdapter
    Private productsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.ProductsTableAdapter
    Private groupsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.GroupsTableAdapter
    Private groupusersTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.GroupUsersTableAdapter
    Private reportEmailsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.ReportEmailsTableAdapter
    Private reportsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.ReportsTableAdapter
    Private securityTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.SecurityTableAdapter
    Private transactionJobsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.TransactionJobsTableAdapter
    Private transactionsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.TransactionsTableAdapter
    Private usersTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.UsersTableAdapter
    Private vendorsTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.VendorsTableAdapter

    'Stored Procedures 
    Private usp_GetLowMachineInventoryTA As New PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.usp_GetLowMachineInventoryTableAdapter

    'Locks
    Private Shared classLocker As New Object
    ''' <summary>
    ''' When a method holds both AddTransactionLocker and classLocker, it takes
    ''' AddTransactionLocker first. GetInstance, AddTransaction, AddTransactions, AddJob and Init all
    ''' follow this order, and a new caller must too.
    ''' </summary>
    Private Shared AddTransactionLocker As New Object
    ''' <summary>
    ''' Guards each single-table Fill_ call and GetAttributeNo. Fill_All and GetAttributeValueNo
    ''' take it while already holding classLocker, so a new caller holding both must take
    ''' classLocker first. SyncLock is re-entrant on one thread, so nested calls that take the same
    ''' lock again do not block.
    ''' </summary>
    Private Shared dataLocker As New Object

    ''' <summary>
    ''' Exposes the cached DataSet itself. Code that reads or changes its tables through this
    ''' property does not take any of the class's locks.
    ''' </summary>
    Public Property PRIDALINDataSet() As PRIDALINDataSet
        Get
            Return theDS
        End Get
        Set(ByVal value As PRIDALINDataSet)
            theDS = value
        End Set
    End Property

    ''' <summary>
    ''' Each adapter property returns the one instance held in a field, shared by all callers. Calls
    ''' made directly on a returned adapter run outside the class's locks.
    ''' </summary>
    Public ReadOnly Property AttributesTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.AttributesTableAdapter
        Get
            Return attributesTA
        End Get
    End Property

    Public ReadOnly Property AttributeValuesTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.AttributeValuesTableAdapter
        Get
            Return attributeValuesTA
        End Get
    End Property

    Public ReadOnly Property CardsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.CardsTableAdapter
        Get
            Return cardsTA
        End Get
    End Property

    Public ReadOnly Property EmailAddressesTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.EmailAddressesTableAdapter
        Get
            Return emailAddressesTA
        End Get
    End Property

    Public ReadOnly Property JobsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.JobsTableAdapter
        Get
            Return jobsTA
        End Get
    End Property

    Public ReadOnly Property MachineBinsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachineBinsTableAdapter
        Get
            Return machineBinsTA
        End Get
    End Property

    Public ReadOnly Property MachineCardsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachineCardsTableAdapter
        Get
            Return machineCardsTA
        End Get
    End Property

    Public ReadOnly Property MachinesTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachinesTableAdapter
        Get
            Return machinesTA
        End Get
    End Property

    Public ReadOnly Property MachineSettingsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.MachineSettingsTableAdapter
        Get
            Return machineSettingsTA
        End Get
    End Property

    Public ReadOnly Property ProductsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.ProductsTableAdapter
        Get
            Return productsTA
        End Get
    End Property

    Public ReadOnly Property GroupsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.GroupsTableAdapter
        Get
            Return groupsTA
        End Get
    End Property

    Public ReadOnly Property GroupUsersTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.GroupUsersTableAdapter
        Get
            Return groupusersTA
        End Get
    End Property

    Public ReadOnly Property ReportEmailsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.ReportEmailsTableAdapter
        Get
            Return reportEmailsTA
        End Get
    End Property

    Public ReadOnly Property ReportsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.ReportsTableAdapter
        Get
            Return reportsTA
        End Get
    End Property

    Public ReadOnly Property SecurityTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.SecurityTableAdapter
        Get
            Return securityTA
        End Get
    End Property

    Public ReadOnly Property TransactionJobsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.TransactionJobsTableAdapter
        Get
            Return transactionJobsTA
        End Get
    End Property

    Public ReadOnly Property TransactionsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.TransactionsTableAdapter
        Get
            Return transactionsTA
        End Get
    End Property

    Public ReadOnly Property UsersTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.UsersTableAdapter
        Get
            Return usersTA
        End Get
    End Property

    Public ReadOnly Property VendorsTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.VendorsTableAdapter
        Get
            Return vendorsTA
        End Get
    End Property

    ''' <summary>
    ''' Adapter for the usp_GetLowMachineInventory result table. Fill_GetLowMachineInventory is the
    ''' only shown method that uses it.
    ''' </summary>
    Public ReadOnly Property usp_GetLowMachineInventoryTableAdapter() As PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters.usp_GetLowMachineInventoryTableAdapter
        Get
            Return usp_GetLowMachineInventoryTA
        End Get
    End Property

    ''' <summary>
    ''' Private so that GetInstance is the only place an object is created. Init must run before
    ''' Fill_All, so that the negative key seeds and rebuilt constraints are in place when rows
    ''' load.
    ''' </summary>
    Private Sub New()
        'Default constructor is private for singleton

        log.Debug("PRIDALINDataSetSingleton constructor.")

        'Create the DataSet
        SyncLock classLocker
            ' GetInstance already holds classLocker when it reaches this line. Taking it again
            ' here only re-enters the same lock.
            theDS = New PRIDALINDataSet
        End SyncLock

        'Init
        Init()
        'Get the data
        Fill_All()
    End Sub

    ''' <summary>
    ''' Returns the shared object, building it on the first call. Double-checked locking runs the
    ''' first test without a lock, then repeats it under both locks, so threads that race on the
    ''' first call still build only one object. Building it runs Fill_All, so the first caller waits
    ''' for every table to load.
    ''' </summary>
    Public Shared Function GetInstance() As PRIDALINDataSetSingleton
        Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
        ' Once the object exists, callers skip both locks and return at once.
        If instance Is Nothing Then
            SyncLock AddTransactionLocker
                SyncLock classLocker
                    ' A second thread that waited on the locks finds the object already built here
                    ' and does not build another.
                    If instance Is Nothing Then
                        instance = New PRIDALINDataSetSingleton()
                    End If
                End SyncLock

            End SyncLock

        End If

        Return instance
    End Function

    ''' <summary>
    ''' Reloads all cached reference tables from the database. Clear drops every row first,
    ''' including changes not yet saved through an Update_ method. Transactions, TransactionJobs and
    ''' the stored-procedure table are not reloaded here, so they stay empty until their own Fill_
    ''' methods are called.
    ''' </summary>
    Public Sub Fill_All()
        SyncLock classLocker

            ' Without Clear, Fill would merge fresh rows into the old ones by primary key, and
            ' rows deleted in the database would stay in the cache.
            theDS.Clear()

            ' Referenced tables load ahead of the tables that point at them. For example,
            ' AttributeValues loads before Jobs, which uses it through
            ' FK_AttributeValues_Jobs_LocationNo, and Users and Groups load before GroupUsers.
            Fill_Attributes()
            Fill_AttributeValues()
            Fill_Cards()
            Fill_Users()
            Fill_Groups()
            Fill_GroupUsers()
            Fill_Vendors()
            Fill_Jobs()
            Fill_Products()
            Fill_Machines()
            Fill_MachineSettings()
            Fill_MachineCards()
            Fill_MachineBins()
            Fill_Reports()
            Fill_EmailAddresses()
            Fill_ReportEmails()
            Fill_Security()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Every single-table Fill_ method follows this pattern. It loads the table through its adapter
    ''' under dataLocker and returns the row count that Fill reports. On failure it logs each row
    ''' error in that table and rethrows, so the caller still sees the exception.
    ''' </summary>
    Public Function Fill_Attributes() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = attributesTA.Fill(theDS.Attributes)
            End SyncLock

        Catch ex As Exception
            ' A failed Fill can leave rows marked with RowError. Logging them here keeps the
            ' details that the exception alone may not carry.
            LogDataTableErrors(theDS.Attributes)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_AttributeValues() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = attributeValuesTA.Fill(theDS.AttributeValues)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.AttributeValues)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Cards() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = cardsTA.Fill(theDS.Cards)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Cards)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Users() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = usersTA.Fill(theDS.Users)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Users)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Vendors() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = vendorsTA.Fill(theDS.Vendors)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Vendors)
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' This function calls the stored procedure usp_GetLowMachineInventory
    ''' </summary>
    Public Function Fill_GetLowMachineInventory() As Integer
        ' Not part of Fill_All. The usp_GetLowMachineInventory table stays empty until this method
        ' is called, and it is refreshed only when this method is called again.
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = usp_GetLowMachineInventoryTA.Fill(theDS.usp_GetLowMachineInventory)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.usp_GetLowMachineInventory)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Jobs() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = jobsTA.Fill(theDS.Jobs)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Jobs)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Products() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = productsTA.Fill(theDS.Products)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Products)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Machines() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = machinesTA.Fill(theDS.Machines)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Machines)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_MachineSettings() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = machineSettingsTA.Fill(theDS.MachineSettings)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.MachineSettings)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_MachineCards() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = machineCardsTA.Fill(theDS.MachineCards)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.MachineCards)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_MachineBins() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = machineBinsTA.Fill(theDS.MachineBins)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.MachineBins)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Reports() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = reportsTA.Fill(theDS.Reports)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Reports)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_EmailAddresses() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = emailAddressesTA.Fill(theDS.EmailAddresses)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.EmailAddresses)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_ReportEmails() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = reportEmailsTA.Fill(theDS.ReportEmails)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.ReportEmails)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Security() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = securityTA.Fill(theDS.Security)
            End SyncLock

        Catch ex As Exception
            LogDataTableErrors(theDS.Security)
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Unlike most Fill_ methods, this one and Fill_TransactionJobs lock on classLocker, so they
    ''' wait for Fill_All, AddTransaction and AddTransactions to finish.
    ''' </summary>
    Public Function Fill_Transactions() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = transactionsTA.Fill(theDS.Transactions)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Transactions)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_Groups() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = groupsTA.Fill(theDS.Groups)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Groups)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_GroupUsers() As Integer
        Dim ret = 0
        Try
            SyncLock dataLocker
                ret = groupusersTA.Fill(theDS.GroupUsers)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.GroupUsers)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Fill_TransactionJobs() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = transactionJobsTA.Fill(theDS.TransactionJobs)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.TransactionJobs)
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Pushes pending changes for each cached table in a fixed order, with Transactions and
    ''' TransactionJobs last. Each Update_ call takes and releases classLocker on its own, so
    ''' another thread can run between two tables. If one table fails, the tables after it are not
    ''' saved.
    ''' </summary>
    Public Sub Update_All()
        Update_Attributes()
        Update_AttributeValues()
        Update_Cards()
        Update_Users()
        Update_Vendors()
        Update_Jobs()
        Update_Products()
        Update_Groups()
        Update_Machines()
        Update_MachineSettings()
        Update_MachineCards()
        Update_MachineBins()
        Update_Reports()
        Update_EmailAddresses()
        Update_ReportEmails()
        Update_Security()
        Update_Transactions()
        Update_TransactionJobs()
    End Sub

    ''' <summary>
    ''' Each Update_ method follows this pattern. It sends the table's added, changed and deleted
    ''' rows to the database through its adapter under classLocker, and returns the number of rows
    ''' affected. On failure it logs row errors and rethrows.
    ''' </summary>
    Public Function Update_Attributes() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = attributesTA.Update(theDS.Attributes)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Attributes)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_AttributeValues() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = attributeValuesTA.Update(theDS.AttributeValues)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.AttributeValues)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Cards() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = cardsTA.Update(theDS.Cards)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Cards)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Users() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = usersTA.Update(theDS.Users)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Users)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Vendors() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = vendorsTA.Update(theDS.Vendors)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Vendors)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Jobs() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = jobsTA.Update(theDS.Jobs)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Jobs)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Products() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = productsTA.Update(theDS.Products)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Products)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Groups() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = groupsTA.Update(theDS.Groups)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Groups)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_GroupUsers() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = groupusersTA.Update(theDS.GroupUsers)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.GroupUsers)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Machines() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = machinesTA.Update(theDS.Machines)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Machines)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_MachineSettings() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = machineSettingsTA.Update(theDS.MachineSettings)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.MachineSettings)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_MachineCards() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = machineCardsTA.Update(theDS.MachineCards)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.MachineCards)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_MachineBins() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = machineBinsTA.Update(theDS.MachineBins)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.MachineBins)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Reports() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = reportsTA.Update(theDS.Reports)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Reports)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_EmailAddresses() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = emailAddressesTA.Update(theDS.EmailAddresses)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.EmailAddresses)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_ReportEmails() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = reportEmailsTA.Update(theDS.ReportEmails)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.ReportEmails)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Security() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = securityTA.Update(theDS.Security)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Security)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_Transactions() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = transactionsTA.Update(theDS.Transactions)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.Transactions)
            Throw ex
        End Try
        Return ret
    End Function

    Public Function Update_TransactionJobs() As Integer
        Dim ret = 0
        Try
            SyncLock classLocker
                ret = transactionJobsTA.Update(theDS.TransactionJobs)
            End SyncLock
        Catch ex As Exception
            LogDataTableErrors(theDS.TransactionJobs)
            Throw ex
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' Looks up the MachineNo of the active machine with the given IP address. ExecuteScalar
    ''' returns Nothing when no active machine matches, and Convert.ToInt32 turns that into 0, so
    ''' callers get 0 rather than the initial -1 for an unknown or inactive IP.
    ''' </summary>
    Public Function GetMachineNo(ByVal ip_address As String) As Integer
        Dim ret As Integer = -1

        'Get the database connection string
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()

        Dim query As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Try
            connection.Open()

            query = "SELECT MachineNo  FROM Machines WHERE IP = @IP AND Active = 1 "
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@IP", ip_address)

            ' With several active machines on one IP, ExecuteScalar takes the first column of
            ' whichever row comes first.
            ret = Convert.ToInt32(command.ExecuteScalar())

            connection.Close()


        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Maps a card's Id text to its CardNo, using the same single-query pattern as GetMachineNo. An
    ''' unknown or inactive card gives 0.
    ''' </summary>
    Public Function GetCardNo(ByVal card As String) As Integer
        Dim ret As Integer = -1

        'Get the database connection string
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()

        Dim query As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Try
            connection.Open()
            query = "SELECT CardNo  FROM Cards WHERE Id = @Id AND Active = 1 "
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@Id", card)
            ret = Convert.ToInt32(command.ExecuteScalar())
            connection.Close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Returns the ProductNo assigned to a machine's bin, or 0 when no MachineBins row matches.
    ''' </summary>
    Public Function Get_ProductPK(machinePK As Integer, bin As Integer) As Integer
        Dim ret As Integer = 0
        Dim con As String
        Dim connection As SqlConnection
        Dim command As SqlCommand
        Dim query As String = "select  ProductNo from MachineBins where"
        query &= " MachineNo = @MachineNo And"
        query &= " Bin = @Bin"
        'Get the database connection string
        con = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        connection = New SqlConnection(con)

        Try
            connection.Open()
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@MachineNo", machinePK)
            command.Parameters.AddWithValue("@Bin", bin)
            ret = Convert.ToInt32(command.ExecuteScalar())
            connection.Close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Builds a map from each setting's AttributeValues.Value text to the machine's own value for
    ''' that setting. A setting with a NULL value maps to an empty string. An IP with no active
    ''' machine resolves to MachineNo 0, which in practice yields an empty dictionary.
    ''' </summary>
    Public Function GetSettings(ByVal ip_address As String) As Dictionary(Of String, String)
        Dim ret As New Dictionary(Of String, String)()
        'SQL open
        Dim con As String
        Dim connection As SqlConnection
        Dim command As SqlCommand
        Dim reader As SqlDataReader

        Dim selectedMachineNo As Integer
        Dim query As String = "select MachineNo, AttributeValues.Value as AttributeValue , MachineSettings.Value as Value  "
        query &= " FROM MachineSettings left join AttributeValues on MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo"
        query &= " where MachineNo = @MachineNo "

        ' Runs on a separate connection before this method opens its own. An exception here leaves
        ' the method before the second connection opens.
        selectedMachineNo = GetMachineNo(ip_address)

        'Get the database connection string
        con = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        connection = New SqlConnection(con)


        Try
            connection.Open()
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@MachineNo", selectedMachineNo)
            reader = command.ExecuteReader()

            While (reader.Read())
                ' Dictionary.Add throws ArgumentException when two settings of the machine share
                ' the same attribute value text. The exception propagates, and the partly built
                ' dictionary is lost.
                If (IsDBNull(reader("Value"))) Then

                    ret.Add(reader("AttributeValue"), String.Empty)

                Else
                    ret.Add(reader("AttributeValue"), reader("Value"))
                End If
            End While
            reader.Close()
            connection.Close()

        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Records one vend read from a machine and returns the new TransactionNo from the OUTPUT
    ''' clause. It resolves machine, card and product through the lookup helpers, lowers the stock
    ''' count by one in Products and in MachineBins, then inserts the Transactions row. The pin
    ''' argument is not read. Holding both locks keeps two vends from reading the same CurrentQty
    ''' and both writing the same lowered value.
    ''' </summary>
    Public Function AddTransaction(ByVal ipStr As String, ByVal card As String, ByVal pin As String, ByVal bin As String) As Integer
        Dim ret As Integer = 0
        Dim preQuantity As Integer = 0
        Dim cmdString As String
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim connection As New SqlConnection(con)
        Try
            ' Lock order follows the rule on AddTransactionLocker. Here both locks cover the whole
            ' sequence, including the Update_ calls at the end.
            SyncLock AddTransactionLocker
                SyncLock classLocker

                    connection.Open()
                    ' The new row only holds the values for the SQL below. It is never added to
                    ' theDS.Transactions, so the cache does not show this vend until
                    ' Fill_Transactions runs.
                    Dim trans = theDS.Transactions.NewTransactionsRow
                    trans.TransactionDT = DateTime.Now
                    trans.MachineNo = GetMachineNo(ipStr)
                    trans.CardNo = GetCardNo(card)
                    trans.Bin = Convert.ToInt32(bin)
                    trans.ProductNo = Get_ProductPK(trans.MachineNo, trans.Bin)
                    trans.Quantity = 1
                    trans.LastModified = DateTime.Now

                    ' Read then write: with CurrentQty 5, the UPDATE stores 4. If ProductNo is 0
                    ' because the bin has no product, the SELECT finds no row and gives 0, and the
                    ' UPDATE matches no row.
                    cmdString = "select CurrentQty from Products where ProductNo = @ProductNo"
                    Dim command = New SqlCommand(cmdString, connection)
                    command.Parameters.AddWithValue("@ProductNo", trans.ProductNo)
                    preQuantity = Convert.ToInt32(command.ExecuteScalar())
                    cmdString = "UPDATE Products SET CurrentQty =  @CurrentQty, LastModified =  @LastModified WHERE ProductNo = @ProductNo"
                    command = New SqlCommand(cmdString, connection)
                    ' The new count is not floored, so a product at 0 goes to -1.
                    command.Parameters.AddWithValue("@CurrentQty", (preQuantity - 1))
                    command.Parameters.AddWithValue("@LastModified", trans.LastModified)
                    command.Parameters.AddWithValue("@ProductNo", trans.ProductNo)
                    command.ExecuteNonQuery()

                    ' Same read-then-write decrement, applied to the bin's own count.
                    cmdString = "select CurrentQty from MachineBins where MachineNo=@MachineNo AND Bin = @Bin"
                    command = New SqlCommand(cmdString, connection)
                    command.Parameters.AddWithValue("@MachineNo", trans.MachineNo)
                    command.Parameters.AddWithValue("@Bin", trans.Bin)
                    preQuantity = Convert.ToInt32(command.ExecuteScalar())

                    cmdString = "UPDATE MachineBins SET CurrentQty =  @CurrentQty, LastModified =  @LastModified WHERE MachineNo=@MachineNo AND Bin = @Bin"
                    command = New SqlCommand(cmdString, connection)
                    command.Parameters.AddWithValue("@CurrentQty", (preQuantity - 1))
                    command.Parameters.AddWithValue("@LastModified", trans.LastModified)
                    command.Parameters.AddWithValue("@MachineNo", trans.MachineNo)
                    command.Parameters.AddWithValue("@Bin", trans.Bin)
                    command.ExecuteNonQuery()

                    ' OUTPUT inserted.TransactionNo returns the identity the database assigns, so
                    ' ExecuteScalar gives the new key without a second query.
                    cmdString = "Insert into Transactions (TransactionDT, MachineNo,CardNo, Bin, ProductNo, Quantity, LastModified) OUTPUT inserted.TransactionNo Values (@TransactionDT, @MachineNo, @CardNo, @Bin, @ProductNo, @Quantity, @LastModified)"
                    command = New SqlCommand(cmdString, connection)
                    command.Parameters.AddWithValue("@TransactionDT", trans.TransactionDT)
                    command.Parameters.AddWithValue("@MachineNo", trans.MachineNo)
                    command.Parameters.AddWithValue("@CardNo", trans.CardNo)
                    command.Parameters.AddWithValue("@Bin", trans.Bin)
                    command.Parameters.AddWithValue("@ProductNo", trans.ProductNo)
                    command.Parameters.AddWithValue("@Quantity", trans.Quantity)
                    command.Parameters.AddWithValue("@LastModified", trans.LastModified)
                    ' The connection is closed before the Update_ calls below, which use the
                    ' adapters' own connections.
                    ret = Convert.ToInt32(command.ExecuteScalar())
                    connection.Close()

                    ' These push only pending changes in the cached MachineBins and Products rows.
                    ' The SQL decrements above went straight to the database, so the cached
                    ' CurrentQty values stay as they were until the next Fill_All.
                    Update_MachineBins()
                    Update_Products()
                End SyncLock

            End SyncLock
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Links a recorded transaction to a job by inserting a TransactionJobs row. The key returned
    ''' by OUTPUT is read into ret but is not returned.
    ''' </summary>
    Public Sub AddTransactionJob(ByVal transactionNo As Integer, ByVal jobNo As Integer)
        Dim ret As Integer
        Dim cmdString As String
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim connection As New SqlConnection(con)

        ' Zero or negative numbers, such as a missing job's 0 from AddJob, skip the insert
        ' silently. VB's And evaluates both tests, which is harmless here.
        If transactionNo > 0 And jobNo > 0 Then
            Try
                ' Only AddTransactionLocker is taken, because this path touches no cached table.
                ' The new TransactionJobs row is only a value holder and is not added to the
                ' DataSet.
                SyncLock AddTransactionLocker

                    Dim trans = theDS.TransactionJobs.NewTransactionJobsRow
                    trans.TransactionNo = transactionNo
                    trans.JobNo = jobNo
                    trans.LastModified = DateTime.Now

                    connection.Open()
                    cmdString = "Insert into TransactionJobs (TransactionNo, JobNo, LastModified) OUTPUT inserted.TransactionJobNo Values (@TransactionNo, @JobNo, @LastModified)"
                    Dim command = New SqlCommand(cmdString, connection)
                    command.Parameters.AddWithValue("@TransactionNo", trans.TransactionNo)
                    command.Parameters.AddWithValue("@JobNo", trans.JobNo)
                    command.Parameters.AddWithValue("@LastModified", trans.LastModified)
                    ret = Convert.ToInt32(command.ExecuteScalar())
                    connection.Close()

                End SyncLock
            Catch ex As Exception
                log.ErrorFormat(ex.ToString)
                Throw ex
            Finally
                connection.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Add a job if it doesn't exist in the DB already. If it exists, it returns the existing job number.
    ''' </summary>
    Public Function AddJob(ByVal job As String, ByVal location As String) As Integer
        ' 0 is the result for an empty job name. No job is created in that case.
        Dim ret As Integer = 0
        Dim selectStr As String = " "

        ' A job of Nothing gets past this test, because String.Empty.Equals(Nothing) is False. It
        ' then reaches job.Replace.
        If Not String.Empty.Equals(job) Then
            selectStr = String.Format("Job = '{0}'", job.Replace("'", "''"))
            If location IsNot Nothing AndAlso Not String.Empty.Equals(location) Then
                ' Parent(FK_AttributeValues_Jobs_LocationNo) follows the DataSet relation from a
                ' Jobs row to its AttributeValues parent. A job therefore matches only when both
                ' its name and its location text match. Without a location, the filter matches by
                ' name alone, so a job of that name at any location counts as existing.
                selectStr = String.Format("{0} AND Parent(FK_AttributeValues_Jobs_LocationNo).Value = '{1}'", selectStr, location.Replace("'", "''"))
            End If
        Else
            Return ret
        End If

        Try
            ' Fill_All runs under AddTransactionLocker so that jobs added by other clients since
            ' the last load are seen before deciding whether to insert. It also discards any
            ' unsaved cached changes.
            SyncLock AddTransactionLocker
                Fill_All()

                SyncLock classLocker

                    ' Single quotes in job and location were doubled above, because
                    ' DataTable.Select filters use quoted literals.
                    Dim selectedRows() As PRIDALINDataSet.JobsRow = theDS.Jobs.Select(selectStr)
                    If selectedRows.Length = 0 Then
                        Dim rowJobs = theDS.Jobs.NewJobsRow

                        If location IsNot Nothing AndAlso Not String.Empty.Equals(location) Then
                            ' Takes the first AttributeValues row whose Value equals the location
                            ' text, whatever attribute it belongs to. If no row has that text, the
                            ' (0) index throws and no job is added.
                            rowJobs.LocationNo = theDS.AttributeValues.Select(String.Format("value = '{0}'", location.Replace("'", "''")))(0)("AttributeValueNo")
                        End If
                        rowJobs.Job = job
                        rowJobs.LastModified = DateTime.Now
                        rowJobs.Active = True

                        theDS.Jobs.AddJobsRow(rowJobs)
                        ' JobNo is read after Update_Jobs, so the result is whatever key the row
                        ' holds once the adapter has saved it. Before the save, Init's seed gives
                        ' a new row a negative number.
                        Update_Jobs()
                        ret = rowJobs.JobNo

                    Else
                        ' With several matches, the first row that Select returns decides the
                        ' result.
                        ret = selectedRows(0)("JobNo")

                    End If
                End SyncLock
            End SyncLock
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Reads the machine's "Reset Item Per Week on Sunday" setting. It finds the AttributeValues
    ''' row with that text under the "Machine Setting" attribute, then the machine's MachineSettings
    ''' value for it. If several rows match, the last one read wins. No row, or any exception, gives
    ''' False.
    ''' </summary>
    Public Function IsMachineResetLimitOnSunday(ipStr As String) As Boolean
        Dim selectedMachineNo As Integer
        selectedMachineNo = GetMachineNo(ipStr)
        Dim ret As Boolean = False

        'SQL open
        Dim con As String
        Dim connection As SqlConnection
        Dim command As SqlCommand
        Dim reader As SqlDataReader
        Dim query As String = "select  MachineSettings.Value from Attributes, AttributeValues, MachineSettings where"
        query &= " AttributeValues.Value = 'Reset Item Per Week on Sunday' And"
        query &= " Attributes.Name = 'Machine Setting' And"
        query &= " Attributes.AttributeNo = AttributeValues.AttributeNo And"
        query &= " MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo And"
        query &= " MachineSettings.MachineNo = @MachineNo"

        'Get the database connection string
        con = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        connection = New SqlConnection(con)


        Try
            connection.Open()
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@MachineNo", selectedMachineNo)
            reader = command.ExecuteReader()
            While (reader.Read())
                ' The setting is stored as text and converted to Boolean here. A value that cannot
                ' convert throws, and the Catch below turns that into False.
                ret = reader("Value")
                log.DebugFormat("isResetOnSunday: {0}", reader("Value"))
            End While
            reader.Close()
            connection.Close()

        Catch ex As Exception
            ' Unlike the other query methods, this one logs the failure at debug level and returns
            ' False instead of rethrowing. A database outage therefore reads as "no Sunday reset".
            Dim msg As String = "Connection to database failed."
            log.DebugFormat(msg + ": {0}", ex)
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' This function checks if machine is active or not.
    ''' </summary>
    Public Function IsMachineValid(ByVal ipStr As String) As Boolean
        ' True when at least one machine with this IP has Active = 1. Passing 1 as a parameter
        ' keeps the same test as GetMachineNo's literal.
        Dim ret As Boolean = False

        'SQL open
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim query As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Dim count As Integer = 0

        Try
            connection.Open()
            query = "SELECT COUNT(*) from Machines WHERE Machines.IP = @MachineIP AND Machines.Active = @MachineActive "
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@MachineIP", ipStr)
            command.Parameters.AddWithValue("@MachineActive", 1)
            count = Convert.ToInt32(command.ExecuteScalar())
            If count > 0 Then
                ret = True
            End If
            connection.Close()

        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' True when the card Id is active and assigned to the machine at this IP through MachineCards.
    ''' The machine's own Active flag is not checked here.
    ''' </summary>
    Public Function isCardValid(ByVal ipStr As String, ByVal id As String) As Boolean
        Dim ret As Boolean = False

        'SQL open
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim query As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Dim count As Integer = 0

        Try
            connection.Open()
            ' Inner joins drop any MachineCards row whose machine or card no longer exists, so
            ' such assignments do not count.
            query = "SELECT COUNT(*) from MachineCards INNER JOIN Machines on Machines.MachineNo = MachineCards.MachineNo INNER JOIN Cards on Cards.CardNo = MachineCards.CardNo WHERE Machines.IP = @MachineIP AND Cards.Id = @CardID AND Cards.Active = @CardActive "
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@MachineIP", ipStr)
            command.Parameters.AddWithValue("@CardID", id)
            command.Parameters.AddWithValue("@CardActive", 1)
            count = Convert.ToInt32(command.ExecuteScalar())
            If count > 0 Then
                ret = True
            End If
            connection.Close()

        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Checks a job path built from up to three levels joined by "&gt;". Level 1 or 2 is valid when
    ''' the exact path exists as an active job or has an active child path below it. Level 3 must
    ''' match exactly. Any other jobindex returns False, and Finally still closes the connection.
    ''' </summary>
    Public Function IsJobValid(ByVal jobindex As Integer, ByVal job1 As String, ByVal job2 As String, ByVal job3 As String) As Boolean
        Dim ret As Boolean = False

        'SQL open
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim query1, query2 As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Dim count As Integer = 0
        Dim strJob1 As String = ""
        Dim strJob2 As String = ""

        query1 = "select COUNT(*) from Jobs where Job = @Job AND Active = 1 "

        query2 = "select COUNT(*) from Jobs where Job LIKE @Job1 AND Active = 1 "

        Try
            connection.Open()

            command = New SqlCommand(query1, connection)
            ' The same command object, built from query1, serves the exact-match test in every
            ' case, with @Job set per case.
            Select Case jobindex
                Case 1
                    command.Parameters.AddWithValue("@Job", job1)
                    count = Convert.ToInt32(command.ExecuteScalar())
                    If count > 0 Then
                        ret = True
                    End If

                    ' The LIKE pattern adds ">%", so job1 "A" matches "A>B" and "A>B>C" but not
                    ' "AB". The exact test above covers "A" itself.
                    command = New SqlCommand(query2, connection)
                    command.Parameters.AddWithValue("@Job1", job1 & ">%")

                    count = Convert.ToInt32(command.ExecuteScalar())
                    If count > 0 Then
                        ret = True
                    End If

                Case 2
                    ' For job1 "A" and job2 "B", the exact path is "A>B" and the prefix test looks
                    ' for "A>B>%".
                    strJob1 = job1 & ">" & job2
                    command.Parameters.AddWithValue("@Job", strJob1)
                    count = Convert.ToInt32(command.ExecuteScalar())
                    If count > 0 Then
                        ret = True
                    End If

                    command = New SqlCommand(query2, connection)
                    command.Parameters.AddWithValue("@Job1", strJob1 & ">%")
                    count = Convert.ToInt32(command.ExecuteScalar())
                    If count > 0 Then
                        ret = True
                    End If

                ' Level 3 has no prefix test, so a three-level path counts only when it exists as
                ' an active job.
                Case 3
                    strJob1 = job1 & ">" & job2 & ">" & job3
                    command.Parameters.AddWithValue("@Job", strJob1)
                    count = Convert.ToInt32(command.ExecuteScalar())
                    If count > 0 Then
                        ret = True
                    End If
                Case Else
                    Return False
            End Select

            connection.Close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Decides whether a card may vend from a bin restricted to a group. A bin whose GroupNo is 0
    ''' or missing allows anyone. Otherwise the card must belong, through Users and GroupUsers, to
    ''' the bin's group. selectionNo must parse as an integer, or Convert.ToInt32 throws.
    ''' </summary>
    Public Function IsGroupValid(ByVal ipStr As String, ByVal cardId As String, ByVal selectionNo As String) As Boolean
        Dim ret As Boolean = False

        'SQL open
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim query1, query2 As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Dim found As Integer = 0
        Dim selectionCount As Integer = 0
        Dim machNo As Integer = GetMachineNo(ipStr)
        Dim groupNo As Integer = 0

        query1 = "select GroupNo from MachineBins where machineNo = @machineNo AND Bin = @Bin "

        query2 = "select COUNT(*) from MachineBins LEFT JOIN Groups on Groups.GroupNo = MachineBins.GroupNo LEFT JOIN GroupUsers on Groups.GroupNo = GroupUsers.GroupNo LEFT JOIN Users on Users.UserNo = GroupUsers.UserNo LEFT JOIN Cards on Cards.CardNo = Users.CardNo WHERE machineNo = @machineNo AND Bin = @Bin AND Cards.Id = @Id "

        Try
            connection.Open()

            command = New SqlCommand(query1, connection)
            command.Parameters.AddWithValue("@Bin", Convert.ToInt32(selectionNo))
            command.Parameters.AddWithValue("@machineNo", machNo)
            ' The variable holds the bin's GroupNo. No matching bin row gives Nothing, which
            ' converts to 0 and so takes the "no group" path.
            selectionCount = Convert.ToInt32(command.ExecuteScalar())

            If selectionCount = 0 Then
                ' No group assigned to this bin.  Allow vending.
                ret = True
            Else
                command = New SqlCommand(query2, connection)
                command.Parameters.AddWithValue("@Bin", Convert.ToInt32(selectionNo))
                command.Parameters.AddWithValue("@machineNo", machNo)
                command.Parameters.AddWithValue("@Id", cardId)
                found = Convert.ToInt32(command.ExecuteScalar())
                ' Only a count of exactly 1 allows vending. A card that maps through the joins to
                ' no row, or to more than one, is refused.
                If found = 1 Then
                    ret = True
                End If
            End If

            connection.Close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Returns the supervisor flag of the user who owns the card. An unknown card gives Nothing
    ''' from ExecuteScalar, which Convert.ToBoolean treats as False. A card with no user gives
    ''' DBNull, which the test skips, so the result is also False.
    ''' </summary>
    Public Function IsSupervisor(ByVal cardId As String) As Boolean
        Dim ret As Boolean = False
        Dim result As Object
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim cmdString As String
        Dim connection As New SqlConnection(con)
        cmdString = "SELECT supervisor FROM Cards  LEFT JOIN Users ON Cards.CardNo = Users.CardNo WHERE Cards.Id = @CardId "
        Try
            connection.Open()

            Dim command As SqlCommand = New SqlCommand(cmdString, connection)
            command.Parameters.AddWithValue("@CardId", cardId)
            result = command.ExecuteScalar()
            ' With several users on one card, ExecuteScalar reads only the first row's flag.
            If Not IsDBNull(result) Then
                ret = Convert.ToBoolean(result)
            End If



            connection.Close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Applies the bin's per-day and per-week item limits to this card. It counts Transactions
    ''' rows, one per vend, rather than summing Quantity. A bin with LimitVending off, or with no
    ''' MachineBins row, always passes. A limit of 0 means no limit for that period.
    ''' </summary>
    Public Function IsLimitVendingValid(ipStr As String, cardId As String, selectionNo As String) As Boolean
        Dim ret As Boolean = False

        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim cmdString, cmdString2 As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Dim found As Integer = 0
        Dim reader As SqlDataReader
        Dim machNo As Integer = GetMachineNo(ipStr)
        Dim nLimitPerDay As Integer = 0
        Dim nLimitPerWeek As Integer = 0
        Dim limitVending As Boolean = False
        Dim isResetOnSunday As Boolean = False

        cmdString = "select LimitVending, ItemPerDay, ItemPerWeek  from MachineBins where machineNo = @machineNo AND Bin = @Bin "
        cmdString2 = "select count(*) from Transactions LEFT JOIN Cards on Transactions.CardNo = Cards.CardNo WHERE machineNo = @machineNo AND Bin = @Bin AND Cards.Id = @Id AND TransactionDT >= @startDate AND TransactionDT < @endDate "

        ' Called before this method opens its connection, and it uses its own connection. A
        ' failure inside it is swallowed and treated as no Sunday reset.
        isResetOnSunday = IsMachineResetLimitOnSunday(ipStr)

        Try
            connection.Open()

            command = New SqlCommand(cmdString, connection)
            command.Parameters.AddWithValue("@MachineNo", machNo)
            command.Parameters.AddWithValue("@Bin", selectionNo)

            reader = command.ExecuteReader()
            ' The loop keeps the last row read. Normally a machine has only one row per bin.
            While (reader.Read())
                limitVending = reader("LimitVending")
                nLimitPerDay = reader("ItemPerDay")
                nLimitPerWeek = reader("ItemPerWeek")
                log.DebugFormat("limitVending: {0}", limitVending)
                log.DebugFormat("limitPerDay: {0}", nLimitPerDay)
                log.DebugFormat("limitPerWeek: {0}", nLimitPerWeek)
            End While
            reader.Close()

            ' The Return inside Try still runs Finally, which closes the connection again. That
            ' second Close does nothing.
            If Not limitVending Then
                connection.Close()
                ret = True
                Return ret
            End If

            'check vending limit per day


            command = New SqlCommand(cmdString2, connection)
            command.Parameters.AddWithValue("@MachineNo", machNo)
            command.Parameters.AddWithValue("@Bin", Convert.ToInt32(selectionNo))
            command.Parameters.AddWithValue("@Id", cardId)
            command.Parameters.AddWithValue("@startDate", DateTime.Now.Date)
            command.Parameters.AddWithValue("@endDate", DateTime.Now.AddDays(1).Date)
            found = Convert.ToInt32(command.ExecuteScalar())

            ' Example: ItemPerDay 2 with one vend today allows the vend, while two vends today
            ' leaves ret False. The window runs from midnight today up to midnight tomorrow.
            If found < nLimitPerDay Then
                ret = True
            End If

            ' A per-day limit of 0 turns the daily check off, even when vends were counted.
            If nLimitPerDay = 0 Then
                ret = True
            End If

            'check vending limit per week
            command = New SqlCommand(cmdString2, connection)
            command.Parameters.AddWithValue("@MachineNo", machNo)
            command.Parameters.AddWithValue("@Bin", Convert.ToInt32(selectionNo))
            command.Parameters.AddWithValue("@Id", cardId)

            ' Weekday with FirstDayOfWeek.Sunday gives Sunday 1 through Saturday 7. On a Wednesday
            ' it returns 4, and AddDays(1 - 4) steps back to the Sunday that started the week.
            If isResetOnSunday Then
                command.Parameters.AddWithValue("@startDate", DateTime.Now.AddDays(1 - Weekday(DateTime.Now, FirstDayOfWeek.Sunday)).Date)
                command.Parameters.AddWithValue("@endDate", DateTime.Now.AddDays(1).Date)
            Else
                ' Without the Sunday reset, the window is a rolling seven days: the six days
                ' before today plus today.
                command.Parameters.AddWithValue("@startDate", DateTime.Now.AddDays(-6).Date)
                command.Parameters.AddWithValue("@endDate", DateTime.Now.AddDays(1).Date)
            End If

            found = Convert.ToInt32(command.ExecuteScalar())

            ' The weekly check can only refuse. Example: ItemPerWeek 5 with 5 vends in the window
            ' refuses the vend even if the daily check passed. Because it cannot turn ret back to
            ' True, a failed daily check stands.
            If nLimitPerWeek <> 0 Then
                If found >= nLimitPerWeek Then
                    ret = False
                End If
            End If

            connection.Close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' checks if the products is allowed to vend or not
    ''' </summary>
    Public Function IsProductVendingLimitValid(ipStr As String, cardId As String, selectionNo As String) As Integer
        ' Returns 0 when no product vending limit blocks the vend. Otherwise it returns the
        ' ProductVendingLimitNo of the first active rule whose total is reached. Rules are checked
        ' in three passes: those for everyone, then those for the card's user, then those for the
        ' card's groups. A rule with machineNo 0 applies on every machine.
        Dim ProductVendingLimitNo As Integer = 0

        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim cmdString As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Dim found As Integer = 0
        Dim reader As SqlDataReader
        Dim machNo As Integer = GetMachineNo(ipStr)
        Dim strGroupNos As String = ""
        Dim nGroupCount As Integer = 0
        Dim ProductNo As Integer = 0
        Dim nUserNo As Integer = 0
        Dim nCardNo As Integer = 0
        Dim strStartDate As String = ""
        Dim strEndDate As String = ""
        Dim nReturnLimitTransactionNo As Integer = 0
        Dim currentDate As DateTime = DateTime.Now
        Dim currentMonth As Date = New DateTime(currentDate.Year, currentDate.Month, 1)
        Dim nTransactionCnt As Integer = 0

        Try

            cmdString = "SELECT GroupNo, Users.UserNo As UserNo, Cards.CardNo As CardNo from Cards LEFT JOIN Users on Users.CardNo = Cards.CardNo LEFT JOIN GroupUsers on GroupUsers.UserNo = Users.UserNo WHERE Cards.Id = @Id "

            connection.Open()
            command = New SqlCommand(cmdString, connection)
            command.Parameters.AddWithValue("@Id", cardId)
            reader = command.ExecuteReader()
            ' One row comes back per group the card's user belongs to. UserNo and CardNo repeat on
            ' each row. GroupNo is NULL when the user has no groups, and UserNo is NULL when the
            ' card has no user.
            While (reader.Read())
                If Not IsDBNull(reader("UserNo")) Then
                    nUserNo = reader("UserNo")
                End If

                nCardNo = reader("CardNo")

                If Not IsDBNull(reader("GroupNo")) Then
                    ' nGroupCount counts rows rather than groups that were added, so a NULL
                    ' GroupNo on the first row still moves later groups onto the ", " branch.
                    If nGroupCount = 0 Then
                        strGroupNos = reader("GroupNo").ToString()
                    Else
                        strGroupNos = strGroupNos & ", " & reader("GroupNo").ToString()
                    End If
                End If
                nGroupCount = nGroupCount + 1
            End While
            log.DebugFormat("UserNo: {0}", nUserNo)
            log.DebugFormat("GroupNo: {0}", strGroupNos)
            reader.Close()

            'find product no in machine bin
            cmdString = "SELECT ProductNo from MachineBins WHERE MachineNo = @MachineNo AND Bin = @Bin "
            command = New SqlCommand(cmdString, connection)
            command.Parameters.AddWithValue("@MachineNo", machNo)
            command.Parameters.AddWithValue("@Bin", Convert.ToInt32(selectionNo))
            ' A bin with no product gives ProductNo 0, and the rule queries then look for rules on
            ' product 0.
            ProductNo = Convert.ToInt32(command.ExecuteScalar())

            'check no user no group 
            cmdString = "SELECT * FROM ProductVendingLimits WHERE Active = 1 AND ProductNo = @ProductNo AND UserNo = 0 AND IsGroup = 0 "
            ' Rules for everyone have UserNo 0 and IsGroup 0, and they are checked before any
            ' personal or group rule.
            command = New SqlCommand(cmdString, connection)
            command.Parameters.AddWithValue("@ProductNo", ProductNo)
            reader = command.ExecuteReader()
            While (reader.Read())
                ' Rules for a different machine are skipped. A rule with machineNo 0 falls through
                ' to the count below.
                If reader("machineNo") <> 0 And machNo <> reader("machineNo") Then
                    log.DebugFormat("Rule is not for this machine.  Rule MachineNo : {0}", reader("machineNo"))
                    Continue While
                Else
                    ' GetTransactionCount opens its own connection. This connection still has the
                    ' rule reader open, and a second command cannot run on it while the reader is
                    ' open.
                    nTransactionCnt = GetTransactionCount(reader("machineNo"), ProductNo, nCardNo, reader("PeriodType"), reader("LimitPeriod"))
                    log.DebugFormat("transactionCount: {0}", nTransactionCnt)
                    log.DebugFormat("LimitAmount: {0}", reader("LimitAmount"))
                    log.DebugFormat("ProductVendingLimitNo: {0}", reader("ProductVendingLimitNo"))

                    ' The limit is reached when the summed quantity equals or passes LimitAmount.
                    ' Example: LimitAmount 3 with 3 items in the period blocks the vend and
                    ' returns this rule's number.
                    If nTransactionCnt >= reader("LimitAmount") Then
                        ProductVendingLimitNo = reader("ProductVendingLimitNo")
                        reader.Close()
                        connection.Close()
                        Return ProductVendingLimitNo
                    End If
                End If

            End While
            reader.Close()

            'check user no
            cmdString = "SELECT * FROM ProductVendingLimits WHERE Active = 1 AND ProductNo = @ProductNo AND IsGroup = 0 AND UserNo = @UserNo "
            ' When the card has no user, nUserNo stays 0, so this pass matches the UserNo = 0
            ' rules already checked above.
            command = New SqlCommand(cmdString, connection)
            command.Parameters.AddWithValue("@ProductNo", ProductNo)
            command.Parameters.AddWithValue("@UserNo", nUserNo)
            reader = command.ExecuteReader()
            While (reader.Read())
                If reader("machineNo") <> 0 And machNo <> reader("machineNo") Then
                    log.DebugFormat("Rule is not for this machine.  Rule MachineNo : {0}", reader("machineNo"))
                    Continue While
                Else
                    nTransactionCnt = GetTransactionCount(reader("machineNo"), ProductNo, nCardNo, reader("PeriodType"), reader("LimitPeriod"))
                    log.DebugFormat("transactionCount: {0}", nTransactionCnt)
                    log.DebugFormat("LimitAmount: {0}", reader("LimitAmount"))
                    log.DebugFormat("ProductVendingLimitNo: {0}", reader("ProductVendingLimitNo"))

                    If nTransactionCnt >= reader("LimitAmount") Then
                        ProductVendingLimitNo = reader("ProductVendingLimitNo")
                        reader.Close()
                        connection.Close()
                        Return ProductVendingLimitNo
                    End If
                End If
            End While
            reader.Close()

            ' The group numbers are joined into the IN list as text, for example "4, 9". When the
            ' user has no groups, the list is empty and this pass is skipped.
            If strGroupNos <> "" Then
                'checks group limit
                cmdString = "SELECT * FROM ProductVendingLimits WHERE Active = 1 AND ProductNo = @ProductNo AND IsGroup = 1 AND GroupNo in ( " & strGroupNos & " )"
                command = New SqlCommand(cmdString, connection)
                command.Parameters.AddWithValue("@ProductNo", ProductNo)
                reader = command.ExecuteReader()
                While (reader.Read())
                    If reader("machineNo") <> 0 And machNo <> reader("machineNo") Then
                        log.DebugFormat("Rule is not for this machine.  Rule MachineNo : {0}", reader("machineNo"))
                        Continue While
                    Else
                        nTransactionCnt = GetTransactionCount(reader("machineNo"), ProductNo, nCardNo, reader("PeriodType"), reader("LimitPeriod"))
                        log.DebugFormat("transactionCount: {0}", nTransactionCnt)
                        log.DebugFormat("LimitAmount: {0}", reader("LimitAmount"))
                        log.DebugFormat("ProductVendingLimitNo: {0}", reader("ProductVendingLimitNo"))

                        If nTransactionCnt >= reader("LimitAmount") Then
                            ProductVendingLimitNo = reader("ProductVendingLimitNo")
                            reader.Close()
                            connection.Close()
                            Return ProductVendingLimitNo
                        End If
                    End If
                End While
            End If
            reader.Close()

            connection.Close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            ' By this point the reader may already be closed. Closing a closed SqlDataReader again
            ' has no effect.
            If reader IsNot Nothing Then reader.Close()
            connection.Close()
        End Try
        ' Reached after all three passes find no rule whose limit is reached, so 0 means the vend
        ' is allowed.
        Return 0
    End Function

    ''' <summary>
    ''' Sums Quantity of this card's transactions for one product, from a start date set by the
    ''' period type up to midnight tomorrow. A machineNo of 0 drops the machine filter. No matching
    ''' rows gives a NULL sum, which returns 0.
    ''' </summary>
    Public Function GetTransactionCount(ByVal machineNo As Integer, ByVal ProductNo As Integer, ByVal CardNo As Integer, ByVal PeriodType As String, ByVal LimitPeriod As String) As Integer
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim cmdString As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand
        Dim found As Integer = 0
        Dim nTransactionCnt As Integer = 0
        Dim strStartDate As String = ""
        Dim strEndDate As String = ""
        Dim currentDate As DateTime = DateTime.Now
        Dim currentMonth As Date = New DateTime(currentDate.Year, currentDate.Month, 1)

        ' For a machine-wide rule, the machine filter is left out, so vends of this product on any
        ' machine count.
        If machineNo = 0 Then
            cmdString = "SELECT sum(Quantity) FROM Transactions WHERE CardNo = @CardNo AND ProductNo = @ProductNo AND TransactionDT >= @startDate AND TransactionDT < @endDate "
        Else
            cmdString = "SELECT sum(Quantity) FROM Transactions WHERE CardNo = @CardNo AND ProductNo = @ProductNo AND MachineNo = @MachineNo AND TransactionDT >= @startDate AND TransactionDT < @endDate "
        End If

        ' PeriodType is trimmed and upper-cased first, so " w" acts as "W". LimitPeriod is a
        ' string, converted to a number implicitly in the date arithmetic below.
        Select Case PeriodType.Trim().ToUpper()
            Case "W"
                ' "W" starts on a Sunday: the current week's Sunday, moved back (LimitPeriod - 1)
                ' whole weeks. On a Wednesday with LimitPeriod 2, the offset is 1 - 4 - 7 = -10
                ' days, which lands on the previous week's Sunday.
                strStartDate = DateTime.Now.AddDays(1 - Weekday(DateTime.Now, FirstDayOfWeek.Sunday) - (LimitPeriod - 1) * 7).Date
            Case "M"
                ' "M" starts on the first day of a month, LimitPeriod - 1 months back. LimitPeriod
                ' 3 in mid-March starts on the first of January.
                currentMonth = (New DateTime(currentDate.Year, currentDate.Month, 1).AddMonths(-LimitPeriod + 1))
                strStartDate = currentMonth.Date
            Case "D"
                ' "D" counts LimitPeriod calendar days including today, so LimitPeriod 1 means
                ' today only.
                strStartDate = DateTime.Now.AddDays(-LimitPeriod + 1).Date
            Case Else
                ' An unknown period type falls back to today only.
                strStartDate = DateTime.Now.Date
        End Select

        ' The end bound is exclusive, midnight at the start of tomorrow, so every vend made today
        ' counts.
        strEndDate = DateTime.Now.AddDays(1).Date

        Try
            connection.Open()
            command = New SqlCommand(cmdString, connection)
            command.Parameters.AddWithValue("@ProductNo", ProductNo)
            command.Parameters.AddWithValue("@CardNo", CardNo)
            If machineNo > 0 Then
                command.Parameters.AddWithValue("@MachineNo", machineNo)
            End If
            command.Parameters.AddWithValue("@startDate", strStartDate)
            command.Parameters.AddWithValue("@endDate", strEndDate)
            log.DebugFormat("ProductNo: {0}", ProductNo)
            log.DebugFormat("CardNo: {0}", CardNo)
            log.DebugFormat("MachineNo: {0}", machineNo)
            log.DebugFormat("startDate: {0}", strStartDate)
            log.DebugFormat("endDate: {0}", strEndDate)
            log.DebugFormat("PeriodType: {0}", PeriodType)
            Dim result As Object = command.ExecuteScalar()
            ' SUM over no rows returns DBNull rather than 0. The check keeps the count at 0 in
            ' that case.
            If Not IsDBNull(result) Then
                nTransactionCnt = Convert.ToInt32(result)
            End If

            connection.Close()

        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            nTransactionCnt = 9999
            Throw ex
        Finally
            connection.Close()
        End Try

        Return nTransactionCnt
    End Function

    ''' <summary>
    ''' True when an active card has this Id and exactly this PIN value. The comparison happens in
    ''' SQL, using the column's collation.
    ''' </summary>
    Public Function IsPINValid(ByVal id As String, ByVal pin As String) As Boolean
        Dim ret As Boolean = False

        'SQL open
        Dim con As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim query As String
        Dim connection As New SqlConnection(con)
        Dim command As SqlCommand

        Dim count As Integer = 0

        Try
            connection.Open()
            query = "select COUNT(*) from Cards where Active = 1 AND Id = @CardID AND PIN = @CardPIN "
            command = New SqlCommand(query, connection)
            command.Parameters.AddWithValue("@CardID", id)
            command.Parameters.AddWithValue("@CardPIN", pin)
            count = Convert.ToInt32(command.ExecuteScalar())
            If count > 0 Then
                ret = True
            End If
            connection.Close()

        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            connection.Close()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Looks up an attribute's number by name in the cached Attributes table, giving -1 when no row
    ''' has that name. It reads only the cache, so attributes added after the last Fill_All are not
    ''' seen.
    ''' </summary>
    Public Function GetAttributeNo(ByVal attribute As String) As Integer
        Dim ret As Integer = -1

        SyncLock dataLocker

            ' The name is escaped because DataTable.Select takes a filter expression, where a bare
            ' single quote would end the literal.
            Dim row = theDS.Attributes.Select(String.Format("[Name] = '{0}'", EscapeFilterValue(attribute))).FirstOrDefault()

            If row IsNot Nothing Then
                ret = Convert.ToInt32(row("AttributeNo"))
            End If

        End SyncLock

        Return ret
    End Function

    ''' <summary>
    ''' Resolves the number of a named value under a named attribute from the cache, for example a
    ''' status text under "Machine Status". It gives -1 when either the attribute or the value is
    ''' not found.
    ''' </summary>
    Public Function GetAttributeValueNo(ByVal attribute As String, ByVal attributeValue As String) As Integer
        Dim ret As Integer = -1

        SyncLock classLocker

            ' This call takes dataLocker while classLocker is held, the same
            ' classLocker-then-dataLocker order as Fill_All.
            Dim attributeNo = GetAttributeNo(attribute)
            If attributeNo > -1 Then
                Dim row = theDS.AttributeValues.Select(String.Format("[AttributeNo]={0} AND [Value]='{1}'", attributeNo, EscapeFilterValue(attributeValue))).FirstOrDefault()
                If row IsNot Nothing Then
                    ret = Convert.ToInt32(row("AttributeValueNo"))
                End If
            End If

        End SyncLock

        Return ret
    End Function

    ''' <summary>
    ''' Returns the text of the first cached value under the named attribute, or an empty string
    ''' when there is none. With several values, the first row Select returns is used.
    ''' </summary>
    Public Function GetAttributeValue(ByVal attribute As String) As String
        Dim ret As String = ""

        SyncLock classLocker

            Dim attributeNo = GetAttributeNo(attribute)
            If attributeNo > -1 Then
                ' Only the attribute number filters here. Which value comes first depends on the
                ' order of the table's rows.
                Dim row = theDS.AttributeValues.Select(String.Format("[AttributeNo]={0}", attributeNo)).FirstOrDefault()
                If row IsNot Nothing Then
                    ret = Convert.ToString(row("Value"))
                End If
            End If

        End SyncLock

        Return ret
    End Function

    ''' <summary>
    ''' Retrieves the values from the attributes whose parent values is passed as parameter.
    ''' </summary>
    Public Function GetAttributeValueChildren(ByVal attributeValue As String) As List(Of String)
        ' Refreshes the cache, then returns the Value text of every AttributeValues row whose
        ' parent is the first row with the given text. Unknown text gives an empty list.
        Dim ret As New List(Of String)

        SyncLock AddTransactionLocker

            'Update the DataSet
            Fill_All()

            ' The match is by text alone across all attributes, so when two attributes share a
            ' value text, the first row found decides which children come back.
            Dim row = theDS.AttributeValues.Select(String.Format("[Value] = '{0}' ", attributeValue.Replace("'", "''"))).FirstOrDefault()

            If row IsNot Nothing Then
                Dim parentid As Integer = Convert.ToInt32(row("AttributeValueNo"))
                ' Children are linked by ParentAttributeValueNo, and they come back in the order
                ' Select returns them.
                Dim rows As PRIDALINDataSet.AttributeValuesRow() = theDS.AttributeValues.Select(String.Format("[ParentAttributeValueNo]={0}", parentid))

                If rows IsNot Nothing Then
                    For Each row2 In rows
                        ret.Add(row2.Value)
                    Next
                End If
            End If
        End SyncLock

        Return ret
    End Function


    ''' <summary>
    ''' Sets a cached machine's StatusNo to the "Machine Status" value matching the status text,
    ''' then saves the Machines table. An unknown machine Id changes nothing.
    ''' </summary>
    Public Sub UpdateMachineStatus(ByVal machineId As String, ByVal status As String)

        Dim row As PRIDALINDataSet.MachinesRow
        SyncLock classLocker
            row = CType(theDS.Machines.Select(String.Format("[Id]='{0}'", EscapeFilterValue(machineId))).FirstOrDefault(), PRIDALINDataSet.MachinesRow)
        End SyncLock
        If row IsNot Nothing Then
            ' Unknown status text makes GetAttributeValueNo return -1, and that -1 is stored as
            ' StatusNo.
            row.StatusNo = GetAttributeValueNo("Machine Status", status)
            row.LastModified = DateTime.Now
            ' Update_Machines saves every pending change in the Machines table, not only this row.
            Update_Machines()
        End If

    End Sub

    ''' <summary>
    ''' Updates machine status extension
    ''' </summary>
    Public Sub UpdateMachineStatusExt(ByVal machineId As String, ByVal statusExt As String)

        ' Updates a cached machine's firmware text from a status string, then saves Machines. Only
        ' this row's Firmware and LastModified are changed.
        Dim row As PRIDALINDataSet.MachinesRow
        SyncLock classLocker
            row = CType(theDS.Machines.Select(String.Format("[Id]='{0}'", EscapeFilterValue(machineId))).FirstOrDefault(), PRIDALINDataSet.MachinesRow)
        End SyncLock
        If row IsNot Nothing Then
            ' Nothing or an empty string clears Firmware. Any length other than 18 leaves Firmware
            ' as it was, but LastModified still changes and the row is still saved.
            If statusExt Is Nothing Or String.Empty.Equals(statusExt) Then
                row.Firmware = String.Empty
            ElseIf statusExt.Length = 18 Then
                ' Joins the 17th and 18th characters with a dot, so a status string ending in "23"
                ' gives firmware "2.3".
                row.Firmware = String.Format("{0}.{1}", statusExt.Substring(16, 1), statusExt.Substring(17, 1))
            End If
            row.LastModified = DateTime.Now
            Update_Machines()
        End If

    End Sub

    'Key of product with 1 or 2 digits
    '0 => 10 -> 1st bin TRD375
    '1 => 11 
    '2 => 12 
    '3 => 13
    'Key of product with 3 digits
    '100 => 900 -> 1st bin TRH335UP
    '101 => 901
    '102 => 902
    '103 => 903

    ''' <summary>
    ''' In the current implementation, product code (over serial), product codes over 99 associated with bin by adding 800, with the smaller posting by adding 10.  
    ''' </summary>
    Public Function ConvertProductCodeToBinNo(ByVal productCodeStr As String) As Integer
        ' Text that does not parse as an integer gives bin 0. For example, "042" parses to 42 and
        ' becomes bin 52, and "105" becomes bin 905.
        Dim ret = 0
        Dim i As New Integer
        ' TryParse accepts a leading minus sign, so "-5" parses to -5 and takes the under-100
        ' branch, giving 5.
        If Integer.TryParse(productCodeStr, i) Then
            If i < 100 Then
                ret = i + 10
            Else
                ret = i + 800
            End If
        End If

        Return ret
    End Function

    ''' <summary>
    ''' The new AddTransactions method can accept multiple transactions (from SP90)
    ''' </summary>
    Public Sub AddTransactions(ByVal machineId As String, ByVal transactions As List(Of String))
        ' Each entry must be exactly 30 characters, or it is skipped without notice. The rows are
        ' built in the cache and saved at the end. The machine, card and bin must already be in
        ' the cached tables, because lookups use DataTable.Select and take element (0), which
        ' throws when nothing matches.
        If transactions.Count > 0 Then
            SyncLock AddTransactionLocker
            SyncLock classLocker
            For Each transaction In transactions
                ' Field layout by position: characters 0-9 hold the card Id; 10-11 day, 12-13
                ' month, 14-15 year after 2000, 16-17 hour, 18-19 minute, 20-21 second; 25-27 the
                ' product code.
                If transaction.Length = 30 Then
                    Dim trans = theDS.Transactions.NewTransactionsRow
                    ' A two-digit year is added to 2000, so "07" means 2007. Out-of-range parts
                    ' make the DateTime constructor throw, which ends the whole batch.
                    trans.TransactionDT = New DateTime(Convert.ToInt32(transaction.Substring(14, 2)) + 2000, Convert.ToInt32(transaction.Substring(12, 2)), Convert.ToInt32(transaction.Substring(10, 2)), Convert.ToInt32(transaction.Substring(16, 2)), Convert.ToInt32(transaction.Substring(18, 2)), Convert.ToInt32(transaction.Substring(20, 2)))
                    ' The machine is looked up by its Id text in the cache, not by IP as
                    ' AddTransaction does.
                    trans.MachineNo = theDS.Machines.Select(String.Format("Id='{0}'", EscapeFilterValue(machineId)))(0)("MachineNo")
                    trans.CardNo = theDS.Cards.Select(String.Format("Id='{0}'", EscapeFilterValue(transaction.Substring(0, 10))))(0)("CardNo")
                    ' The three-digit product code goes through ConvertProductCodeToBinNo, so code
                    ' "105" resolves to bin 905 for the MachineBins lookup.
                    trans.Bin = Me.ConvertProductCodeToBinNo(transaction.Substring(25, 3))
                    trans.ProductNo = theDS.MachineBins.Select(String.Format("MachineNo={0} AND Bin={1}", trans.MachineNo, trans.Bin))(0)("ProductNo")
                    trans.Quantity = 1
                    trans.LastModified = DateTime.Now

                    'decrement the quantity in bin inventory
                    Dim productRow As PRIDALINDataSet.ProductsRow = Me.PRIDALINDataSet.Products.Select(String.Format("ProductNo={0}", trans.ProductNo))(0)
                    ' The stock counts are lowered in the cached rows, unlike AddTransaction's
                    ' direct SQL. They are saved by Update_Products and Update_MachineBins below.
                    Dim currentQty = productRow.CurrentQty - 1
                    productRow.CurrentQty = currentQty
                    productRow.LastModified = DateTime.Now

                    'decrement the quantity in machine bins
                    Dim machineBinRow As PRIDALINDataSet.MachineBinsRow = Me.PRIDALINDataSet.MachineBins.Select(String.Format("MachineNo={0} AND Bin={1}", trans.MachineNo, trans.Bin))(0)
                    currentQty = machineBinRow.CurrentQty - 1
                    machineBinRow.CurrentQty = currentQty
                    machineBinRow.LastModified = DateTime.Now

                    ' The new row gets a negative temporary TransactionNo from Init's seed, and
                    ' the database assigns the real key when Update_Transactions runs.
                    theDS.Transactions.Rows.Add(trans)

                End If
            Next

            ' Saves happen only after the whole list is processed. An exception partway through
            ' skips all three calls, and the earlier in-memory changes stay pending in the cache.
            Update_MachineBins()
            Update_Products()
            Update_Transactions()
            End SyncLock
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Changes the DataSet schema so new cached rows work with database-assigned keys, and so key
    ''' changes flow from parent rows to their children.
    ''' </summary>
    Private Sub Init()
        SyncLock AddTransactionLocker
            SyncLock classLocker

                ' Init runs only from the constructor. A DataSet assigned later through the
                ' PRIDALINDataSet property does not get these key and constraint settings.
                For Each table As DataTable In theDS.Tables
                    ' A seed and step of -1 give new rows keys -1, -2, -3 and so on. These cannot
                    ' clash with the positive keys already loaded from the database.
                    For Each column As DataColumn In table.PrimaryKey
                        column.AutoIncrementSeed = -1
                        column.AutoIncrementStep = -1
                    Next
                Next

                For Each relation As DataRelation In theDS.Relations
                    'Rebuild the foreign key constraints
                    'Solves the problem "ForeignKeyConstraint EnforceConstraints can only be modified when DataSet.EnforceConstraints is false."
                    Dim fkc As New ForeignKeyConstraint(relation.RelationName, relation.ParentColumns, relation.ChildColumns)
                    ' Cascade on update lets a parent's key change flow to its child rows, such as
                    ' a temporary negative key replaced by the one the database assigns.
                    fkc.UpdateRule = Rule.Cascade
                    fkc.DeleteRule = Rule.None
                    fkc.AcceptRejectRule = AcceptRejectRule.None
                    ' The relation name becomes the constraint name. The new constraint is put in
                    ' the child table in place of the existing one, with the rules set above.
                    relation.ChildTable.Constraints.Remove(fkc)
                    relation.ChildTable.Constraints.Add(fkc)
                Next

            End SyncLock
        End SyncLock

    End Sub

    ''' <summary>
    ''' Doubles single quotes for DataTable.Select literals, so a'b becomes a''b. Nothing gives an
    ''' empty string, so the filter still parses.
    ''' </summary>
    Private Shared Function EscapeFilterValue(ByVal value As String) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs LogDataTableErrors over every table in the cached DataSet.
    ''' </summary>
    Private Sub LogDataSetErrors()
        For Each table As DataTable In theDS.Tables
            LogDataTableErrors(table)
        Next
    End Sub

    ''' <summary>
    ''' Logs the RowError text of each row that the DataTable has marked with an error. A table with
    ''' no such rows logs nothing.
    ''' </summary>
    Private Sub LogDataTableErrors(table As DataTable)
        For Each row As DataRow In table.GetErrors()
            log.ErrorFormat("ERROR: {0}", row.RowError)
        Next
    End Sub

End Class
