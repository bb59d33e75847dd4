' This form shows the customer's locations as a tree and lets the user add, rename and delete
' nodes through a context menu on each node. Loading clears and rebuilds the tree from the stored
' customer name, expanding child values recursively, then attaches a menu to every node. The menu
' handlers act on LocationTreeView.SelectedNode, which the right-click handler sets first. A
' rename is checked against the database for duplicates before the bus stores it with the node's
' ancestor path. A delete sends the node's path to the bus and removes the node only if that call
' does not throw.
Imports PRIDALIN.KeeperCare.Business
Imports PRIDALIN.KeeperCare.Domain
Imports System.Windows.Forms
Public Class frmLocations

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Private attributeValueBus As New AttributeValueBus
    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()

#Region "Private Methods"

    ''' <summary>
    ''' Recurses depth-first so nodes at every level get a menu, each built for that node's own
    ''' Level.
    ''' </summary>
    Private Sub AddContextMenuStrip(ByVal treeNodes As TreeNodeCollection)
        If treeNodes IsNot Nothing Then
            For Each node As TreeNode In treeNodes
                node.ContextMenuStrip = Create_AddEditDeleteCMS(node.Level)
                AddContextMenuStrip(node.Nodes)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A fresh menu is built for each node. Level 0 gets only Add and Edit. If an exception occurs,
    ''' it is logged and the partly filled menu is still returned.
    ''' </summary>
    Private Function Create_AddEditDeleteCMS(ByVal level As Integer)
        Dim retCMS As New ContextMenuStrip()
        Try
            retCMS.Items.Add("Add", Nothing, AddressOf AddContextMenuStrip_Click)
            retCMS.Items.Add("Edit", Nothing, AddressOf EditContextMenuStrip_Click)
            'don't add delete for the root level node
            If Not level = 0 Then
                retCMS.Items.Add("Delete", Nothing, AddressOf DeleteContextMenuStrip_Click)
            End If
        Catch ex As Exception
            log.Error(ex.ToString, ex)
        End Try
        Return retCMS
    End Function


    Private Sub GetLocations()
        LocationTreeView.Nodes.Clear()
        Dim customerName As String = attributeValueBus.GetAttributeValue("Customer Name")
        ' A missing or empty customer name falls back to a single placeholder root with no
        ' children.
        If Not customerName Is Nothing And Not [String].Empty.Equals(customerName) Then
            LocationTreeView.Nodes.Add(GetChildLocations(customerName))
        Else
            LocationTreeView.Nodes.Add("Default Company")
        End If
        AddContextMenuStrip(Me.LocationTreeView.Nodes)
    End Sub

    ''' <summary>
    ''' Each child value becomes a node whose own children are fetched the same way. A Nothing list
    ''' ends that branch.
    ''' </summary>
    Private Function GetChildLocations(ByVal parent As String) As TreeNode
        Dim ret As New TreeNode(parent)
        Dim ln As List(Of String) = pridalinDSSingleton.GetAttributeValueChildren(parent)
        If ln IsNot Nothing Then
            For Each f As String In ln
                ret.Nodes.Add(GetChildLocations(f))
            Next
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Returns the path from leaf to root with the new label first and the node's old text left
    ''' out. For example, renaming a node under "Building A" under "Acme" gives {newValue, "Building
    ''' A", "Acme"}.
    ''' </summary>
    Private Function GetChildTree(ByVal node As TreeNode, ByVal newValue As String) As List(Of String)
        Dim ret As New List(Of String)
        ret.Add(newValue)
        While Not (node.Parent Is Nothing)
            ret.Add(node.Parent.Text)
            node = node.Parent
        End While
        Return ret
    End Function


#End Region

    Private Sub frmLocations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetLocations()
        LocationTreeView.ExpandAll()
    End Sub

    Private Sub LocationTreeView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LocationTreeView.MouseUp
        If e.Button = MouseButtons.Right Then
            ' Right-clicking does not change a TreeView's selection by itself, so the node under
            ' the cursor is selected here for the menu handlers.
            Dim _node As TreeNode = LocationTreeView.GetNodeAt(e.X, e.Y)
            If _node Is Nothing = False Then
                LocationTreeView.SelectedNode = _node
            End If
        End If
    End Sub


    Private Sub AddContextMenuStrip_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selnode As TreeNode
        ' The new child only gets placeholder text and a menu; nothing goes to the bus until it is
        ' renamed through Location_Update.
        selnode = LocationTreeView.SelectedNode.Nodes.Add("New Node")
        selnode.ContextMenuStrip = Create_AddEditDeleteCMS(selnode.Level)
        selnode.Parent.Expand()
    End Sub
    Private Sub EditContextMenuStrip_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LocationTreeView.SelectedNode.BeginEdit()
    End Sub

    Private Sub DeleteContextMenuStrip_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selnode As TreeNode
        selnode = Me.LocationTreeView.SelectedNode
        If selnode.Level > 0 Then  '0 is root node. The Root node cannot be deleted
            ' FullPath joins labels with the default backslash separator. Reversing puts the leaf
            ' first, as GetChildTree does: "Acme\Building A\Floor 2" becomes {"Floor 2", "Building
            ' A", "Acme"}.
            Dim ln As New List(Of String)(selnode.FullPath.Split("\"c))
            ln.Reverse()
            Try
                attributeValueBus.DeleteLocation(ln)
                selnode.Remove()
            Catch
                MessageBox.Show("Cannot delete this node because it is used elsewhere.", "ERROR", MessageBoxButtons.OK)
            End Try
        Else
            MessageBox.Show("Cannot delete this node because it is the root node.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub Location_Update(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles LocationTreeView.AfterLabelEdit
        Dim nVal As String = e.Label
        'the label is Nothing when the edit was cancelled or left unchanged
        If nVal Is Nothing Then
            Return
        End If
        Dim selnode As TreeNode = e.Node
        ' During AfterLabelEdit the node's Text still holds the old label.
        Dim oVal As String = selnode.Text

        Dim ln As List(Of String) = GetChildTree(selnode, nVal)

        Dim retVal As Integer = 0
        Dim sqlCnStr As String = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
        Dim sqlStr As String
        Dim sqlCn As New SqlClient.SqlConnection(sqlCnStr)
        Try
            sqlCn.Open()
            ' A match in any of the three customer attributes counts, so a name must be unique
            ' across all of them, not only among its siblings.
            sqlStr = "SELECT COUNT(*) from Attributes INNER JOIN AttributeValues  ON Attributes.AttributeNo = AttributeValues.AttributeNo WHERE (Attributes.Name = 'Customer Name' OR Attributes.Name = 'Customer Location' OR Attributes.Name = 'Customer Department') AND Value = @Value "
            Dim sqlCmd As New SqlClient.SqlCommand(sqlStr, sqlCn)
            sqlCmd.Parameters.AddWithValue("@Value", nVal)
            retVal = Convert.ToInt32(sqlCmd.ExecuteScalar())
            If retVal > 0 Then
                'MUST BE UNIQUE
                e.CancelEdit = True
                MsgBox("Items in Location Manager must be unique." & vbCrLf & "Please use another name.")
            Else
                attributeValueBus.AddOrUpdateLocation(oVal, nVal, ln)
            End If
            sqlCn.Close()

        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            Throw ex
        Finally
            ' Runs on every path, so the connection is released even when the query or the save
            ' throws.
            sqlCn.Dispose()
        End Try

    End Sub
End Class
