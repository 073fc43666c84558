Imports System.Web
Imports System.Web.Script.Serialization

''' <summary>
''' The form's look-ups: list=medicine or list=frequency, with the typed term, answers the
''' matching entries of that master as JSON, each with its code.
''' </summary>
Public Class MedicationLookup
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim _NSMedicationbll As New Cylaza.Mediware.CAS.Domain.NSMedicationErrorFormBLL
        Dim term As String = If(context.Request.QueryString("term"), "")
        Dim list As DataTable
        If context.Request.QueryString("list") = "frequency" Then
            list = _NSMedicationbll.Getfrequencylist(term)
        Else
            list = _NSMedicationbll.Getmedicinelist(term)
        End If
        Dim entries As New List(Of Dictionary(Of String, String))
        For Each row As DataRow In list.Rows
            entries.Add(New Dictionary(Of String, String) From {{"code", row(0).ToString()}, {"value", row(1).ToString()}})
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(entries))
    End Sub

End Class
