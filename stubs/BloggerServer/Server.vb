' Stand-in for Blogger's server: answers the blog list, blog pages and post feeds from an XML data file.

''' <summary>
''' A small HTTP server on 127.0.0.1 answering Blogger's feeds for the users, blogs and posts of a
''' data file. Requests are answered by path, also in proxy form, and each connection is closed
''' after its answer.
''' </summary>
Public Class Server

    ''' <summary>
    ''' The most entries on one page of a feed.
    ''' </summary>
    Public Const PageSize As Integer = 2

    Private Const AtomNamespace As String = "http://www.w3.org/2005/Atom"

    Private _listener As TcpListener
    Private _data As XmlDocument

    ''' <summary>
    ''' Loads the data file; port 0 picks a free port when started.
    ''' </summary>
    Public Sub New(ByVal port As Integer, ByVal dataFilePath As String)
        Me._data = New XmlDocument
        Me._data.Load(dataFilePath)
        Me._listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    ''' <summary>
    ''' The port listened on.
    ''' </summary>
    Public ReadOnly Property Port As Integer
        Get
            Return CType(Me._listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' Starts listening and answering on a background thread.
    ''' </summary>
    Public Sub Start()
        Me._listener.Start()
        Dim acceptThread As New Thread(AddressOf Me.AcceptLoop)
        acceptThread.IsBackground = True
        acceptThread.Start()
    End Sub

    ''' <summary>
    ''' Stops listening.
    ''' </summary>
    Public Sub [Stop]()
        Me._listener.Stop()
    End Sub

    Private Sub AcceptLoop()
        Do
            Dim client As TcpClient
            Try
                client = Me._listener.AcceptTcpClient()
            Catch ex As Exception
                Return
            End Try
            Dim clientThread As New Thread(AddressOf Me.Answer)
            clientThread.IsBackground = True
            clientThread.Start(client)
        Loop
    End Sub

    ''' <summary>
    ''' Reads one request from the client, writes the answer and closes the connection.
    ''' </summary>
    Private Sub Answer(ByVal state As Object)
        Dim client As TcpClient = CType(state, TcpClient)
        Try
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine As String = reader.ReadLine()
            Dim authorization As String = ""
            Dim line As String = reader.ReadLine()
            While Not String.IsNullOrEmpty(line)
                If line.StartsWith("Authorization:", StringComparison.OrdinalIgnoreCase) Then
                    authorization = line.Substring(14).Trim()
                End If
                line = reader.ReadLine()
            End While
            If requestLine Is Nothing Then
                Return
            End If

            ' The target is a path or, in proxy form, a whole URL.
            Dim target As String = requestLine.Split(" "c)(1)
            If target.StartsWith("http://") OrElse target.StartsWith("https://") Then
                target = New Uri(target).PathAndQuery
            End If
            Dim path As String = target
            Dim query As String = ""
            If target.Contains("?") Then
                path = target.Substring(0, target.IndexOf("?"))
                query = target.Substring(target.IndexOf("?") + 1)
            End If

            Dim status As String = "404 Not Found"
            Dim contentType As String = "text/plain"
            Dim body As Byte() = Encoding.UTF8.GetBytes("Not found")
            Dim user As XmlElement = Me.FindUser(authorization)
            Dim parts As String() = path.Trim("/"c).Split("/"c)

            If path = "/feeds/default/blogs" Then
                If user Is Nothing Then
                    status = "401 Unauthorized"
                    body = Encoding.UTF8.GetBytes("Unauthorized")
                Else
                    status = "200 OK"
                    contentType = "application/atom+xml; charset=utf-8"
                    body = Me.Feed("/feeds/default/blogs", user.GetAttribute("id"), user.SelectNodes("blog"), Me.StartIndex(query))
                End If
            ElseIf parts.Length = 2 AndAlso parts(0) = "blogs" AndAlso Me.FindBlog(parts(1)) IsNot Nothing Then
                status = "200 OK"
                contentType = "text/html; charset=utf-8"
                body = Me.BlogPage(Me.FindBlog(parts(1)))
            ElseIf parts.Length = 4 AndAlso parts(0) = "feeds" AndAlso parts(2) = "posts" AndAlso parts(3) = "default" AndAlso Me.FindBlog(parts(1)) IsNot Nothing Then
                Dim blog As XmlElement = Me.FindBlog(parts(1))
                If blog.GetAttribute("private") = "true" AndAlso blog.ParentNode IsNot user Then
                    status = "401 Unauthorized"
                    body = Encoding.UTF8.GetBytes("Unauthorized")
                Else
                    status = "200 OK"
                    contentType = "application/atom+xml; charset=utf-8"
                    body = Me.Feed(path, blog.GetAttribute("title"), blog.SelectNodes("post"), Me.StartIndex(query))
                End If
            End If

            Dim head As New StringBuilder
            head.Append("HTTP/1.1 " & status & vbCrLf)
            head.Append("Content-Type: " & contentType & vbCrLf)
            head.Append("Content-Length: " & body.Length.ToString & vbCrLf)
            If status.StartsWith("401") Then
                head.Append("WWW-Authenticate: Basic realm=""Blogger""" & vbCrLf)
            End If
            head.Append("Connection: close" & vbCrLf & vbCrLf)
            Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head.ToString)
            stream.Write(headBytes, 0, headBytes.Length)
            stream.Write(body, 0, body.Length)
            stream.Flush()
        Catch ex As IOException
            ' The client went away; nothing to answer.
        Finally
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The absolute address of a path on this server.
    ''' </summary>
    Private Function Url(ByVal path As String) As String
        Return "http://127.0.0.1:" & Me.Port.ToString & path
    End Function

    ''' <summary>
    ''' The user named by a valid Basic authorization value, else Nothing.
    ''' </summary>
    Private Function FindUser(ByVal authorization As String) As XmlElement
        ' This stub accepts an HTTP Basic user and password and checks them against the data
        ' file's users. Blogger's GData feeds expect a Google login token in the Authorization
        ' header instead of Basic credentials.
        If Not authorization.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then
            Return Nothing
        End If
        Dim pair As String
        Try
            pair = Encoding.UTF8.GetString(Convert.FromBase64String(authorization.Substring(6).Trim()))
        Catch ex As FormatException
            Return Nothing
        End Try
        For Each user As XmlElement In Me._data.GetElementsByTagName("user")
            If pair = user.GetAttribute("id") & ":" & user.GetAttribute("password") Then
                Return user
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The blog with the id, else Nothing.
    ''' </summary>
    Private Function FindBlog(ByVal id As String) As XmlElement
        For Each blog As XmlElement In Me._data.GetElementsByTagName("blog")
            If blog.GetAttribute("id") = id Then
                Return blog
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The 1-based start-index of the query string, 1 when absent.
    ''' </summary>
    Private Function StartIndex(ByVal query As String) As Integer
        ' Only start-index is read from the query, so a max-results value is ignored and every
        ' page holds at most PageSize entries; Blogger's feeds honour max-results when choosing
        ' how many entries a page holds.
        For Each pair As String In query.Split("&"c)
            If pair.StartsWith("start-index=") Then
                Return Integer.Parse(pair.Substring(12))
            End If
        Next
        Return 1
    End Function

    ''' <summary>
    ''' An indented UTF-8 writer; the HTML page leaves out the XML declaration.
    ''' </summary>
    Private Function NewWriter(ByVal stream As Stream, ByVal omitDeclaration As Boolean) As XmlWriter
        Dim settings As New XmlWriterSettings
        settings.Encoding = New UTF8Encoding(False)
        settings.Indent = True
        settings.OmitXmlDeclaration = omitDeclaration
        Return XmlWriter.Create(stream, settings)
    End Function

    Private Sub WriteLink(ByVal writer As XmlWriter, ByVal rel As String, ByVal type As String, ByVal href As String)
        writer.WriteStartElement("link", AtomNamespace)
        writer.WriteAttributeString("rel", rel)
        writer.WriteAttributeString("type", type)
        writer.WriteAttributeString("href", href)
        writer.WriteEndElement()
    End Sub

    Private Sub WriteText(ByVal writer As XmlWriter, ByVal name As String, ByVal type As String, ByVal text As String)
        writer.WriteStartElement(name, AtomNamespace)
        writer.WriteAttributeString("type", type)
        writer.WriteString(text)
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' One page of an Atom feed of blogs or posts, with a next link when more remain.
    ''' </summary>
    Private Function Feed(ByVal path As String, ByVal title As String, ByVal items As XmlNodeList, ByVal startIndex As Integer) As Byte()
        Dim stream As New MemoryStream
        Using writer As XmlWriter = Me.NewWriter(stream, False)
            writer.WriteStartElement("feed", AtomNamespace)
            writer.WriteElementString("id", AtomNamespace, Me.Url(path))
            Me.WriteText(writer, "title", "text", title)
            If startIndex - 1 + PageSize < items.Count Then
                Me.WriteLink(writer, "next", "application/atom+xml", Me.Url(path & "?start-index=" & (startIndex + PageSize).ToString))
            End If
            For i As Integer = startIndex - 1 To Math.Min(items.Count, startIndex - 1 + PageSize) - 1
                Dim item As XmlElement = CType(items(i), XmlElement)
                If item.Name = "blog" Then
                    Me.WriteBlogEntry(writer, item)
                Else
                    Me.WritePostEntry(writer, item, i + 1)
                End If
            Next
            writer.WriteEndElement()
        End Using
        Return stream.ToArray()
    End Function

    Private Sub WriteBlogEntry(ByVal writer As XmlWriter, ByVal blog As XmlElement)
        Dim id As String = blog.GetAttribute("id")
        Dim updated As String = ""
        For Each post As XmlElement In blog.SelectNodes("post")
            If String.CompareOrdinal(post.GetAttribute("updated"), updated) > 0 Then
                updated = post.GetAttribute("updated")
            End If
        Next
        writer.WriteStartElement("entry", AtomNamespace)
        writer.WriteElementString("id", AtomNamespace, "tag:blogger.com,1999:blog-" & id)
        Me.WriteText(writer, "title", "text", blog.GetAttribute("title"))
        writer.WriteElementString("updated", AtomNamespace, updated)
        Me.WriteLink(writer, "http://schemas.google.com/g/2005#feed", "application/atom+xml", Me.Url("/feeds/" & id & "/posts/default"))
        Me.WriteLink(writer, "http://schemas.google.com/g/2005#post", "application/atom+xml", Me.Url("/feeds/" & id & "/posts/default"))
        Me.WriteLink(writer, "self", "application/atom+xml", Me.Url("/feeds/default/blogs/" & id))
        Me.WriteLink(writer, "alternate", "text/html", Me.Url("/blogs/" & id & "/"))
        writer.WriteEndElement()
    End Sub

    Private Sub WritePostEntry(ByVal writer As XmlWriter, ByVal post As XmlElement, ByVal number As Integer)
        Dim blogId As String = CType(post.ParentNode, XmlElement).GetAttribute("id")
        Dim published As String = post.GetAttribute("published")
        writer.WriteStartElement("entry", AtomNamespace)
        ' The post id is built from the post's 1-based position among its blog's posts, so it
        ' shifts when posts are added or removed. Blogger gives each post a fixed id of its own.
        writer.WriteElementString("id", AtomNamespace, "tag:blogger.com,1999:blog-" & blogId & ".post-" & number.ToString)
        writer.WriteElementString("published", AtomNamespace, published)
        writer.WriteElementString("updated", AtomNamespace, post.GetAttribute("updated"))
        Me.WriteText(writer, "title", "text", post.GetAttribute("title"))
        Me.WriteText(writer, "content", "html", post.InnerText)
        Me.WriteLink(writer, "alternate", "text/html", Me.Url("/blogs/" & blogId & "/" & published.Substring(0, 4) & "/" & published.Substring(5, 2) & "/" & post.GetAttribute("slug") & ".html"))
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The blog's HTML page, linking its posts feed.
    ''' </summary>
    Private Function BlogPage(ByVal blog As XmlElement) As Byte()
        Dim feedUrl As String = Me.Url("/feeds/" & blog.GetAttribute("id") & "/posts/default")
        Dim stream As New MemoryStream
        Using writer As XmlWriter = Me.NewWriter(stream, True)
            writer.WriteStartElement("html")
            writer.WriteStartElement("head")
            writer.WriteElementString("title", blog.GetAttribute("title"))
            For Each rel As String In {"alternate", "service.post"}
                writer.WriteStartElement("link")
                writer.WriteAttributeString("rel", rel)
                writer.WriteAttributeString("type", "application/atom+xml")
                writer.WriteAttributeString("title", blog.GetAttribute("title") & " - Atom")
                writer.WriteAttributeString("href", feedUrl)
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
            writer.WriteStartElement("body")
            writer.WriteElementString("h1", blog.GetAttribute("title"))
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Using
        Return stream.ToArray()
    End Function

End Class
