' Imports users from a CSV, XLS or XLSX file chosen on the form into the Users table. The Import
' click first runs a full check pass over the file: CSVCheckUsers or ExcelCheckUsers hands each
' row to CheckUsers. Only if that pass returns "FINE" does the matching import pass run, and it
' sends each non-blank row to ImportUsers for an insert or update. The first row is the header,
' expected as Name, CardNo, Id, DeptName. CheckUsers keeps the card values it has seen in two
' form-level lists, cleared when it meets the header, so duplicates across the whole file are
' caught before anything is written. Status passes between the methods as the strings "FINE" and
' "FAIL", and failures are shown in a message box where they occur.
Imports System.IO
Imports System.IO.Path
Imports System.Configuration
Imports System.Data.OleDb

Public Class frmImportUsers
    ''' <summary>
    ''' Expected header names in column order. Each name's position fixes the record index the rest
    ''' of the code reads (0 Name, 1 CardNo, 2 Id, 3 DeptName), and the array's Length (4) is the
    ''' minimum number of fields a record must have.
    ''' </summary>
    Dim myHeaders() As String = New String() {"Name", "CardNo", "Id", "DeptName"}
    'used to verify the cardNo is unique in the file
    Private myCardNoArrayList As New ArrayList
    'line number of each entry in myCardNoArrayList, used in messages
    Private myCardNoLineArrayList As New ArrayList

    ''' <summary>
    ''' Opens a file picker that starts on the desktop and is limited to .csv, .xls and .xlsx. The
    ''' chosen path goes into ImportUsersTextBox, the only input the Import button reads; cancelling
    ''' the dialog leaves the box unchanged.
    ''' </summary>
    Private Sub ImportUsersBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportUsersBrowse.Click
        'set up the dialog box for file selection
        Dim myOpenFileDialog As New OpenFileDialog()
        myOpenFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        myOpenFileDialog.Filter = "CSV or Excel Files (*.csv;*.xls;*.xlsx)|*.csv;*.xls;*.xlsx"
        myOpenFileDialog.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog closes, so
        ' browsing does not shift relative paths used elsewhere.
        myOpenFileDialog.RestoreDirectory = True
        If myOpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'when user selects ok
            'set up the path to text box
            ImportUsersTextBox.Text = myOpenFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Validates and then imports the file named in the text box. Nothing is written unless the
    ''' whole file passes its check pass, but once importing starts each row is committed on its
    ''' own.
    ''' </summary>
    Private Sub ImportUsersImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportUsersImport.Click
        'users are advised before proceeding
        Dim myMessageButtons As MessageBoxButtons
        myMessageButtons = MessageBoxButtons.YesNo
        Dim msgreturn As DialogResult
        ' Button2 (No) is the default button, so pressing Enter cancels the import.
        msgreturn = MessageBox.Show("Are you sure you want to import the file?" + vbCrLf + "It might overwrite some for the data you have in the database.", _
                                    "Import?", myMessageButtons, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Select Case msgreturn
            Case System.Windows.Forms.DialogResult.No
                Exit Sub
        End Select

        'check if the file exists
        If File.Exists(ImportUsersTextBox.Text) = False Then
            MessageBox.Show("File Does Not Exist. " + vbCrLf + "Please use Browse button to select a file.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The extension picks the reader: .csv goes through TextFieldParser, and .xls or .xlsx
        ' through the ACE OLE DB provider. The value is lower-cased, so .CSV or .XLSX also match;
        ' any other extension falls into the empty Case Else and the click does nothing.
        Dim ext As String = Path.GetExtension(ImportUsersTextBox.Text)
        Dim myResult As String
        Select Case ext.ToLower()
            Case ".csv"
                ' The check pass must return "FINE" before the import pass starts; each pass reads
                ' the file again from its beginning.
                myResult = CSVCheckUsers(Me.ImportUsersTextBox.Text)
                If myResult = "FINE" Then
                    CSVImportUsers(Me.ImportUsersTextBox.Text)
                End If
            Case ".xlsx"
                myResult = ExcelCheckUsers(Me.ImportUsersTextBox.Text)
                If myResult = "FINE" Then
                    ExcelImportUsers(Me.ImportUsersTextBox.Text)
                End If
            Case ".xls"
                myResult = ExcelCheckUsers(Me.ImportUsersTextBox.Text)
                If myResult = "FINE" Then
                    ExcelImportUsers(Me.ImportUsersTextBox.Text)
                End If
            Case Else
        End Select


    End Sub

    ''' <summary>
    ''' Second pass over a CSV that has already passed CSVCheckUsers. counter counts only non-blank
    ''' records, so the header reaches ImportUsers as 1 and is skipped there, and each later record
    ''' is written. On success it reports counter - 1 users and closes the form; on a failure it
    ''' returns and leaves the form open.
    ''' </summary>
    Private Sub CSVImportUsers(ByVal myCSVPath As String)
        Dim counter As Integer = 0

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(myCSVPath)
        MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
        MyReader.Delimiters = New String() {","}
        ' Quoted fields may contain the delimiter, so a value such as "Dept, North" in quotes
        ' stays a single field.
        MyReader.HasFieldsEnclosedInQuotes = True
        Dim CurrentRecord() As String

        While Not MyReader.EndOfData
            Try
                CurrentRecord = MyReader.ReadFields()
                Dim blankLine = True
                ' A record is blank only if all of its first four fields are empty. Indexing up to
                ' 3 relies on the check pass having rejected records with fewer than four fields.
                For i As Integer = 0 To myHeaders.Length - 1
                    If CurrentRecord(i).Length <> 0 Then
                        blankLine = False
                        Exit For
                    End If
                Next

                'import each row that is not blank
                If Not blankLine Then
                    counter = counter + 1
                    'dim some rows might be imported already. need to exit here is unexpected errors occur
                    If String.Compare(ImportUsers(counter, CurrentRecord), "FINE") <> 0 Then
                        Exit Sub
                    End If
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                ' counter here is the number of non-blank records read so far, not the physical
                ' line number, which is why the message says "around".
                MessageBox.Show("Unexpected error occurs around line " & counter & ":" + vbCrLf + ex.ToString(), "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End Try
        End While
        End Using

        ' Worked example: a header plus three users gives counter 4 and "3 users were imported". A
        ' header plus one user gives counter 2 and the singular message. An empty file leaves
        ' counter 0, and Math.Max turns -1 into 0.
        If counter <> 2 Then
            MsgBox(Math.Max(counter - 1, 0).ToString() + " users were imported.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox((counter - 1).ToString() + " user was imported.", MsgBoxStyle.OkOnly, "Import Completed")
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Excel counterpart of CSVImportUsers. It reads Sheet1 into a DataTable and turns each row
    ''' into a string array. Non-blank rows go to ImportUsers with the same header-skipping counter,
    ''' and the same completion message follows.
    ''' </summary>
    Private Sub ExcelImportUsers(ByVal myPath As String)
        Dim counter As Integer = 0
        Dim CurrentRecord() As String

        'get file extension
        Dim ext As String = Path.GetExtension(myPath)
        Dim myOleDbConnection As String
        If ext.ToLower() = ".xlsx" Then
            ' HDR=NO makes the provider return the header row as ordinary data, so it arrives as
            ' counter 1 just like the CSV header. IMEX=1 makes mixed-type columns come back as
            ' text. Excel 12.0 is used for .xlsx and Excel 8.0 for .xls.
            myOleDbConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + myPath + ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myOleDbConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + myPath + ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If
        ' Only the worksheet named Sheet1 is read; a workbook without it makes the query fail, and
        ' the Catch below handles that.
        Dim sql As String = "SELECT * FROM [Sheet1$]"

        'load data to a datatable instead of using a data reader since
        'we have to close the connection before executing INSERT
        Dim objConn As New OleDbConnection(myOleDbConnection)
        Dim objCmd As New OleDbCommand(sql, objConn)
        Dim dt As New DataTable
        Try
            objConn.Open()
            Dim objDad As New OleDbDataAdapter(sql, myOleDbConnection)
            ' The adapter is built from the connection string, not from objConn, so it opens and
            ' closes its own connection during Fill.
            objDad.Fill(dt)
            objConn.Close()

            For Each row As DataRow In dt.Rows
                ' ReDim sizes the array to the sheet's column count. DBNull cells become empty
                ' strings and other values are trimmed, so a cell holding only spaces counts as
                ' empty.
                ReDim CurrentRecord(dt.Columns.Count - 1)
                Dim cntr = 0
                For Each col As DataColumn In dt.Columns
                    If IsDBNull(row(col)) Then
                        CurrentRecord(cntr) = ""
                    Else
                        CurrentRecord(cntr) = row(col).ToString().Trim()
                    End If
                    cntr += 1
                Next col

                ' Same blank rule as the CSV path: all four named columns must be empty.
                Dim blankLine = True
                For i As Integer = 0 To myHeaders.Length - 1
                    If CurrentRecord(i).Length <> 0 Then
                        blankLine = False
                        Exit For
                    End If
                Next

                'import the each row return by the query
                'import
                If Not blankLine Then
                    counter += 1
                    'dim some rows might be imported already. need to exit here is unexpected errors occur
                    If String.Compare(ImportUsers(counter, CurrentRecord), "FINE") <> 0 Then
                        Exit Sub
                    End If
                End If
            Next row
        Catch exp As Exception
            ' Any exception while loading or importing ends the import here after the message;
            ' rows ImportUsers already wrote remain in the database, and the form stays open.
            objConn.Close()
            MessageBox.Show("Unexpected error occurs:" + vbCrLf + exp.ToString(), "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        ' Same count arithmetic as CSVImportUsers, since counter includes the header row.
        If counter <> 2 Then
            MsgBox(Math.Max(counter - 1, 0).ToString() + " users were imported.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox((counter - 1).ToString() + " user was imported.", MsgBoxStyle.OkOnly, "Import Completed")
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes one data row. It finds the department by DeptName, the Cards.CardNo whose Cards.Id
    ''' equals the file's CardNo field, and whether a user with this Name exists, then updates that
    ''' user or inserts a new one. It opens its own connection for each call, so each row is
    ''' committed separately, and it returns "FINE" or "FAIL".
    ''' </summary>
    Private Function ImportUsers(ByVal mycounter As Integer, ByVal CurrentRecord() As String)
        'header, skip
        If mycounter = 1 Then Return "FINE"

        'get connection string from database app config file
        Dim myConnString As String = ConfigurationManager.ConnectionStrings( _
            "PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()

        ' One connection serves all the lookups and the write for this row. Each reader is closed
        ' before the next command runs, because the connection handles one open reader at a time.
        Dim myConnection As New System.Data.SqlClient.SqlConnection(myConnString)
        Dim myCommand As System.Data.SqlClient.SqlCommand
        Dim myReader As System.Data.SqlClient.SqlDataReader
        Dim mySql As String
        Dim userExists As Boolean = False
        Dim departmentExists As Boolean = False
        Dim CardExists As Boolean = False
        ' Stays 0 if no card row matches; the check pass has already required that the card
        ' exists.
        Dim myCardNo As Integer
        Dim myDepartmentNo As Integer
        Dim myUserNo As Integer
        Dim style As System.Globalization.NumberStyles = Globalization.NumberStyles.Currency
        Dim culture As System.Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture

        Try
            myConnection.Open()

            'get Department by DeptName...It is ok if this actually deptname if not found.
            If CurrentRecord(3).Length > 0 Then
                ' Department names are read from AttributeValues rows with AttributeNo 11, and if
                ' several rows match, the last one read wins. An empty or unmatched DeptName
                ' leaves departmentExists False, and DeptNo is then written as NULL.
                mySql = "Select * from AttributeValues where AttributeNo = 11 and Value=@Value"
                myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
                myCommand.Parameters.AddWithValue("@Value", CurrentRecord(3))
                myReader = myCommand.ExecuteReader
                While myReader.Read
                    myDepartmentNo = myReader("AttributeValueNo")
                    departmentExists = True
                End While
                myReader.Close()
            End If

            'get card by card number
            mySql = "Select * from Cards where Id=@Id"
            ' The file's CardNo column is matched against Cards.Id, and the Cards.CardNo key found
            ' here is what gets stored in Users.CardNo. Example: a row with CardNo "A7" stores the
            ' CardNo of the Cards row whose Id is "A7".
            myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
            myCommand.Parameters.AddWithValue("@Id", CurrentRecord(1))
            myReader = myCommand.ExecuteReader
            While myReader.Read
                myCardNo = myReader("CardNo")
                CardExists = True
            End While
            myReader.Close()

            'see if user exists with this Name
            mySql = "Select * from Users where Name = @Name"
            ' Users are matched by Name, and that match decides between the Update and the Insert
            ' below.
            myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
            myCommand.Parameters.AddWithValue("@Name", CurrentRecord(0))
            myReader = myCommand.ExecuteReader
            While myReader.Read
                myUserNo = myReader("UserNo")
                userExists = True
            End While
            myReader.Close()


            If userExists Then
                'update
                mySql = "Update Users SET CardNo=@CardNo, Id=@Id, DeptNo=@DeptNo, LastModified=@LastModified where Name=@Name"
                myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
                myCommand.Parameters.AddWithValue("@Name", CurrentRecord(0))
                myCommand.Parameters.AddWithValue("@CardNo", myCardNo)
                ' An empty Id field is stored as NULL rather than as an empty string.
                If CurrentRecord(2) = "" Then
                    myCommand.Parameters.AddWithValue("@Id", DBNull.Value)
                Else
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(2))
                End If
                If departmentExists Then
                    myCommand.Parameters.AddWithValue("@DeptNo", myDepartmentNo)
                Else
                    myCommand.Parameters.AddWithValue("@DeptNo", DBNull.Value)
                End If

                ' LastModified takes the local time from this machine's clock.
                myCommand.Parameters.AddWithValue("@LastModified", DateTime.Now)
                myCommand.ExecuteNonQuery()
            Else
                'insert...similar to when use selects Add button in frmUsers.
                mySql = "Insert into Users (Name, CardNo, Id, DeptNo, LastModified)" + _
                        "Values (@Name, @CardNo, @Id, @DeptNo, @LastModified)"
                ' New users get the same column values as the update branch: the card key found
                ' above, a NULL Id if the field is empty, and a NULL DeptNo if no department
                ' matched.
                myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
                myCommand.Parameters.AddWithValue("@Name", CurrentRecord(0))
                myCommand.Parameters.AddWithValue("@CardNo", myCardNo)
                If CurrentRecord(2) = "" Then
                    myCommand.Parameters.AddWithValue("@Id", DBNull.Value)
                Else
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(2))
                End If

                If departmentExists Then
                    myCommand.Parameters.AddWithValue("@DeptNo", myDepartmentNo)
                Else
                    myCommand.Parameters.AddWithValue("@DeptNo", DBNull.Value)
                End If
                myCommand.Parameters.AddWithValue("@LastModified", DateTime.Now)
                myCommand.ExecuteNonQuery()
            End If
            ' Close the connection.
            myConnection.Close()

            'render pack the FINE
        Catch ex As Exception

            ' A failure in any lookup or in the write lands here. This row is not written, and the
            ' "FAIL" makes the calling loop stop at this row.
            Dim strMsg As String
            strMsg = "Connection to database failed." & vbCrLf & _
                        ex.ToString()
            'render pack the FALS
            MessageBox.Show(strMsg, "ERROR", MessageBoxButtons.OK)
            myConnection.Close()
            Return "FAIL"
        End Try
        Return "FINE"
    End Function

    ''' <summary>
    ''' First pass over a CSV. It hands each record, including the header and blank records, to
    ''' CheckUsers with a 1-based record number and stops at the first "FAIL". No database rows are
    ''' written here.
    ''' </summary>
    Private Function CSVCheckUsers(ByVal myCSVPath As String) As String
        Dim counter As Integer = 0
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(myCSVPath)
        MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
        MyReader.Delimiters = New String() {","}
        MyReader.HasFieldsEnclosedInQuotes = True
        Dim CurrentRecord() As String


        While Not MyReader.EndOfData
            ' The number is raised before reading, so a malformed record still gets one. Blank
            ' records are counted too, so this number can run ahead of the import pass's counter
            ' for the same record.
            counter = counter + 1
            Try
                CurrentRecord = MyReader.ReadFields()
                If Not CheckUsers(counter, CurrentRecord) = "FINE" Then
                    Return "FAIL"
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                ' A malformed record, such as one with an unclosed quote, ends the check pass with
                ' "FAIL", so nothing gets imported.
                MessageBox.Show("Unexpected error occurs:" + vbCrLf + ex.ToString(), "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End Try
        End While
        End Using

        Return "FINE"
    End Function

    ''' <summary>
    ''' Excel counterpart of CSVCheckUsers. It loads Sheet1 the same way ExcelImportUsers does and
    ''' passes each row, blank or not, to CheckUsers, numbered from 1.
    ''' </summary>
    Private Function ExcelCheckUsers(ByVal myPath As String) As String
        Dim counter As Integer = 0
        Dim CurrentRecord() As String

        'get file extension
        Dim ext As String = Path.GetExtension(myPath)
        Dim myOleDbConnection As String
        If ext.ToLower() = ".xlsx" Then
            myOleDbConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + myPath + ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myOleDbConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + myPath + ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If
        Dim sql As String = "SELECT * FROM [Sheet1$]"

        'load data to a datatable instead of using a data reader since
        'we have to close the connection before executing INSERT
        Dim objConn As New OleDbConnection(myOleDbConnection)
        Dim objCmd As New OleDbCommand(sql, objConn)
        Dim dt As New DataTable
        Try
            objConn.Open()
            Dim objDad As New OleDbDataAdapter(sql, myOleDbConnection)
            objDad.Fill(dt)
            objConn.Close()

            For Each row As DataRow In dt.Rows
                ' counter counts each row returned, blank ones included, so the numbers in
                ' CheckUsers messages follow the order of the rows in the sheet data.
                counter += 1
                ReDim CurrentRecord(dt.Columns.Count - 1)
                Dim cntr = 0
                For Each col As DataColumn In dt.Columns
                    If IsDBNull(row(col)) Then
                        CurrentRecord(cntr) = ""
                    Else
                        CurrentRecord(cntr) = row(col).ToString().Trim()
                    End If
                    cntr += 1
                Next col

                If Not CheckUsers(counter, CurrentRecord) = "FINE" Then
                    Return "FAIL"
                End If
            Next row
        Catch exp As Exception
            ' Load failures, such as a missing Sheet1 or a provider that cannot open the file, are
            ' reported here and fail the check, so the import pass never runs.
            objConn.Close()
            MessageBox.Show("Unexpected error occurs:" + vbCrLf + exp.ToString(), "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End Try

        Return "FINE"
    End Function

    ''' <summary>
    ''' Validates one record without writing anything. Record 1 must carry the four headers. Later
    ''' records are skipped if blank; otherwise each is checked for required fields and lengths, an
    ''' existing department, an existing card, a card not held by another user, and a card value not
    ''' used earlier in the file. It returns "FAIL" after showing the reason, otherwise "FINE".
    ''' </summary>
    Private Function CheckUsers(ByVal mycounter As Integer, ByVal CurrentRecord() As String) As String
        'universal
        'each field length is specified
        Dim myRequired() As Integer = New Integer() {1, 1, 0, 0}
        ' myRequired marks Name and CardNo as required, and myLengths caps those two at 50
        ' characters. A length of 0 means no limit, so Id and DeptName are neither required nor
        ' measured.
        Dim myLengths() As Integer = New Integer() {50, 50, 0, 0}
        Dim alen As Integer = myHeaders.Length
        Dim myCardNoCounter As Integer = 0

        'get connection string from database app config file
        Dim myConnString As String = ConfigurationManager.ConnectionStrings( _
            "PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        Dim myConnection As New System.Data.SqlClient.SqlConnection(myConnString)
        Dim myCommand As System.Data.SqlClient.SqlCommand
        Dim myReader As System.Data.SqlClient.SqlDataReader
        Dim mySql As String

        ' Runs for the header too; without it, a record with fewer than four fields would make
        ' CurrentRecord(i) throw below. Fields beyond the fourth are ignored.
        If CurrentRecord.Length < alen Then
            MessageBox.Show("Line " + mycounter.ToString + " has " + CurrentRecord.Length.ToString + " fields but " + alen.ToString + " are expected." + vbCrLf + _
                            "Please fix the file and try again.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If

        'check the file headers
        If mycounter = 1 Then
            ' The header starts a new check pass, so the card lists left from an earlier run on
            ' this form are cleared here.
            myCardNoArrayList.Clear()
            myCardNoLineArrayList.Clear()
            For i As Integer = 0 To alen - 1
                ' The comparison ignores case, so a header of "name,cardno,id,deptname" is
                ' accepted.
                If Not String.Compare(myHeaders(i), CurrentRecord(i), True) = 0 Then
                    MessageBox.Show("Specified file does not contain the right headers." + vbCrLf + _
                                    myHeaders(i) + " is expected on field #" + (i + 1).ToString + _
                                    " but " + CurrentRecord(i) + " was provided.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
                                    MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            Next
        Else
            'check blank line
            Dim blankLine = True
            For i As Integer = 0 To alen - 1
                If CurrentRecord(i).Length <> 0 Then
                    blankLine = False
                    Exit For
                End If
            Next
            ' Blank records pass with no further checks, and both import passes skip them by the
            ' same rule.
            If blankLine = True Then
                Return "FINE"
            End If

            'DB independent check
            For i As Integer = 0 To alen - 1
                'required check
                If CurrentRecord(i).Length = 0 And myRequired(i) = 1 Then
                    MessageBox.Show(myHeaders(i) + " on line " + mycounter.ToString + " is empty." + vbCrLf + "Please fix the file and try again.", _
                                    "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
                'length check
                If myLengths(i) > 0 And CurrentRecord(i).Length > myLengths(i) Then
                    MessageBox.Show("Maximum length of " + myHeaders(i) + " is " & myLengths(i) & " characters." _
                                    + vbCrLf + myHeaders(i) + " on line " + mycounter.ToString + _
                                    " has " + CurrentRecord(i).Length.ToString + " characters.", _
                                    "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            Next

            'DB dependent check
            'check department
            If CurrentRecord(3).Length > 0 Then
                ' Same AttributeNo 11 lookup as in ImportUsers, but here an unmatched DeptName
                ' fails the record, so only an empty DeptName reaches the import with a NULL
                ' department.
                Dim deptExists As Boolean = False
                Try
                    myConnection.Open()
                    mySql = "Select * from AttributeValues where AttributeNo = 11 and Value=@Value"
                    myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
                    myCommand.Parameters.AddWithValue("@Value", CurrentRecord(3))
                    myReader = myCommand.ExecuteReader
                    While myReader.Read
                        deptExists = True
                    End While
                    myReader.Close()
                    myConnection.Close()
                Catch ex As Exception
                    ' A database error here is shown but not returned. deptExists stays False, so
                    ' the not-found message below follows and the record fails.
                    Dim strMsg As String
                    strMsg = "Connection to database failed." & vbCrLf & _
                                ex.ToString()
                    MessageBox.Show(strMsg, "ERROR", MessageBoxButtons.OK)
                    myConnection.Close()
                End Try
                If Not deptExists Then
                    MessageBox.Show("DeptName on line " + mycounter.ToString + ", " + CurrentRecord(3) + _
                                ", is not found." + vbCrLf + "Please add the department(s) first before import. ", "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            End If

            'check card number 
            '---does card exist?
            Dim cardExists As Boolean = False
            ' Stays empty if the card lookup finds nothing, but in that case the record fails
            ' before this value is used.
            Dim myCardNo As String = "" ' get card number for this specified ID belows
            Try
                myConnection.Open()
                ' Cards.Id is matched against the file's CardNo field, as in ImportUsers.
                mySql = "Select * from Cards where Id = @Id"
                myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
                myCommand.Parameters.AddWithValue("@Id", CurrentRecord(1))
                myReader = myCommand.ExecuteReader
                While myReader.Read
                    cardExists = True
                    myCardNo = myReader("CardNo")
                End While
                myReader.Close()
                myConnection.Close()
            Catch ex As Exception
                Dim strMsg As String
                strMsg = "Connection to database failed." & vbCrLf & _
                            ex.ToString()
                'render pack the FALS
                MessageBox.Show(strMsg, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
                Return "FAIL"
            End Try
            If Not cardExists Then
                MessageBox.Show("CardNo on line " + mycounter.ToString + ", " + CurrentRecord(1) + _
                                ", is not found." + vbCrLf + "Please add the Card(s) first before import. ", "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

            '---is card assigned to other user than this same user?
            Dim assignedCardToOtherUsers As Boolean = False
            Dim userName As String = ""
            Try
                myConnection.Open()
                ' Finds users who already hold the card by its Cards.CardNo key. A holder whose
                ' Name differs only in letter case counts as the same user, so re-importing a user
                ' with the same card passes. If several other users hold it, the last one read is
                ' named.
                mySql = "Select * from Users where CardNo = @CardNo"
                myCommand = New Data.SqlClient.SqlCommand(mySql, myConnection)
                myCommand.Parameters.AddWithValue("@CardNo", myCardNo)
                myReader = myCommand.ExecuteReader
                While myReader.Read
                    'found a card and it's assgined to other user
                    If Not String.Compare(myReader("Name"), CurrentRecord(0), True) = 0 Then
                        assignedCardToOtherUsers = True
                        userName = myReader("Name")
                    End If
                End While
                myReader.Close()
                myConnection.Close()
            Catch ex As Exception
                Dim strMsg As String
                strMsg = "Connection to database failed." & vbCrLf & _
                            ex.ToString()
                'render pack the FALS
                MessageBox.Show(strMsg, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
                Return "FAIL"
            End Try
            If assignedCardToOtherUsers Then
                MessageBox.Show("CardNo on line " + mycounter.ToString + ", " + CurrentRecord(1) + _
                                ", has been used by " + userName + "." + vbCrLf + _
                                "Please update the file to use different card number. ", "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

            '---is cardNo unique in the file?
            If myCardNoArrayList.Count = 0 Then
                myCardNoArrayList.Add(CurrentRecord(1))
                myCardNoLineArrayList.Add(mycounter)
            Else
                myCardNoCounter = 0
                For Each str As String In myCardNoArrayList
                    ' The comparison ignores case, so "a7" and "A7" count as the same card value.
                    If String.Compare(str, CurrentRecord(1), True) = 0 Then
                        MessageBox.Show("CardNo on line " + mycounter.ToString + ", " + CurrentRecord(1) + _
                                        ", is used twice." + vbCrLf + "It was previously used on line " + myCardNoLineArrayList(myCardNoCounter).ToString() + "." + _
                                        vbCrLf + "Please update the file so the CardNo is unique. ", "Import Aborted", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Return "FAIL"
                    End If
                    myCardNoCounter = myCardNoCounter + 1
                Next
                myCardNoArrayList.Add(CurrentRecord(1))
                myCardNoLineArrayList.Add(mycounter)
            End If
        End If 'mycounters as for check on all but header

        Return "FINE"
    End Function

    ''' <summary>
    ''' Closes the form without validating or importing anything.
    ''' </summary>
    Private Sub ImportUsersCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportUsersCancel.Click
        Me.Close()
    End Sub

End Class
