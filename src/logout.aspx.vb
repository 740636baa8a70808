' Clears all session data on load, then redirects to Login.aspx and ends the response.
Imports System.Web.UI

Partial Public Class SAdmin_logout
    Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Session.RemoveAll()
        Response.Redirect("Login.aspx", True)
    End Sub
End Class
