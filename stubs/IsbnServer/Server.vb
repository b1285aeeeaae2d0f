' Stand-in for the Product Advertising API used by the ISBN look-up (ISBN.GetInfo), for this
' machine, which cannot reach the real service. It is an HTTP proxy on 127.0.0.1 that answers
' signed ItemLookup requests from catalogue.xml and serves blank.gif for every cover image.
' Start it with:   mono IsbnServer.exe <port> <accessKeyId> <secretKey>
' e.g.             mono IsbnServer.exe 8642 YOUR_AWS_ACCESS_KEY_ID YOUR_AWS_SECRET_KEY
' and run the program with http_proxy=http://127.0.0.1:<port> in its environment.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports <xmlns="http://webservices.amazon.com/AWSECommerceService/2009-03-31">

Module Server

    Const Unreserved As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789-_.~"
    Private m_AccessKeyId As String
    Private m_SecretKey As String

    ''' <summary>
    ''' Takes the port, access key ID and secret key, then answers one request per connection.
    ''' </summary>
    Sub Main(ByVal args() As String)
        m_AccessKeyId = args(1)
        m_SecretKey = args(2)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("IsbnServer listening on 127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(AddressOf HandleClient)
            t.Start(client)
        Loop
    End Sub

    ''' <summary>
    ''' Reads the request line and headers, answers, and closes the connection.
    ''' </summary>
    Private Sub HandleClient(ByVal state As Object)
        Dim client As TcpClient = state
        Try
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim parts() As String = reader.ReadLine().Split(" "c)
            Dim target As String = parts(1)
            Dim host As String = ""
            Dim line As String = reader.ReadLine()
            Do While line <> ""
                If line.ToLower.StartsWith("host:") Then
                    host = line.Substring(5).Trim()
                End If
                line = reader.ReadLine()
            Loop

            ' A proxy request line carries the absolute URI; a plain one only the path.
            Dim pathAndQuery As String = target
            If target.StartsWith("http://") Then
                Dim slash As Integer = target.IndexOf("/"c, 7)
                host = target.Substring(7, slash - 7)
                pathAndQuery = target.Substring(slash)
            End If
            Dim urlPath As String = pathAndQuery
            Dim query As String = ""
            If pathAndQuery.Contains("?") Then
                urlPath = pathAndQuery.Substring(0, pathAndQuery.IndexOf("?"c))
                query = pathAndQuery.Substring(pathAndQuery.IndexOf("?"c) + 1)
            End If

            Dim status As Integer
            Dim contentType As String = "text/xml"
            Dim body() As Byte
            If urlPath = "/onca/xml" Then
                Dim xml As XDocument = ItemLookup(host, query, status)
                body = Encoding.UTF8.GetBytes(xml.Declaration.ToString() & xml.ToString())
            ElseIf urlPath.StartsWith("/images/") Then
                status = 200
                contentType = "image/gif"
                body = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "blank.gif"))
            Else
                status = 404
                contentType = "text/plain"
                body = Encoding.ASCII.GetBytes("Not Found")
            End If

            Dim reasons As New Dictionary(Of Integer, String) From {{200, "OK"}, {400, "Bad Request"}, {403, "Forbidden"}, {404, "Not Found"}}
            Dim reason As String = reasons(status)
            ' The body goes as one chunk: Mono keeps a Content-Length response's connection until
            ' the response is closed, which GetInfo never does, and two such connections stall
            ' the third request through the proxy. A chunked body frees it once read to its end.
            Dim head As String = "HTTP/1.1 " & status & " " & reason & vbCrLf &
                "Content-Type: " & contentType & vbCrLf &
                "Transfer-Encoding: chunked" & vbCrLf &
                "Connection: close" & vbCrLf & vbCrLf &
                body.Length.ToString("x") & vbCrLf
            Dim headBytes() As Byte = Encoding.ASCII.GetBytes(head)
            Dim tailBytes() As Byte = Encoding.ASCII.GetBytes(vbCrLf & "0" & vbCrLf & vbCrLf)
            stream.Write(headBytes, 0, headBytes.Length)
            stream.Write(body, 0, body.Length)
            stream.Write(tailBytes, 0, tailBytes.Length)
            stream.Flush()
            Console.WriteLine(parts(0) & " " & target & " -> " & status & " " & reason)
        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the key and signature as the API does, then answers an ItemLookup from the
    ''' catalogue. Sets status to the HTTP status to send.
    ''' </summary>
    Private Function ItemLookup(ByVal host As String, ByVal query As String, ByRef status As Integer) As XDocument
        Dim params As New Dictionary(Of String, String)
        For Each pair As String In query.Split("&"c)
            Dim eq As Integer = pair.IndexOf("="c)
            If eq > 0 Then
                params(Uri.UnescapeDataString(pair.Substring(0, eq))) = Uri.UnescapeDataString(pair.Substring(eq + 1))
            End If
        Next

        If Not params.ContainsKey("AWSAccessKeyId") OrElse params("AWSAccessKeyId") <> m_AccessKeyId Then
            status = 403
            Return ErrorResponse("InvalidClientTokenId", "The AWS Access Key Id you provided does not exist in our records.")
        End If
        If Not params.ContainsKey("Signature") OrElse params("Signature") <> Signature(host, params) Then
            status = 403
            Return ErrorResponse("SignatureDoesNotMatch", "The request signature we calculated does not match the signature you provided. Check your AWS Secret Access Key and signing method. Consult the service documentation for details.")
        End If
        If Not params.ContainsKey("Operation") OrElse params("Operation") <> "ItemLookup" Then
            status = 400
            Return ErrorResponse("AWS.InvalidOperationParameter", "The Operation parameter is invalid. Please modify the Operation parameter and retry. This stand-in serves only ItemLookup.")
        End If

        Dim id As String = ""
        params.TryGetValue("ItemId", id)
        Dim catalogue As XElement = XElement.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalogue.xml"))
        Dim book As XElement = catalogue.Elements("book").FirstOrDefault(Function(b) b.@isbn = id)
        If book Is Nothing Then
            status = 400
            Return ErrorResponse("AWS.InvalidParameterValue", id & " is not a valid value for ItemId. Please change this value and retry your request.")
        End If

        Dim images As String = "http://images.amazon.com/images/P/" & id & ".01."
        Dim links() As String = {"Technical Details", "Add To Baby Registry", "Add To Wedding Registry", "Add To Wishlist", "Tell A Friend", "All Customer Reviews", "All Offers"}
        status = 200
        Return <?xml version="1.0" encoding="UTF-8"?>
               <ItemLookupResponse>
                   <OperationRequest>
                       <RequestId><%= Guid.NewGuid().ToString() %></RequestId>
                   </OperationRequest>
                   <Items>
                       <Request>
                           <IsValid>True</IsValid>
                       </Request>
                       <Item>
                           <ASIN><%= id %></ASIN>
                           <ItemLinks>
                               <%= From d In links Select
                                   <ItemLink>
                                       <Description><%= d %></Description>
                                       <URL><%= "http://www.amazon.com/dp/" & id & "/" & d.Replace(" ", "") %></URL>
                                   </ItemLink> %>
                           </ItemLinks>
                           <SmallImage><URL><%= images & "THUMBZZZ.jpg" %></URL></SmallImage>
                           <MediumImage><URL><%= images & "MZZZZZZZ.jpg" %></URL></MediumImage>
                           <LargeImage><URL><%= images & "LZZZZZZZ.jpg" %></URL></LargeImage>
                           <ItemAttributes>
                               <%= From a In book.Elements("author") Select <Author><%= a.Value %></Author> %>
                               <Binding><%= book.Element("binding").Value %></Binding>
                               <ListPrice>
                                   <FormattedPrice><%= book.Element("price").Value %></FormattedPrice>
                               </ListPrice>
                               <NumberOfPages><%= book.Element("pages").Value %></NumberOfPages>
                               <PublicationDate><%= book.Element("date").Value %></PublicationDate>
                               <Publisher><%= book.Element("publisher").Value %></Publisher>
                               <Title><%= book.Element("title").Value %></Title>
                           </ItemAttributes>
                           <EditorialReviews>
                               <EditorialReview>
                                   <Source>Product Description</Source>
                                   <Content><%= book.Element("description").Value %></Content>
                               </EditorialReview>
                           </EditorialReviews>
                       </Item>
                   </Items>
               </ItemLookupResponse>
    End Function

    ''' <summary>
    ''' The signature version 2 of a GET on host/onca/xml: every parameter but Signature, sorted
    ''' ordinally by key, RFC 3986 encoded, signed with HMAC-SHA256 and the secret key, in Base64.
    ''' </summary>
    Private Function Signature(ByVal host As String, ByVal params As Dictionary(Of String, String)) As String
        Dim keys As List(Of String) = params.Keys.Where(Function(k) k <> "Signature").ToList()
        keys.Sort(StringComparer.Ordinal)
        Dim canonical As String = String.Join("&", keys.Select(Function(k) Encode(k) & "=" & Encode(params(k))))
        Dim stringToSign As String = "GET" & vbLf & host.ToLower() & vbLf & "/onca/xml" & vbLf & canonical
        Dim hmac As New HMACSHA256(Encoding.UTF8.GetBytes(m_SecretKey))
        Return Convert.ToBase64String(hmac.ComputeHash(Encoding.UTF8.GetBytes(stringToSign)))
    End Function

    ''' <summary>
    ''' RFC 3986: keeps A-Z a-z 0-9 - _ . ~ and writes other UTF-8 bytes as upper-case %XX.
    ''' </summary>
    Private Function Encode(ByVal value As String) As String
        Dim result As New StringBuilder
        For Each b As Byte In Encoding.UTF8.GetBytes(value)
            If Unreserved.IndexOf(ChrW(b)) >= 0 Then
                result.Append(ChrW(b))
            Else
                result.Append("%" & b.ToString("X2"))
            End If
        Next
        Return result.ToString()
    End Function

    ''' <summary>
    ''' The API's error response for an ItemLookup.
    ''' </summary>
    Private Function ErrorResponse(ByVal code As String, ByVal message As String) As XDocument
        Return <?xml version="1.0" encoding="UTF-8"?>
               <ItemLookupErrorResponse>
                   <Error>
                       <Code><%= code %></Code>
                       <Message><%= message %></Message>
                   </Error>
                   <RequestId><%= Guid.NewGuid().ToString() %></RequestId>
               </ItemLookupErrorResponse>
    End Function

End Module
