''' <summary>
''' Tests the Books client against a catalogue service started on a free loopback port in a
''' background thread, which reads Books.xml at each request. Row results are compared line by line
''' with Books.xml read from this process's base directory, so that file is the expected answer. The
''' failure test points a client at a port where nothing listens, so EndGetItems must raise
''' WebException.
''' </summary>
Public Class BooksTests

    ''' <summary>
    ''' Binding port 0 lets the system choose an unused port, and the listener is stopped at once so
    ''' the caller can bind that number.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ' Starts the catalogue stand-in on a free loopback port and returns a Books client pointed at it.
    Private Shared Function ClientOfStandIn() As Books
        Dim port As Integer = FreePort()
        ' The prefix ends with a slash, as HttpListener requires, and covers Books.asmx below it.
        Dim listener As HttpListener = Global.BookCatalogWS.Service.Listen("http://127.0.0.1:" & port & "/BookCatalogWS/")
        ' Serve loops on GetContext without end, so it runs on a background thread that won't keep
        ' the test process alive.
        Dim server As New Thread(Sub() Global.BookCatalogWS.Service.Serve(listener))
        server.IsBackground = True
        server.Start()
        Dim client As New Books()
        client.Url = "http://127.0.0.1:" & port & "/BookCatalogWS/Books.asmx"
        Return client
    End Function

    ' The rows of the stand-in's data file, one line of values each.
    Private Shared Function Rows(ByVal catalogue As DataSet) As String()
        ' Joins each row's values with "|", so row 1 reads "1|Le Petit Prince|...|7.50", one
        ' string per row.
        Return catalogue.Tables("Book").Rows.Cast(Of DataRow)().Select(Function(row) String.Join("|", row.ItemArray)).ToArray()
    End Function

    Private Shared Function FileRows() As String()
        Dim catalogue As New DataSet()
        ' The service runs in this same process, so it reads this same file through BaseDirectory.
        catalogue.ReadXml(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Books.xml"))
        Return Rows(catalogue)
    End Function

    <Fact>
    Public Sub GetItems_ReturnsTheCatalogueRows()
        Dim result As String() = Rows(ClientOfStandIn().GetItems())
        Assert.Contains("1|Le Petit Prince|Antoine de Saint-Exupéry|7.50", result)
        ' Equal checks count and order, not only membership.
        Assert.Equal(FileRows(), result)
    End Sub

    <Fact>
    Public Sub BeginGetItems_CallsBackWithTheStateAndEndGetItemsReturnsTheRows()
        Dim client As Books = ClientOfStandIn()
        Dim called As New ManualResetEvent(False)
        Dim result As IAsyncResult = client.BeginGetItems(Sub(r) called.Set(), "state")
        ' Waits at most 30 seconds, so a hung call fails instead of blocking the run.
        Assert.True(called.WaitOne(30000))
        Assert.Equal("state", result.AsyncState)
        Assert.Equal(FileRows(), Rows(client.EndGetItems(result)))
    End Sub

    <Fact>
    Public Sub EndGetItems_RethrowsTheFailureOfTheCall()
        Dim client As New Books()
        client.Url = "http://127.0.0.1:" & FreePort() & "/BookCatalogWS/Books.asmx"
        Dim result As IAsyncResult = client.BeginGetItems(Nothing, Nothing)
        ' Nothing listens on the freed port, so the request fails and the failure surfaces from
        ' EndGetItems.
        Assert.Throws(Of WebException)(Function() client.EndGetItems(result))
    End Sub
End Class
