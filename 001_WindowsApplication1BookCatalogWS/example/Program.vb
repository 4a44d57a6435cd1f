''' <summary>
''' Prints the catalogue of the service whose address is the argument, such as
''' http://127.0.0.1:8080/BookCatalogWS/Books.asmx: first with GetItems, then with BeginGetItems and a
''' callback that calls EndGetItems.
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        Dim service As New Books()
        service.Url = args(0)

        For Each row As DataRow In service.GetItems().Tables(0).Rows
            Console.WriteLine(String.Join(" | ", row.ItemArray))
        Next

        Dim done As New ManualResetEvent(False)
        service.BeginGetItems(Sub(result)
                                  Try
                                      Console.WriteLine("BeginGetItems: " & service.EndGetItems(result).Tables(0).Rows.Count & " rows, state " & CStr(result.AsyncState))
                                  Finally
                                      done.Set()
                                  End Try
                              End Sub, "example")
        done.WaitOne()
    End Sub
End Module
