''' <summary>
''' Binds a list of FoundItem entries to the results list box and shows the form. When the user
''' picks an entry, it raises ChangedSelection with that entry's tree node, so a listener can move
''' to it.
''' </summary>
Public Class FindResult
    Public Event ChangedSelection(ByVal n As TreeNode)
    Public Sub Display(ByVal l As List(Of FoundItem))
        Me.lbResults.DataSource = l
        Me.Show()
    End Sub
    Private Sub lbResults_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbResults.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, such as with an empty list, so this skips
        ' casting a missing item.
        If Me.lbResults.SelectedIndex >= 0 Then
            RaiseEvent ChangedSelection(DirectCast(Me.lbResults.SelectedItem, FoundItem).TreeNode)
        End If
    End Sub
End Class
''' <summary>
''' Set only through the constructor.
''' </summary>
Public Class FoundItem
    Private mn As TreeNode
    Private ms As String
    Public Sub New(ByVal n As TreeNode, ByVal s As String)
        mn = n
        ms = s
    End Sub
    Public Overrides Function ToString() As String
        Return MyBase.ToString()
    End Function
    Public ReadOnly Property TreeNode() As TreeNode
        Get
            Return mn
        End Get
    End Property
    Public ReadOnly Property Text() As String
        Get
            Return ms
        End Get
    End Property
End Class
