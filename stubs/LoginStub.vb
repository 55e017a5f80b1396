' Stand-in for the hospital's sign-in program, which Kit Production does not hold. It answers at ~/Login.aspx,
' takes a user code, user name, hospital code and outlet code into the session and goes on to the page.
' It checks no password.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim fields() As String = {"UserCode", "UserName", "HoCode", "OutletCode"}
        If context.Request.HttpMethod = "POST" Then
            For Each field As String In fields
                context.Session(field) = context.Request.Form(field)
            Next
            context.Response.Redirect("~/CSSD/KitProduction.aspx")
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<html><head><title>Sign in</title></head><body><form method=""post"">")
        For Each field As String In fields
            context.Response.Write("<p><label>" & field & " <input name=""" & field & """ /></label></p>")
        Next
        context.Response.Write("<button type=""submit"">Sign in</button></form></body></html>")
    End Sub

End Class
