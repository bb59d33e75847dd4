' Imports vending-limit rules for products from a CSV or Excel sheet into the ProductVendingLimits
' table of the SQL Server database named in the configuration. The Import button runs two passes
' over the same file. The check pass (CSVCheckProducts or ExcelCheckProducts, feeding each row to
' CheckProducts) validates headers and fields and confirms that the product, machine and user or
' group each row refers to exist. Only if every row passes does the import pass run
' (CSVImportProductVendingLimits or ExcelImportProductVendingLimits, feeding each non-empty row to
' ImportProductVendingLimits), which resolves names to numbers and inserts rules not already
' present. The header row's third column decides whether rows target users or groups;
' CheckProducts records this in the IsGroup field and the import pass reads it, so the check pass
' must run first. Row methods report with the strings FINE and FAIL and show their own message
' boxes, and a failure stops the current pass.
Imports System.Globalization
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Imports System.Configuration
Imports PRIDALIN.KeeperCare.Comms



Public Class frmImportProductVendingLimits

    ''' <summary>
    ''' Expected header row for per-user rules, compared case-insensitively with the file's first
    ''' row. Its length of six also sets the minimum field count per row and the columns scanned
    ''' when deciding whether a row is empty.
    ''' </summary>
    Private myHeaders As String() = {"PartNum", "MachineName", "User", "LimitAmount", "LimitPeriod", "PeriodType"}
    ''' <summary>
    ''' Expected header row for per-group rules; it differs from myHeaders only in the third column.
    ''' </summary>
    Private myHeadersGroup As String() = {"PartNum", "MachineName", "Group", "LimitAmount", "LimitPeriod", "PeriodType"}

    ''' <summary>
    ''' True when the last validated header's third column was Group. It is written only by
    ''' CheckProducts on the header row and read by ImportProductVendingLimits to choose group or
    ''' user lookups and columns. Its value therefore carries from the check pass into the import
    ''' pass, and it keeps that value between imports in the same form.
    ''' </summary>
    Private IsGroup As Boolean = False



    'Begin FileBrowse
    Private Sub ImportProductVendingLimitsBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductVendingLimitsBrowse.Click
        ' Only puts the chosen path in the text box; nothing is read until Import is clicked.
        Dim myFile As New OpenFileDialog

        myFile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        myFile.Filter = "CSV or Excel Files (*.csv;*.xls;*.xlsx)|*.csv;*.xls;*.xlsx"
        myFile.FilterIndex = 1
        myFile.RestoreDirectory = True

        If (myFile.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ImportProductVendingLimitsTextBox.Text = myFile.FileName
        End If
    End Sub
    'End FileBrowse

    'Begin Import
    Private Sub ImportProductVendingLimitsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductVendingLimitsImport.Click

        Dim respond As DialogResult
        Dim myResult As String

        ' Button2 makes No the default, so pressing Enter cancels the import.
        respond = MessageBox.Show("Are you sure you want to import the file?" & vbCrLf & "It might overwrite some for the data you have in the database.", "Import?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If respond = System.Windows.Forms.DialogResult.Yes Then

            ' The text box can also be typed into by hand, so the path is checked here rather than
            ' relying on Browse.
            If Not File.Exists(ImportProductVendingLimitsTextBox.Text) Then

                MessageBox.Show("File Does Not Exist. " & vbCrLf & "Please use Browse button to select a file.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

            Else
                Dim myExtension As String = Path.GetExtension(ImportProductVendingLimitsTextBox.Text)

                ' The extension is lowered so .CSV or .Xlsx also match; any other extension
                ' matches no case and the click ends without a message.
                Select Case myExtension.ToLower

                    Case ".csv"

                        ' The whole file is validated before anything is written. The import pass
                        ' runs only when every row passed, so a bad row anywhere leaves the
                        ' database untouched.
                        myResult = CSVCheckProducts(ImportProductVendingLimitsTextBox.Text)
                        If myResult = "FINE" Then
                            CSVImportProductVendingLimits(ImportProductVendingLimitsTextBox.Text)
                        End If

                    Case ".xlsx"

                        ' Both Excel formats share the same check and import methods, which pick
                        ' the OLE DB format version from the extension.
                        myResult = ExcelCheckProducts(ImportProductVendingLimitsTextBox.Text)
                        If myResult = "FINE" Then
                            ExcelImportProductVendingLimits(ImportProductVendingLimitsTextBox.Text)
                        End If

                    Case ".xls"

                        myResult = ExcelCheckProducts(ImportProductVendingLimitsTextBox.Text)
                        If myResult = "FINE" Then
                            ExcelImportProductVendingLimits(ImportProductVendingLimitsTextBox.Text)
                        End If

                End Select

            End If

        End If
    End Sub

    ''' <summary>
    ''' Second pass over a CSV that CheckProducts has already accepted. Each record with at least
    ''' one of its first six fields filled is numbered from 1 and handed to
    ''' ImportProductVendingLimits, which treats record 1 as the header. Indexing fields 0 to 5
    ''' relies on the check pass having confirmed that every record has at least six fields.
    ''' </summary>
    Private Sub CSVImportProductVendingLimits(ByVal myCSVPath As String)
        Dim myCounter As Integer = 0

        Using parser As New FileIO.TextFieldParser(myCSVPath)

        parser.TextFieldType = FileIO.FieldType.Delimited

        parser.Delimiters = New String() {","}

        ' Lets quoted fields contain commas, so a value like "Smith, J" stays one field.
        parser.HasFieldsEnclosedInQuotes = True

        While Not parser.EndOfData
            Try
                Dim CurrentRecord As String() = parser.ReadFields

                Dim myEmptyLine = True
                ' A record whose first six fields are all empty, such as ,,,,, is skipped and not
                ' counted, matching the check pass, which lets such rows through.
                For counter As Integer = 0 To myHeaders.Length - 1
                    If CurrentRecord(counter).Length > 0 Then
                        myEmptyLine = False
                        Exit For
                    End If
                Next

                If Not myEmptyLine Then

                    ' myCounter counts only non-empty records, so it is not the file line number;
                    ' the header is record 1.
                    myCounter = myCounter + 1

                    Dim myResult As String
                    myResult = ImportProductVendingLimits(myCounter, CurrentRecord)

                    ' A failed row stops the import at once, with no summary and the form left
                    ' open. Rows inserted before it stay, since each row is written on its own
                    ' connection with no transaction.
                    If String.Compare(myResult, "FINE") <> 0 Then
                        Exit Sub
                    End If

                End If

            Catch ex As FileIO.MalformedLineException

                ' myCounter here is the number of non-empty records read before the bad one, so
                ' the reported position is approximate.
                MessageBox.Show("Unexpected error occurs around line " & myCounter & ":" & vbCrLf & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End Try

        End While
        End Using

        ' myCounter includes the header, so the rule count is myCounter - 1; a header plus 3 rows
        ' gives 4 and reports 3 rules. Only a count of 2 (one rule) uses the singular text, and
        ' Math.Max keeps an empty file at 0 instead of -1. The count includes rows skipped as
        ' exact duplicates.
        If myCounter <> 2 Then
            MsgBox(Math.Max(myCounter - 1, 0) & " product vending limit rules were processed.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox(myCounter - 1 & " product vending limit rule was processed.", MsgBoxStyle.OkOnly, "Import Completed")
        End If

        ' The form closes only after a complete pass; the failure exits above leave it open for
        ' another try.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Excel counterpart of CSVImportProductVendingLimits. It loads the whole sheet into a
    ''' DataTable, turns each row into a string array and feeds non-empty rows to
    ''' ImportProductVendingLimits with the same numbering, header first.
    ''' </summary>
    Private Sub ExcelImportProductVendingLimits(ByVal myPath As String)
        Dim myConnectionString As String
        Dim myCounter As Integer = 0

        Dim myExtension As String = Path.GetExtension(myPath)

        If myExtension.ToLower = ".xlsx" Then
            ' HDR=NO keeps the header as the first data row, so ImportProductVendingLimits can
            ' skip it as record 1. IMEX=1 makes the provider read mixed-type columns as text. Both
            ' formats use the ACE 12.0 provider; only the Excel version in Extended Properties
            ' differs.
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If

        ' The workbook needs a sheet named Sheet1; otherwise the query throws and the catch below
        ' aborts the import.
        Dim mySql As String = "SELECT * FROM [Sheet1$]"

        Dim myExcelConnection As New OleDbConnection(myConnectionString)

        Dim myExcelCommand As New OleDbCommand(mySql, myExcelConnection)

        Dim ExcelDataTable As New DataTable

        Dim ExcelDataAdapter As OleDbDataAdapter

        Try

            myExcelConnection.Open()

            ' The adapter is built from the connection string, so Fill opens and closes its own
            ' connection.
            ExcelDataAdapter = New OleDbDataAdapter(mySql, myConnectionString)

            ExcelDataAdapter.Fill(ExcelDataTable)

            myExcelConnection.Close()

            Dim thisRow As DataRow

            For Each thisRow In ExcelDataTable.Rows

                ' The array size follows the sheet's column count, which may exceed six; extra
                ' columns are carried along but never read.
                Dim CurrentRecord(ExcelDataTable.Columns.Count - 1) As String
                Dim counter = 0

                For Each thisColumn As DataColumn In ExcelDataTable.Columns

                    ' Blank cells come back as DBNull and become empty strings so the empty-row
                    ' and length logic works; other values are trimmed.
                    If IsDBNull(thisRow(thisColumn)) Then
                        CurrentRecord(counter) = ""
                    Else
                        CurrentRecord(counter) = thisRow(thisColumn).ToString.Trim
                    End If

                    counter = counter + 1

                Next

                Dim myEmptyLine = True
                For i As Integer = 0 To myHeaders.Length - 1
                    If CurrentRecord(i).Length > 0 Then
                        myEmptyLine = False
                        Exit For
                    End If
                Next

                If Not myEmptyLine Then

                    myCounter = myCounter + 1

                    Dim myResult As String
                    ' The position among non-empty rows, header first, is what lets
                    ' ImportProductVendingLimits skip row 1.
                    myResult = ImportProductVendingLimits(myCounter, CurrentRecord)

                    ' As in the CSV path, a failed row ends the import with earlier rows already
                    ' inserted.
                    If String.Compare(myResult, "FINE") <> 0 Then
                        Exit Sub
                    End If

                End If

            Next

        Catch ex As Exception
            ' Catches sheet-loading errors. Database errors for a row are reported by
            ' ImportProductVendingLimits itself and come back as FAIL instead.
            myExcelConnection.Close()
            MessageBox.Show("Unexpected error occurs:" & vbCrLf & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        ' Same count rule as the CSV path: the header is included, so a header plus one rule gives
        ' 2 and the singular message.
        If myCounter <> 2 Then
            MsgBox(Math.Max(myCounter - 1, 0) & " product vending limit rules were processed.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox(myCounter - 1 & " product vending limit rule was processed.", MsgBoxStyle.OkOnly, "Import Completed")
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes one rule. It is called with the running count of non-empty rows, and count 1 is the
    ''' header, which is skipped. Otherwise it resolves PartNum, MachineName and User or Group to
    ''' numeric keys, maps PeriodType to D, W or M, and inserts the rule unless an identical one
    ''' exists. It returns the string FINE or FAIL; any exception shows a message and returns FAIL
    ''' so the caller stops.
    ''' </summary>
    Private Function ImportProductVendingLimits(ByVal mycounter As Integer, ByVal CurrentRecord As String()) As Object

        If mycounter = 1 Then 'step 1
            Return "FINE"
        End If

        ' One database connection is opened and closed for each row.
        Dim myConnString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
        Dim myString As String
        Dim myConnection As New SqlConnection(myConnString)
        Dim myCommand As SqlCommand
        Dim myDataReader As SqlDataReader

        Dim ProductExists As Boolean = False
        Dim MachineExists As Boolean = False
        Dim UserExists As Boolean = False
        Dim GroupExists As Boolean = False
        Dim ProductVendingLimitExists As Boolean = False


        ' Keys that are not found stay 0, the same value that means all machines or everyone.
        ' Correct rows therefore depend on CheckProducts having confirmed that each name exists.
        Dim ProductNo As Integer
        Dim MachineNo As Integer
        Dim UserNo As Integer
        Dim GroupNo As Integer
        Dim ProductVendingLimitNo As Integer
        ' Used when no listed spelling matches the PeriodType cell.
        Dim PeriodType As String = "D"
        Dim styleAllowable As NumberStyles = NumberStyles.Currency
        Dim formatProvider As IFormatProvider = CultureInfo.CurrentCulture


        Try
            myConnection.Open()

            '@X Query Products
            If CurrentRecord(0).Length > 0 Then
                ' If several products share the PartNum, the loop keeps the last row's ProductNo.
                myString = "Select * from Products where PartNum = @PartNum"
                myCommand = New SqlCommand(myString, myConnection)
                myCommand.Parameters.AddWithValue("@PartNum", CurrentRecord(0))

                myDataReader = myCommand.ExecuteReader

                While myDataReader.Read
                    ProductNo = myDataReader("ProductNo")
                    ProductExists = True
                End While

                myDataReader.Close()
            End If

            '@Y Query Machine
            If CurrentRecord(1).Length > 0 Then

                ' All, All Machine and All Machines, in any case, map to MachineNo 0. Any other
                ' value is looked up in Machines by Id, not by name.
                If CDbl(StrComp(CurrentRecord(1), "All", CompareMethod.Text).ToString) = 0 Or CDbl(StrComp(CurrentRecord(1), "All Machines", CompareMethod.Text).ToString) = 0 Or CDbl(StrComp(CurrentRecord(1), "All Machine", CompareMethod.Text).ToString) = 0 Then
                    MachineNo = 0
                    MachineExists = True

                Else
                    myString = "Select * from Machines where Id = @Id"
                    myCommand = New SqlCommand(myString, myConnection)
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(1))

                    myDataReader = myCommand.ExecuteReader

                    While myDataReader.Read
                        MachineNo = myDataReader("MachineNo")
                        MachineExists = True
                    End While

                    myDataReader.Close()
                End If

            End If

            '#Z Query User
            If IsGroup Then
                ' In group mode the third column is a group name. Everyone has no special meaning
                ' here and must exist as a group.
                If CurrentRecord(2).Length > 0 Then
                    myString = "Select * from Groups where GroupName = @GroupName"
                    myCommand = New SqlCommand(myString, myConnection)
                    myCommand.Parameters.AddWithValue("@GroupName", CurrentRecord(2))

                    myDataReader = myCommand.ExecuteReader

                    While myDataReader.Read
                        GroupNo = myDataReader("GroupNo")
                        GroupExists = True
                    End While

                    myDataReader.Close()
                End If

            Else
                If CurrentRecord(2).Length > 0 Then

                    ' Everyone, in any case, maps to UserNo 0 without a lookup.
                    If CDbl(StrComp(CurrentRecord(2), "Everyone", CompareMethod.Text).ToString) = 0 Then

                        UserNo = 0
                        UserExists = True

                    Else
                        myString = "Select * from Users where Name = @Name"
                        myCommand = New SqlCommand(myString, myConnection)
                        myCommand.Parameters.AddWithValue("@Name", CurrentRecord(2))

                        myDataReader = myCommand.ExecuteReader

                        While myDataReader.Read
                            UserNo = myDataReader("UserNo")
                            UserExists = True
                        End While

                        myDataReader.Close()

                    End If

                End If

            End If

            'Period Type

            'Query PeriodType
            Dim PeriodTypeD() As String = {"d", "day", "days"}
            ' The three spelling lists do not overlap and are compared case-insensitively, so at
            ' most one loop sets the code. For example, Weeks matches weeks and gives W.
            Dim PeriodTypeW() As String = {"w", "week", "weeks"}
            Dim PeriodTypeM() As String = {"m", "month", "months"}

            'PeriodType
            If CurrentRecord(5).Length > 0 Then

                ' StrComp with CompareMethod.Text returns 0 on a case-insensitive match; the
                ' result is turned into a string and a Double only to be compared with 0.
                For Each itemD As String In PeriodTypeD

                    If CDbl(StrComp(itemD, CurrentRecord(5), CompareMethod.Text).ToString) = 0 Then
                        PeriodType = "D"
                    End If

                Next

                For Each itemW As String In PeriodTypeW

                    If CDbl(StrComp(itemW, CurrentRecord(5), CompareMethod.Text).ToString) = 0 Then
                        PeriodType = "W"
                    End If

                Next

                For Each itemM As String In PeriodTypeM

                    If CDbl(StrComp(itemM, CurrentRecord(5), CompareMethod.Text).ToString) = 0 Then
                        PeriodType = "M"
                    End If

                Next

            End If

            '$A Query ProductVendingLimits
            myString = "Select * from ProductVendingLimits where ProductNo = @ProductNo " & _
                " AND MachineNo = @MachineNo " & _
                " AND IsGroup = @IsGroup " & _
                " AND GroupNo = @GroupNo " & _
                " AND UserNo = @UserNo " & _
                " AND PeriodType = @PeriodType " & _
                " AND LimitPeriod = @LimitPeriod " & _
                " AND LimitAmount = @LimitAmount "
            ' Looks for a rule identical in all eight columns. Because LimitAmount and LimitPeriod
            ' are part of the match, a row that differs only in amount or period is inserted as an
            ' additional rule rather than changing the existing one.
            myCommand = New SqlCommand(myString, myConnection)
            myCommand.Parameters.AddWithValue("@ProductNo", ProductNo)
            myCommand.Parameters.AddWithValue("@MachineNo", MachineNo)

            ' Group rules store UserNo 0 and user rules store GroupNo 0, with IsGroup telling them
            ' apart. The insert below writes the same pattern, so this lookup can find rows it
            ' created.
            If IsGroup Then
                myCommand.Parameters.AddWithValue("@IsGroup", 1)
                myCommand.Parameters.AddWithValue("@GroupNo", GroupNo)
                myCommand.Parameters.AddWithValue("@UserNo", 0)
            Else
                myCommand.Parameters.AddWithValue("@IsGroup", 0)
                myCommand.Parameters.AddWithValue("@GroupNo", 0)
                myCommand.Parameters.AddWithValue("@UserNo", UserNo)
            End If


            myCommand.Parameters.AddWithValue("@PeriodType", PeriodType)
            ' Amount and period are passed as the raw strings from the file; the check pass
            ' already confirmed that they parse as integers.
            myCommand.Parameters.AddWithValue("@LimitAmount", CurrentRecord(3))
            myCommand.Parameters.AddWithValue("@LimitPeriod", CurrentRecord(4))

            myDataReader = myCommand.ExecuteReader

            While myDataReader.Read
                ProductVendingLimitNo = myDataReader("ProductVendingLimitNo")
                ProductVendingLimitExists = True
            End While

            myDataReader.Close()

            '$B Begin Insert into ProductVendingLimits
            If Not ProductVendingLimitExists Then

                ' Only new combinations are inserted; an exact duplicate adds nothing but is still
                ' counted as processed by the caller.
                myString = "Insert into ProductVendingLimits " & _
                           "(ProductNo, MachineNo, IsGroup, GroupNo, UserNo, PeriodType,LimitPeriod,LimitAmount,LastModified)" & _
                           "Values (@ProductNo, @MachineNo, @IsGroup, @GroupNo, @UserNo, @PeriodType,@LimitPeriod,@LimitAmount,@LastModified)"
                myCommand = New SqlCommand(myString, myConnection)
                myCommand.Parameters.AddWithValue("@ProductNo", ProductNo)
                myCommand.Parameters.AddWithValue("@MachineNo", MachineNo)

                If IsGroup Then
                    myCommand.Parameters.AddWithValue("@IsGroup", 1)
                    myCommand.Parameters.AddWithValue("@GroupNo", GroupNo)
                    myCommand.Parameters.AddWithValue("@UserNo", 0)
                Else
                    myCommand.Parameters.AddWithValue("@IsGroup", 0)
                    myCommand.Parameters.AddWithValue("@GroupNo", 0)
                    myCommand.Parameters.AddWithValue("@UserNo", UserNo)
                End If

                myCommand.Parameters.AddWithValue("@PeriodType", PeriodType)
                myCommand.Parameters.AddWithValue("@LimitAmount", CurrentRecord(3))
                myCommand.Parameters.AddWithValue("@LimitPeriod", CurrentRecord(4))
                ' LastModified records the local time of insertion.
                myCommand.Parameters.AddWithValue("@LastModified", Date.Now)


                myCommand.ExecuteNonQuery()

            End If

            myConnection.Close()

        Catch ex As Exception

            ' Every exception here, not only a connection error, produces this message and FAIL.
            Dim myMessage As String
            myMessage = "Connection to database failed." & vbCrLf & ex.ToString
            MessageBox.Show(myMessage, "ERROR", MessageBoxButtons.OK)
            myConnection.Close()

            Return "FAIL"

        End Try


        Return "FINE"
    End Function

    'BEGIN CSV CHECK PRODUCTS AREADY EXISTS
    Private Function CSVCheckProducts(ByVal myCSVPath As String) As String

        ' First pass over a CSV: numbers every record from 1, so the header is 1, and validates
        ' each with CheckProducts, stopping at the first FAIL. Nothing is written to the database
        ' here.
        Dim myCounter As Integer = 0

        Using parser As New FileIO.TextFieldParser(myCSVPath)

        parser.TextFieldType = FileIO.FieldType.Delimited

        parser.Delimiters = New String() {","}

        parser.HasFieldsEnclosedInQuotes = True

        While Not parser.EndOfData

            ' Unlike the import pass, this count advances for all-empty records too, so the
            ' numbers in messages follow record order.
            myCounter = myCounter + 1

            Try

                Dim CurrentRecord As String() = parser.ReadFields
                Dim myResult As String
                myResult = CheckProducts(myCounter, CurrentRecord)

                If myResult <> "FINE" Then
                    Return "FAIL"
                End If

            Catch ex As FileIO.MalformedLineException
                ' Returning FAIL here also prevents the import pass from starting.
                MessageBox.Show("Unexpected error occurs:" & vbCrLf & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End Try

        End While
        End Using

        Return "FINE"

    End Function

    ''' <summary>
    ''' Excel first pass. It loads Sheet1 with the same provider settings as the import and
    ''' validates each row with CheckProducts, counting every row from 1, blank rows included.
    ''' </summary>
    Private Function ExcelCheckProducts(ByVal myPath As String) As String
        Dim myCounter As Integer = 0

        Dim myExtension As String = Path.GetExtension(myPath)

        Dim myConnectionString As String

        If myExtension.ToLower = ".xlsx" Then
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If

        Dim mySql As String = "SELECT * FROM [Sheet1$]"

        Dim myExcelConnection As New OleDbConnection(myConnectionString)

        Dim myExcelCommand As New OleDbCommand(mySql, myExcelConnection)

        Dim ExcelDataTable As New DataTable

        Try

            myExcelConnection.Open()

            Dim ExcelDataAdapter As New OleDbDataAdapter(mySql, myConnectionString)

            ExcelDataAdapter.Fill(ExcelDataTable)

            myExcelConnection.Close()

            For Each thisRow As DataRow In ExcelDataTable.Rows

                myCounter = myCounter + 1

                Dim CurrentRecord(ExcelDataTable.Columns.Count - 1) As String
                Dim counter As Object = 0

                For Each thisColumn As DataColumn In ExcelDataTable.Columns

                    ' Same DBNull-to-empty and trimming as the import pass, so both passes see
                    ' identical values.
                    If IsDBNull(thisRow(thisColumn)) Then
                        CurrentRecord(counter) = ""
                    Else
                        CurrentRecord(counter) = thisRow(thisColumn).ToString.Trim
                    End If

                    counter = counter + 1

                Next

                If CheckProducts(myCounter, CurrentRecord) <> "FINE" Then
                    Return "FAIL"
                End If

            Next

        Catch ex As Exception
            ' Any exception while loading or checking the sheet ends the check with FAIL, so the
            ' import pass never starts.
            myExcelConnection.Close()
            MessageBox.Show("Unexpected error occurs:" & vbCrLf & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End Try

        Return "FINE"

    End Function

    ''' <summary>
    ''' Validates one record. Record 1 must be the header and sets IsGroup. Every other record is
    ''' checked field by field and then against the database. It shows its own message and returns
    ''' FAIL on the first problem, and FINE otherwise.
    ''' </summary>
    Private Function CheckProducts(ByVal mycounter As Integer, ByVal CurrentRecord As String()) As String

        ' Per-column rules, indexed like the headers (PartNum, MachineName, User/Group,
        ' LimitAmount, LimitPeriod, PeriodType). All six fields are required, and LimitAmount and
        ' LimitPeriod must parse as Integer. Text limits are 50, 50, 50 and 10 characters, where 0
        ' means no limit. PeriodType must be one of the listed spellings.
        Dim myIsRequired() As Integer = {1, 1, 1, 1, 1, 1}
        Dim myIsInteger() As Integer = {0, 0, 0, 1, 1, 0}
        Dim myLength() As Integer = {50, 50, 50, 0, 0, 10}
        Dim myIsPeriod() As Integer = {0, 0, 0, 0, 0, 1}
        Dim myPeriodTypes() As String = {"d", "w", "m", "day", "days", "week", "weeks", "month", "months"}
        Dim mySize As Integer = myHeaders.Length
        Dim myNumber As Integer
        Dim styleAllowable As NumberStyles = NumberStyles.Currency
        Dim formatProvider As CultureInfo = CultureInfo.CurrentCulture

        ' This runs before the header and empty-row checks, so every record, including the header
        ' and blank-looking rows, needs at least six fields; extra fields are ignored.
        If CurrentRecord.Length < mySize Then
            MessageBox.Show("Line " & mycounter & " has " & CurrentRecord.Length & " fields but " & mySize & " are expected." & vbCrLf & "Please fix the file and try again.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If

        'check headers - starts
        If mycounter = 1 Then

            ' Group or User in the third header cell, in any case, picks the header set. Any other
            ' value leaves IsGroup as it was, and the comparison that follows then fails on that
            ' cell either way.
            If CDbl(StrComp("Group", CurrentRecord(2), CompareMethod.Text).ToString) = 0 Then
                IsGroup = True
            End If

            If CDbl(StrComp("User", CurrentRecord(2), CompareMethod.Text).ToString) = 0 Then
                IsGroup = False
            End If

            If IsGroup Then

                For x As Integer = 0 To mySize - 1
                    If String.Compare(myHeadersGroup(x), CurrentRecord(x), True) <> 0 Then
                        MessageBox.Show("Specified file does not contain the right headers." & vbCrLf & myHeadersGroup(x) & " is expected on field #" & x + 1 & " but " & CurrentRecord(x) & " was provided.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Return "FAIL"
                    End If
                Next

            Else

                For y As Integer = 0 To mySize - 1
                    If String.Compare(myHeaders(y), CurrentRecord(y), True) <> 0 Then
                        MessageBox.Show("Specified file does not contain the right headers." & vbCrLf & myHeaders(y) & " is expected on field #" & y + 1 & " but " & CurrentRecord(y) & " was provided.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Return "FAIL"
                    End If
                Next

            End If

            ' The header row gets no field or database checks.
            Return "FINE"

        End If
        'check headers - ends

        'check valid - starts
        Dim myEmptyLine = True
        For i As Integer = 0 To mySize - 1
            If CurrentRecord(i).Length > 0 Then
                myEmptyLine = False
                Exit For
            End If
        Next

        ' A record whose six fields are all empty passes; both import passes skip such rows too.
        If myEmptyLine Then

            Return "FINE"

        End If

        For i As Integer = 0 To mySize - 1

            'check if empty
            If (CurrentRecord(i).Length = 0 And myIsRequired(i) = 1) Then
                MessageBox.Show(myHeaders(i) & " on line " & mycounter & " is empty." & vbCrLf & "Please fix the file and try again.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

            'check length
            If myLength(i) > 0 And CurrentRecord(i).Length > myLength(i) Then
                MessageBox.Show("Maximum length of " & myHeaders(i) & " is " & myLength(i) & "characters." & vbCrLf & myHeaders(i) & " on line " & mycounter & " has " & CurrentRecord(i).Length & " characters.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

            'check isInteger
            If myIsInteger(i) = 1 And Not Integer.TryParse(CurrentRecord(i), myNumber) Then
                MessageBox.Show(myHeaders(i) & " should be a number." & vbCrLf & myHeaders(i) & " on line " & mycounter & " is not a number. " & vbCrLf & "Provided " & myHeaders(i) & " is " & CurrentRecord(i) & ".", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

            'check IsPeriod
            'Query PeriodType
            If myIsPeriod(i) = 1 Then
                ' Accepts d, w, m, day, days, week, weeks, month or months in any case;
                ' ImportProductVendingLimits maps the same spellings to D, W or M.
                Dim myPeriodTypeExist As Object = False
                For Each item As String In myPeriodTypes

                    If CDbl(StrComp(item, CurrentRecord(i), CompareMethod.Text).ToString) = 0 Then
                        myPeriodTypeExist = True
                    End If

                Next

                If Not myPeriodTypeExist Then
                    MessageBox.Show(myHeaders(i) & " should be day, week or month." & vbCrLf & myHeaders(i) & " on line " & mycounter & " is not a valid PeriodType. " & vbCrLf & "Provided " & myHeaders(i) & " is " & CurrentRecord(i) & ".", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            End If


        Next

        'check if PartNum already exists 
        If CurrentRecord(0).Length > 0 Then
            ' Each existence check opens its own connection. If the query throws, the error is
            ' shown and the flag stays False, so the row also fails with the not-found message
            ' below.
            Dim myConnString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
            Dim myString As String
            Dim myConnection As New SqlConnection(myConnString)
            Dim myCommand As SqlCommand
            Dim myDataReader As SqlDataReader
            Dim ProductExists As Boolean = False
            Try

                myConnection.Open()

                myString = "Select * from Products where PartNum = @PartNum"
                myCommand = New SqlCommand(myString, myConnection)
                myCommand.Parameters.AddWithValue("@PartNum", CurrentRecord(0))

                myDataReader = myCommand.ExecuteReader

                While myDataReader.Read
                    ProductExists = True
                End While

                myDataReader.Close()

                myConnection.Close()

            Catch ex As Exception

                Dim myMessage As String
                myMessage = "Connection to database failed." & vbCrLf & ex.ToString
                MessageBox.Show(myMessage, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()

            End Try

            If Not ProductExists Then
                MessageBox.Show("PartNum on line " & mycounter & ", " & CurrentRecord(0) & ", cannot be found." & vbCrLf & "Please add the product(s) first before import. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

        End If

        'check if MachineName already exists 
        If CurrentRecord(1).Length > 0 Then

            ' The same All spellings that ImportProductVendingLimits maps to machine 0 skip the
            ' lookup here.
            If CDbl(StrComp(CurrentRecord(1), "All", CompareMethod.Text).ToString) = 0 Or CDbl(StrComp(CurrentRecord(1), "All Machines", CompareMethod.Text).ToString) = 0 Or CDbl(StrComp(CurrentRecord(1), "All Machine", CompareMethod.Text).ToString) = 0 Then
                'do nothing

            Else
                Dim myConnString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
                Dim myString As String
                Dim myConnection As New SqlConnection(myConnString)
                Dim myCommand As SqlCommand
                Dim myDataReader As SqlDataReader
                Dim MachineExists As Boolean = False
                Try

                    myConnection.Open()

                    ' Machines are matched on Id, so the MachineName column must hold that Id
                    ' value.
                    myString = "Select * from Machines where Id = @Id"
                    myCommand = New SqlCommand(myString, myConnection)
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(1))

                    myDataReader = myCommand.ExecuteReader

                    While myDataReader.Read
                        MachineExists = True
                    End While

                    myDataReader.Close()

                    myConnection.Close()

                Catch ex As Exception

                    Dim myMessage As String
                    myMessage = "Connection to database failed." & vbCrLf & ex.ToString
                    MessageBox.Show(myMessage, "ERROR", MessageBoxButtons.OK)
                    myConnection.Close()

                End Try

                If Not MachineExists Then
                    MessageBox.Show("MachineName on line " & mycounter & ", " & CurrentRecord(1) & ", cannot be found." & vbCrLf & "Please add the Machine(s) first before import. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            End If

        End If

        'check if User/Group already exists 
        If CurrentRecord(2).Length > 0 Then

            ' The header decides whether the third column names a group or a user; in group mode
            ' Everyone is looked up like any other group name.
            If IsGroup Then

                Dim myConnString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
                Dim myString As String
                Dim myConnection As New SqlConnection(myConnString)
                Dim myCommand As SqlCommand
                Dim myDataReader As SqlDataReader
                Dim GroupExists As Boolean = False
                Try

                    myConnection.Open()

                    myString = "Select * from Groups where GroupName = @GroupName"
                    myCommand = New SqlCommand(myString, myConnection)
                    myCommand.Parameters.AddWithValue("@GroupName", CurrentRecord(2))

                    myDataReader = myCommand.ExecuteReader

                    While myDataReader.Read
                        GroupExists = True
                    End While

                    myDataReader.Close()

                    myConnection.Close()

                Catch ex As Exception

                    Dim myMessage As String
                    myMessage = "Connection to database failed." & vbCrLf & ex.ToString
                    MessageBox.Show(myMessage, "ERROR", MessageBoxButtons.OK)
                    myConnection.Close()

                End Try

                If Not GroupExists Then
                    MessageBox.Show("Group on line " & mycounter & ", " & CurrentRecord(2) & ", cannot be found." & vbCrLf & "Please add the Group(s) first before import. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If

            Else
                ' In user mode Everyone, in any case, is accepted without a lookup.
                If CDbl(StrComp(CurrentRecord(2), "Everyone", CompareMethod.Text).ToString) = 0 Then
                    'do nothing

                Else
                    Dim myConnString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
                    Dim myString As String
                    Dim myConnection As New SqlConnection(myConnString)
                    Dim myCommand As SqlCommand
                    Dim myDataReader As SqlDataReader
                    Dim UserExists As Boolean = False
                    Try

                        myConnection.Open()

                        myString = "Select * from Users where Name = @Name"
                        myCommand = New SqlCommand(myString, myConnection)
                        myCommand.Parameters.AddWithValue("@Name", CurrentRecord(2))

                        myDataReader = myCommand.ExecuteReader

                        While myDataReader.Read
                            UserExists = True
                        End While

                        myDataReader.Close()

                        myConnection.Close()

                    Catch ex As Exception

                        Dim myMessage As String
                        myMessage = "Connection to database failed." & vbCrLf & ex.ToString
                        MessageBox.Show(myMessage, "ERROR", MessageBoxButtons.OK)
                        myConnection.Close()

                    End Try

                    If Not UserExists Then
                        MessageBox.Show("User on line " & mycounter & ", " & CurrentRecord(2) & ", cannot be found." & vbCrLf & "Please add the User(s) first before import. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Return "FAIL"
                    End If
                End If

            End If

        End If

        'check valid - ends

        'all checks passed
        Return "FINE"

    End Function


    'END CSV CHECK PRODUCTS AREADY EXISTS

    Private Sub ImportProductVendingLimitsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductVendingLimitsCancel.Click
        ' Closes the form without reading the file or touching the database.
        Me.Close()
    End Sub
End Class
