' Stand-in for hubpages.com and the search engines (www.google.com, www.google.co.in and
' search.yahoo.com), which can't be had here. A small web server that the program's browsers reach
' on 127.0.0.1 as their HTTP proxy; it answers by the host and path asked for, from a folder of hub
' files. Sign-in is not rebuilt: the signed-in author is named when it starts. Mono's HttpListener
' serves other hosts' requests only under a wildcard prefix, so it listens on every interface.
'
' A hub file is named after the hub's URL subpath (NAME.txt) and holds header lines, a blank line,
' then the hub's text:
'   Title: Java Tutorial - A Simple Introduction to Inheritance
'   Author: someone
'   Tags: java, inheritance, tutorial
Imports System.IO
Imports System.Net
Imports System.Text

Public Class Hub
    Public Name As String
    Public Title As String = ""
    Public Author As String = ""
    Public Tags As String() = {}
    Public Text As String = ""

    Public ReadOnly Property Address() As String
        Get
            Return "http://hubpages.com/hub/" & Name
        End Get
    End Property

    Public Shared Function Load(ByVal file As String) As Hub
        Dim hub As New Hub With {.Name = Path.GetFileNameWithoutExtension(file)}
        Dim lines As String() = System.IO.File.ReadAllLines(file)
        Dim i As Integer = 0
        Do While i < lines.Length AndAlso lines(i).Trim().Length > 0
            Dim colon As Integer = lines(i).IndexOf(":")
            Dim value As String = lines(i).Substring(colon + 1).Trim()
            Select Case lines(i).Substring(0, colon).Trim().ToLowerInvariant()
                Case "title" : hub.Title = value
                Case "author" : hub.Author = value
                Case "tags" : hub.Tags = value.Split(","c).Select(Function(t) t.Trim()).Where(Function(t) t.Length > 0).ToArray()
            End Select
            i += 1
        Loop
        hub.Text = String.Join(vbLf, lines.Skip(i + 1))
        Return hub
    End Function
End Class

