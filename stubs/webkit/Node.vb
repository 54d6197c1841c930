' Part of the browser-engine stand-in (see WebBrowser.vb): IDocument and IElement in one class, a
' wrapper of an HtmlAgilityPack node; the document's node is Nothing and follows the browser's
' current document.
Namespace Mono.WebKit

    Friend Class Вузол
        Private ReadOnly Браузер As Браузер
        Private ReadOnly Елемент As HtmlNode

        Friend Sub New(браузер As Браузер, елемент As HtmlNode)
            Me.Браузер = браузер
            Me.Елемент = елемент
        End Sub

        Private ReadOnly Property N As HtmlNode
            Get
                Return If(Елемент, Браузер.Док.DocumentNode)
            End Get
        End Property

        Private Function Обгортка(node As HtmlNode) As Вузол
            Return If(node Is Nothing, Nothing, New Вузол(Браузер, node))
        End Function

        ''' <summary>IElementCollection: the elements among nodes, each behind its proxy.</summary>
        Private Function Колекція(nodes As IEnumerable(Of HtmlNode)) As Колекція
            Return New Колекція(nodes.Where(Function(x) x.NodeType = HtmlNodeType.Element).Select(Function(x) Посередник.Обгорнути(Обгортка(x))).ToList())
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Вузол AndAlso DirectCast(obj, Вузол).N Is N
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return N.GetHashCode()
        End Function

        Public ReadOnly Property Body As Вузол
            Get
                Return Обгортка(N.OwnerDocument.DocumentNode.Descendants("body").FirstOrDefault())
            End Get
        End Property
        Public ReadOnly Property DocumentElement As Вузол
            Get
                Return Обгортка(N.OwnerDocument.DocumentNode.Descendants("html").FirstOrDefault())
            End Get
        End Property
        Public Function GetElementById(id As String) As Вузол
            Return Обгортка(N.OwnerDocument.GetElementbyId(id))
        End Function
        Public Function GetElementsByTagName(name As String) As Колекція
            Return Колекція(N.Descendants(name.ToLowerInvariant()))
        End Function
        Public ReadOnly Property All As Колекція
            Get
                Return Колекція(N.Descendants())
            End Get
        End Property
        Public Function GetAttribute(name As String) As String
            Return N.GetAttributeValue(name, "")
        End Function
        Public Property InnerHTML As String
            Get
                Return N.InnerHtml
            End Get
            Set(value As String)
                N.InnerHtml = value
            End Set
        End Property
        ''' <summary>HtmlAgilityPack leaves entities encoded in InnerText.</summary>
        Public ReadOnly Property InnerText As String
            Get
                Return HtmlEntity.DeEntitize(N.InnerText)
            End Get
        End Property
        ''' <summary>Setting the root element's OuterHTML, as WebBrowser.DocumentText does, loads a new document.</summary>
        Public Property OuterHTML As String
            Get
                Return N.OuterHtml
            End Get
            Set(value As String)
                ' A browser lets outerHTML of any element be set, replacing that element; this
                ' stub throws for every element but html.
                If N.Name <> "html" Then Throw New NotSupportedException()
                Браузер.Render(value)
            End Set
        End Property
        ''' <summary>
        ''' Does nothing in this stub; in a browser, scrollIntoView scrolls the page to bring the
        ''' element into view.
        ''' </summary>
        Public Sub ScrollIntoView(alignWithTop As Boolean)
        End Sub
    End Class

    ''' <summary>IElementCollection over a list of element proxies.</summary>
    Friend Class Колекція
        Inherits Collections.ArrayList
        Friend Sub New(елементи As ICollection)
            MyBase.New(елементи)
        End Sub
    End Class

End Namespace
