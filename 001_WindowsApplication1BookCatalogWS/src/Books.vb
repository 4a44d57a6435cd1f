Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Calls the catalogue service's GetItems SOAP operation and returns its reply as a DataSet,
''' either by waiting for it in GetItems or by starting the call with BeginGetItems and
''' collecting it later with EndGetItems.
''' </summary>
<System.Web.Services.WebServiceBindingAttribute(Name:="BooksSoap", [Namespace]:="http://tempuri.org/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class Books
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' Every new instance targets this fixed endpoint; callers may reassign Url before
        ' calling.
        Me.Url = "http://bookserver.example/BookCatalogWS/Books.asmx"
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetItems", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetItems() As System.Data.DataSet
        ' The operation takes no parameters, so an empty argument array is sent; the reply's
        ' first element holds the DataSet.
        Dim results() As Object = Me.Invoke("GetItems", New Object(-1) {})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginGetItems(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback runs when the reply arrives, and asyncState comes back through the
        ' IAsyncResult.
        Return Me.BeginInvoke("GetItems", New Object(-1) {}, callback, asyncState)
    End Function
    
    Public Function EndGetItems(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        ' Blocks until the call started by BeginGetItems finishes, then rethrows any failure
        ' from that call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
End Class
