' Imports machine bin settings from a CSV or Excel file into the MachineBins table in two passes.
' The Import button first runs a check pass over the whole file, and only if every row passes does
' it run a write pass. Both passes turn each row into a string array whose positions follow
' myHeaders, and share CheckMachineBins or ImportMachineBins for per-row work. The first row is
' taken as the header in both passes. Rows are written one at a time on separate connections, so
' rows written before a failing row stay written.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Configuration
Imports System.IO
Imports EAM.Network

''' <summary>
''' The form's Browse button fills the path box, Import validates and then writes, and Cancel closes
''' the form; a successful write pass also closes it.
''' </summary>
Public Class frmImportMachineBins
    ''' <summary>
    ''' Expected header names in required column order; index n here is the field index used
    ''' everywhere else (0 MachineName, 1 Bin, 2 PartNum, 3 Capacity, 4 CurrentQTY, 5 MinQty, 6
    ''' GroupVending, 7 GroupName, 8 LimitVending, 9 ItemPerDay, 10 ItemPerWeek), and its length,
    ''' 11, sets how many fields each row must have.
    ''' </summary>
    Private myHeaders() As String = {"MachineName", "Bin", "PartNum", "Capacity", "CurrentQTY", "MinQty", "GroupVending", "GroupName", "LimitVending", "ItemPerDay", "ItemPerWeek"}

    ''' <summary>
    ''' Only puts the chosen path into ImportMachineBinsTextBox; nothing is read until Import is
    ''' clicked, so the user may also type a path by hand.
    ''' </summary>
    Private Sub ImportMachineBinsBrowse_Click(sender As System.Object, e As System.EventArgs) Handles ImportMachineBinsBrowse.Click
        Dim mybrowser As OpenFileDialog = New OpenFileDialog()

        ' Starts on the desktop; RestoreDirectory puts the process's current directory back after
        ' the dialog closes.
        mybrowser.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        mybrowser.Filter = "CSV or Excel Files (*.csv;*.xls;*.xlsx)|*.csv;*.xls;*.xlsx"
        mybrowser.FilterIndex = 1
        mybrowser.RestoreDirectory = True

        If mybrowser.ShowDialog() = DialogResult.OK Then
            ImportMachineBinsTextBox.Text = mybrowser.FileName
        End If
    End Sub

    ''' <summary>
    ''' Runs the check pass for the file type and starts the write pass only when it returns "FINE",
    ''' so a file with any bad row writes nothing at all.
    ''' </summary>
    Private Sub ImportMachineBinsImport_Click(sender As System.Object, e As System.EventArgs) Handles ImportMachineBinsImport.Click
        Dim myResult As DialogResult
        Dim myStepOneCheck As String
        Dim myExt As String

        ' Button2 (No) is the default, so pressing Enter cancels.
        myResult = MessageBox.Show("Are you sure you want to import the file?" & vbNewLine & "It might overwrite some for the data you have in the database.", "Import?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If myResult <> DialogResult.Yes Then Exit Sub
        If File.Exists(ImportMachineBinsTextBox.Text) = False Then
            MessageBox.Show("File Does Not Exist. " & vbNewLine & "Please use Browse button to select a file.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        myExt = Path.GetExtension(ImportMachineBinsTextBox.Text)

        ' The extension is lowered so ".CSV" or ".XLSX" are accepted; any other extension leaves
        ' silently with no message.
        Select Case myExt.ToLower
            Case Is = ".csv"
                myStepOneCheck = CSVCheckMachineBins(ImportMachineBinsTextBox.Text)
                If myStepOneCheck = "FINE" Then CSVImportMachineBins(ImportMachineBinsTextBox.Text)
            ' .xlsx and .xls go through the same Excel routines; the provider string is chosen
            ' inside them from the extension.
            Case Is = ".xlsx"
                myStepOneCheck = ExcelCheckMachineBins(ImportMachineBinsTextBox.Text)
                If myStepOneCheck = "FINE" Then ExcelImportMachineBins(ImportMachineBinsTextBox.Text)
            Case Is = ".xls"
                myStepOneCheck = ExcelCheckMachineBins(ImportMachineBinsTextBox.Text)
                If myStepOneCheck = "FINE" Then ExcelImportMachineBins(ImportMachineBinsTextBox.Text)
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Write pass for CSV: reads each record, skips fully empty ones, and hands the rest to
    ''' ImportMachineBins with a running count whose value 1 marks the header record.
    ''' </summary>
    Private Sub CSVImportMachineBins(ByVal myCSVPath As String)
        ' Counts only non-empty records, including the header, so it can differ from the physical
        ' line numbers used in the check pass when blank lines are present.
        Dim myCurrentLine As Integer = 0

        REM open text file with TextFieldParser. USe comma delimeter 
        Using myTextFieldParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(myCSVPath)
        myTextFieldParser.TextFieldType = FileIO.FieldType.Delimited
        myTextFieldParser.Delimiters = New String() {","}
        ' Lets quoted fields contain commas, e.g. "A,1" stays one field.
        myTextFieldParser.HasFieldsEnclosedInQuotes = True

        REM Loop for all records
        Do While Not myTextFieldParser.EndOfData
            Try
                REM read the fields of current line
                Dim myCurrentRecord As String() = myTextFieldParser.ReadFields()

                REM check if the whole line is empty.
                Dim myHasNoContent As Object = True
                ' Reads fields 0 to 10, so every record must have at least 11 fields; the check
                ' pass catches IndexOutOfRangeException for shorter rows and fails before this
                ' pass runs.
                For myLoop As Integer = 0 To myHeaders.Length - 1
                    If myCurrentRecord(myLoop).Length <> 0 Then
                        myHasNoContent = False
                        Exit For
                    End If
                Next

                REM if the line is not totally empty, then call import
                If Not myHasNoContent Then
                    myCurrentLine += 1
                    ' Stops at the first row that fails to write; earlier rows have already been
                    ' updated and the form stays open.
                    If String.Compare(ImportMachineBins(myCurrentLine, myCurrentRecord), "FINE") <> 0 Then Exit Sub
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                ' myCurrentLine here is the count of non-empty records handled so far, not the
                ' physical line of the malformed record.
                MessageBox.Show("Unexpected error occurs around line " & myCurrentLine & ":" & vbNewLine & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End Try
        Loop
        End Using

        REM give finishing message
        If myCurrentLine > 2 Then
            ' The header is in the count, so one is taken off: header plus 3 data rows gives 4 and
            ' shows "3 machine bins were updated"; header plus 1 row gives 2 and falls to the
            ' singular message "1 machine bin was updated".
            MsgBox((myCurrentLine - 1) & " machine bins were updated.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox((myCurrentLine - 1) & " machine bin was updated.", MsgBoxStyle.OkOnly, "Import Completed")
        End If

        ' Closing only after the summary means a successful import always ends the form, while an
        ' aborted one leaves it open with the same path.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Write pass for Excel: loads the whole first sheet into a DataTable, turns each row into
    ''' trimmed strings and feeds non-empty rows to ImportMachineBins exactly as the CSV pass does.
    ''' </summary>
    Private Sub ExcelImportMachineBins(ByVal myPath As String)
        Dim myCurrentLine As Integer = 0

        REM form the right provider
        Dim myExt As String = Path.GetExtension(myPath)

        Dim myProvider As String
        If myExt.ToLower = ".xlsx" Then
            ' HDR=NO makes the header row come back as the first data row, which the counter logic
            ' relies on; IMEX=1 asks the driver to read mixed-type columns as text.
            myProvider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myProvider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If

        REM select all data
        Dim mySelectString As String = "SELECT * FROM [Sheet1$]"

        REM prepare for connection
        Dim myExcelConn As OleDbConnection = New OleDbConnection(myProvider)
        Dim myCommand As OleDbCommand = New OleDbCommand(mySelectString, myExcelConn)
        Dim dt As DataTable = New DataTable

        Try
            REM open connection and fill DA and DT
            myExcelConn.Open()
            ' The adapter is built from the connection string, so Fill uses its own connection
            ' rather than myExcelConn; the sheet must be named Sheet1 or the query throws and the
            ' catch aborts.
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(mySelectString, myProvider)
            da.Fill(dt)
            myExcelConn.Close()

            REM loop for every record
            For Each myCurrentRecord As DataRow In dt.Rows
                ' Sized to the sheet's used columns; if the sheet has fewer than 11, the empty
                ' check below throws and the general catch reports it.
                Dim myCurrentData(dt.Columns.Count - 1) As String
                ' Declared As Object, so the column index is late-bound and converted back to an
                ' integer when used to index the array.
                Dim i As Object = 0

                REM get the record content to a string array
                For Each mycolumn As DataColumn In dt.Columns
                    REM in case of null field, empty string is used
                    If IsDBNull(myCurrentRecord(mycolumn)) = True Then
                        ' DBNull cells become "" so the length checks below treat blank cells as
                        ' empty fields.
                        myCurrentData(i) = ""
                    Else
                        myCurrentData(i) = myCurrentRecord(mycolumn).ToString.Trim
                    End If
                    i += 1
                Next

                REM check if the whole line is empty.
                Dim myHasNoContent As Object = True
                For myLoop As Integer = 0 To myHeaders.Length - 1
                    If myCurrentData(myLoop).Length <> 0 Then
                        myHasNoContent = False
                        Exit For
                    End If
                Next

                REM if the line is not totally empty, then call import
                If Not myHasNoContent Then
                    ' Same counting as the CSV pass: the first non-empty row is the header and
                    ' ImportMachineBins returns "FINE" for it without writing.
                    myCurrentLine += 1
                    If String.Compare(ImportMachineBins(myCurrentLine, myCurrentData), "FINE") <> 0 Then Exit Sub
                End If
            Next
        Catch ex As Exception
            ' Any failure while reading or converting aborts the whole import; rows already
            ' written in this loop are not undone.
            myExcelConn.Close()
            MessageBox.Show("Unexpected error occurs:" & vbNewLine & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        REM give finishing message
        If myCurrentLine > 2 Then
            ' Same header-adjusted count and singular/plural choice as the CSV pass.
            MsgBox((myCurrentLine - 1) & " machine bins were updated.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox((myCurrentLine - 1) & " machine bin was updated.", MsgBoxStyle.OkOnly, "Import Completed")
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes one row to MachineBins: looks up the machine, product and group numbers for the row's
    ''' text keys, then updates the existing bin with the row's values. Returns "FINE" or "FAIL" as
    ''' an Object; callers compare it as a string.
    ''' </summary>
    Private Function ImportMachineBins(ByVal mycounter As Integer, ByVal CurrentRecord As String()) As Object
        REM cursor beyond the header
        If mycounter = 1 Then Return "FINE"

        REM establish connection
        Dim myConnectionString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        ' Opens a new connection for every row; nothing is shared with other rows or with the
        ' check pass.
        Dim myConnection As New SqlConnection(myConnectionString)
        Dim mySQLString As String
        Dim myCommand As SqlCommand
        Dim myDataReader As SqlDataReader
        Dim myPartNumFound As Boolean = False
        Dim myMachineFound As Boolean = False
        Dim myGroupFound As Boolean = False
        Dim myMachineBinFound As Boolean = False
        Dim myMachineNo As Integer = 0
        Dim myProductNo As Integer = 0
        Dim myGroupNo As Integer = 0
        Dim myGroupIDNo As Integer = 0

        Dim myNS As NumberStyles = NumberStyles.Currency
        Dim myCulture As CultureInfo = CultureInfo.CurrentCulture
        Dim myNumber As Integer


        ' The three lookups and the update run in order on one open connection; each reader is
        ' closed before the next command because the connection holds only one open reader at a
        ' time.
        Try
            myConnection.Open()

            REM look up MachineNo of the machine
            mySQLString = "Select * from Machines where Id = @Id"
            myCommand = New SqlCommand(mySQLString, myConnection)
            ' Field 0 (MachineName) is matched against Machines.Id, the same key the check pass
            ' verified.
            myCommand.Parameters.AddWithValue("@Id", CurrentRecord(0))
            myDataReader = myCommand.ExecuteReader()

            ' If several rows match, the last one's MachineNo wins; if none match it stays 0, but
            ' the check pass has already required a match.
            While myDataReader.Read()
                myMachineNo = myDataReader.Item("MachineNo")
                myMachineFound = True
            End While
            myDataReader.Close()

            REM look up ProductNo of the part number
            mySQLString = "Select * from Products where PartNum = @PartNum"
            myCommand = New SqlCommand(mySQLString, myConnection)
            myCommand.Parameters.AddWithValue("@PartNum", CurrentRecord(2))
            myDataReader = myCommand.ExecuteReader()

            ' PartNum is required and verified by the check pass, so a ProductNo is normally found
            ' here.
            While myDataReader.Read()
                myProductNo = myDataReader.Item("ProductNo")
                myPartNumFound = True
            End While
            myDataReader.Close()

            REM look up GroupNo of the group name
            mySQLString = "Select * from Groups where GroupName = @GroupName"
            myCommand = New SqlCommand(mySQLString, myConnection)
            myCommand.Parameters.AddWithValue("@GroupName", CurrentRecord(7))
            myDataReader = myCommand.ExecuteReader()

            While myDataReader.Read()
                ' GroupName is optional; when it is empty no group matches and GroupNo is written
                ' as 0.
                myGroupIDNo = myDataReader.Item("GroupNo")
            End While
            myDataReader.Close()

            REM update MachineBins table
            mySQLString = "Update MachineBins SET ProductNo=@ProductNo, Capacity=@Capacity, CurrentQty=@CurrentQty, MinQty=@MinQty, LastModified=@LastModified, GroupVending=@GroupVending, LimitVending=@LimitVending, GroupNo=@GroupNo, ItemPerDay=@ItemPerDay , ItemPerWeek=@ItemPerWeek where MachineNo=@MachineNo and Bin=@Bin"
            ' Only updates an existing row keyed by MachineNo and Bin; it never inserts, which is
            ' why the check pass requires the bin to exist.
            myCommand = New SqlCommand(mySQLString, myConnection)
            ' Numeric fields are passed as the row's strings and converted by SQL Server; the
            ' check pass has already required them to parse as Int32.
            myCommand.Parameters.AddWithValue("@ProductNo", myProductNo)
            myCommand.Parameters.AddWithValue("@Capacity", CurrentRecord(3))
            myCommand.Parameters.AddWithValue("@CurrentQty", CurrentRecord(4))
            myCommand.Parameters.AddWithValue("@MinQty", CurrentRecord(5))
            ' LastModified uses local time on the client, not the server's clock.
            myCommand.Parameters.AddWithValue("@LastModified", DateTime.Now)
            myCommand.Parameters.AddWithValue("@GroupVending", CurrentRecord(6))
            myCommand.Parameters.AddWithValue("@LimitVending", CurrentRecord(8))
            myCommand.Parameters.AddWithValue("@GroupNo", myGroupIDNo)
            myCommand.Parameters.AddWithValue("@ItemPerDay", CurrentRecord(9))
            myCommand.Parameters.AddWithValue("@ItemPerWeek", CurrentRecord(10))
            myCommand.Parameters.AddWithValue("@MachineNo", myMachineNo)
            myCommand.Parameters.AddWithValue("@Bin", CurrentRecord(1))
            myCommand.ExecuteNonQuery()

            myConnection.Close()
        Catch ex As Exception
            ' Any SQL error is shown with the full exception, and returning "FAIL" makes the
            ' caller stop the whole import at this row.
            Dim myMessageCaption As String = "Connection to database failed." & vbNewLine & ex.ToString
            MessageBox.Show(myMessageCaption, "ERROR", MessageBoxButtons.OK)
            myConnection.Close()
            Return "FAIL"
        End Try

        Return "FINE"
    End Function

    ''' <summary>
    ''' Check pass for CSV: feeds every record, header and blank lines included, to CheckMachineBins
    ''' with its physical record number and stops at the first failure.
    ''' </summary>
    Private Function CSVCheckMachineBins(ByVal myCSVPath As String) As String
        Dim myCurrentLine As Integer = 0

        REM open text file with TextFieldParser. USe comma delimeter 
        Using myTextFieldParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(myCSVPath)
        myTextFieldParser.TextFieldType = FileIO.FieldType.Delimited
        myTextFieldParser.Delimiters = New String() {","}
        myTextFieldParser.HasFieldsEnclosedInQuotes = True

        REM Loop for all records
        Do While Not myTextFieldParser.EndOfData
            ' Counted before reading, so record 1 is the header and error messages report the
            ' record's position in the file.
            myCurrentLine += 1

            Try
                REM read the fields of current line
                Dim myCurrentRecord As String() = myTextFieldParser.ReadFields()

                REM check if the current record contains legit data
                If CheckMachineBins(myCurrentLine, myCurrentRecord) <> "FINE" Then
                    ' Returning from inside Using still disposes the parser and closes the file.
                    Return "FAIL"
                End If

            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                MessageBox.Show("Unexpected error occurs:" & vbNewLine & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            Catch ex As IndexOutOfRangeException
                ' Raised by CheckMachineBins when a record has fewer than 11 fields, so short rows
                ' fail here with a message rather than during the write pass.
                MessageBox.Show("Unexpected error occurs:" & vbNewLine & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End Try
        Loop
        End Using

        ' Reaching the end means every record passed, including a file with only a header row.
        Return "FINE"
    End Function

    ''' <summary>
    ''' Check pass for Excel: reads Sheet1 the same way as the write pass and runs CheckMachineBins
    ''' on every row, numbered from 1 for the header row.
    ''' </summary>
    Private Function ExcelCheckMachineBins(ByVal myPath As String) As String
        Dim myCurrentLine As Integer = 0

        REM form the right provider
        Dim myExt As String = Path.GetExtension(myPath)

        Dim myProvider As String
        ' Same provider choice as the write pass so both passes see identical data.
        If myExt.ToLower = ".xlsx" Then
            myProvider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myProvider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If

        REM select all data
        Dim mySelectString As String = "SELECT * FROM [Sheet1$]"

        REM prepare for connection
        Dim myExcelConn As OleDbConnection = New OleDbConnection(myProvider)
        Dim myCommand As OleDbCommand = New OleDbCommand(mySelectString, myExcelConn)
        Dim dt As DataTable = New DataTable

        Try
            REM open connection and fill DA and DT
            myExcelConn.Open()
            ' As in the write pass, the adapter fills through its own connection built from the
            ' same string.
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(mySelectString, myProvider)
            da.Fill(dt)
            myExcelConn.Close()

            REM loop for every record
            For Each myCurrentRecord As DataRow In dt.Rows
                ' Counts every row, empty ones included, so row numbers in messages match the
                ' sheet's row positions for the used range.
                myCurrentLine += 1
                Dim myCurrentData(dt.Columns.Count - 1) As String
                Dim i As Object = 0

                REM get the record content to a string array
                For Each mycolumn As DataColumn In dt.Columns
                    REM in case of null field, empty string is used
                    If IsDBNull(myCurrentRecord(mycolumn)) = True Then
                        myCurrentData(i) = ""
                    Else
                        myCurrentData(i) = myCurrentRecord(mycolumn).ToString.Trim
                    End If
                    i += 1
                Next

                REM check if the current record contains legit data
                If CheckMachineBins(myCurrentLine, myCurrentData) <> "FINE" Then
                    ' Stops at the first bad row; the general catch below also turns missing
                    ' sheets, short rows and driver errors into "FAIL".
                    Return "FAIL"
                End If
            Next
        Catch ex As Exception
            ' Closing here covers a failure after Open but before the explicit Close above.
            myExcelConn.Close()
            MessageBox.Show("Unexpected error occurs:" & vbNewLine & ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End Try

        Return "FINE"
    End Function

    ''' <summary>
    ''' Validates one row and returns "FINE" or "FAIL", showing a message for each failure. Row 1 is
    ''' compared to myHeaders; every later row goes through format rules, quantity rules and then
    ''' database existence checks, in that order.
    ''' </summary>
    Private Function CheckMachineBins(ByVal mycounter As Integer, ByVal CurrentRecord As String()) As String
        REM setup checker of the file format
        Dim myEmptyChecker() As Integer = {1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0}
        ' Parallel to myHeaders: 1 means the field must parse as Int32. Bin, Capacity, CurrentQTY,
        ' MinQty, GroupVending, LimitVending, ItemPerDay and ItemPerWeek are numeric, and because
        ' "" does not parse they are in effect required as well.
        Dim myNumberChecker() As Integer = {0, 1, 0, 1, 1, 1, 1, 0, 1, 1, 1}
        ' Also parallel to myHeaders: a value above 0 is a maximum length, so MachineName, PartNum
        ' and GroupName may have at most 50 characters; 0 means no length rule.
        Dim myMaxLengthChecker() As Integer = {50, 0, 50, 0, 0, 0, 0, 50, 0, 0, 0}

        REM setup number checker
        Dim myNS As NumberStyles = NumberStyles.Currency
        Dim myCulture As CultureInfo = CultureInfo.CurrentCulture
        Dim myNumber As Integer

        REM check headers
        Dim myIndex As Integer
        ' Always 11, so every row needs at least 11 fields; extra fields beyond that are ignored.
        Dim myHeaderNum As Integer = myHeaders.Length
        If mycounter = 1 Then
            For myIndex = 0 To myHeaderNum - 1
                ' Case-insensitive, so "machinename" or "MACHINENAME" passes, but the columns must
                ' be in exactly this order.
                If String.Compare(myHeaders(myIndex), CurrentRecord(myIndex), True) <> 0 Then
                    MessageBox.Show("Specified file does not contain the right headers." & vbNewLine & myHeaders(myIndex) & " is expected on field #" & (myIndex + 1) & " but " & CurrentRecord(myIndex) & " was provided.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            Next
            ' The header row needs no further checks.
            Return "FINE"
        End If

        REM check if the current record is totally empty. Will exit if so. 
        Dim myIsEmpty As Object = True
        For myIndex = 0 To myHeaderNum - 1
            If CurrentRecord(myIndex).Length <> 0 Then
                myIsEmpty = False
                Exit For
            End If
        Next
        ' Fully empty rows pass so blank lines in the middle or at the end of a file do not stop
        ' the import; the write pass skips them too.
        If myIsEmpty Then Return "FINE"

        REM check if the record complies its format setup
        For myIndex = 0 To myHeaderNum - 1
            REM checking empty fields
            If CurrentRecord(myIndex).Length = 0 And myEmptyChecker(myIndex) = 1 Then
                ' The empty rule comes first, so a missing MachineName, Bin or PartNum reports "is
                ' empty" rather than a later rule.
                MessageBox.Show(myHeaders(myIndex) & " on line " & mycounter & " is empty." & vbNewLine & "Please fix the file and try again.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

            REM checking excessive lenght
            If myMaxLengthChecker(myIndex) > 0 And CurrentRecord(myIndex).Length > myMaxLengthChecker(myIndex) Then
                ' Example: a 51-character PartNum fails with "Maximum length of PartNum is 50
                ' characters".
                MessageBox.Show("Maximum length of " & myHeaders(myIndex) & " is " & myMaxLengthChecker(myIndex) & " characters." & vbNewLine & myHeaders(myIndex) & " on line " & mycounter & " has " & CurrentRecord(myIndex).Length & " characters.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If

            REM checking number format
            If myNumberChecker(myIndex) = 1 And Int32.TryParse(CurrentRecord(myIndex), myNumber) <> True Then
                ' Int32.TryParse uses the current culture with integer rules, so "12" passes while
                ' "12.5", "" or "1,000" fail.
                MessageBox.Show(myHeaders(myIndex) & " should be a number." & vbNewLine & myHeaders(myIndex) & " on line " & mycounter & " is not a number. " & vbNewLine & _
                                "Provided " & myHeaders(myIndex) & " is " & CurrentRecord(myIndex) & ".", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If
        Next

        REM Capacity should be >= CurrentQTY
        If Convert.ToInt32(CurrentRecord(3)) < Convert.ToInt32(CurrentRecord(4)) Then
            ' Safe to convert because the number rules have passed; Capacity 10 with CurrentQTY 12
            ' fails, while equal values pass.
            MessageBox.Show(" Capacity on line " & mycounter & " should be larger than CurrentQTY.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If

        REM Capacity should be >= MinQty
        If Convert.ToInt32(CurrentRecord(3)) < Convert.ToInt32(CurrentRecord(5)) Then
            ' Same rule against MinQty: Capacity 10 with MinQty 11 fails, Capacity 10 with MinQty
            ' 10 passes.
            MessageBox.Show(" Capacity on line " & mycounter & " should be larger than MinQty.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If

        Dim myConnectionString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
        ' One connection object is opened and closed again for each lookup below.
        Dim myConnection As New SqlConnection(myConnectionString)
        Dim mySQLString As String
        Dim myCommand As SqlCommand
        Dim myDataReader As SqlDataReader
        ' Set by the machine lookup and read by the bin lookup, so the machine check must run
        ' first.
        Dim myMachineNo As Integer

        REM check MachineName -- verify if the machine exists in Machines table
        If CurrentRecord(0).Length > 0 Then
            ' MachineName, Bin and PartNum are required by the empty rule, so their length guards
            ' always pass at this point; only the GroupName lookup can be skipped.
            Dim myMachineFound As Boolean = False

            Try
                myConnection.Open()
                mySQLString = "Select * from Machines where Id = @Id"
                myCommand = New SqlCommand(mySQLString, myConnection)
                myCommand.Parameters.AddWithValue("@Id", CurrentRecord(0))
                myDataReader = myCommand.ExecuteReader()

                While myDataReader.Read()
                    REM This parameter is used in Bin check
                    myMachineNo = myDataReader.Item("MachineNo")
                    ' Any matching row counts; the last match's MachineNo is kept for the bin
                    ' lookup.
                    myMachineFound = True
                End While
                myDataReader.Close()
                myConnection.Close()
            Catch ex As Exception
                Dim myMessageCaption As String = "Connection to database failed." & vbNewLine & ex.ToString
                MessageBox.Show(myMessageCaption, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
            End Try

            ' If the query threw, the flag is still False, so the user sees the error box and then
            ' this not-found message, and the row fails.
            If myMachineFound = False Then
                MessageBox.Show("MachineName on line " & mycounter & ", " & CurrentRecord(0) & ", not found." & vbNewLine & "Please add the machine(s) first before import. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If
        End If

        REM check Bin -- verify if Bin exists in MachineBins table for that specific machine
        REM this check relies on Machine check -- cannot move
        If CurrentRecord(1).Length > 0 Then
            ' Checks that the bin already exists on that machine, since the write pass only
            ' updates existing bins.
            Dim myMachineBinFound As Boolean = False

            Try
                myConnection.Open()
                mySQLString = "Select * from MachineBins where MachineNo = @MachineNo and Bin = @Bin"
                myCommand = New SqlCommand(mySQLString, myConnection)
                ' MachineNo comes from the machine lookup above; Bin is passed as the row's text.
                myCommand.Parameters.AddWithValue("@MachineNo", myMachineNo)
                myCommand.Parameters.AddWithValue("@Bin", CurrentRecord(1))
                myDataReader = myCommand.ExecuteReader()

                While myDataReader.Read()
                    REM MachineBins table operations
                    myMachineBinFound = True
                End While
                myDataReader.Close()
                myConnection.Close()
            Catch ex As Exception
                Dim myMessageCaption As String = "Connection to database failed." & vbNewLine & ex.ToString
                MessageBox.Show(myMessageCaption, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
            End Try

            ' As above, a database error also ends here with the not-found message and "FAIL".
            If myMachineBinFound = False Then
                MessageBox.Show("Bin on line " & mycounter & ", " & CurrentRecord(1) & ", not found." & vbNewLine & "Please view the Machines -> Bins and check if you have such Bin number, and try again. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If
        End If

        REM check PartNum -- verify if the partnum exists in Product table
        If CurrentRecord(2).Length > 0 Then
            ' Checks that PartNum names an existing product so the write pass can find its
            ' ProductNo.
            Dim myPartNumFound As Boolean = False

            Try
                myConnection.Open()
                mySQLString = "Select * from Products where PartNum = @PartNum"
                myCommand = New SqlCommand(mySQLString, myConnection)
                myCommand.Parameters.AddWithValue("@PartNum", CurrentRecord(2))
                myDataReader = myCommand.ExecuteReader()

                While myDataReader.Read()
                    myPartNumFound = True
                End While
                myDataReader.Close()
                myConnection.Close()
            Catch ex As Exception
                Dim myMessageCaption As String = "Connection to database failed." & vbNewLine & ex.ToString
                MessageBox.Show(myMessageCaption, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
            End Try

            ' Tells the user to add or import products before importing bins.
            If myPartNumFound = False Then
                MessageBox.Show("PartNum on line " & mycounter & ", " & CurrentRecord(2) & ", not found." & vbNewLine & "Please add/import the product(s) first before import. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If
        End If

        REM check GroupName -- should be existing in Groups table
        If CurrentRecord(7).Length > 0 Then
            ' GroupName is optional; when given it must match an existing group, and when empty
            ' the write pass stores GroupNo 0.
            Dim myGroupFound As Boolean = False

            Try
                myConnection.Open()
                mySQLString = "Select * from Groups where GroupName = @GroupName"
                myCommand = New SqlCommand(mySQLString, myConnection)
                myCommand.Parameters.AddWithValue("@GroupName", CurrentRecord(7))
                myDataReader = myCommand.ExecuteReader()

                While myDataReader.Read()
                    myGroupFound = True
                End While

                myDataReader.Close()
                myConnection.Close()
            Catch ex As Exception
                Dim myMessageCaption As String = "Connection to database failed." & vbNewLine & ex.ToString
                MessageBox.Show(myMessageCaption, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
            End Try

            ' A failed or empty group lookup rejects the row here.
            If myGroupFound = False Then
                MessageBox.Show("GroupName on line " & mycounter & ", " & CurrentRecord(7) & ", not found." & vbNewLine & "Please check Group Manager to make sure Group name exists. ", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If
        End If

        REM if every field passes the checking process, then return FINE
        CheckMachineBins = "FINE"
    End Function

    ''' <summary>
    ''' Closes without importing; nothing is written unless the Import button's check pass has
    ''' succeeded.
    ''' </summary>
    Private Sub ImportMachineBinsCancel_Click(sender As System.Object, e As System.EventArgs) Handles ImportMachineBinsCancel.Click
        Me.Close()
    End Sub
End Class
