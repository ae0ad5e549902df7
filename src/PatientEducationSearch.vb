Imports System.Web
Imports Cylaza.Sysatro.CAS.Core
Imports System.Reflection

''' <summary>
''' The listing's search (EMR/PatientEducationSearch.ashx, asked by the page's script): the
''' documents that match DoCode, SearchText, FileType and ShareType as HTML, one entry per
''' document carrying its serial number for the click that opens it.
''' </summary>
Public Class EMR_PatientEducationSearch
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' The handler keeps no instance fields, so one instance can serve many requests.
    ''' </summary>
    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Try
            Dim objGenFunction As New GenFunction
            objGenFunction.CheckSession()
            ' CheckSession does not end the request itself, so the handler must stop here for a
            ' signed-out visitor.
            If context.Response.IsRequestBeingRedirected Then Return

            Dim objPatEducationBLL As New PatEducationBLL
            Dim Request As HttpRequest = context.Request
            ' Val makes a missing or non-numeric ShareType or FileType 0, meaning All or None. A
            ' missing DoCode or SearchText stays Nothing, which LoadDocuments treats as "". The
            ' session's UserCode hides other users' Private documents, while "" and 0 ask for any
            ' serial number and no row limit.
            Dim TableDocuments As DataTable = objPatEducationBLL.LoadDocuments(Request("DoCode"), Val(Request("ShareType")), Request("SearchText"), Val(Request("FileType")), "", context.Session("UserCode"), 0)
            Dim html As New System.Text.StringBuilder
            Dim serialNo As String = ""
            For Each row As DataRow In TableDocuments.Rows
                ' Rows arrive ordered by Docslno, one per attachment, so only the first row of
                ' each serial number writes an entry.
                If row("Docslno").ToString <> serialNo Then
                    serialNo = row("Docslno").ToString
                    html.Append("<div class=""EduDocument"" data-serialno=""" & serialNo & """><b>" & HttpUtility.HtmlEncode(row("Subject")) & "</b><br />" & HttpUtility.HtmlEncode(row("Description")) & "</div>")
                End If
            Next
            If html.Length = 0 Then html.Append("<div class=""TableData"">No documents found</div>")
            context.Response.ContentType = "text/html"
            context.Response.Write(html.ToString)
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' After logging, the failure is answered with status 500 rather than a listing.
            context.Response.StatusCode = 500
        End Try
    End Sub

End Class
