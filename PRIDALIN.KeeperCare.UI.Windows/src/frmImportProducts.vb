' Imports product rows from a CSV or Excel file into the Products table, in two passes over the
' same file. The Import button first runs a check pass, CSVCheckProducts or ExcelCheckProducts,
' which feeds each row with its row number to CheckProducts; that method validates the header row
' and each data row and stops at the first problem. Only if the check pass returns "FINE" does the
' import pass run. The import pass, CSVImportProducts or ExcelImportProducts, re-reads the file,
' skips blank rows and hands each remaining row to ImportProducts, which updates or inserts by
' PartNum. Both passes rely on myHeaders for the column order, and fields are addressed by
' position, not by header name.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO

Public Class frmImportProducts

    ''' <summary>
    ''' Expected header row and column order. Every method reads fields by index, so PartNum is
    ''' field 0, Description 1, VendorName 2, PackageQty 3, Price 4 and OrderQty 5. A file may carry
    ''' extra columns after these six; only the first six are checked or imported.
    ''' </summary>
    Private myHeaders() As String = New String() {"PartNum", "Description", "VendorName", "PackageQty", "Price", "OrderQty"}

    Private Sub ImportProductsBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductsBrowse.Click
        Dim mybrowse As New OpenFileDialog
        mybrowse.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        mybrowse.Filter = "CSV or Excel Files (*.csv;*.xls;*.xlsx)|*.csv;*.xls;*.xlsx"
        mybrowse.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog closes, so
        ' picking a file does not change it.
        mybrowse.RestoreDirectory = True

        If mybrowse.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Only fills the path box; nothing is read until Import is clicked, so the user may
            ' also type a path by hand.
            ImportProductsTextBox.Text = mybrowse.FileName
        End If

    End Sub

    Private Sub ImportProductsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductsImport.Click
        Dim continueimport As DialogResult
        Dim checkfilefine As String

        ' Button2 makes No the default, so pressing Enter cancels the import.
        continueimport = MessageBox.Show("Are you sure you want to import the file?" & ControlChars.CrLf & _
        "It might overwrite some for the data you have in the database.", "Import?", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If continueimport = System.Windows.Forms.DialogResult.Yes Then
            If Not File.Exists(ImportProductsTextBox.Text) Then
                MessageBox.Show("File Does Not Exist. " & ControlChars.CrLf & _
                "Please use Browse button to select a file.", "Import Aborted", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Else
                ' The extension, compared in lower case, picks the reader; .xls and .xlsx share
                ' the Excel path, which picks the provider version from the extension again. Any
                ' other extension falls to Case Else and nothing happens, with no message shown.
                Select Case Path.GetExtension(ImportProductsTextBox.Text).ToLower
                    Case ".csv"
                        ' The check pass reads and validates the whole file before anything is
                        ' written, so a bad row late in the file stops the import before the first
                        ' row is saved.
                        checkfilefine = CSVCheckProducts(ImportProductsTextBox.Text)
                        If checkfilefine = "FINE" Then
                            CSVImportProducts(ImportProductsTextBox.Text)
                        End If
                    Case ".xlsx"
                        checkfilefine = ExcelCheckProducts(ImportProductsTextBox.Text)
                        If checkfilefine = "FINE" Then
                            ExcelImportProducts(ImportProductsTextBox.Text)
                        End If
                    Case ".xls"
                        checkfilefine = ExcelCheckProducts(ImportProductsTextBox.Text)
                        If checkfilefine = "FINE" Then
                            ExcelImportProducts(ImportProductsTextBox.Text)
                        End If
                    Case Else
                End Select
            End If
        End If
    End Sub

#Region "CSV Import"
    ''' <summary>
    ''' Re-reads a CSV that has passed CSVCheckProducts and imports each non-blank record. counter
    ''' counts only non-blank records, with the header as record 1, which ImportProducts skips. So
    ''' the line number in the malformed-line message is the count of non-blank records, not the
    ''' physical line. The loop stops at the first row ImportProducts reports as failed, leaving the
    ''' form open and the earlier rows already written.
    ''' </summary>
    Private Sub CSVImportProducts(ByVal myCSVPath As String)
        Dim currentRecord As String()
        Dim counter As Integer = 0

        Using csvparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(myCSVPath)
        csvparser.TextFieldType = FileIO.FieldType.Delimited
        csvparser.Delimiters = New String() {","}
        ' Quoted fields may contain commas, so "Bolt, 10mm" in quotes stays one field.
        csvparser.HasFieldsEnclosedInQuotes = True

        While Not csvparser.EndOfData
            Try
                currentRecord = csvparser.ReadFields
                Dim flagblank = True
                ' Indexing fields 0 to 5 relies on the check pass having rejected any record with
                ' fewer than six fields. A record whose six fields are all empty, such as ",,,,,",
                ' is skipped and not counted.
                For x As Integer = 0 To myHeaders.Length - 1
                    If currentRecord(x).Length <> 0 Then
                        flagblank = False
                        Exit For
                    End If
                Next
                If Not flagblank Then
                    counter += 1
                    If String.Compare(ImportProducts(counter, currentRecord), "FINE") <> 0 Then
                        Exit Sub
                    End If
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                MessageBox.Show("Unexpected error occurs around line " & counter & ":" & ControlChars.CrLf & ex.ToString, _
                                    "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End Try
        End While
        End Using
        ' counter includes the header, so the imported count is counter - 1. A header plus three
        ' rows gives counter 4 and "3 products were imported"; counter 2 gives the singular
        ' message; a header-only file gives counter 1, and Math.Max keeps the count at 0.
        If counter <> 2 Then
            MsgBox(Math.Max(counter - 1, 0) & " products were imported.", , "Import Completed")
        Else
            MsgBox(counter - 1 & " product was imported.", , "Import Completed")
        End If

        ' The form closes only after a complete run; every early Exit Sub above leaves it open.
        Me.Close()
    End Sub

#End Region

#Region "Excel Import"
    ''' <summary>
    ''' Same flow as CSVImportProducts, but first reads the worksheet named Sheet1 into a DataTable
    ''' through the ACE OLE DB provider. Any exception, from opening the file to a failing row,
    ''' shows the error and leaves the form open.
    ''' </summary>
    Private Sub ExcelImportProducts(ByVal myPath As String)
        Dim currentrecord As String()
        Dim counter As Integer = 0
        Dim strACE As String
        Dim xltoday As OleDbConnection
        Dim fileextention As String = Path.GetExtension(myPath)
        If fileextention.ToLower = ".xlsx" Then
            ' HDR=NO returns the header row as an ordinary data row, so it arrives as row 1 just
            ' as in the CSV path; IMEX=1 has the provider read mixed-type columns as text. Excel
            ' 12.0 is for .xlsx and Excel 8.0 for the older .xls format.
            strACE = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            strACE = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If

        ' The sheet must be named Sheet1; other sheets are ignored, and a workbook without one
        ' fails at Fill.
        Dim strselect As String = "SELECT * FROM [Sheet1$]"

        xltoday = New OleDbConnection(strACE)
        Dim mycommand As New OleDbCommand(strselect, xltoday)
        Dim xltable As New DataTable()

        Try
            xltoday.Open()
            Dim xlsadapt As New OleDbDataAdapter(strselect, strACE)
            ' Fill uses the adapter's own connection built from strACE, and the whole sheet is in
            ' xltable before the loop starts.
            xlsadapt.Fill(xltable)

            xltoday.Close()

            For Each MyRecord As DataRow In xltable.Rows
                ReDim currentrecord(xltable.Columns.Count - 1)
                Dim position = 0
                For Each Mydata As DataColumn In xltable.Columns
                    ' Empty cells come back as DBNull and become ""; other values are trimmed, so
                    ' a cell holding only spaces counts as empty in the blank-row test.
                    If IsDBNull(MyRecord(Mydata)) Then
                        currentrecord(position) = ""
                    Else
                        currentrecord(position) = MyRecord(Mydata).ToString.Trim
                    End If
                    position += 1
                Next
                Dim flagblank = True
                For x As Integer = 0 To myHeaders.Length - 1
                    If currentrecord(x).Length <> 0 Then
                        flagblank = False
                        Exit For
                    End If
                Next
                If Not flagblank Then
                    counter += 1
                    If String.Compare(ImportProducts(counter, currentrecord), "FINE") <> 0 Then
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Unexpected error occurs:" & ControlChars.CrLf & ex.ToString, _
                                "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            xltoday.Close()
            Exit Sub
        End Try
        ' Same count rule as the CSV path: counter - 1 data rows, since the header row is counter
        ' 1.
        If counter <> 2 Then
            MsgBox(Math.Max(counter - 1, 0) & " products were imported.", , "Import Completed")
        Else
            MsgBox(counter - 1 & " product was imported.", , "Import Completed")
        End If

        Me.Close()
    End Sub

#End Region

#Region "Import"

    ''' <summary>
    ''' Writes one data row to Products and returns "FINE" or "FAIL". Record 1 is the header and is
    ''' accepted without touching the database. Otherwise it opens its own connection, looks up the
    ''' vendor's VendorNo by name and the product by PartNum, then updates the existing product or
    ''' inserts a new one. No transaction spans rows, so rows written before a failing row stay in
    ''' the database.
    ''' </summary>
    Private Function ImportProducts(ByVal mycounter As Integer, ByVal CurrentRecord() As String)
        If mycounter = 1 Then
            Return "FINE"
        End If

        Dim myconnectionstring As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
        Dim myconnection As New SqlConnection(myconnectionstring)

        ' Get the information based on the record headers or PartName if exists

        Dim myselect As String                              ' the select sql
        Dim mycommand As SqlCommand                         ' sql command
        Dim myreader As SqlDataReader                       ' Data reader

        Dim FlagProductExists As Boolean = False
        Dim Flagvendorexists As Boolean = False
        Dim CurrentVendor As Integer
        Dim Currentproduct As Integer

        Dim NS As System.Globalization.NumberStyles = Globalization.NumberStyles.Currency
        Dim NFI As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture

        Try
            myconnection.Open()

            ' An empty VendorName skips the lookup, so Flagvendorexists stays False and VendorNo
            ' is stored as NULL. If several vendors share the name, the loop keeps the VendorNo of
            ' the last row read.
            If CurrentRecord(2).Length > 0 Then
                myselect = "Select * from Vendors where Name = @Name"
                mycommand = New SqlCommand(myselect, myconnection)
                mycommand.Parameters.AddWithValue("@Name", CurrentRecord(2))
                myreader = mycommand.ExecuteReader
                While myreader.Read
                    CurrentVendor = CInt(myreader("VendorNo"))
                    Flagvendorexists = True
                End While
                myreader.Close()
            End If

            ' Any matching row sets the flag that chooses update over insert.
            myselect = "Select * from Products where PartNum = @PartNum"
            mycommand = New SqlCommand(myselect, myconnection)
            mycommand.Parameters.AddWithValue("@PartNum", CurrentRecord(0))
            myreader = mycommand.ExecuteReader
            While myreader.Read
                Currentproduct = CInt(myreader("ProductNo"))
                FlagProductExists = True

            End While
            myreader.Close()

            ' Insert or Update the product
            If FlagProductExists Then
                ' The update matches on PartNum, so it rewrites every row with that PartNum. It
                ' replaces all fields with the file's values, and a vendor name that is empty or
                ' no longer found sets VendorNo to NULL.
                myselect = "Update Products " & _
                                "SET Description=@Description, VendorNo=@VendorNo, PackageQty=@PackageQty, Price=@Price, " & _
                                "OrderQty=@OrderQty, LastModified=@LastModified where PartNum=@PartNum"
                mycommand = New SqlCommand(myselect, myconnection)

                mycommand.Parameters.AddWithValue("@PartNum", CurrentRecord(0))
                mycommand.Parameters.AddWithValue("@Description", CurrentRecord(1))
                If Flagvendorexists Then
                    mycommand.Parameters.AddWithValue("@VendorNo", CurrentVendor)
                Else
                    mycommand.Parameters.AddWithValue("@VendorNo", DBNull.Value)
                End If
                ' Quantities and price go in as the strings from the file, already checked by
                ' CheckProducts; conversion to the column types is left to SQL Server.
                mycommand.Parameters.AddWithValue("@PackageQty", CurrentRecord(3))
                mycommand.Parameters.AddWithValue("@Price", CurrentRecord(4))
                mycommand.Parameters.AddWithValue("@OrderQty", CurrentRecord(5))
                ' LastModified takes the local clock of this machine.
                mycommand.Parameters.AddWithValue("@LastModified", DateTime.Now)
                mycommand.ExecuteNonQuery()
            Else
                ' New product: same values as the update, written as a new row keyed by the file's
                ' PartNum.
                myselect = "Insert into Products " & _
                                "(PartNum, Description, VendorNo, PackageQty, Price, OrderQty, LastModified )" & _
                                "Values (@PartNum, @Description, @VendorNo, @PackageQty, @Price, @OrderQty, @LastModified)"
                mycommand = New SqlCommand(myselect, myconnection)
                mycommand.Parameters.AddWithValue("@PartNum", CurrentRecord(0))
                mycommand.Parameters.AddWithValue("@Description", CurrentRecord(1))
                If Flagvendorexists Then
                    mycommand.Parameters.AddWithValue("@VendorNo", CurrentVendor)
                Else
                    mycommand.Parameters.AddWithValue("@VendorNo", DBNull.Value)
                End If
                mycommand.Parameters.AddWithValue("@PackageQty", CurrentRecord(3))
                mycommand.Parameters.AddWithValue("@Price", CurrentRecord(4))
                mycommand.Parameters.AddWithValue("@OrderQty", CurrentRecord(5))
                mycommand.Parameters.AddWithValue("@LastModified", DateTime.Now)
                mycommand.ExecuteNonQuery()
            End If

            myconnection.Close()
        Catch ex As Exception
            ' Any error, whether connecting or running a statement, is shown and reported as
            ' "FAIL", which makes the caller stop at this row.
            Dim message As String = "Connection to database failed." & ControlChars.CrLf & ex.ToString
            MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
            myconnection.Close()
            Return "FAIL"
        End Try

        Return "FINE"
    End Function

#End Region

#Region "Check"
    ' Check headers and all of the data
    Private Function CSVCheckProducts(ByVal myCSVPath As String) As String
        Dim currentRecord As String()
        Dim counter As Integer = 0

        ' Runs every record through CheckProducts without writing anything and returns "FINE" only
        ' when all pass. counter goes up before each read, so it is the record number, blank
        ' records included, and record 1 is treated as the header.
        Using csvparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(myCSVPath)
        csvparser.TextFieldType = FileIO.FieldType.Delimited
        csvparser.Delimiters = New String() {","}
        csvparser.HasFieldsEnclosedInQuotes = True

        While Not csvparser.EndOfData
            counter += 1
            Try
                currentRecord = csvparser.ReadFields
                If String.Compare(CheckProducts(counter, currentRecord), "FINE") <> 0 Then
                    Return "FAIL"
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                MessageBox.Show("Unexpected error occurs:" & ControlChars.CrLf & ex.ToString, _
                            "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ' A line the parser cannot split, such as one with an unclosed quote, fails the
                ' whole check.
                Return "FAIL"

            End Try
        End While
        End Using

        Return "FINE"
    End Function

    ''' <summary>
    ''' Excel counterpart of CSVCheckProducts. It loads Sheet1 the same way as ExcelImportProducts
    ''' and numbers every sheet row, blank ones included, so row 1 must be the header row.
    ''' </summary>
    Private Function ExcelCheckProducts(ByVal myPath As String) As String
        Dim currentrecord As String()
        Dim counter As Integer = 0
        Dim strACE As String
        Dim xltoday As OleDbConnection
        Dim fileextention As String = Path.GetExtension(myPath)
        If fileextention.ToLower = ".xlsx" Then
            strACE = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 12.0;HDR=NO;IMEX=1"""
        Else
            strACE = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & myPath & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
        End If
        Dim strselect As String = "SELECT * FROM [Sheet1$]"

        ' Connect to the database and retrieve the data
        xltoday = New OleDbConnection(strACE)
        Dim mycommand As New OleDbCommand(strselect, xltoday)
        Dim xltable As New DataTable()

        Try
            xltoday.Open()
            Dim xlsadapt As New OleDbDataAdapter(strselect, strACE)
            xlsadapt.Fill(xltable)

            xltoday.Close()

            For Each MyRecord As DataRow In xltable.Rows
                counter += 1
                ReDim currentrecord(xltable.Columns.Count - 1)
                Dim position = 0
                For Each Mydata As DataColumn In xltable.Columns
                    If IsDBNull(MyRecord(Mydata)) Then
                        currentrecord(position) = ""
                    Else
                        currentrecord(position) = MyRecord(Mydata).ToString.Trim
                    End If
                    position += 1
                Next
                If String.Compare(CheckProducts(counter, currentrecord), "FINE") <> 0 Then
                    Return "FAIL"
                End If

            Next

        Catch ex As Exception
            MessageBox.Show("Unexpected error occurs:" & ControlChars.CrLf & ex.ToString, _
                                "Import Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            xltoday.Close()
            ' Any exception, including a missing Sheet1 or an unavailable provider, fails the
            ' check.
            Return "FAIL"

        End Try

        Return "FINE"
    End Function

    ''' <summary>
    ''' Validates one record and returns "FINE" or "FAIL", showing a message that names the field
    ''' and record number at the first problem found. Record 1 must carry the six headers; later
    ''' records must meet the per-column rules below and name an existing vendor if they name one.
    ''' </summary>
    Private Function CheckProducts(ByVal mycounter As Integer, ByVal CurrentRecord() As String) As String

        ' Per-column rules, indexed like myHeaders. myRowlimit 1 means required, so only
        ' VendorName may be empty; myRowNumerical marks whole-number columns (PackageQty,
        ' OrderQty); myRowCurrency marks Price; myRowMaxLength caps PartNum at 50 and Description
        ' at 250 characters, with 0 meaning no limit.
        Dim myRowlimit() As Integer = New Integer() {1, 1, 0, 1, 1, 1}
        Dim myRowNumerical() As Integer = New Integer() {0, 0, 0, 1, 0, 1}
        Dim myRowCurrency() As Integer = New Integer() {0, 0, 0, 0, 1, 0}
        Dim myRowMaxLength() As Integer = New Integer() {50, 250, 0, 0, 0, 0}
        Dim validInt As Integer
        Dim validDouble As Double

        Dim NS As System.Globalization.NumberStyles = Globalization.NumberStyles.Currency
        Dim NFI As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture

        ' Checked before any field is read, for the header and data records alike, so the loops
        ' below never index past the end of the record.
        If CurrentRecord.Length < myHeaders.Length Then
            MessageBox.Show("Line " & mycounter & " has " & CurrentRecord.Length & " fields but " & myHeaders.Length & " are expected.", "Import Aborted", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return "FAIL"
        End If

        If mycounter = 1 Then
            ' check the headers
            For y As Integer = 0 To myHeaders.Length - 1
                ' The comparison ignores case, so "partnum" passes, but spelling and order must
                ' match.
                If String.Compare(myHeaders(y), CurrentRecord(y), True) <> 0 Then
                    MessageBox.Show("Specified file does not contain the right headers." & ControlChars.CrLf & _
                            myHeaders(y) & " is expected on field #" & y + 1 & " but " & _
                                            CurrentRecord(y) & " was provided.", "Import Aborted", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            Next
        Else

            Dim flagblank = True
            For x As Integer = 0 To myHeaders.Length - 1
                If CurrentRecord(x).Length <> 0 Then
                    flagblank = False
                    Exit For
                End If
            Next

            ' A record with all six fields empty passes without further checks, matching the
            ' import pass, which skips it.
            If flagblank Then
                Return "FINE"
            End If

            ' check on each data
            For y As Integer = 0 To myHeaders.Length - 1
                If CurrentRecord(y).Length = 0 And myRowlimit(y) = 1 Then
                    MessageBox.Show(myHeaders(y) & " on line " & mycounter & " is empty." & ControlChars.CrLf & _
                                    "Please fix the file and try again.", "Import Aborted", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
                If myRowMaxLength(y) > 0 And CurrentRecord(y).Length > myRowMaxLength(y) Then
                    MessageBox.Show("Maximum length of " & myHeaders(y) & " is " & myRowMaxLength(y) & "characters." & ControlChars.CrLf & _
                                myHeaders(y) & " on line " & mycounter & " has " & CurrentRecord(y).Length & " characters.", "Import Aborted", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
                ' Integer.TryParse with the current culture accepts "12" or "-3" but rejects
                ' "12.5" and "1,000".
                If myRowNumerical(y) = 1 And Not Integer.TryParse(CurrentRecord(y), validInt) Then
                    MessageBox.Show(myHeaders(y) & " should be a number." & ControlChars.CrLf & _
                                    myHeaders(y) & " on line " & mycounter & " is not a number. " & ControlChars.CrLf & _
                        "Provided " & myHeaders(y) & " is " & CurrentRecord(y) & ".", "Import Aborted", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If

                ' The currency style with the current culture allows a currency symbol, thousands
                ' separators, decimals and parentheses for negatives. Under an en-US culture
                ' "$1,234.50" passes and "(5)" reads as -5, while "abc" fails.
                If myRowCurrency(y) = 1 And Not Double.TryParse(CurrentRecord(y), NS, NFI, validDouble) Then
                    MessageBox.Show(myHeaders(y) & " should be a currency." & ControlChars.CrLf & _
                                    myHeaders(y) & " on line " & mycounter & " is not a currency. " & ControlChars.CrLf & _
                        "Provided " & myHeaders(y) & " is " & CurrentRecord(y) & ".", "Import Aborted", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If

            Next
            ' check the vendor
            If CurrentRecord(2).Length > 0 Then
                ' Each data row that names a vendor opens its own connection for this lookup.
                Dim myconnectionstring As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
                Dim myconnection As New SqlConnection(myconnectionstring)
                Dim myselect As String                              ' the select sql
                Dim mycommand As SqlCommand                         ' sql command
                Dim myreader As SqlDataReader                       ' Data reader
                Dim FlagVendorExists As Boolean = False
                Try
                    myconnection.Open()
                    myselect = "Select * from Vendors where Name = @Name"
                    mycommand = New SqlCommand(myselect, myconnection)
                    mycommand.Parameters.AddWithValue("@Name", CurrentRecord(2))
                    myreader = mycommand.ExecuteReader
                    While myreader.Read()
                        FlagVendorExists = True
                    End While
                    myreader.Close()
                    myconnection.Close()
                Catch ex As Exception
                    ' A database error is shown here, but FlagVendorExists stays False, so the row
                    ' then also fails below as "not found".
                    Dim message As String = "Connection to database failed." & ControlChars.CrLf & ex.ToString
                    MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
                    myconnection.Close()
                End Try
                If Not FlagVendorExists Then
                    MessageBox.Show("VendorName on line " & mycounter & ", " & CurrentRecord(2) & ", not found." & ControlChars.CrLf & _
                "Please add the vendor(s) first before import. ", "Import Aborted", MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Return "FAIL"
                End If
            End If

        End If

        Return "FINE"
    End Function

#End Region


    ''' <summary>
    ''' Closes the form without reading the file.
    ''' </summary>
    Private Sub ImportProductsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductsCancel.Click
        Me.Close()
    End Sub

End Class
