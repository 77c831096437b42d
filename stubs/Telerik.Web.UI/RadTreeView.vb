' Stand-in for Telerik UI for ASP.NET AJAX: the tree view, written from the page's calls alone.
' The server side does the real work (binding, hierarchy, look-ups, selection, rendering, the
' NodeExpand callback); Telerik's client-side framework is not rebuilt.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>
    ''' Telerik's TreeNodeExpandMode also has a WebService member, which this stub lacks.
    ''' </summary>
    Public Enum TreeNodeExpandMode
        ClientSide
        ServerSide
        ServerSideCallBack
    End Enum

    Public Class RadTreeNodeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal node As RadTreeNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As RadTreeNode
    End Class

    ''' <summary>
    ''' This binding class is empty and DataBind never reads DataBindings. Telerik's
    ''' RadTreeNodeBinding carries per-level settings such as Depth, TextField and ValueField that
    ''' steer data binding.
    ''' </summary>
    Public Class RadTreeNodeBinding
    End Class

    Public Class RadTreeNodeBindingCollection
        Inherits List(Of RadTreeNodeBinding)
    End Class

    Public Class RadTreeViewContextMenuCollection
        Inherits List(Of RadTreeViewContextMenu)
    End Class

    ''' <summary>
    ''' The children of a tree or of a node. Adding a node records where it stands, so that its
    ''' selection, Remove and GetAllNodes reach the right tree.
    ''' </summary>
    Public Class RadTreeNodeCollection
        Inherits Collection(Of RadTreeNode)

        Private ReadOnly _parent As RadTreeNode
        Private ReadOnly _tree As RadTreeView

        Friend Sub New(ByVal parent As RadTreeNode, ByVal tree As RadTreeView)
            _parent = parent
            _tree = tree
        End Sub

        Friend ReadOnly Property TreeView As RadTreeView
            Get
                If _tree IsNot Nothing Then Return _tree
                If _parent IsNot Nothing Then Return _parent.TreeView
                Return Nothing
            End Get
        End Property

        ''' <summary>The nodes of the collection and all their descendants, depth first.</summary>
        Friend Function AllNodes() As IList(Of RadTreeNode)
            Dim all As New List(Of RadTreeNode)
            For Each node As RadTreeNode In Me
                all.Add(node)
                all.AddRange(node.Nodes.AllNodes())
            Next
            Return all
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RadTreeNode)
            MyBase.InsertItem(index, item)
            item.Owner = Me
            ' A node that arrives selected takes the selection from the others of its tree.
            If item.Selected Then item.Selected = True
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each node As RadTreeNode In Me
                node.Owner = Nothing
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    Public Class RadTreeNode
        Private _selected As Boolean

        Public Sub New()
            Nodes = New RadTreeNodeCollection(Me, Nothing)
        End Sub

        Public Property Text As String = ""
        Public Property Value As String = ""
        Public Property ImageUrl As String = ""
        Public Property ToolTip As String = ""
        Public Property Expanded As Boolean
        Public Property ExpandMode As TreeNodeExpandMode = TreeNodeExpandMode.ClientSide
        Public Property AllowDrag As Boolean = True
        Public Property ForeColor As Color
        Public Property DataItem As Object
        Public ReadOnly Property Font As FontInfo = New Style().Font
        Public ReadOnly Property Attributes As AttributeCollection = New AttributeCollection(New StateBag(True))
        Public ReadOnly Property Nodes As RadTreeNodeCollection
        Friend Property Owner As RadTreeNodeCollection

        Friend ReadOnly Property TreeView As RadTreeView
            Get
                If Owner Is Nothing Then Return Nothing
                Return Owner.TreeView
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso TreeView IsNot Nothing Then
                    For Each node As RadTreeNode In TreeView.Nodes.AllNodes()
                        node._selected = False
                    Next
                End If
                _selected = value
            End Set
        End Property

        ''' <summary>All descendants, depth first.</summary>
        Public Function GetAllNodes() As IList(Of RadTreeNode)
            Return Nodes.AllNodes()
        End Function

        Public Sub Remove()
            If Owner IsNot Nothing Then Owner.Remove(Me)
        End Sub

        Friend Sub Render(ByVal writer As HtmlTextWriter, ByVal tree As RadTreeView)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "rtLI" & If(Selected, " rtSelected", "") & If(Expanded, " rtExpanded", ""))
            writer.AddAttribute("data-value", Value)
            If ExpandMode <> TreeNodeExpandMode.ClientSide Then writer.AddAttribute("data-expandmode", ExpandMode.ToString())
            If Not AllowDrag Then writer.AddAttribute("data-allowdrag", "false")
            For Each key As String In Attributes.Keys
                writer.AddAttribute(key, Attributes(key))
            Next
            writer.RenderBeginTag(HtmlTextWriterTag.Li)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "rtIn")
            If ToolTip <> "" Then writer.AddAttribute(HtmlTextWriterAttribute.Title, ToolTip)
            If Font.Italic Then writer.AddStyleAttribute(HtmlTextWriterStyle.FontStyle, "italic")
            If Not ForeColor.IsEmpty Then writer.AddStyleAttribute(HtmlTextWriterStyle.Color, ColorTranslator.ToHtml(ForeColor))
            writer.RenderBeginTag(HtmlTextWriterTag.Span)
            If ImageUrl <> "" Then
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "rtImg")
                writer.AddAttribute(HtmlTextWriterAttribute.Src, tree.ResolveClientUrl(ImageUrl))
                writer.AddAttribute(HtmlTextWriterAttribute.Alt, "")
                writer.RenderBeginTag(HtmlTextWriterTag.Img)
                writer.RenderEndTag()
            End If
            writer.WriteEncodedText(Text)
            writer.RenderEndTag()
            If Nodes.Count > 0 Then tree.RenderNodes(writer, Nodes, Expanded)
            writer.RenderEndTag()
        End Sub
    End Class

    Public Class RadTreeView
        Inherits WebControl
        Implements ICallbackEventHandler

        Private _callbackNode As RadTreeNode

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
            Nodes = New RadTreeNodeCollection(Nothing, Me)
        End Sub

        Public Event NodeDataBound(ByVal sender As Object, ByVal e As RadTreeNodeEventArgs)
        Public Event NodeExpand(ByVal sender As Object, ByVal e As RadTreeNodeEventArgs)

        Public ReadOnly Property Nodes As RadTreeNodeCollection
        Public ReadOnly Property DataBindings As New RadTreeNodeBindingCollection
        ''' <summary>
        ''' The context menus are kept here but never rendered, while Telerik renders a tree's
        ''' context menus along with the tree.
        ''' </summary>
        Public ReadOnly Property ContextMenus As New RadTreeViewContextMenuCollection
        Public Property DataTextField As String = ""
        Public Property DataValueField As String = ""
        Public Property DataFieldID As String = ""
        Public Property DataFieldParentID As String = ""
        Public Property DataSource As Object
        Public Property Skin As String = ""
        Public Property CausesValidation As Boolean
        Public Property EnableDragAndDrop As Boolean
        Public Property EnableDragAndDropBetweenNodes As Boolean
        ''' <summary>
        ''' This flag is stored and ignored here. In Telerik it keeps nodes that were loaded on
        ''' demand across later postbacks.
        ''' </summary>
        Public Property PersistLoadOnDemandNodes As Boolean
        ''' <summary>
        ''' These client handler names are stored and never written to the markup, while Telerik
        ''' wires them to the tree's client-side events.
        ''' </summary>
        Public Property OnClientContextMenuShowing As String = ""
        Public Property OnClientContextMenuItemClicking As String = ""
        Public Property OnClientNodeExpanding As String = ""
        Public Property OnClientNodeCollapsing As String = ""
        Public Property OnClientNodeClicked As String = ""
        Public Property OnClientNodeDropping As String = ""

        Public ReadOnly Property SelectedNode As RadTreeNode
            Get
                Return Nodes.AllNodes().FirstOrDefault(Function(n) n.Selected)
            End Get
        End Property

        Public ReadOnly Property SelectedValue As String
            Get
                If SelectedNode Is Nothing Then Return ""
                Return SelectedNode.Value
            End Get
        End Property

        Public Function FindNodeByValue(ByVal value As String) As RadTreeNode
            Return Nodes.AllNodes().FirstOrDefault(Function(n) n.Value = value)
        End Function

        Public Function FindNodeByAttribute(ByVal attributeName As String, ByVal attributeValue As String) As RadTreeNode
            Return Nodes.AllNodes().FirstOrDefault(Function(n) n.Attributes(attributeName) = attributeValue)
        End Function

        ''' <summary>
        ''' Replaces the nodes with one per item of DataSource. An item whose parent field is
        ''' Nothing, DBNull or the default of its type is a top-level node; any other goes under
        ''' the node whose ID field equals it, and one whose parent is not in the list is left out.
        ''' </summary>
        Public Overrides Sub DataBind()
            Nodes.Clear()
            Dim byID As New Dictionary(Of String, RadTreeNode)
            Dim parents As New List(Of Object)
            Dim bound As New List(Of RadTreeNode)
            For Each item As Object In CType(DataSource, IEnumerable)
                Dim node As New RadTreeNode With {.Text = Field(item, DataTextField), .Value = Field(item, DataValueField), .DataItem = item}
                byID(Field(item, DataFieldID)) = node
                parents.Add(DataBinder.Eval(item, DataFieldParentID))
                bound.Add(node)
                RaiseEvent NodeDataBound(Me, New RadTreeNodeEventArgs(node))
            Next
            For i As Integer = 0 To bound.Count - 1
                Dim parentID As Object = parents(i)
                Dim parent As RadTreeNode = Nothing
                If parentID Is Nothing OrElse IsDBNull(parentID) OrElse (parentID.GetType().IsValueType AndAlso parentID.Equals(Activator.CreateInstance(parentID.GetType()))) Then
                    Nodes.Add(bound(i))
                ElseIf byID.TryGetValue(parentID.ToString(), parent) Then
                    parent.Nodes.Add(bound(i))
                End If
            Next
        End Sub

        Private Shared Function Field(ByVal item As Object, ByVal name As String) As String
            If name = "" Then Return item.ToString()
            Return Convert.ToString(DataBinder.Eval(item, name))
        End Function

        Protected Overrides Sub AddAttributesToRender(ByVal writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadTreeView RadTreeView_" & Skin)
            writer.AddAttribute("data-enabledraganddrop", EnableDragAndDrop.ToString().ToLower())
            writer.AddAttribute("data-enabledraganddropbetweennodes", EnableDragAndDropBetweenNodes.ToString().ToLower())
        End Sub

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            If Nodes.Count > 0 Then RenderNodes(writer, Nodes, True)
        End Sub

        Friend Sub RenderNodes(ByVal writer As HtmlTextWriter, ByVal list As RadTreeNodeCollection, ByVal shown As Boolean)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "rtUL")
            If Not shown Then writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none")
            writer.RenderBeginTag(HtmlTextWriterTag.Ul)
            For Each node As RadTreeNode In list
                node.Render(writer, Me)
            Next
            writer.RenderEndTag()
        End Sub

        ''' <summary>A client callback expands the node whose value is the argument.</summary>
        Public Sub RaiseCallbackEvent(ByVal eventArgument As String) Implements ICallbackEventHandler.RaiseCallbackEvent
            ' The node handed to NodeExpand carries only the callback argument as its Value and is
            ' attached to no tree. Telerik builds the event's node from the client-side data of
            ' the expanded node, not from a bare value.
            _callbackNode = New RadTreeNode With {.Value = eventArgument}
            RaiseEvent NodeExpand(Me, New RadTreeNodeEventArgs(_callbackNode))
        End Sub

        ''' <summary>The callback answers with the markup of the expanded node's new children.</summary>
        Public Function GetCallbackResult() As String Implements ICallbackEventHandler.GetCallbackResult
            Using text As New StringWriter()
                Using writer As New HtmlTextWriter(text)
                    RenderNodes(writer, _callbackNode.Nodes, True)
                End Using
                Return text.ToString()
            End Using
        End Function
    End Class

End Namespace
