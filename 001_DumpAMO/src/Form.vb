Public Class Form

    Private srv As Microsoft.AnalysisServices.Server

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            srv = New Microsoft.AnalysisServices.Server()
            srv.Connect("Data Source=olapserver.example\SQL2005;Integrated Security=SSPI")

            Dim l As New List(Of String)
            For Each db As Microsoft.AnalysisServices.Database In srv.Databases
                l.Add(db.Name)
            Next
            tscDB.Items.AddRange(l.ToArray)
            ' Setting the index raises SelectedIndexChanged, which loads the first database.
            If tscDB.Items.Count > 0 Then tscDB.SelectedIndex = 0
                
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ' Process a node. This function will recursively call itself for
    ' child nodes and handle cycles in the object graph.
    Private Sub ProcessNodes(ByVal o As Object, ByVal pn As TreeNode, ByVal cycles As Dictionary(Of Object, TreeNode))

        ' Only reference types are recorded and expanded. A boxed value is new on each read, so
        ' the visited check could never stop recursion through value-typed properties.
        If Not o.GetType.IsValueType Then

            ' The dictionary uses Equals and GetHashCode, so distinct objects that compare equal,
            ' such as equal strings, count as one visit.
            If cycles.ContainsKey(o) Then

                ' We have visited this object before. Don't repeat ourselves,
                ' just leave a note on the tree.
                Dim rn As TreeNode = pn.Nodes.Add("... referenced elsewhere (double-click)")
                ' The tag points to the node of the first visit, and tv_DoubleClick jumps there.
                rn.Tag = cycles.Item(o)

                Return


            Else
                ' We're visiting this object for the first time. Keep track
                ' of this so we don't loop infinitely if a cycle is encountered.
                cycles.Add(o, pn)
            End If

            ' The following code detects objects that have an "InnerText" property.
            Dim bInnerText As Boolean = False
            ' If the type has an InnerText property, only InnerText is shown for that object and
            ' every other property is skipped.
            For Each p As System.Reflection.PropertyInfo In o.GetType.GetProperties
                If String.Compare(p.Name, "InnerText", True) = 0 Then
                    bInnerText = True
                    Exit For
                End If
            Next

            If TypeOf o Is String Then
                ' Make a special note of strings as they otherwise don't appear like
                ' the way they do in the debugger, with their content displayed.
                pn.Nodes.Add("Value = '" & o.ToString & "'")
            End If

            ' Iterate through the object's properties and add an entry to the
            ' Tree for each of them.
            For Each p As System.Reflection.PropertyInfo In o.GetType.GetProperties
                If p.CanRead AndAlso (Not bInnerText OrElse String.Compare(p.Name, "InnerText", True) = 0) Then
                    Dim val As Object = Nothing
                    Try
                        ' Indexed properties are skipped. A getter that throws leaves val as
                        ' Nothing, so that property gets no node.
                        If p.GetGetMethod(True).GetParameters.Length = 0 Then

                            ' We have read access to this property, and it requires no additional
                            ' parameters. Extract the value.
                            val = p.GetValue(o, Nothing)
                        End If
                    Catch ex As Exception
                    End Try

                    If Not val Is Nothing Then
                        Dim rn As TreeNode = pn.Nodes.Add(p.Name & " = " & val.ToString)
                        ProcessNodes(val, rn, cycles)
                    End If
                End If
            Next

            ' If the object implements IEnumerable but is not a string, enumerate
            ' the items here.
            If TypeOf o Is IEnumerable AndAlso Not TypeOf o Is String Then
                Dim cn As TreeNode = pn.Nodes.Add("Items...")
                Dim i As Integer = 0
                For Each e As Object In DirectCast(o, IEnumerable)
                    Dim en As TreeNode = cn.Nodes.Add("Item " & CStr(i) & ", type " & e.GetType.Name)
                    ProcessNodes(e, en, cycles)
                    i += 1
                Next
            End If

        End If

    End Sub

    Private Sub tv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tv.DoubleClick

        If Not tv.SelectedNode Is Nothing AndAlso Not tv.SelectedNode.Tag Is Nothing Then
            ' Only "referenced elsewhere" nodes carry a tag.
            tv.SelectedNode = tv.SelectedNode.Tag
        End If

    End Sub

    Private Sub tsbFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFind.Click

        Dim l As New List(Of FoundItem)
        ' Both sides are upper-cased, so the match ignores case. Empty text matches every node.
        Dim sUCText As String = tstFind.TextBox.Text.ToUpper

        ' With no database loaded the tree is empty, and the result lists nothing.
        If tv.Nodes.Count > 0 Then RecursiveFind(tv.Nodes(0), sUCText, l)

        Dim fr As New FindResult
        AddHandler fr.ChangedSelection, AddressOf ChangedFind
        fr.Display(l)
    End Sub

    Private Sub ChangedFind(ByVal n As TreeNode)

        ' EnsureVisible expands collapsed ancestors so the match can be seen.
        n.EnsureVisible()
        tv.SelectedNode = n
        tv.Focus()

    End Sub


    Private Sub RecursiveFind(ByVal n As TreeNode, ByVal sText As String, ByVal l As List(Of FoundItem))

        If n.Text.ToUpper.IndexOf(sText) >= 0 Then
            l.Add(New FoundItem(n, n.Text))
        End If


        For Each ni As TreeNode In n.Nodes
            RecursiveFind(ni, sText, l)
        Next

    End Sub

    Private Sub tscDB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscDB.SelectedIndexChanged

        If tscDB.SelectedIndex >= 0 Then
            Try
                System.Windows.Forms.Application.UseWaitCursor = True

                Dim sDB As String = tscDB.Text
                ' The list holds the databases' names, and the indexer looks up by ID.
                Dim db As Microsoft.AnalysisServices.Database = srv.Databases.GetByName(sDB)
                ' Clearing first keeps this database's root at Nodes(0), where the search starts.
                tv.Nodes.Clear()
                Dim tn As TreeNode = tv.Nodes.Add(sDB)
                ' A new dictionary per load keeps links within this database. The capacity of
                ' 10001 only presizes it.
                ProcessNodes(db, tn, New Dictionary(Of Object, TreeNode)(10001))

            Catch ex As Exception
                Application.UseWaitCursor = False
                MessageBox.Show(ex.Message, "Exception encountered.")
            Finally

                System.Windows.Forms.Application.UseWaitCursor = False

            End Try
        End If

    End Sub

End Class
