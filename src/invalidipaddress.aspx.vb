''' <summary>
''' On first load, puts the shared CSS text into the head literal and shows the HTML-encoded "Lower"
''' and "Upper" query values in their labels, so markup in them renders as text.
''' </summary>
Public Class error_invalidipaddress
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Page.IsPostBack = False Then

            litHead.Text = Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()

            If Session("UserID") = "" Or Session("PaneWidth") = "" Then
            End If

            Lower.Text = Server.HtmlEncode(Request.QueryString("Lower"))
            Upper.Text = Server.HtmlEncode(Request.QueryString("Upper"))

        End If

    End Sub

End Class
