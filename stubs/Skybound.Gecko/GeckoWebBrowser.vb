' Stand-in for the Gecko browser control (Skybound.Gecko), which is not to be had here. It is not a
' browser engine: it fetches each page over HTTP (WebClient, which honours http_proxy), keeps the
' inner HTML of the page's body as its document, and paints the address and the page's text.
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace Skybound.Gecko

    Public Class GeckoWebBrowser
        Inherits Control

        Private _url As Uri
        Private _document As New GeckoDocument("")

        ''' <summary>Raised on the creating thread after Navigate has returned, once the page (or
        ''' the error text) is the document.</summary>
        Public Event DocumentCompleted As EventHandler

        Public ReadOnly Property Url() As Uri
            Get
                Return _url
            End Get
        End Property

        Public ReadOnly Property Document() As GeckoDocument
            Get
                Return _document
            End Get
        End Property

        ''' <summary>Throws at once for an address that is not an absolute URI.</summary>
        Public Sub Navigate(ByVal url As String)
            Dim address As New Uri(url)
            Dim context As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim html As String
                    Try
                        Using client As New WebClient()
                            client.Encoding = System.Text.Encoding.UTF8
                            html = BodyOf(client.DownloadString(address))
                        End Using
                    Catch ex As Exception
                        html = ex.Message
                    End Try
                    context.Post(Sub(s) Complete(address, html), Nothing)
                End Sub)
        End Sub

        Private Sub Complete(ByVal address As Uri, ByVal html As String)
            _url = address
            _document = New GeckoDocument(html)
            Invalidate()
            RaiseEvent DocumentCompleted(Me, EventArgs.Empty)
        End Sub

        Private Shared Function BodyOf(ByVal page As String) As String
            Dim match As Match = Regex.Match(page, "<body[^>]*>(.*)</body>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Return If(match.Success, match.Groups(1).Value, page)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(Color.White)
            Dim text As String = Regex.Replace(_document.Body.InnerHtml, "<[^>]*>", " ")
            text = Regex.Replace(text, "\s+", " ").Trim()
            Dim address As String = If(_url Is Nothing, "about:blank", _url.ToString())
            e.Graphics.DrawString(address & vbCrLf & vbCrLf & text, Font, Brushes.Black, RectangleF.op_Implicit(ClientRectangle))
        End Sub
    End Class

    Public Class GeckoDocument
        Private ReadOnly _body As GeckoElement

        Friend Sub New(ByVal bodyHtml As String)
            _body = New GeckoElement(bodyHtml)
        End Sub

        Public ReadOnly Property Body() As GeckoElement
            Get
                Return _body
            End Get
        End Property
    End Class

    Public Class GeckoElement
        Private ReadOnly _innerHtml As String

        Friend Sub New(ByVal innerHtml As String)
            _innerHtml = innerHtml
        End Sub

        Public ReadOnly Property InnerHtml() As String
            Get
                Return _innerHtml
            End Get
        End Property
    End Class
End Namespace
