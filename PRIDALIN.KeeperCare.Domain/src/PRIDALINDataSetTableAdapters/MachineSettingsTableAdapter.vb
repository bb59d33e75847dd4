' Moves rows between the SQL Server table dbo.MachineSettings and the typed
' MachineSettingsDataTable through one shared SqlDataAdapter and one shared SqlConnection. The
' adapter, the connection and the two select commands are each built on first use, and building
' the adapter or the commands also builds the connection, whose string comes from the application
' settings. Query methods pick a select command by assigning the adapter's SelectCommand before
' filling, so that command is shared state between calls. The Update overloads that take a table,
' rows or a dataset let the adapter run its insert, update or delete command for each changed row,
' while Insert, Delete and the scalar Update bind their arguments to those same commands by
' parameter position and run them directly. Updates and deletes use optimistic concurrency: they
' touch a row only when every column still holds the value that was originally read.
Option Strict Off
Option Explicit On

Namespace PRIDALINDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class MachineSettingsTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' Created by InitAdapter through the Adapter property and kept for the object's lifetime.
        ''' It holds the insert, update and delete commands for the whole class. Its SelectCommand
        ''' is replaced by each fill or get method, so the most recent query method decides which
        ''' select it carries.
        ''' </summary>
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        ''' <summary>
        ''' Every command in this class shares this one connection. InitConnection builds it from
        ''' the configured string unless a caller assigns Connection first.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        ''' <summary>
        ''' Holds the select commands: index 0 is the unfiltered table query and index 1 is the
        ''' stored procedure. The array is built on the first read of CommandCollection.
        ''' </summary>
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        ''' <summary>
        ''' Only Fill and FillByMachine consult this flag. GetData and GetDataByMachine always fill
        ''' a new table, so the flag has no effect on them.
        ''' </summary>
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Defaults to true, so Fill and FillByMachine replace what the target table holds
            ' instead of adding to it.
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' InitAdapter runs once, on first use. It reads Connection, so building the
                ' adapter also builds a connection from the settings if none has been assigned
                ' yet.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                ' When no connection has been assigned, the first read creates one from the
                ' configured string.
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                ' The field is set before Adapter is touched. If the adapter does not exist yet,
                ' InitAdapter reads Connection and picks up this new value, and the checks below
                ' then assign that same value again.
                Me._connection = value
                ' Each command built on the old connection is moved to the new one, so writes and
                ' queries keep using one connection. That matters when a caller opens the
                ' connection or uses it in a transaction, because a command left behind would
                ' still point at the old connection.
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                ' Reading CommandCollection here builds the select commands if needed, so they are
                ' rebound as well as the adapter's write commands.
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                ' The array is built on the first read, and InitCommandCollection pulls in
                ' Connection at that point.
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            ' Builds the adapter and its three write commands. Parameters are added in a fixed
            ' order, and Insert, Delete and the scalar Update later assign values by index, so
            ' that order must be kept in step with those methods.
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            ' DataAdapter.Fill names the first result set "Table". Mapping it to "MachineSettings"
            ' lets Fill and Update(dataSet, "MachineSettings") reach the dataset table. The column
            ' mappings keep every name one to one.
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "MachineSettings"
            tableMapping.ColumnMappings.Add("MachineSettingNo", "MachineSettingNo")
            tableMapping.ColumnMappings.Add("MachineNo", "MachineNo")
            tableMapping.ColumnMappings.Add("AttributeValueNo", "AttributeValueNo")
            tableMapping.ColumnMappings.Add("Value", "Value")
            tableMapping.ColumnMappings.Add("LastModified", "LastModified")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            ' Deletes only when every column still equals the value read originally. If another
            ' writer changed or removed the row, the statement affects 0 rows, and
            ' DataAdapter.Update then raises DBConcurrencyException for that row.
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[MachineSettings] WHERE (([MachineSettingNo] = @Original_Machin"& _ 
                "eSettingNo) AND ([MachineNo] = @Original_MachineNo) AND ([AttributeValueNo] = @O"& _ 
                "riginal_AttributeValueNo) AND ((@IsNull_Value = 1 AND [Value] IS NULL) OR ([Valu"& _ 
                "e] = @Original_Value)) AND ([LastModified] = @Original_LastModified))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            ' Original-version parameters take the values the row had when it was loaded, not the
            ' edits made since.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MachineSettingNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineSettingNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MachineNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AttributeValueNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AttributeValueNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' sourceColumnNullMapping is true, so the adapter sets this flag to 1 when the
            ' original Value is null and to 0 otherwise. For example, with a null original, the
            ' flag is 1 and @Original_Value is DBNull, so the IS NULL branch matches. A plain
            ' equality against NULL is never true, and the row could not be deleted.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Value", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Value", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Value", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Value", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LastModified", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastModified", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            ' Runs the INSERT and then a SELECT keyed on SCOPE_IDENTITY(), which returns the row
            ' just inserted, including the identity MachineSettingNo the server assigned. When
            ' DataAdapter.Update runs this command, the returned values are copied back into the
            ' DataRow, because a SqlCommand's UpdatedRowSource defaults to Both. A new row
            ' therefore receives its real key.
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[MachineSettings] ([MachineNo], [AttributeValueNo], [Value], [L"& _ 
                "astModified]) VALUES (@MachineNo, @AttributeValueNo, @Value, @LastModified);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT MachineSettingNo, MachineNo,"& _ 
                " AttributeValueNo, Value, LastModified FROM MachineSettings WHERE (MachineSetting"& _ 
                "No = SCOPE_IDENTITY())"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            ' Current-version parameters bind to the row's present values. MachineSettingNo is not
            ' among them because the database assigns the key.
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MachineNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AttributeValueNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AttributeValueNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Value", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Value", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastModified", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastModified", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            ' SET writes the current values, and WHERE repeats the all-columns concurrency check
            ' used by the delete. The trailing SELECT re-reads the row by @MachineSettingNo, so
            ' values as stored are copied back into the DataRow.
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[MachineSettings] SET [MachineNo] = @MachineNo, [AttributeValueNo] ="& _ 
                " @AttributeValueNo, [Value] = @Value, [LastModified] = @LastModified WHERE (([Mac"& _ 
                "hineSettingNo] = @Original_MachineSettingNo) AND ([MachineNo] = @Original_Machin"& _ 
                "eNo) AND ([AttributeValueNo] = @Original_AttributeValueNo) AND ((@IsNull_Value = "& _ 
                "1 AND [Value] IS NULL) OR ([Value] = @Original_Value)) AND ([LastModified] = @Or"& _ 
                "iginal_LastModified));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT MachineSettingNo, MachineNo, AttributeValueNo, Value,"& _ 
                " LastModified FROM MachineSettings WHERE (MachineSettingNo = @MachineSettingNo)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            ' Positions matter for the scalar Update: 0 to 3 are the new values, 4 to 9 are the
            ' original values and the null flag, and 10 is the key used by the trailing SELECT.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MachineNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AttributeValueNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AttributeValueNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Value", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Value", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastModified", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastModified", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MachineSettingNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineSettingNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MachineNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AttributeValueNo", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AttributeValueNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Value", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Value", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Value", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Value", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LastModified", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LastModified", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' Bound to the current key and used only by the trailing SELECT. A size of 4 is the
            ' byte width of an int.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MachineSettingNo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineSettingNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            ' The setting is read once, when this connection is first built. A later change to the
            ' setting does not reach a connection that already exists.
            Me._connection.ConnectionString = Global.PRIDALIN.KeeperCare.Domain.My.MySettings.Default.PRIDALINConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            ' An upper bound of 1 gives two slots, 0 and 1, and the query methods refer to them by
            ' those indexes.
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            ' Index 0 returns every row of the table with no filter. Fill and GetData use it.
            Me._commandCollection(0).CommandText = "SELECT MachineSettingNo, MachineNo, AttributeValueNo, Value, LastModified FROM dbo"& _ 
                ".MachineSettings"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            ' Index 1 calls a stored procedure. Its parameters are added as return value first and
            ' @ipStr second, which is why the query methods set Parameters(1).
            Me._commandCollection(1).CommandText = "dbo.usp_GetMachineSettings"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.StoredProcedure
            ' After execution this parameter receives the procedure's return code. Nothing in this
            ' class reads it.
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' Declared as varchar with a size of 50.
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ipStr", Global.System.Data.SqlDbType.VarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PRIDALINDataSet.MachineSettingsDataTable) As Integer
            ' The shared adapter's SelectCommand is reassigned on every call, because another
            ' query method may have left the stored procedure command there.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            ' When ClearBeforeFill is false, rows already in the table are not removed first, so
            ' the fetched rows are merged into what the table already holds.
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' Adapter.Fill opens the connection if it is closed and closes it again afterwards. It
            ' returns the number of rows added to or refreshed in the table.
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As PRIDALINDataSet.MachineSettingsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            ' A new table is created on every call, so ClearBeforeFill is not consulted and the
            ' row count from Fill is discarded.
            Dim dataTable As PRIDALINDataSet.MachineSettingsDataTable = New PRIDALINDataSet.MachineSettingsDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByMachine(ByVal dataTable As PRIDALINDataSet.MachineSettingsDataTable, ByVal ipStr As String) As Integer
            ' The parameter value is assigned on every call because the command object is shared
            ' and would otherwise keep the value from the previous call.
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            ' Nothing is converted to DBNull so the procedure receives SQL NULL. A parameter left
            ' with the value Nothing is not sent as NULL.
            If (ipStr Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ipStr,String)
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function GetDataByMachine(ByVal ipStr As String) As PRIDALINDataSet.MachineSettingsDataTable
            ' Same parameter handling as FillByMachine, but the results go into a new table and
            ' the row count is not returned.
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (ipStr Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ipStr,String)
            End If
            Dim dataTable As PRIDALINDataSet.MachineSettingsDataTable = New PRIDALINDataSet.MachineSettingsDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PRIDALINDataSet.MachineSettingsDataTable) As Integer
            ' The adapter walks the rows by RowState. It runs InsertCommand for Added rows,
            ' UpdateCommand for Modified rows and DeleteCommand for Deleted rows, and skips
            ' unchanged rows. It returns the number of rows saved and accepts the changes on each
            ' saved row. A concurrency miss raises DBConcurrencyException.
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PRIDALINDataSet) As Integer
            ' Works on the dataset table named "MachineSettings", the same name the table mapping
            ' targets.
            Return Me.Adapter.Update(dataSet, "MachineSettings")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            ' Wraps the single row in a one-element array so the adapter's array overload handles
            ' it. The result is 1 or 0, or an exception on a concurrency miss.
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            ' Each row is sent according to its own RowState, as in the table overload.
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_MachineSettingNo As Integer, ByVal Original_MachineNo As Integer, ByVal Original_AttributeValueNo As Integer, ByVal Original_Value As String, ByVal Original_LastModified As Date) As Integer
            ' Values are assigned by position in the order InitAdapter added them: 0 to 2 are the
            ' original keys and numbers, 3 is the null flag, 4 is the original Value and 5 is
            ' LastModified.
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_MachineSettingNo,Integer)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_MachineNo,Integer)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_AttributeValueNo,Integer)
            ' Example: when Original_Value is Nothing, the flag becomes 1 and the value DBNull, so
            ' the WHERE clause matches only a row whose Value IS NULL. When it is "abc", the flag
            ' becomes 0 and Value is compared for equality.
            If (Original_Value Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_Value,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_LastModified,Date)
            ' The state is remembered so the Finally block can restore it. The bit test opens the
            ' connection only when it is not already open. The Finally block closes it only if it
            ' was closed before, so a connection the caller opened stays open for further work.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                ' Returns 1 when the row matched all original values and 0 when the row was
                ' changed or removed since it was read. This path raises no concurrency exception,
                ' so the caller must check the count.
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal MachineNo As Integer, ByVal AttributeValueNo As Integer, ByVal Value As String, ByVal LastModified As Date) As Integer
            ' Bound by position as in InitAdapter. No key is passed because the database assigns
            ' MachineSettingNo.
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(MachineNo,Integer)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(AttributeValueNo,Integer)
            ' Nothing is stored as a NULL Value through DBNull.
            If (Value Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(Value,String)
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(LastModified,Date)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                ' The count returned comes from the INSERT. The trailing SELECT's result is not
                ' read here, so the new MachineSettingNo is not available to the caller.
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal MachineNo As Integer, ByVal AttributeValueNo As Integer, ByVal Value As String, ByVal LastModified As Date, ByVal Original_MachineSettingNo As Integer, ByVal Original_MachineNo As Integer, ByVal Original_AttributeValueNo As Integer, ByVal Original_Value As String, ByVal Original_LastModified As Date, ByVal MachineSettingNo As Integer) As Integer
            ' Index 0 to 3 hold the new values, 4 to 9 hold the originals used by the concurrency
            ' check, and 10 holds the key used by the trailing re-read.
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(MachineNo,Integer)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(AttributeValueNo,Integer)
            If (Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(Value,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(LastModified,Date)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(Original_MachineSettingNo,Integer)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(Original_MachineNo,Integer)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Original_AttributeValueNo,Integer)
            ' Same null-flag logic as Delete: 1 with DBNull matches a stored NULL, and 0 with the
            ' string compares by equality.
            If (Original_Value Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_Value,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_LastModified,Date)
            ' This key only feeds the trailing SELECT. The SET clause never changes
            ' MachineSettingNo.
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(MachineSettingNo,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                ' Returns 0 when the WHERE clause finds no row that still holds every original
                ' value. No exception is raised in that case.
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal MachineNo As Integer, ByVal AttributeValueNo As Integer, ByVal Value As String, ByVal LastModified As Date, ByVal Original_MachineSettingNo As Integer, ByVal Original_MachineNo As Integer, ByVal Original_AttributeValueNo As Integer, ByVal Original_Value As String, ByVal Original_LastModified As Date) As Integer
            ' Because SET never changes the key, the original key is passed again as
            ' MachineSettingNo so that the trailing SELECT re-reads the same row.
            Return Me.Update(MachineNo, AttributeValueNo, Value, LastModified, Original_MachineSettingNo, Original_MachineNo, Original_AttributeValueNo, Original_Value, Original_LastModified, Original_MachineSettingNo)
        End Function
    End Class
    
End Namespace
