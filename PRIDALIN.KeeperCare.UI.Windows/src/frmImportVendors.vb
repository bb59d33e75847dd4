' Imports a vendor list from a CSV or Excel file into the Vendors table, validating the whole file
' before writing anything. The Import button runs a check pass first (CSVCheckVendors or
' ExcelCheckVendors), which hands every row to CheckVendors. Only if the whole file passes does it
' run the import pass, which rereads the file and sends each non-empty row to ImportVendors to
' insert or update it by vendor name. Both passes treat the first row as a header and use the
' shared myHeaders array for column order and count. Methods pass results as the strings "FINE"
' and "FAIL", and each failure is shown in a message box before returning.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Runtime.InteropServices.Marshal
Imports System.Reflection
Imports PRIDALIN.KeeperCare.Business
Public Class frmImportVendors

    ''' <summary>
    ''' Expected columns in file order: field 0 is the vendor name and field 1 the phone.
    ''' CheckVendors uses its length as the minimum field count, and the header row must match these
    ''' names case-insensitively. The empty-row checks in both import loops look only at this many
    ''' leading fields, so any extra columns are ignored.
    ''' </summary>
    Private myHeaders() As String = New String() {"VendorName", "Phone"}

    ''' <summary>
    ''' Only fills the path text box. Nothing is read until Import is clicked, so a path typed by
    ''' hand is accepted as well.
    ''' </summary>
    Private Sub ImportVendorsBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportVendorsBrowse.Click
        Dim myDialog As New OpenFileDialog
        myDialog.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        myDialog.Filter = "CSV or Excel Files (*.csv;*.xls;*.xlsx)|*.csv;*.xls;*.xlsx"
        myDialog.FilterIndex = 1
        myDialog.RestoreDirectory = True
        If myDialog.ShowDialog = DialogResult.OK Then
            ImportVendorsTextBox.Text = myDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No (Button2), so pressing Enter does not start an import.
    ''' </summary>
    Private Sub ImportVendorsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportVendorsImport.Click
        Dim msgboxResult As DialogResult = MessageBox.Show("Are you sure you want to import the file?" & vbNewLine & _
                                                            "It might overwrite some for the data you have in the database.", "Import?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If msgboxResult = DialogResult.Yes Then
            Dim myResult As String
            ' The path comes straight from the text box, so it is checked here, just before either
            ' pass opens the file.
            If Not File.Exists(ImportVendorsTextBox.Text) Then
                MessageBox.Show("File Does Not Exist. " & vbNewLine & "Please use Browse button to select a file.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Else
                Dim ext As String, ExtLower As String
                ext = Path.GetExtension(ImportVendorsTextBox.Text)
                ExtLower = ext.ToLower
                ' The extension is lower-cased first, so ".CSV" or ".XLSX" take the same routes.
                ' Any other extension falls through to Case Else with no message.
                Select Case ExtLower
                    Case ".csv"
                        myResult = CSVCheckVendors(ImportVendorsTextBox.Text)
                        ' The import pass runs only when the check pass returned exactly "FINE".
                        ' Because of this, the import loops can index fields 0 and 1 of every row
                        ' without their own length checks.
                        If myResult = "FINE" Then
                            CSVImportVendors(ImportVendorsTextBox.Text)
                        End If
                    Case ".xlsx"
                        myResult = ExcelCheckVendors(ImportVendorsTextBox.Text)
                        If myResult = "FINE" Then
                            ExcelImportVendors(ImportVendorsTextBox.Text)
                        End If
                    Case ".xls"
                        myResult = ExcelCheckVendors(ImportVendorsTextBox.Text)
                        If myResult = "FINE" Then
                            ExcelImportVendors(ImportVendorsTextBox.Text)
                        End If
                    Case Else
                        'do nothing
                End Select

            End If
        Else
            'do nothing
        End If
    End Sub

#Region "  CSV  "
    ''' <summary>
    ''' Rereads the CSV already accepted by CSVCheckVendors and sends each non-empty row to
    ''' ImportVendors. It stops at the first "FAIL" or malformed line, and rows written before that
    ''' point stay in the database.
    ''' </summary>
    Private Sub CSVImportVendors(ByVal myPath As String)
        Dim mycounter As Integer = 0

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(myPath)
        MyReader.TextFieldType = FileIO.FieldType.Delimited
        MyReader.Delimiters = New String() {","}
        ' Quoted fields may contain commas, so a name such as "Smith, Jones" stays one field and
        ' does not shift the phone into a third column.
        MyReader.HasFieldsEnclosedInQuotes = True
        While Not MyReader.EndOfData
            Try
                Dim CurrentRecord As String() = MyReader.ReadFields()
                ' A row counts as empty when every field under myHeaders is blank. Such a row is
                ' skipped without being counted, which matches CheckVendors accepting fully empty
                ' data rows.
                Dim EntryEmpty = True

                For myIndex As Integer = 0 To myHeaders.Length - 1 Step 1
                    If CurrentRecord(myIndex).Length <> 0 Then
                        EntryEmpty = False
                        Exit For
                    End If
                Next
                If Not EntryEmpty Then
                    mycounter += 1
                    ' mycounter counts only non-empty rows, so 1 is the header row, and
                    ' ImportVendors skips it without touching the database.
                    Dim myResult As String = CType(ImportVendors(mycounter, CurrentRecord), String)
                    If String.Compare(myResult, "FINE") <> 0 Then
                        Exit Sub
                    End If
                End If

            Catch ex As FileIO.MalformedLineException
                MessageBox.Show("Unexpected error occurs around line " & CStr(mycounter) & ":" & vbNewLine & _
                                ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ' An early exit leaves the form open and shows no completion count.
                Exit Sub
            End Try
        End While
        End Using
        ' mycounter includes the header row, so the count shown is mycounter - 1, never below 0. For
        ' example, a header and 3 vendor rows give mycounter 4 and show "3 vendors were imported".
        If mycounter <> 2 Then
            MsgBox(CStr(Math.Max(mycounter - 1, 0)) & " vendors were imported.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox(CStr(mycounter - 1) & " vendor was imported.", MsgBoxStyle.OkOnly, "Import Completed")
        End If
        ' The form closes only after a completed run. Every failure path exits earlier, leaving
        ' the form open so the user can pick another file.
        Me.Close()
    End Sub

#End Region

#Region "  Excel  "
    ''' <summary>
    ''' Mirrors CSVImportVendors for workbooks. It reads Sheet1 through the ACE OLE DB provider,
    ''' turns each DataRow into a string array, and then applies the same empty-row skip and
    ''' ImportVendors calls.
    ''' </summary>
    Private Sub ExcelImportVendors(ByVal myPath As String)

        Dim mycounter As Integer = 0
        Dim CurrentRecord As String()

        Dim ExtensionName As String = Path.GetExtension(myPath)
        Dim ConnectionString As String

        ' "Excel 12.0" is used for .xlsx and "Excel 8.0" for anything else, which here means .xls.
        ' HDR=NO returns the header as an ordinary first row so it can be counted and skipped like
        ' the CSV header. IMEX=1 makes the provider read mixed-type columns as text.
        If ExtensionName.ToLower = ".xlsx" Then
            'XLSX
            ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            'XLS
            ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If

        ' The sheet name is fixed, so a workbook whose first sheet has another name makes Fill
        ' throw. That error is reported by the Catch below.
        Dim myCommand As String = "SELECT * FROM [Sheet1$]"

        Dim sqlConnection1 As New OleDbConnection(ConnectionString)
        Dim sqlCommand1 As New OleDbCommand(myCommand, sqlConnection1)
        Dim myDataTable As New DataTable
        Dim objAdapter1 As OleDbDataAdapter

        Try
            sqlConnection1.Open()

            ' The adapter is built from the connection string, so Fill uses its own connection
            ' rather than sqlConnection1.
            objAdapter1 = New OleDbDataAdapter(myCommand, ConnectionString)
            objAdapter1.Fill(myDataTable)

            sqlConnection1.Close()

            For Each myRow As System.Data.DataRow In myDataTable.Rows
                ' Each row gets a fresh array sized to the sheet's column count. Field positions
                ' therefore line up with myHeaders just as the CSV fields do.
                ReDim CurrentRecord(myDataTable.Columns.Count - 1)
                Dim counter = 0

                For Each myCol As System.Data.DataColumn In myDataTable.Columns
                    ' Blank cells come back as DBNull and become "". Other values are converted to
                    ' text and trimmed, so a cell holding only spaces counts as empty.
                    If IsDBNull(myRow(myCol)) Then
                        CurrentRecord(counter) = ""
                    Else
                        CurrentRecord(counter) = CStr(myRow(myCol).ToString.Trim)
                    End If
                    counter += 1
                Next
                Dim EntryEmpty = True

                For myIndex As Integer = 0 To myHeaders.Length - 1 Step 1
                    If CurrentRecord(myIndex).Length <> 0 Then
                        EntryEmpty = False
                        Exit For
                    End If
                Next
                ' As in the CSV path, only non-empty rows advance mycounter, so the header row is
                ' number 1 and is skipped by ImportVendors.
                If Not EntryEmpty Then
                    mycounter += 1
                    Dim myResult As String = CType(ImportVendors(mycounter, CurrentRecord), String)
                    If String.Compare(myResult, "FINE") <> 0 Then
                        Exit Sub
                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Unexpected error occurs:" & vbNewLine & _
                            ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        ' The count logic matches the CSV path. For example, a header plus 1 vendor gives
        ' mycounter 2 and the singular "1 vendor was imported", while an empty sheet gives 0 and
        ' Math.Max shows 0.
        If mycounter <> 2 Then
            MsgBox(CStr(Math.Max(mycounter - 1, 0)) & " vendors were imported.", MsgBoxStyle.OkOnly, "Import Completed")
        Else
            MsgBox(CStr(mycounter - 1) & " vendor was imported.", MsgBoxStyle.OkOnly, "Import Completed")
        End If
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Upserts one data row keyed on the vendor name: it updates Phone and LastModified when a
    ''' vendor with that Name exists and inserts a new row otherwise. Each call opens and closes its
    ''' own connection, so rows are committed one by one. It returns "FINE" or "FAIL" typed as
    ''' Object, which the callers cast back to String.
    ''' </summary>
    Private Function ImportVendors(ByVal mycounter As Integer, ByVal CurrentRecord As String()) As Object
        If mycounter = 1 Then
            'do nothing for header row.
        Else
            Dim conString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
            Dim mySQLString1 As String
            Dim sqlConnection1 As New SqlConnection(conString)
            Dim cmd1 As SqlCommand
            Dim reader1 As SqlDataReader
            ' Set to True if the lookup returns at least one row. With duplicate names, the UPDATE
            ' below then changes every matching row.
            Dim myCustomerNoFound As Boolean = False

            Try
                sqlConnection1.Open()
                mySQLString1 = "Select * from Vendors where Name = @Name"
                cmd1 = New SqlCommand(mySQLString1, sqlConnection1)
                ' Values are bound as parameters, so quotes or other SQL characters in a name are
                ' stored as text.
                cmd1.Parameters.AddWithValue("@Name", CurrentRecord(0))
                reader1 = cmd1.ExecuteReader
                While reader1.Read
                    myCustomerNoFound = True
                End While
                reader1.Close()

                If myCustomerNoFound Then
                    mySQLString1 = "Update Vendors SET Phone = @Phone, LastModified = @LastModified  Where Name = @Name"
                    cmd1 = New SqlCommand(mySQLString1, sqlConnection1)
                    cmd1.Parameters.AddWithValue("@Name", CurrentRecord(0))
                    ' An empty phone cell is stored as NULL rather than an empty string, in both
                    ' the update and the insert branch.
                    If CurrentRecord(1) = "" Then
                        cmd1.Parameters.AddWithValue("@Phone", DBNull.Value)
                    Else
                        cmd1.Parameters.AddWithValue("@Phone", CurrentRecord(1))
                    End If
                    cmd1.Parameters.AddWithValue("@LastModified", Date.Now)
                    cmd1.ExecuteNonQuery()
                Else
                    mySQLString1 = "Insert into Vendors (Name, Phone, LastModified)" & _
                                    "Values (@Name, @Phone, @LastModified)"
                    cmd1 = New SqlCommand(mySQLString1, sqlConnection1)
                    cmd1.Parameters.AddWithValue("@Name", CurrentRecord(0))
                    If CurrentRecord(1) = "" Then
                        cmd1.Parameters.AddWithValue("@Phone", DBNull.Value)
                    Else
                        cmd1.Parameters.AddWithValue("@Phone", CurrentRecord(1))
                    End If
                    cmd1.Parameters.AddWithValue("@LastModified", Date.Now)
                    cmd1.ExecuteNonQuery()
                End If

                sqlConnection1.Close()

            Catch ex As Exception
                Dim message As String = "Import Failed with error below:" & vbNewLine & ex.ToString
                MessageBox.Show(message, "Import Aborted", MessageBoxButtons.OK)
                ' Closes the connection on failure too. The "FAIL" result makes the calling import
                ' loop exit, so no later rows are processed.
                sqlConnection1.Close()
                Return "FAIL"
            End Try
        End If
        Return "FINE"
    End Function

    Private Function CSVCheckVendors(ByVal myPath As String) As String
        Dim mycounter As Integer = 0

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(myPath)
        MyReader.TextFieldType = FileIO.FieldType.Delimited
        MyReader.Delimiters = New String() {","}
        MyReader.HasFieldsEnclosedInQuotes = True

        While Not MyReader.EndOfData
            mycounter += 1
            Try
                Dim CurrentRecord As String() = MyReader.ReadFields()
                ' Stops at the first bad row. The error message has already been shown inside
                ' CheckVendors.
                If CheckVendors(mycounter, CurrentRecord) <> "FINE" Then
                    Return "FAIL"
                End If
            Catch ex As FileIO.MalformedLineException
                MessageBox.Show("Unexpected error occurs:" & vbNewLine & _
                                ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return "FAIL"
            End Try
        End While
        End Using
        Return "FINE"
    End Function

    ''' <summary>
    ''' Validation pass for workbooks. It reads Sheet1 the same way ExcelImportVendors does and
    ''' passes every row, blank ones included, to CheckVendors with a 1-based row number.
    ''' </summary>
    Private Function ExcelCheckVendors(ByVal myPath As String) As String
        Dim mycounter As Integer = 0
        Dim CurrentRecord As String()

        Dim ExtensionName As String = Path.GetExtension(myPath)
        Dim ConnectionString As String

        If ExtensionName.ToLower = ".xlsx" Then
            'XLSX
            ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            'XLS
            ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If
        Dim myCommand As String = "SELECT * FROM [Sheet1$]"

        Dim sqlConnection1 As New OleDbConnection(ConnectionString)
        Dim sqlCommand1 As New OleDbCommand(myCommand, sqlConnection1)
        Dim myDataTable As New DataTable

        Try
            sqlConnection1.Open()
            Dim objAdapter1 As New OleDbDataAdapter(myCommand, ConnectionString)
            objAdapter1.Fill(myDataTable)
            sqlConnection1.Close()

            For Each myRow As System.Data.DataRow In myDataTable.Rows
                mycounter += 1
                ' Rows are rebuilt with the same DBNull-to-"" and trimming rules as the import
                ' pass, so what is validated here is what gets imported.
                ReDim CurrentRecord(myDataTable.Columns.Count - 1)
                Dim counter = 0
                For Each myCol As System.Data.DataColumn In myDataTable.Columns
                    If IsDBNull(myRow(myCol)) Then
                        CurrentRecord(counter) = ""
                    Else
                        CurrentRecord(counter) = CStr(myRow(myCol).ToString.Trim)
                    End If
                    counter += 1
                Next
                If CheckVendors(mycounter, CurrentRecord) <> "FINE" Then
                    Return "FAIL"
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Unexpected error occurs:" & vbNewLine & _
                            ex.ToString, "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            sqlConnection1.Close()
            Return "FAIL"
        End Try

        Return "FINE"

    End Function

    ''' <summary>
    ''' Checks one row and returns "FINE" or "FAIL", showing a message on failure. Row 1 must carry
    ''' the headers. Later rows pass if entirely blank, and otherwise need a non-empty VendorName
    ''' (myRequired 1) and must keep each field within its maximum length.
    ''' </summary>
    Private Function CheckVendors(ByVal mycounter As Integer, ByVal CurrentRecord As String()) As String
        'Check only  something that will cause error of data import and will corrupt database.
        Dim myRequired() As Integer = New Integer() {1, 0}
        ' A maximum length of 0 would turn the length check off for that column. With 50 for both,
        ' a 51-character vendor name fails and reports "has 51 characters".
        Dim myMaxLengths() As Integer = New Integer() {50, 50}
        Dim myHeaderCount As Integer = myHeaders.Length

        ' Rows with more fields than headers pass this check, and only the first two are examined
        ' from here on.
        If CurrentRecord.Length < myHeaderCount Then
            MessageBox.Show("Line " & CStr(mycounter) & " has " & CStr(CurrentRecord.Length) & " fields but " & CStr(myHeaderCount) & " are expected." & vbNewLine & _
                            "Please fix the file and try again.", "Import Aborted", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If

        If mycounter = 1 Then
            'Check correct spreadsheet is being imported
            For myIndex As Integer = 0 To myHeaderCount - 1 Step 1
                ' The comparison ignores case, so "vendorname" or "PHONE" headers are accepted.
                If String.Compare(myHeaders(myIndex), CurrentRecord(myIndex), True) <> 0 Then
                    MessageBox.Show("Specified file does not contain the right headers." & vbNewLine & _
                                    myHeaders(myIndex) & " is expected on field #" & CStr(myIndex + 1) & _
                                    " but " & CurrentRecord(myIndex) & " was provided.", "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            Next

            'do nothing more for the header row.
        Else

            'check if the whole row is empty
            Dim myEmptyLine = True
            For myIndex As Integer = 0 To myHeaderCount - 1 Step 1
                If CurrentRecord(myIndex).Length <> 0 Then
                    myEmptyLine = False
                    Exit For
                End If
            Next
            If myEmptyLine Then
                ' A fully blank data row is accepted here and later skipped by the import loops
                ' without a database write.
                Return "FINE"
            End If

            'check if anything is missing and too long
            For myIndex As Integer = 0 To myHeaderCount - 1 Step 1
                ' Applies only to required columns. For example, a row of "" and "555-0100" fails
                ' because VendorName is required, while "Acme" and "" passes with no phone.
                If CurrentRecord(myIndex).Length = 0 And myRequired(myIndex) = 1 Then
                    MessageBox.Show(myHeaders(myIndex) & " on line " & CStr(mycounter) & " is empty." & vbNewLine & _
                                    "Please fix the file and try again.", "Import Aborted", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If

                If myMaxLengths(myIndex) > 0 And CurrentRecord(myIndex).Length > myMaxLengths(myIndex) Then
                    MessageBox.Show("Maximum length of " & myHeaders(myIndex) & " is " & CStr(myMaxLengths(myIndex)) & " characters." & vbNewLine & _
                                    myHeaders(myIndex) & " on line " & CStr(mycounter) & " has " & CStr(CurrentRecord(myIndex).Length) & " characters.", "Import Aborted", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            Next
        End If
        Return "FINE"
    End Function

    Private Sub ImportVendorsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportVendorsCancel.Click
        Me.Close()
    End Sub
End Class
