' Imports a list of access cards from a CSV or Excel sheet into the SQL Server tables Cards and
' MachineCards, driven from a small Windows form. The Import button first validates the whole file
' row by row through CheckCards. Only if every row passes does it read the file a second time and
' write each row through ImportCards. Both passes rely on the column order in myHeaders: the first
' row must be that header, and later rows hold card number, PIN and machine name in that order.
' The helpers report their outcome with the strings FINE and FAIL and show their own message boxes
' when something fails.
Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.Domain.Collections
Imports log4net
Imports PRIDALIN.KeeperCare.Domain
Imports System.IO
Imports System.Data.OleDb
Imports EAM.Network
Imports Microsoft.VisualBasic.FileIO

Public Class frmImportCards

    ''' <summary>
    ''' Expected header text, case-insensitive. The order fixes the field positions used everywhere:
    ''' 0 is the card number, 1 the PIN, 2 the machine name. Its length of 3 bounds every per-row
    ''' loop, so columns after the third are never read.
    ''' </summary>
    Private myHeaders() As String = {"CardNumber", "PIN", "MachineName"}

    ''' <summary>
    ''' Only fills the text box. The Import button reads the path from the text box, so a path typed
    ''' in by hand is used the same way.
    ''' </summary>
    Private Sub ImportCardsBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCardsBrowse.Click
        Dim myDialog As New OpenFileDialog
        myDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        myDialog.Filter = "CSV or Excel Files (*.csv;*.xls;*.xlsx)|*.csv;*.xls;*.xlsx"
        myDialog.FilterIndex = 1
        myDialog.RestoreDirectory = True

        If myDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ImportCardsTextBox.Text = myDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Runs in two stages: a validating check pass over the whole file, then the import pass. The
    ''' import pass runs only when the check returns exactly FINE, so no row is written unless every
    ''' row was accepted first.
    ''' </summary>
    Private Sub ImportCardsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCardsImport.Click
        Dim myMsgBox As DialogResult

        ' The default button is No (Button2), so pressing Enter cancels the import.
        myMsgBox = MessageBox.Show("Are you sure you want to import the file?" & vbNewLine & _
                        "It might overwrite some for the data you have in the database.", _
                        "Import?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Select Case myMsgBox
            Case System.Windows.Forms.DialogResult.Yes
            If Not IO.File.Exists(ImportCardsTextBox.Text) Then
                MessageBox.Show("File Does Not Exist. " & vbNewLine & _
                                "Please use Browse button to select a file.", _
                                "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Dim myFileType As String = Path.GetExtension(ImportCardsTextBox.Text)
            Dim myResponse As String

            ' The extension is lower-cased, so ".XLSX" and ".xlsx" take the same path. Any
            ' extension other than the three listed ends the click silently with no message.
            Select Case myFileType.ToLower()
                Case ".csv"
                myResponse = CSVCheckCards(ImportCardsTextBox.Text)
                If myResponse = "FINE" Then
                    CSVImportCards(ImportCardsTextBox.Text)
                End If
                Case ".xlsx"
                myResponse = ExcelCheckCards(ImportCardsTextBox.Text)
                If myResponse = "FINE" Then
                    ExcelImportCards(ImportCardsTextBox.Text)
                End If
                ' .xls goes through the same Excel functions as .xlsx; those functions look at the
                ' extension again to choose the Excel 8.0 or Excel 12.0 connection properties.
                Case ".xls"
                myResponse = ExcelCheckCards(ImportCardsTextBox.Text)
                If myResponse = "FINE" Then
                    ExcelImportCards(ImportCardsTextBox.Text)
                End If
                Case Else
                Exit Sub
            End Select
            Case Else
            Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Second pass over a CSV file that CSVCheckCards has already accepted. myCounter counts only
    ''' non-empty rows, so the header row becomes counter 1, and ImportCards skips it.
    ''' </summary>
    Private Sub CSVImportCards(ByVal myCSVPath As String)
        Dim myRecord As String
        Dim myCounter As Integer = 0
        Using myParser As New FileIO.TextFieldParser(myCSVPath)
        myParser.TextFieldType = FieldType.Delimited
        myParser.Delimiters = New String() {","}
        ' Quoted fields may contain commas, for example a machine name written as "Hall, East".
        myParser.HasFieldsEnclosedInQuotes = True

        While Not myParser.EndOfData
            Try

                Dim currentRecord As String() = myParser.ReadFields()

                ' A row counts as empty only when all of its first three fields are empty. Such
                ' rows are skipped without advancing myCounter, which keeps the header as counter
                ' 1 and the final count equal to the number of data rows.
                Dim myEmptyRecord As Object = True
                For myPosition As Integer = 0 To myHeaders.Length - 1 Step +1
                    If currentRecord(myPosition).Length <> 0 Then
                        myEmptyRecord = False
                        Exit For
                    End If
                Next
                If Not myEmptyRecord Then
                    myCounter = myCounter + 1
                    myRecord = ImportCards(myCounter, currentRecord)
                Else
                    Continue While
                End If

                'Check if need to stop importing
                If String.Compare(myRecord, "FINE") <> 0 Then
                    ' Ends at the first row ImportCards reports as FAIL. Rows already written stay
                    ' in the database, because each row is committed on its own. The form stays
                    ' open and no completion message appears.
                    Exit Sub
                End If

            Catch ex As FileIO.MalformedLineException
                ' myCounter here is the number of non-empty rows read so far, not the physical
                ' line number in the file.
                MessageBox.Show("Unexpected error occurs around line " & myCounter & ":" & vbNewLine & _
                                ex.ToString(), _
                                "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End Try
        End While
        End Using

        ' The header was counted, so one is subtracted. For example, a header plus 3 data rows
        ' leaves myCounter at 4, and the message reads "3 cards were imported."
        If myCounter > 1 Then
            MsgBox((myCounter - 1) & " cards were imported.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox((myCounter - 1) & " cards was imported.", MsgBoxStyle.OkOnly, "Import Completed")
        End If

        ' The form closes only when every row went through; the early exits above leave it open.
        Close()
    End Sub

    ''' <summary>
    ''' Excel version of CSVImportCards. Each sheet row is turned into a string array that mirrors a
    ''' CSV record, so the same empty-row rule, counter and ImportCards call apply.
    ''' </summary>
    Private Sub ExcelImportCards(ByVal myPath As String)

        Dim myConnectionString As String
        Dim mySql As String
        Dim myCounter As Integer = 0

        Dim myFileType As String = Path.GetExtension(myPath)
        If myFileType.ToLower() = ".xlsx" Then
            ' HDR=NO makes the header row come back as an ordinary data row, so it lands at
            ' counter 1 just as in the CSV path. IMEX=1 asks the ACE provider to read columns of
            ' mixed types as text.
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If
        ' Only a worksheet named Sheet1 is read. A workbook without it fails inside the Try and
        ' shows the generic error.
        mySql = "SELECT * FROM [Sheet1$]"

        Dim myCSVLine As String()
        Dim myRecord As String
        Dim myConnection As New OleDbConnection(myConnectionString)
        Dim myCommand As New OleDbCommand(mySql, myConnection)
        Dim myDataTable As New DataTable

        Try
            myConnection.Open()
            ' The adapter is given the connection string rather than myConnection, so Fill works
            ' through its own connection.
            Dim myDataAdapter As New OleDbDataAdapter(mySql, myConnectionString)
            myDataAdapter.Fill(myDataTable)
            myConnection.Close()

            For Each myDataRow As DataRow In myDataTable.Rows
                ' One string slot for each column the sheet returned, which may be more than
                ' three. Values at index 3 and above are carried along but never read.
                myCSVLine = (New String(myDataTable.Columns.Count - 1) {})
                Dim myPosition = 0

                For Each myDataColumn As DataColumn In myDataTable.Columns
                    ' Blank cells arrive as DBNull and become empty strings. Other cells are
                    ' trimmed, so a cell that holds only spaces also counts as empty.
                    If IsDBNull(myDataRow(myDataColumn)) Then
                        myCSVLine(myPosition) = ""
                    Else
                        myCSVLine(myPosition) = myDataRow(myDataColumn).ToString().Trim()
                    End If
                    myPosition = myPosition + 1
                Next

                Dim myEmptyRecord As Object = True
                For myHeaderPosition As Integer = 0 To myHeaders.Length - 1 Step +1
                    If myCSVLine(myHeaderPosition).Length <> 0 Then
                        myEmptyRecord = False
                        Exit For
                    End If
                Next
                If Not myEmptyRecord Then
                    myCounter = myCounter + 1
                    myRecord = ImportCards(myCounter, myCSVLine)
                Else
                    Continue For
                End If

                'Check if need to stop importing
                If String.Compare(myRecord, "FINE") <> 0 Then
                    ' As in the CSV path, a failing row stops the loop, leaves earlier rows
                    ' written and keeps the form open.
                    Exit Sub
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Unexpected error occurs:" & vbNewLine & _
                                ex.ToString(), _
                                "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            myConnection.Close()
            Exit Sub
        End Try

        ' Same count rule as the CSV import: the header row is included in myCounter and
        ' subtracted here.
        If myCounter > 1 Then
            MsgBox((myCounter - 1) & " cards were imported.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox((myCounter - 1) & " cards was imported.", MsgBoxStyle.OkOnly, "Import Completed")
        End If

        Close()
    End Sub

    ''' <summary>
    ''' Writes one validated row and returns FINE or FAIL. A counter of 1 is the header row, so it
    ''' returns FINE without touching the database. Each call opens and closes its own connection,
    ''' and there is no transaction spanning the card and relation statements.
    ''' </summary>
    Private Function ImportCards(ByVal mycounter As Integer, ByVal CurrentRecord() As String) As String

        If mycounter <> 1 Then

            ' Reads the named connection string from the application configuration. If that entry
            ' is missing, this line throws before the Try block starts.
            Dim myConnectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
            Dim mySql As String
            Dim myConnection As New SqlClient.SqlConnection(myConnectionString)
            Dim myCommand As SqlClient.SqlCommand
            Dim myDataReader As SqlClient.SqlDataReader

            Dim doIUpdate As Boolean = False

            Dim myCardNo As Integer
            Dim myMachineNo As Integer
            Dim myRelationEstablished As Boolean = False

            Try
                myConnection.Open()

                'Insertion/Update of card
                mySql = "Select * from Cards where Id = @Id"
                myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                myCommand.Parameters.AddWithValue("@Id", CurrentRecord(0))

                ' The reader is used only to see whether any row matches the card number, stored
                ' in Cards.Id, in order to choose between update and insert.
                myDataReader = myCommand.ExecuteReader()
                While myDataReader.Read
                    doIUpdate = True
                End While
                myDataReader.Close()

                ' An existing card is set Active again, and its PIN and LastModified are replaced.
                ' A blank PIN clears the stored PIN to NULL rather than keeping the old value.
                If doIUpdate Then
                    mySql = "Update Cards SET Active = @Active, PIN = @PIN, LastModified = @LastModified  Where Id = @Id"
                    myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                    myCommand.Parameters.AddWithValue("@Active", "True")
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(0))
                    If CurrentRecord(1) = "" Then
                        myCommand.Parameters.AddWithValue("@PIN", DBNull.Value)
                    Else
                        myCommand.Parameters.AddWithValue("@PIN", CurrentRecord(1))
                    End If
                    myCommand.Parameters.AddWithValue("@LastModified", DateTime.Now)

                    myCommand.ExecuteNonQuery()
                Else
                    ' New cards are created active. The key column CardNo is not supplied here and
                    ' is read back later, so it must be produced by the database.
                    mySql = "Insert into Cards (Active, Id, PIN, LastModified)" & _
                            "Values (@Active, @Id, @PIN, @LastModified)"
                    myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                    myCommand.Parameters.AddWithValue("@Active", "True")
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(0))
                    If CurrentRecord(1) = "" Then
                        myCommand.Parameters.AddWithValue("@PIN", DBNull.Value)
                    Else
                        myCommand.Parameters.AddWithValue("@PIN", CurrentRecord(1))
                    End If
                    myCommand.Parameters.AddWithValue("@LastModified", DateTime.Now)

                    myCommand.ExecuteNonQuery()
                End If

                'Insertion of MachineCards (Card to Machine relation)
                If CurrentRecord(2) <> "" Then
                    'Retrieve myCardNo
                    mySql = "Select * from Cards where Id = @Id"
                    ' Runs only when a machine name is given. The card is looked up again to get
                    ' its CardNo, which exists now after the update or insert above. If several
                    ' rows matched, the last one read would win.
                    myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(0))

                    myDataReader = myCommand.ExecuteReader()
                    While myDataReader.Read
                        myCardNo = CInt(myDataReader("CardNo"))
                    End While
                    myDataReader.Close()

                    'Retrieve myMachineNo
                    mySql = "Select * from Machines where Id = @Id"
                    myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                    myCommand.Parameters.AddWithValue("@Id", CurrentRecord(2))

                    ' Machines.Id is matched against the MachineName field. CheckCards already
                    ' refused names that are not found, so a MachineNo should be present here.
                    myDataReader = myCommand.ExecuteReader()
                    While myDataReader.Read
                        myMachineNo = CInt(myDataReader("MachineNo"))
                    End While
                    myDataReader.Close()

                    'Check if the relationship on MachineCards exists, if does not exist, it should be inserted
                    mySql = "Select * from MachineCards where MachineNo = @MachineNo and CardNo = @CardNo"
                    myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                    myCommand.Parameters.AddWithValue("@MachineNo", myMachineNo)
                    myCommand.Parameters.AddWithValue("@CardNo", myCardNo)

                    ' Any existing row means the card is already linked to this machine. The
                    ' insert below runs only when no row is found, so importing the same file
                    ' twice adds no duplicate links.
                    myDataReader = myCommand.ExecuteReader()
                    While myDataReader.Read
                        myRelationEstablished = True
                    End While
                    myDataReader.Close()
                    'End of Check

                    If Not myRelationEstablished Then
                        mySql = "Insert into MachineCards (MachineNo, CardNo, LastModified) " & _
                                "Values (@MachineNo, @CardNo, @LastModified)"
                        myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                        myCommand.Parameters.AddWithValue("@MachineNo", myMachineNo)
                        myCommand.Parameters.AddWithValue("@CardNo", myCardNo)
                        myCommand.Parameters.AddWithValue("@LastModified", DateTime.Now)

                        myCommand.ExecuteNonQuery()
                    End If
                End If
                myConnection.Close()


            Catch ex As Exception
                ' Any database error is shown and turned into FAIL, which makes the caller stop
                ' the import at this row.
                Dim myError = "Connection to database failed." & vbNewLine & ex.ToString()
                MessageBox.Show(myError, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
                Return "FAIL"
            End Try
        End If

        ' Reached both for the skipped header row and after a successful write.
        Return "FINE"
    End Function

    ''' <summary>
    ''' First pass for CSV. Every row, including the header and empty rows, is counted and passed to
    ''' CheckCards, so the counter used in messages follows the parsed record order. It returns FAIL
    ''' at the first rejected or unreadable row.
    ''' </summary>
    Private Function CSVCheckCards(ByVal myCSVPath As String) As String

        Dim myCounter As Integer = 0

        Using myParser As New FileIO.TextFieldParser(myCSVPath)
        myParser.TextFieldType = FieldType.Delimited
        myParser.Delimiters = New String() {","}
        myParser.HasFieldsEnclosedInQuotes = True

        While Not myParser.EndOfData
            myCounter = myCounter + 1
            Try

                Dim currentRecord As String() = myParser.ReadFields()

                'Whether the current record is up to standard, if not exit from process loop
                If CheckCards(myCounter, currentRecord) <> "FINE" Then
                    ' CheckCards has already shown the reason, so nothing more is reported here.
                    Return "FAIL"
                End If

            Catch ex As FileIO.MalformedLineException
                MessageBox.Show("Unexpected error occurs:" & vbNewLine & _
                                ex.ToString(), _
                                "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End Try
        End While
        End Using
        ' A file that yields no records at all has no header, so it is rejected with the header
        ' message.
        If myCounter = 0 Then
            MessageBox.Show("Specified file does not contain the right headers.", _
                            "Import Aborted", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If
        Return "FINE"
    End Function

    ''' <summary>
    ''' Excel counterpart of CSVCheckCards. It builds the same trimmed string arrays and feeds each
    ''' row to CheckCards. Unlike the CSV check, a sheet that returns no rows reaches the end and
    ''' returns FINE.
    ''' </summary>
    Private Function ExcelCheckCards(ByVal myPath As String) As String
        Dim myConnectionString As String
        Dim mySql As String
        Dim myCounter As Integer = 0

        Dim myCurrentLine As String()

        Dim myFileType As String = Path.GetExtension(myPath)
        If myFileType.ToLower() = ".xlsx" Then
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            myConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If
        ' Must read the same sheet, with the same HDR=NO setting, as ExcelImportCards, so that
        ' both passes see the header at counter 1.
        mySql = "SELECT * FROM [Sheet1$]"

        Dim myConnection As New OleDbConnection(myConnectionString)
        Dim myCommand As New OleDbCommand(mySql, myConnection)
        Dim myDataTable As New DataTable

        Try
            myConnection.Open()
            Dim myDataAdapter As New OleDbDataAdapter(mySql, myConnectionString)
            myDataAdapter.Fill(myDataTable)
            myConnection.Close()

            For Each myDataRow As DataRow In myDataTable.Rows
                ' Every row is counted here, empty ones included, which matches how CheckCards
                ' treats counter 1 as the header.
                myCounter = myCounter + 1
                myCurrentLine = (New String(myDataTable.Columns.Count - 1) {})
                Dim myPosition = 0
                For Each myDataColumn As DataColumn In myDataTable.Columns
                    If IsDBNull(myDataRow(myDataColumn)) Then
                        myCurrentLine(myPosition) = ""
                    Else
                        myCurrentLine(myPosition) = myDataRow(myDataColumn).ToString().Trim()
                    End If
                    myPosition = myPosition + 1
                Next


                'Whether the current record is up to standard, if not exit from process loop
                If CheckCards(myCounter, myCurrentLine) <> "FINE" Then
                    Return "FAIL"
                End If
            Next
        Catch ex As Exception
            ' This catches any failure in opening, reading or converting the sheet. The full
            ' exception text is shown to the user.
            MessageBox.Show("Unexpected error occurs:" & vbNewLine & _
                                ex.ToString(), _
                                "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            myConnection.Close()
            Return "FAIL"
        End Try
        Return "FINE"
    End Function

    ''' <summary>
    ''' Checks one record against the column rules and returns FINE or FAIL, showing a message for
    ''' each rejection. Counter 1 is only compared against the headers. Later rows are checked for
    ''' emptiness, required fields, length and number format, and then the machine name is checked
    ''' against the database.
    ''' </summary>
    Private Function CheckCards(ByVal mycounter As Integer, ByVal CurrentRecord() As String) As String

        ' One entry per header position: only CardNumber must be non-empty.
        Dim myRequired() As Integer = {1, 0, 0}
        ' Only PIN has to parse as an Integer, and an empty PIN is still allowed because it is not
        ' required.
        Dim myIsNumber() As Integer = {0, 1, 0}
        ' A value of 0 means no limit. MachineName may have at most 50 characters, so a
        ' 51-character name is rejected.
        Dim myMaxLength() As Integer = {0, 0, 50}
        Dim myField As Integer


        ' Every record must have at least three fields, because all later checks index positions 0
        ' to 2 directly.
        If CurrentRecord.Length < myHeaders.Length Then
            MessageBox.Show("Line " & mycounter & " has fewer than " & myHeaders.Length & " fields." & vbNewLine & _
                            "Please fix the file and try again.", _
                            "Import Aborted", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If

        'Check if it is the first line, if yes then check headers, skip the rest
        If mycounter = 1 Then
            For myField = 0 To myHeaders.Length - 1 Step +1
                ' The comparison ignores case, so "cardnumber" and "CARDNUMBER" both match the
                ' first header.
                If String.Compare(myHeaders(myField), CurrentRecord(myField), True) <> 0 Then
                    MessageBox.Show("Specified file does not contain the right headers." & vbNewLine & myHeaders(myField) & " is expected on field #" & myField + 1 & " but " & CurrentRecord(myField) & " was provided.", _
                                    "Import Aborted", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            Next
        Else

            'Before checks, check whether the current line is empty, if yes, skip the line (proceed to next record)
            Dim myEmptyRecord As Object = True
            For myField = 0 To myHeaders.Length - 1 Step +1
                If CurrentRecord(myField).Length <> 0 Then
                    myEmptyRecord = False
                    Exit For
                End If
            Next
            ' An all-empty row passes without any field or database checks, matching the skip rule
            ' in the import pass.
            If myEmptyRecord Then Return "FINE"
            'End of empty record check

            'Checking each field
            For myField = 0 To myHeaders.Length - 1 Step +1
                'Empty field check
                If CurrentRecord(myField).Length = 0 And myRequired(myField) = 1 Then
                    ' With the required flags above, this can only be triggered by an empty
                    ' CardNumber.
                    MessageBox.Show(myHeaders(myField) & " on line " & mycounter & " is empty." & vbNewLine & _
                                "Please fix the file and try again.", _
                                "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If

                'Max length check
                If myMaxLength(myField) > 0 And CurrentRecord(myField).Length > myMaxLength(myField) Then
                    ' The length limit applies only where a limit greater than zero is set.
                    MessageBox.Show("Maximum length of " & myHeaders(myField) & " is " & myMaxLength(myField) & " characters." & vbNewLine & _
                                myHeaders(myField) & " on line " & mycounter & " has " & CurrentRecord(myField).Length & " characters.", _
                                "Import Aborted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If

                'Number check
                Dim Number As Integer
                If myIsNumber(myField) = 1 Then
                    ' Integer.TryParse decides the format. "0123" passes, while "12a" fails, and
                    ' so does "99999999999" because it is larger than the Integer maximum. An
                    ' empty PIN falls into the empty branch below and is accepted.
                    If Not (Integer.TryParse(CurrentRecord(myField), Number)) Then
                        If myRequired(myField) <> 1 And CurrentRecord(myField) = "" Then
                        Else
                            MessageBox.Show(myHeaders(myField) & " should be a number." & vbNewLine & myHeaders(myField) & " on line " & mycounter & " is not a number. " & vbNewLine & "Provided " & myHeaders(myField) & " is " & CurrentRecord(myField) & ".", _
                                        "Import Aborted", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            Return "FAIL"
                        End If
                    End If
                End If

            Next

            'Check if machine name is in the database, for adding currently, the machine SHOULD exist, if not create the machine first
            Dim myConnectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString()
            Dim mySql As String
            Dim myConnection As New SqlClient.SqlConnection(myConnectionString)
            Dim myCommand As SqlClient.SqlCommand
            Dim myDataReader As SqlClient.SqlDataReader

            ' Stays False unless the Machines query finds a row. A database error leaves it False
            ' too, so a row that names a machine is then rejected below as "not found".
            Dim myMachineExist As Boolean = False

            Try
                myConnection.Open()

                ' The query runs even when the machine name is empty; in that case its result does
                ' not matter, because the test below needs a non-empty name.
                mySql = "Select * from Machines where Id = @Id"
                myCommand = New SqlClient.SqlCommand(mySql, myConnection)
                myCommand.Parameters.AddWithValue("@Id", CurrentRecord(2))

                myDataReader = myCommand.ExecuteReader()
                While myDataReader.Read
                    myMachineExist = True
                End While
                myDataReader.Close()

                myConnection.Close()

            Catch ex As Exception
                ' The error is shown but not returned as FAIL. The decision is left to the
                ' machine-existence test that follows.
                Dim myError = "Connection to database failed." & vbNewLine & ex.ToString()
                MessageBox.Show(myError, "ERROR", MessageBoxButtons.OK)
                myConnection.Close()
            End Try
            ' Machines have to exist before they can be linked to cards. A row whose name is not
            ' in Machines.Id stops the whole check.
            If CurrentRecord(2) <> "" And Not myMachineExist Then
                MessageBox.Show("MachineName on line " & mycounter & ", " & CurrentRecord(2) & ", is not found." & vbNewLine & "Please add the machine(s) first before import. ", _
                                        "Import Aborted", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End If
            'End of Check
        End If

        ' Reached for an accepted header row, a skipped empty row, or a data row that passed every
        ' check.
        Return "FINE"
    End Function

    ''' <summary>
    ''' Closes the form without reading or writing anything.
    ''' </summary>
    Private Sub ImportCardsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCardsCancel.Click
        Me.Close()
    End Sub
End Class
