' Helpers that build LINQ to XML nodes and read or write values through sequences of elements.
' CreateXAttribute drops null values, and CreateXElement prunes repeated namespace declarations on
' direct children. Value and AttributeValue act only on the first element of a sequence and treat
' an empty sequence as having no value.
Imports System.ComponentModel
Imports System.Collections.Generic

Namespace System.Xml.Linq
    <DebuggerNonUserCode()> _
    Friend Module VisualBasicExtensions
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Function CreateXAttribute(ByVal name As XName,
                                     ByVal value As Object) As XAttribute
            If value Is Nothing Then
                ' Returning Nothing lets the result be passed as element content, where XElement
                ' ignores null items, so the attribute is simply omitted.
                Return Nothing
            Else
                Return New XAttribute(name, value)
            End If
        End Function

        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Function CreateXElement(ByVal namespaces() As XNamespace,
                                       ByVal name As XName,
                                       ByVal ParamArray values() As Object) As XElement
            Dim newElement As XElement

            ' Could use System.Xml.Linq.XElement.XElement(name, content) but 
            ' it would complicate removal of redundant namespaces.
            newElement = New XElement(name, values)

            ' Local variable for optimization.
            Dim newElementNamespace As XNamespace = name.Namespace

            ' Remove redundant namespace attributes.
            For Each element As XElement In newElement.Elements
                ' Only direct children are checked, so declarations on deeper descendants are
                ' kept.
                ' A copy is walked: removing an attribute would end the lazy enumeration.
                For Each attr As XAttribute In element.Attributes.ToList()
                    ' Only prefixed declarations such as xmlns:p fall in the Xmlns namespace. A
                    ' default xmlns declaration has an unqualified name, so it is never removed
                    ' here.
                    If attr.Name.Namespace Is XNamespace.Xmlns Then
                        Dim namespaceAttrValue As XNamespace =
                            XNamespace.Get(attr.Value)
                        ' Is works because XNamespace.Get returns one shared instance per URI. For
                        ' example, a parent in urn:a with a child declaring xmlns:p="urn:a" loses
                        ' that declaration.
                        If namespaceAttrValue Is newElementNamespace Then
                            attr.Remove()
                        ElseIf namespaces IsNot Nothing Then
                            ' A declaration is also dropped when its URI is one of the caller's
                            ' namespaces, and Exit For stops at the first match because the
                            ' attribute is already gone.
                            For index As Integer = 0 To namespaces.Length - 1
                                If namespaceAttrValue Is namespaces(index) Then
                                    attr.Remove()
                                    Exit For
                                End If
                            Next index
                        End If
                    End If
                Next attr
            Next element

            Return newElement
        End Function

        Public Property Value(ByVal source As IEnumerable(Of XElement)) As String
            Get
                For Each element As XElement In source
                    ' Returns the first element's text and stops there. An empty sequence yields
                    ' Nothing, and setting on an empty sequence does nothing.
                    Return element.Value
                Next
                Return Nothing
            End Get
            Set(ByVal value As String)
                For Each element As XElement In source
                    element.Value = value
                    Exit For
                Next
            End Set
        End Property

        Public Property AttributeValue(ByVal source As IEnumerable(Of XElement),
                                   ByVal name As XName) As String
            Get
                For Each element As XElement In source
                    ' The XAttribute is narrowed to String, which gives Nothing when the first
                    ' element lacks the attribute.
                    Return element.Attribute(name)
                Next
                Return Nothing
            End Get
            Set(ByVal value As String)
                For Each element As XElement In source
                    ' Passing Nothing to SetAttributeValue removes the attribute, so assigning
                    ' Nothing deletes it.
                    element.SetAttributeValue(name, value)
                    Exit For
                Next
            End Set
        End Property

        Public Property AttributeValue(ByVal source As XElement,
                                   ByVal name As XName) As String
            Get
                Return source.Attribute(name)
            End Get
            Set(ByVal value As String)
                source.SetAttributeValue(name, value)
            End Set
        End Property

    End Module
End Namespace
