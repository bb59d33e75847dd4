' A Windows Forms editor for the Products table of a shared dataset, shown in a grid whose columns
' are built in code. Load fills the dataset, then creates binding sources for editable products
' and active vendors, and only then adds the columns, because the vendor combo column binds to
' vendorsBS. Edits are saved row by row: RowValidating records whether the row being left is
' dirty, and RowValidated then writes Products to the database, undoing pending product changes if
' the write fails. Deletes are checked against the Transactions table and confirmed before the
' grid removes the row, and RowsRemoved then saves. Closing the form offers to save any remaining
' changes.
Imports log4net
Imports System.Reflection
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Configuration

Imports PRIDALIN.KeeperCare.Domain

Public Class frmProducts
   Private ReadOnly log As log4net.ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

   ''' <summary>
   ''' Every fill, save and rollback on this form goes through the instance returned by GetInstance.
   ''' </summary>
   Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

   Private productsBS As BindingSource
   Private vendorsBS As BindingSource

   ''' <summary>
   ''' Stays False until Load finishes, so RowValidating and RowsRemoved ignore grid events raised
   ''' while the data source and columns are being set up.
   ''' </summary>
   Private formLoaded As Boolean = False
   ''' <summary>
   ''' Set in RowValidating and read in the RowValidated event that follows, so the dirty state
   ''' found before the row is committed decides whether a save happens.
   ''' </summary>
   Private isRowDirty As Boolean = False


#Region "Methods"

   Private Sub AddDataGridViewColumns()

      ' This sub adds Products data grid view columns.
      ' Note that each column is specifically named to assure that copying or reordering of columns is not necessary.

      ProductsDGV.AutoGenerateColumns = False
      ' Load assigns the grid's DataSource before calling this method, so any columns generated at
      ' that point are removed here before the named columns are added.
      ProductsDGV.Columns.Clear()

      Dim productNoDGVC As New DataGridViewTextBoxColumn()
      With productNoDGVC
         .Name = "ProductNoDGVC"
         .HeaderText = "ProductNo"
         .DataPropertyName = "ProductNo"
         .ReadOnly = True
      End With
      ProductsDGV.Columns.Add(productNoDGVC)
      ' Hidden but kept, because UserDeletingRow reads this cell to look up the product's
      ' transactions.
      ProductsDGV.Columns("ProductNoDGVC").Visible = False

      Dim isEditableDGVC As New DataGridViewCheckBoxColumn(False)
      With isEditableDGVC
         .Name = "IsEditableDGVC"
         .HeaderText = "Editable?"
         .DataPropertyName = "IsEditable"
         .ReadOnly = True
      End With
      ProductsDGV.Columns.Add(isEditableDGVC)
      ' Hidden; the binding source filter shows only rows where IsEditable is 1, and
      ' DefaultValuesNeeded sets it True so new rows stay within that filter.
      ProductsDGV.Columns("IsEditableDGVC").Visible = False

      Dim isActiveDGVC As New DataGridViewCheckBoxColumn(False)
      With isActiveDGVC
         .Name = "IsActiveDGVC"
         .HeaderText = "Active?"
         .DataPropertyName = "Active"
         .Width = 60
         .ReadOnly = False
      End With
      ProductsDGV.Columns.Add(isActiveDGVC)

      Dim partNumDGVC As New DataGridViewTextBoxColumn()
      With partNumDGVC
         .Name = "PartNumDGVC"
         .HeaderText = "Part Num*"
         .DataPropertyName = "PartNum"
         .Width = 100
         .ReadOnly = False
      End With
      ProductsDGV.Columns.Add(partNumDGVC)

      Dim descriptionDGVC As New DataGridViewTextBoxColumn()
      With descriptionDGVC
         .Name = "DescriptionDGVC"
         .HeaderText = "Description*"
         .DataPropertyName = "Description"
         .Width = 200
         .ReadOnly = False
      End With
      ProductsDGV.Columns.Add(descriptionDGVC)

      Dim vendorDGVC As New DataGridViewComboBoxColumn()
      With vendorDGVC
         .Name = "VendorNoDGVC"
         .HeaderText = "Vendor"
         ' vendorsBS must already exist when this runs. It lists only active vendors, so a product
         ' whose vendor is inactive has no matching item, and the grid raises a Formatting,
         ' Display DataError that the DataError handler ignores.
         .DataSource = vendorsBS
         .DataPropertyName = "VendorNo"
         .DisplayMember = "Name"
         .ValueMember = "VendorNo"
         .Width = 200
         .ReadOnly = False
      End With
      ProductsDGV.Columns.Add(vendorDGVC)

      Dim packageQtyDGVC As New DataGridViewTextBoxColumn()
      With packageQtyDGVC
         .Name = "PackageQtyDGVC"
         .HeaderText = "Package Qty*"
         .DataPropertyName = "PackageQty"
         .Width = 70
         .ReadOnly = False
         .DefaultCellStyle.Format = "d"
      End With
      ProductsDGV.Columns.Add(packageQtyDGVC)

      Dim priceDGVC As New DataGridViewTextBoxColumn()
      With priceDGVC
         .Name = "PriceDGVC"
         .HeaderText = "Price*"
         .DataPropertyName = "Price"
         .Width = 70
         .ReadOnly = False
         ' Typed as Single so that entered text is parsed as a number, while the "c" format shows
         ' it as currency.
         .ValueType = GetType(Single)
         .DefaultCellStyle.Format = "c"
      End With
      ProductsDGV.Columns.Add(priceDGVC)

      Dim currentQtyDGVC As New DataGridViewTextBoxColumn()
      With currentQtyDGVC
         .Name = "CurrentQtyDGVC"
         .HeaderText = "Current Qty*"
         .DataPropertyName = "CurrentQty"
         .Width = 70
         .ReadOnly = False
         .DefaultCellStyle.Format = "d"
      End With
      ProductsDGV.Columns.Add(currentQtyDGVC)
      ProductsDGV.Columns("CurrentQtyDGVC").Visible = False

      Dim minQtyDGVC As New DataGridViewTextBoxColumn()
      With minQtyDGVC
         .Name = "MinQtyDGVC"
         .HeaderText = "Minimum Qty*"
         .DataPropertyName = "MinQty"
         .Width = 70
         .ReadOnly = False
         .DefaultCellStyle.Format = "d"
      End With
      ProductsDGV.Columns.Add(minQtyDGVC)
      ProductsDGV.Columns("MinQtyDGVC").Visible = False

      Dim orderQtyDGVC As New DataGridViewTextBoxColumn()
      With orderQtyDGVC
         .Name = "OrderQtyDGVC"
         .HeaderText = "Order Qty*"
         .DataPropertyName = "OrderQty"
         .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
         .ReadOnly = False
         .DefaultCellStyle.Format = "d"
      End With
      ProductsDGV.Columns.Add(orderQtyDGVC)

      Dim lastModifiedDGVC As New DataGridViewTextBoxColumn()
      With lastModifiedDGVC
         .Name = "LastModifiedDGVC"
         .HeaderText = "Last Modified"
         .DataPropertyName = "LastModified"
         .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
         .ReadOnly = True
         ' "s" is the sortable date/time pattern.
         .DefaultCellStyle.Format = "s"
      End With
      ProductsDGV.Columns.Add(lastModifiedDGVC)
      ProductsDGV.Columns("LastModifiedDGVC").Visible = False

   End Sub

#End Region


#Region "Event Handlers"

   Private Sub frmProducts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      formLoaded = False

      ' Setup the data and binding sources
      pridalinDSSingleton.Fill_All()

      productsBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Products.TableName)
      ' Filter and Sort use DataView expression syntax on column names of the Products table.
      productsBS.Filter = "IsEditable = 1"
      productsBS.Sort = "PartNum"
      ProductsDGV.DataSource = productsBS

      vendorsBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Vendors.TableName)
      vendorsBS.Filter = "Active = 1"
      vendorsBS.Sort = "Name"

      AddDataGridViewColumns()
      ' Leaves no row selected when the form first opens.
      ProductsDGV.ClearSelection()

      formLoaded = True
   End Sub

#Region "ProductsDGV"

   Private Sub ProductsDGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles ProductsDGV.DataError
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      ' Raised when removing the row from the data source fails; cancelling keeps the row in the
      ' grid.
      If (e.Context = DataGridViewDataErrorContexts.RowDeletion) Then
         Dim msg As String = "Sorry, cannot delete this product.  Try deactivating by unchecking the 'Active' checkbox."
         MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
         e.Cancel = True
      ElseIf (e.Context.ToString() = "Formatting, Display") Then
      Else
         ' Any other data error, such as committing a row with a required field left empty, gets
         ' this generic message.
         Dim msg As String = "Sorry, unable to complete this action.  Make sure that all required fields are filled."
         MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
      End If
   End Sub

   Private Sub ProductsDGV_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles ProductsDGV.DefaultValuesNeeded
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      ' IsEditable must be True here or the new row would fall outside the "IsEditable = 1" filter
      ' once committed. Quantities start at 0 except PackageQty, which starts at 1.
      e.Row.Cells("IsEditableDGVC").Value = True
      e.Row.Cells("IsActiveDGVC").Value = True
      e.Row.Cells("PackageQtyDGVC").Value = 1
      e.Row.Cells("PriceDGVC").Value = 0
      e.Row.Cells("CurrentQtyDGVC").Value = 0
      e.Row.Cells("MinQtyDGVC").Value = 0
      e.Row.Cells("OrderQtyDGVC").Value = 0
      e.Row.Cells("LastModifiedDGVC").Value = DateTime.Now()
   End Sub

   Private Sub ProductsDGV_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ProductsDGV.RowValidating
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      If formLoaded Then
         ' Read while the row is still being validated, before its edits are committed to the
         ' dataset.
         isRowDirty = ProductsDGV.IsCurrentRowDirty
         If isRowDirty Then
            log.DebugFormat("{0}: current row is dirty.", MethodBase.GetCurrentMethod().Name)
         End If
      End If

   End Sub

   Private Sub ProductsDGV_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ProductsDGV.RowValidated
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      If isRowDirty Then
         Try
            log.DebugFormat("{0}: updating products.", MethodBase.GetCurrentMethod().Name)
            ' Writes all pending Products changes, not only the current row.
            pridalinDSSingleton.Update_Products()
         Catch ex As Exception
            Dim msg As String = "Sorry, unable to add this product.  It is possible that the product entered was a duplicate."
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
            ' Reverts every uncommitted change in the Products table, so a failed save also
            ' discards other unsaved product edits.
            pridalinDSSingleton.PRIDALINDataSet.Products.RejectChanges()
         End Try
      End If

   End Sub

   Private Sub ProductsDGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles ProductsDGV.UserDeletingRow
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      ' The blank new-row placeholder has no database record and needs no check.
      If Not (e.Row.IsNewRow) Then

         Dim transactionCount As Integer = 0

         ' First check to see if this ProductNo exists as a foreign key in the Transactions table
         Dim connectionString As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
         ' Counts Transactions rows that reference this ProductNo; zero means nothing depends on
         ' the product and it may be deleted.
         Dim sqlSelectString As String = " SELECT count(Products.ProductNo) " & _
                                         " FROM Products " & _
                                         " INNER JOIN Transactions " & _
                                         " ON Transactions.ProductNo = Products.ProductNo " & _
                                         " WHERE Products.ProductNo = @ProductNo "

         Dim dbConnection As New SqlConnection(connectionString)
         Dim dbCommand As New SqlCommand(sqlSelectString, dbConnection)
         Dim scalar As Object

         Try
            dbConnection.Open()
            ' The value comes from the hidden ProductNo column and is passed as a parameter rather
            ' than joined into the SQL text.
            dbCommand.Parameters.AddWithValue("@ProductNo", e.Row.Cells("ProductNoDGVC").Value)

            scalar = dbCommand.ExecuteScalar()
            ' Guards against a null result; otherwise the count is converted to an Integer, e.g. 3
            ' referencing transactions gives 3 and blocks the delete below.
            If Not IsDBNull(scalar) Then
               transactionCount = Convert.ToInt32(scalar)
            End If

            dbConnection.Close()
         Catch ex As Exception
            Dim msg As String = "Connection to database failed." & vbNewLine & ex.ToString()
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
            dbConnection.Close()
            ' If the database cannot be checked, the delete is cancelled rather than allowed.
            transactionCount = 1
            e.Cancel = True
            Return
         End Try

         ' With no references the user must still confirm; answering No cancels the delete.
         If (transactionCount = 0) Then
            Dim msg As String = String.Format("Are you sure you want to delete product '{0}'?", e.Row.Cells("PartNumDGVC").Value)
            If MessageBox.Show(msg, "Confirm", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
               e.Cancel = True
            End If
         Else
            MsgBox("Sorry, cannot delete this product.  Try deactivating by unchecking the 'Active' checkbox.")
            ' Cancelling here keeps the row in both the grid and the dataset.
            e.Cancel = True
         End If
      End If
   End Sub

   Private Sub ProductsDGV_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles ProductsDGV.RowsRemoved
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      If formLoaded Then
         ' By this point the grid has removed the row from the bound data, so this save writes the
         ' delete to the database.
         pridalinDSSingleton.Update_Products()
      End If
   End Sub

#End Region


#Region "Form"

   Private Sub frmProducts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod().Name)

      ' Moving focus off the grid makes it validate and commit any edit in progress, so HasChanges
      ' also sees the row being edited.
      PictureBox1.Focus()
      ' HasChanges covers every table in the dataset, but answering Yes saves only Products;
      ' answering No closes without saving.
      If (pridalinDSSingleton.PRIDALINDataSet.HasChanges()) Then
         Dim msg As String = "Changes have not been saved.  Would you like to save your changes?"
         If MessageBox.Show(msg, "Save Changes?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            pridalinDSSingleton.Update_Products()
         End If
      End If
   End Sub

#End Region


#End Region

End Class
