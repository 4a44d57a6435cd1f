' Stand-in for the catalogue service (BookCatalogWS/Books.asmx), which can't be had here. It answers
' the SOAP 1.1 GetItems operation that Books calls with the catalogue read, at each request, from the
' Books.xml file beside it.

''' <summary>
''' Serves GetItems on a loopback prefix given on the command line, such as
''' http://127.0.0.1:8080/BookCatalogWS/ (Books.Url is then http://127.0.0.1:8080/BookCatalogWS/Books.asmx).
''' </summary>
Public Module Service

    Sub Main(ByVal args() As String)
        Dim listener As HttpListener = Listen(args(0))
        Console.WriteLine("BookCatalogWS stand-in listening on " & args(0))
        Serve(listener)
    End Sub

    Public Function Listen(ByVal prefix As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Return listener
    End Function

    ''' <summary>
    ''' Answers each request with a GetItemsResponse whose GetItemsResult is the catalogue DataSet,
    ''' written as its schema and a diffgram.
    ''' </summary>
    Public Sub Serve(ByVal listener As HttpListener)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim catalogue As New DataSet()
            catalogue.ReadXml(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Books.xml"))
            context.Response.ContentType = "text/xml; charset=utf-8"
            Using writer As XmlWriter = XmlWriter.Create(context.Response.OutputStream)
                writer.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
                writer.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
                writer.WriteStartElement("GetItemsResponse", "http://tempuri.org/")
                writer.WriteStartElement("GetItemsResult", "http://tempuri.org/")
                CType(catalogue, IXmlSerializable).WriteXml(writer)
                writer.WriteEndDocument()
            End Using
            context.Response.Close()
        Loop
    End Sub
End Module
