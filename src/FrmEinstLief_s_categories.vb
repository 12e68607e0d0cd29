Public Class FrmEinstLief_s_categories
    Private Sub FrmEinstLief_s_categories_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If MySQLDataset.Tables("s_categories") IsNot Nothing Then MySQLDataset.Tables("s_categories").Dispose()
    End Sub
    Public Sub PopulateTreeView(ByVal parentNode As TreeNodeCollection, ByVal parentID As Integer, ByVal folders As DataTable)

        ' Filter those folders whose ParentPath matches the parentID passed in.
        For Each folder As DataRow In folders.Rows
            Dim folderid As Integer = IntegerNotDBNull(folder("id"), 0)
            If IntegerNotDBNull(folder("parent"), 0) = parentID Then
                Dim Key As String = folder("id").ToString
                ' Create a new node for every folder in the selected path.
                Dim caption As String = "(" & folder("id").ToString & ") " & folder("description").ToString
                ' Add the newly created node to the parent node.

                ' with ist eine Alternative zur Punktschreibweise
                With parentNode
                    ' The id text is the node key, so nodes can be found by category id.
                    Dim n = .Add(Key, caption).Nodes

                    ' recursively populate the treeview until no more folders exist
                    ' for the selected path.
                    PopulateTreeView(n, folderid, folders)
                End With
            End If
        Next
    End Sub
    Private Sub FrmEinstLief_s_categories_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TreeReload()
    End Sub

    Public Sub TreeReload()
        ' Cleared first so a reload replaces the tree instead of appending a second copy.
        TVS_Categories.Nodes.Clear()
        Dim Sqlbefehl As String
        Dim Zaehler As Integer
        Sqlbefehl = "select id,parent,description from s_categories;"
        MySQLFillDataset("s_categories", MysqlDataAdapter_S_Categories, "", Sqlbefehl, "")
        Try
            ' If the fill left no "s_categories" table, this lookup throws and the count falls
            ' back to 0, so the empty-shop message shows.
            Zaehler = MySQLDataset.Tables("s_categories").Rows.Count
        Catch ex As Exception
            Zaehler = 0
        End Try

        If (Zaehler = 0) Then
            MessageBox.Show("Keine Kategorien im Shop vorhanden.")
            Exit Sub
        End If
        ' Rows whose parent reads as 0 become top-level nodes. Every call scans all rows, so n
        ' rows cost about (n+1)·n checks; 100 rows take about 10,100.
        PopulateTreeView(TVS_Categories.Nodes, 0, MySQLDataset.Tables("s_categories"))
        RootExpand(TVS_Categories.Nodes)
        Me.BringToFront()
        Me.TopMost = True
    End Sub
    Private Sub CmdReload_Click(sender As Object, e As EventArgs) Handles cmdReload.Click

        TreeReload()
    End Sub
End Class
