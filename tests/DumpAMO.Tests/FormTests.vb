Imports System.IO
Imports System.Reflection

''' <summary>
''' Drives the DumpAMO form and its object-to-tree dump. The constructor copies a seed XML file over
''' the store path the form reads, and `Dispose` closes every open form. Some tests show the form
''' and work its database combo box, tree view, find box and the FindResult window. Others call the
''' form's private `ProcessNodes` by reflection through `Dump` to check how an object graph becomes
''' `TreeNode` children. `ClosingOthers` runs an action while a timer closes any other form it
''' opens, so a dialog the form raises cannot block the test.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' The form loads this file, so each test edits it before showing the form.
    ''' </summary>
    Private ReadOnly store As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../.data/test-amo-store.xml")
    Private ReadOnly frm As New DumpAMO.Form

    Public Sub New()
        ' Overwrites the store, so each test starts from the seed.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed-store.xml"), store, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Copies `OpenForms` into a list first, because closing a form removes it from that
        ' collection.
        For Each f As System.Windows.Forms.Form In Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
            f.Close()
        Next
        frm.Dispose()
    End Sub

    Private Function Invoke(ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' Finds a non-public instance method by name and calls it on `frm`; an unknown name makes
        ' `GetMethod` return Nothing, and the call then throws.
        Return GetType(DumpAMO.Form).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, args)
    End Function

    Private Function Dump(ByVal o As Object) As TreeNode
        Dim root As New TreeNode("root")
        ' Passes the object, the parent node and a new visited-object map, so each dump starts
        ' with nothing seen. The "root" node only holds the produced children.
        Invoke("ProcessNodes", o, root, New Dictionary(Of Object, TreeNode))
        Return root
    End Function

    Private Shared Function AllNodes(ByVal n As TreeNode) As IEnumerable(Of TreeNode)
        ' Lists the node, then each child's subtree in depth-first order.
        Return {n}.Concat(n.Nodes.Cast(Of TreeNode).SelectMany(Function(c) AllNodes(c)))
    End Function

    ' Runs the action while a timer closes every other form that opens, and returns their types.
    Private Function ClosingOthers(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread every 200 ms, including inside a modal
        ' dialog's message loop; that is what lets `action` return.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As System.Windows.Forms.Form In Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                   ' `frm` is left open; every other form is recorded by type name
                                   ' and closed.
                                   If f IsNot frm Then
                                       shown.Add(f.GetType().Name)
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        action()
        ' Stopped before returning so the timer cannot close forms in later steps. Only forms that
        ' are open at a tick are recorded.
        t.Stop()
        Return shown
    End Function

    <Fact>
    Public Sub ListsDatabasesDumpsFindsAndJumps()
        ' The second database has a name that differs from its ID.
        File.WriteAllText(store, File.ReadAllText(store).Replace("<Name>FinanceOLAP</Name>", "<Name>Finance</Name>"))
        ' `DoEvents` processes the messages queued by showing the form before the checks run.
        frm.Show()
        Application.DoEvents()
        ' The combo box shows each database's Name, so the second entry shows the edited name.
        Assert.Equal({"NorthwindOLAP", "Finance"}, frm.tscDB.Items.Cast(Of String)())
        Assert.Equal("NorthwindOLAP", frm.tv.Nodes(0).Text)
        Assert.Contains(AllNodes(frm.tv.Nodes(0)), Function(n) n.Text = "Name = Fact Sales")

        ' Switching databases reloads the tree with that database only and opens no other form.
        Assert.Empty(ClosingOthers(Sub() frm.tscDB.SelectedIndex = 1))
        Assert.Equal(1, frm.tv.Nodes.Count)
        Assert.Equal("Finance", frm.tv.Nodes(0).Text)

        ' The mixed-case text still finds nodes whose text contains VARIANCE, so the search
        ' ignores case.
        frm.tstFind.Text = "vARIANCE"
        frm.tsbFind.PerformClick()
        ' `PerformClick` returns while the results window stays open, so that window is not modal.
        Dim fr As DumpAMO.FindResult = Application.OpenForms.OfType(Of DumpAMO.FindResult).Single()
        Dim found As List(Of DumpAMO.FoundItem) = DirectCast(fr.lbResults.DataSource, List(Of DumpAMO.FoundItem))
        Assert.NotEmpty(found)
        Assert.All(found, Sub(i) Assert.Contains("VARIANCE", i.Text.ToUpper))
        ' Selecting a result selects its node in the main tree.
        fr.lbResults.SelectedIndex = found.Count - 1
        Assert.Same(found.Last.TreeNode, frm.tv.SelectedNode)

        ' A note node's Tag holds the node it refers to; calling the double-click handler should
        ' select that node.
        Dim note As TreeNode = AllNodes(frm.tv.Nodes(0)).First(Function(n) n.Text.StartsWith("... referenced elsewhere"))
        frm.tv.SelectedNode = note
        Invoke("tv_DoubleClick", frm.tv, EventArgs.Empty)
        Assert.Same(note.Tag, frm.tv.SelectedNode)
    End Sub

    <Fact>
    Public Sub EmptyFindTextMatchesEveryNode()
        frm.Show()
        frm.tsbFind.PerformClick()
        Dim fr As DumpAMO.FindResult = Application.OpenForms.OfType(Of DumpAMO.FindResult).Single()
        ' An empty search text matches every node, the database node included.
        Assert.Equal(AllNodes(frm.tv.Nodes(0)).Count, DirectCast(fr.lbResults.DataSource, List(Of DumpAMO.FoundItem)).Count)
    End Sub

    <Fact>
    Public Sub AnUnreadableStoreShowsItsErrorAndFindListsNothing()
        File.WriteAllText(store, "not a store")
        ' The error from the unreadable store appears in a message box, recorded by its form type
        ' name and closed by the timer.
        Assert.Contains("MessageBoxForm", ClosingOthers(AddressOf frm.Show))
        Assert.Empty(frm.tscDB.Items)
        ' Find on the empty tree lists nothing.
        frm.tsbFind.PerformClick()
        Assert.Empty(DirectCast(Application.OpenForms.OfType(Of DumpAMO.FindResult).Single().lbResults.DataSource, List(Of DumpAMO.FoundItem)))
    End Sub

    <Fact>
    Public Sub SecondVisitLeavesANoteThatPointsAtTheFirst()
        Dim shared1 As New Holder
        ' The same Holder instance sits in both properties, so the second visit finds it in the
        ' visited map.
        Dim root As TreeNode = Dump(New Pair With {.First = shared1, .Second = shared1})
        Dim firstVisit As TreeNode = root.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text.StartsWith("First = "))
        Dim second As TreeNode = root.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text.StartsWith("Second = "))
        ' The second occurrence gets a single note child in place of its properties, and the
        ' note's Tag is the first node.
        Assert.Equal("... referenced elsewhere (double-click)", second.Nodes(0).Text)
        Assert.Same(firstVisit, second.Nodes(0).Tag)
    End Sub

    <Fact>
    Public Sub InnerTextHidesTheOtherPropertiesAndIndexersAreSkipped()
        Dim withInner As TreeNode = Dump(New Holder With {.InnerText = "inner", .Other = "other"})
        ' With InnerText set, only that property is listed and Other is left out.
        Assert.Equal({"InnerText = inner"}, withInner.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

        Dim indexed As TreeNode = Dump(New Indexed)
        ' The default indexer `Item` is skipped, so only Plain appears.
        Assert.Equal({"Plain = 1"}, indexed.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
    End Sub

    <Fact>
    Public Sub EnumerableItemsAreListedAfterTheProperties()
        Dim root As TreeNode = Dump(New List(Of String) From {"a", "b"})
        ' The "Items..." node comes last, after the list's own property nodes.
        Dim items As TreeNode = root.Nodes.Cast(Of TreeNode).Last()
        Assert.Equal("Items...", items.Text)
        Assert.Equal({"Item 0, type String", "Item 1, type String"}, items.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' Each item node's first child shows the item's value in quotes.
        Assert.Equal("Value = 'b'", items.Nodes(1).Nodes(0).Text)
    End Sub

    ''' <summary>
    ''' Sample types for the dump tests: InnerText hiding other properties, a shared instance, and
    ''' an indexer.
    ''' </summary>
    Public Class Holder
        Public Property InnerText As String
        Public Property Other As String
    End Class

    Public Class Pair
        Public Property First As Holder
        Public Property Second As Holder
    End Class

    Public Class Indexed
        Public ReadOnly Property Plain As Integer
            Get
                Return 1
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal i As Integer) As String
            Get
                Return "x"
            End Get
        End Property
    End Class
End Class
