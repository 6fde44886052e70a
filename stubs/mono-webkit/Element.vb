Namespace Mono.WebKit

    'A node of the parsed page: the document itself or one of its elements. Where the program
    'depends on the browser it was written for, it does as that browser does: a missing attribute
    'reads as Nothing, an input with no type is a text input, and an input's text is its value.
    Public Class Element
        Implements IElement, IDocument

        Private ReadOnly Browser As WebBrowser
        Friend ReadOnly Node As HtmlAgilityPack.HtmlNode

        Public Sub New(ByVal browser As WebBrowser, ByVal node As HtmlAgilityPack.HtmlNode)
            Me.Browser = browser
            Me.Node = node
        End Sub

        Public Function GetElementsByTagName(ByVal name As String) As IElementCollection Implements IElement.GetElementsByTagName, IDocument.GetElementsByTagName
            Return New Elements(Browser, Node.Descendants(name.ToLower))
        End Function

        Public ReadOnly Property Children As IElementCollection Implements IElement.Children
            Get
                Return New Elements(Browser, Node.ChildNodes.Where(Function(child) child.NodeType = HtmlAgilityPack.HtmlNodeType.Element))
            End Get
        End Property

        Public ReadOnly Property TagName As String Implements IElement.TagName
            Get
                Return Node.Name.ToUpper
            End Get
        End Property

        Public Function GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute
            Dim value As String = Node.GetAttributeValue(name, CStr(Nothing))
            ' A standard DOM getAttribute gives null for an absent attribute, but this stub
            ' reports "text" as the type of an input that has none.
            If value Is Nothing AndAlso Node.Name = "input" AndAlso name.ToLower = "type" Then Return "text"
            Return value
        End Function

        Public Sub SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute
            Node.SetAttributeValue(name, value)
            Browser.Show()
        End Sub

        Public Property InnerText As String Implements IElement.InnerText
            Get
                Return HtmlAgilityPack.HtmlEntity.DeEntitize(Node.InnerText)
            End Get
            Set(ByVal value As String)
                If Node.Name = "input" Then
                    SetAttribute("value", value)
                Else
                    Node.InnerHtml = HtmlAgilityPack.HtmlDocument.HtmlEncode(value)
                    Browser.Show()
                End If
            End Set
        End Property

        ' Plain defaults
        Public Event NodeEvent As NodeEventHandler Implements INode.Click, INode.DoubleClick, INode.KeyDown, INode.KeyPress, INode.KeyUp, INode.MouseDown, INode.MouseEnter, INode.MouseLeave, INode.MouseMove, INode.MouseOver, INode.MouseUp, INode.OnBlur, INode.OnFocus
        Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped
        Public Overrides Function Equals(ByVal obj As Object) As Boolean Implements INode.Equals
            Return MyBase.Equals(obj)
        End Function
        Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode, IElement.GetHashCode, IDocument.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        ''' <summary>
        ''' InnerHTML, OuterHTML, Style, Title, Cookie and the other listed members all read and
        ''' write this one stored string, so none of them reflects the parsed page; in a browser
        ''' DOM, InnerHTML gives the node's markup.
        ''' </summary>
        Public Property Text As String Implements INode.Value, IElement.InnerHTML, IElement.OuterHTML, IElement.OuterText, IElement.Style, IDocument.ActiveLinkColor, IDocument.BackColor, IDocument.Background, IDocument.Charset, IDocument.Cookie, IDocument.ForeColor, IDocument.LinkColor, IDocument.Title, IDocument.VisitedLinkColor
        Public Property Number As Integer Implements IElement.ScrollLeft, IElement.ScrollTop, IElement.TabIndex
        Public Property Disabled As Boolean Implements IElement.Disabled
        Public ReadOnly Property Size As Integer Implements IElement.ClientHeight, IElement.ClientWidth, IElement.OffsetHeight, IElement.OffsetLeft, IElement.OffsetTop, IElement.OffsetWidth, IElement.ScrollHeight, IElement.ScrollWidth
        Public ReadOnly Property Name As String Implements INode.LocalName, IDocument.Domain, IDocument.Url
        ''' <summary>
        ''' All, Forms, Links and Images are always empty, and Body and DocumentElement (next line)
        ''' are Nothing in this stub, whereas a browser gives the page's elements.
        ''' </summary>
        Public ReadOnly Property NoElements As IElementCollection = New Elements(Nothing, New HtmlAgilityPack.HtmlNode() {}) Implements IElement.All, IDocument.Anchors, IDocument.Applets, IDocument.Forms, IDocument.Images, IDocument.Links
        Public ReadOnly Property NoElement As IElement Implements IElement.OffsetParent, IDocument.Active, IDocument.Body, IDocument.DocumentElement
        Public ReadOnly Property NoNode As INode Implements INode.FirstChild, INode.LastChild, INode.Next, INode.Parent, INode.Previous
        Public ReadOnly Property ContentStream As IO.Stream Implements IElement.ContentStream
        Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
        Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
        Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
        Public ReadOnly Property Owner As IDocument Implements INode.Owner
        Public ReadOnly Property Type As NodeType Implements INode.Type
        Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
        Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
        Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
        Public ReadOnly Property Window As IWindow Implements IDocument.Window
        Public Sub Nothing0() Implements IElement.Blur, IElement.Focus
        End Sub
        Public Sub Nothing1(ByVal text As String) Implements INode.FireEvent, IDocument.Write
        End Sub
        Public Sub ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView
        End Sub
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler, INode.DetachEventHandler
        End Sub
        Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler, INode.DetachEventHandler
        End Sub
        ''' <summary>
        ''' Always False here, even for an attribute that GetAttribute returns; a DOM gives True
        ''' when the attribute is present.
        ''' </summary>
        Public Function HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute
            Return False
        End Function
        Public Function InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript
            Return Nothing
        End Function
        Public Function CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute
            Return Nothing
        End Function
        ''' <summary>
        ''' GetElementById gives Nothing in this stub even when an element has that id; a browser
        ''' document returns the element.
        ''' </summary>
        Public Function CreateElement(ByVal name As String) As IElement Implements IDocument.CreateElement, IDocument.GetElementById
            Return Nothing
        End Function
        Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement
            Return Nothing
        End Function
        Public Function AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild
            Return Nothing
        End Function
        Public Function AppendChild(ByVal child As INode) As INode Implements INode.AppendChild, INode.RemoveChild
            Return Nothing
        End Function
        Public Function InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore, INode.ReplaceChild
            Return Nothing
        End Function
    End Class

    'A list of elements, read by Mono's HtmlElementCollection through its enumerator.
    Public Class Elements
        Inherits ArrayList
        Implements IElementCollection

        Public Sub New(ByVal browser As WebBrowser, ByVal nodes As IEnumerable(Of HtmlAgilityPack.HtmlNode))
            For Each node In nodes
                Add(New Element(browser, node))
            Next
        End Sub

        ' Plain defaults
        Public Property ElementAt(ByVal index As Integer) As IElement Implements IElementCollection.Item
            Get
                Return Item(index)
            End Get
            Set(ByVal value As IElement)
            End Set
        End Property
        Public Property NodeAt(ByVal index As Integer) As INode Implements INodeList.Item
            Get
                Return Item(index)
            End Get
            Set(ByVal value As INode)
            End Set
        End Property
        Public Overrides Function GetHashCode() As Integer Implements IElementCollection.GetHashCode, INodeList.GetHashCode
            Return MyBase.GetHashCode()
        End Function
    End Class
End Namespace
