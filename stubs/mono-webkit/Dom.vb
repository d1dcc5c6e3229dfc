' The page and its elements for the stand-in for Mono's browser engine (see WebBrowser.vb): not a
' renderer and no HTML parser. Their members carry the names of IDocument's and IElement's. A page
' is the markup written or loaded, held as a string. An element made with CreateElement is a tag,
' its attributes and its inner markup, and gives its OuterHTML from them; it is never placed in
' the page (the program only reads its markup).

Namespace Mono.WebKit

    Friend Class Doc
        Friend Html As String
        Private Written As Boolean
        Private ReadOnly Root As Elem
        Friend ReadOnly Face As IDocument

        Friend Sub New(url As String, html As String)
            Me.Url = url
            Me.Html = html
            Face = Relay.Wrap(Of IDocument)(Me)
            Root = New Elem(Me, "HTML", True)
        End Sub

        Public ReadOnly Property Url As String

        ''' <summary>The root element; its OuterHTML is the whole page (WebBrowser.DocumentText).
        ''' With no tree, it is the body as well.</summary>
        Public ReadOnly Property DocumentElement As IElement
            Get
                Return Root.Face
            End Get
        End Property
        Public ReadOnly Property Body As IElement
            Get
                Return Root.Face
            End Get
        End Property

        Public Function CreateElement(tagName As String) As IElement
            Return New Elem(Me, tagName).Face
        End Function

        ''' <summary>The first write after the page was loaded replaces it, later ones add to it.</summary>
        Public Sub Write(text As String)
            Html = If(Written, Html & text, text)
            Written = True
        End Sub

        Public ReadOnly Property Title As String
            Get
                Return Regex.Match(Html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value.Trim()
            End Get
        End Property
    End Class

    Friend Class Elem
        Private ReadOnly Page As Doc
        Private ReadOnly IsRoot As Boolean
        Private ReadOnly Attrs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private Inner As String = ""
        Private Outer As String
        Friend ReadOnly Face As IElement

        Friend Sub New(page As Doc, tag As String, Optional isRoot As Boolean = False)
            Me.Page = page
            Me.IsRoot = isRoot
            TagName = tag.ToUpperInvariant()
            Face = Relay.Wrap(Of IElement)(Me)
        End Sub

        ''' <summary>Text as HTML: &amp;, &lt; and &gt; escaped (and " too, for an attribute value).</summary>
        Friend Shared Function Escape(text As String, Optional quote As Boolean = False) As String
            text = If(text, "").Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
            Return If(quote, text.Replace("""", "&quot;"), text)
        End Function

        Public ReadOnly Property TagName As String

        Public ReadOnly Property Owner As IDocument
            Get
                Return Page.Face
            End Get
        End Property

        ' HtmlElement's Id and Name are the "id" and "name" attributes; a missing one is "".
        Public Function GetAttribute(name As String) As String
            Dim v As String = Nothing
            Return If(Attrs.TryGetValue(name, v), v, "")
        End Function
        Public Sub SetAttribute(name As String, value As String)
            Attrs(name) = value
        End Sub
        Public Function HasAttribute(name As String) As Boolean
            Return Attrs.ContainsKey(name)
        End Function

        Public Property Style As String
            Get
                Return GetAttribute("style")
            End Get
            Set(value As String)
                SetAttribute("style", value)
            End Set
        End Property

        ' The root element's markup is the page.
        Public Property InnerHTML As String
            Get
                Return If(IsRoot, Page.Html, Inner)
            End Get
            Set(value As String)
                If IsRoot Then Page.Html = value Else Inner = If(value, "")
            End Set
        End Property

        Public Property InnerText As String
            Get
                Return Net.WebUtility.HtmlDecode(Regex.Replace(InnerHTML, "<[^>]*>", ""))
            End Get
            Set(value As String)
                InnerHTML = Escape(value)
            End Set
        End Property

        ''' <summary>Built from tag, attributes and inner markup, unless markup was set here: that is
        ''' then taken over as it is (an element that is in no page is replaced by it).</summary>
        Public Property OuterHTML As String
            Get
                If IsRoot Then Return Page.Html
                If Outer IsNot Nothing Then Return Outer
                Dim s = "<" & TagName
                For Each a In Attrs
                    s &= " " & a.Key & "=""" & Escape(a.Value, True) & """"
                Next
                Return s & ">" & Inner & "</" & TagName & ">"
            End Get
            Set(value As String)
                If IsRoot Then Page.Html = value Else Outer = value
            End Set
        End Property
    End Class

End Namespace
