''' <summary>
''' A stand-in for the portal's sign-in page, which is not part of this code. It signs the visitor in
''' by setting the session value that GenFunction.CheckPortalSession reads, asks for nothing, and sends
''' the visitor back to the settings page.
''' </summary>
Public Class Stubs_Login
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Session("PortalUserId") = "admin"
        Response.Redirect("~/mobilesettings.aspx")
    End Sub

End Class
