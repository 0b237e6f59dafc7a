Imports System.Collections.Generic
Imports System.Data
Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Sysatro.CAS.Core

''' <summary>
''' ~/NS/Lookup.ashx?list=deltype|anaesthesia|doctor|unit&amp;term=...: the entries of that master list whose
''' name holds the term, as JSON for the page's code look-ups (label and value: the name; code: its code).
''' </summary>
Public Class NS_Lookup
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim objDeliveryBal As New DeliveryEntryBLL
        Dim objEntries As New List(Of Dictionary(Of String, String))
        For Each drEntry As DataRow In objDeliveryBal.GetLookup(context.Request.QueryString("list"), context.Request.QueryString("term")).Rows
            objEntries.Add(New Dictionary(Of String, String) From {{"label", CStr(drEntry("name"))}, {"value", CStr(drEntry("name"))}, {"code", CStr(drEntry("code"))}})
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(objEntries))
    End Sub
End Class