Public Class StandInWeb
    Implements IDisposable

    Private ReadOnly listener As New HttpListener
    Private ReadOnly hubFolder As String
    Private ReadOnly signedInAuthor As String

    Public Sub New(ByVal port As Integer, ByVal hubFolder As String, ByVal signedInAuthor As String)
        Me.hubFolder = hubFolder
        Me.signedInAuthor = signedInAuthor
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub

    Private Sub Serve(ByVal result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = listener.EndGetContext(result)
            listener.BeginGetContext(AddressOf Serve, Nothing)
        Catch ex As Exception
            Return ' closed
        End Try
        Dim status As Integer = 200
        Dim page As Byte() = Encoding.UTF8.GetBytes(Answer(context.Request.Url, context.Request.QueryString, status))
        context.Response.StatusCode = status
        context.Response.ContentType = "text/html; charset=utf-8"
        context.Response.ContentLength64 = page.Length
        context.Response.OutputStream.Write(page, 0, page.Length)
        context.Response.Close()
    End Sub

    Private Function Answer(ByVal url As Uri, ByVal query As Specialized.NameValueCollection, ByRef status As Integer) As String
        Dim hubs As List(Of Hub) = Directory.GetFiles(hubFolder, "*.txt").OrderBy(Function(f) f).Select(AddressOf Hub.Load).ToList()
        Dim path As String = url.AbsolutePath
        Select Case url.Host.ToLowerInvariant()
            Case "hubpages.com"
                If path = "/my/hubs" Then Return MyHubsPage(hubs)
                If path.StartsWith("/hub/") Then
                    Dim name As String = Uri.UnescapeDataString(path.Substring(5))
                    Dim hub As Hub = hubs.FirstOrDefault(Function(h) h.Name = name)
                    If hub IsNot Nothing Then Return HubPage(hub)
                End If
            Case "www.google.com", "www.google.co.in"
                If path = "/search" OrElse path = "/cse" Then Return SearchPage(hubs, query("q"), False)
            Case "search.yahoo.com"
                If path.StartsWith("/search") Then Return SearchPage(hubs, query("p"), True)
        End Select
        status = 404
        Return Page("Not Found", "<h1>Not Found</h1><p>" & Html(url.Host & url.PathAndQuery) & " is not here.</p>")
    End Function

    Private Shared Function Html(ByVal text As String) As String
        Return WebUtility.HtmlEncode(text)
    End Function

    Private Shared Function Page(ByVal title As String, ByVal body As String) As String
        Return "<html><head><title>" & Html(title) & "</title></head><body>" & vbLf & body & vbLf & "</body></html>"
    End Function

    ''' <summary>The signed-in author's hubs, a table row each, the stats cell first.</summary>
    Private Function MyHubsPage(ByVal hubs As List(Of Hub)) As String
        Dim body As New StringBuilder("<div id=""header"">My Hubs: " & Html(signedInAuthor) & "</div>" & vbLf & "<table id=""hubs"">" & vbLf)
        For Each hub As Hub In hubs.Where(Function(h) h.Author = signedInAuthor)
            body.Append("<tr><td class=""reduce"">Tags: " & hub.Tags.Length & "<br/>Words: " & hub.Text.Split({" "c, vbLf(0)}, StringSplitOptions.RemoveEmptyEntries).Length &
                        "</td><td class=""title""><a href=""/hub/" & hub.Name & """>" & Html(hub.Title) & "</a></td></tr>" & vbLf)
        Next
        body.Append("</table>" & vbLf & "<div id=""footer"">HubPages: your hubs, with the number of tags and words of each.</div>")
        Return Page("My Hubs", body.ToString())
    End Function

    ''' <summary>A hub: its author sees the tags in the tag-edit part, others in the tag list.</summary>
    Private Function HubPage(ByVal hub As Hub) As String
        Dim body As New StringBuilder("<h1>" & Html(hub.Title) & "</h1>" & vbLf & "<div class=""author"">by " & Html(hub.Author) & "</div>" & vbLf &
                                      "<div class=""text"">" & Html(hub.Text) & "</div>" & vbLf)
        If hub.Author = signedInAuthor Then
            body.Append("<div id=""nav_tags_edit"">Edit tags:")
            For i As Integer = 0 To hub.Tags.Length - 1
                body.Append(" <a id=""tagd_" & i & """ href=""#"">" & Html(hub.Tags(i)) & "</a>")
            Next
            body.Append("</div>")
        Else
            body.Append("<div id=""tags""><ul id=""nav_tags"">")
            For Each tag As String In hub.Tags
                body.Append("<li><a href=""/tag/" & Uri.EscapeDataString(tag) & "/"">" & Html(tag) & "</a></li>")
            Next
            body.Append("</ul></div>")
        End If
        body.Append(vbLf & "<div id=""footer""><a href=""/"">HubPages</a></div>")
        Return Page(hub.Title, body.ToString())
    End Function

    ''' <summary>A real search: a hub matches when its title, tags, text or address hold every word
    ''' of the query; the hubs where the words occur most often come first; the page holds 10.</summary>
    Private Shared Function SearchPage(ByVal hubs As List(Of Hub), ByVal query As String, ByVal yahoo As Boolean) As String
        query = If(query, "").Replace("+", " ").Trim()
        Dim words As String() = query.ToLowerInvariant().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim results = (From hub In hubs
                       Let content = (hub.Title & " " & String.Join(" ", hub.Tags) & " " & hub.Text & " " & hub.Address).ToLowerInvariant()
                       Let counts = words.Select(Function(w) Occurrences(content, w)).ToArray()
                       Where words.Length > 0 AndAlso counts.All(Function(c) c > 0)
                       Order By counts.Sum() Descending, hub.Name
                       Select hub).Take(10).ToList()
        Dim body As New StringBuilder("<div id=""header"">" & If(yahoo, "Yahoo! Search", "Google") & "</div>" & vbLf)
        If results.Count = 0 Then
            body.Append("<p>No results found for <b>" & Html(query) & "</b></p>")
        End If
        For Each hub As Hub In results
            If yahoo Then
                body.Append("<div class=""res""><a href=""http://rds.yahoo.com/**" & hub.Address.Replace("http://", "http%3a//") & """>" & Html(hub.Title) &
                            "</a><span class=""url"">" & hub.Address.Substring(7) & "</span></div>" & vbLf)
            Else
                body.Append("<div class=""g""><h3><a href=""" & hub.Address & """>" & Html(hub.Title) & "</a></h3><cite>" & hub.Address & "</cite></div>" & vbLf)
            End If
        Next
        Return Page(query & " - Search", body.ToString())
    End Function

    Private Shared Function Occurrences(ByVal text As String, ByVal word As String) As Integer
        Dim count As Integer = 0
        Dim at As Integer = text.IndexOf(word)
        Do While at >= 0
            count += 1
            at = text.IndexOf(word, at + word.Length)
        Loop
        Return count
    End Function
End Class

Module Program
    ''' <summary>HubWeb PORT HUB_FOLDER SIGNED_IN_AUTHOR</summary>
    Sub Main(ByVal args As String())
        Using web As New StandInWeb(CInt(args(0)), args(1), args(2))
            Console.WriteLine("Stand-in web for hubpages.com and the search engines on port " & args(0) & ", signed in as " & args(2))
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Module
