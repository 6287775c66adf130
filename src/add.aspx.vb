' Lets a security administrator add a site location. The first load checks the session, adds
' styling, sends users without the "RS Site Locations" security admin role to an error page, and
' fills in a generated in-transit key as hex. Saving passes the form's text and selected values to
' AddSiteLocation, then returns to the list.
Imports System.Data.SqlClient

Partial Class admin_sitelocations_add
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Setup runs only on the first request, so a postback keeps whatever key the user has
        ' edited or regenerated.
        If Page.IsPostBack = False Then

            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine & Passwordstate.Common.ReturnCSSStyling

            If Passwordstate.SecurityAdmin.QueryIfSecurityAdminRole("RS Site Locations") = False Then
                ' Passing True ends the response here, so no key is generated for a refused user.
                Response.Redirect("/error/nonsecurityadmin.aspx", True)
            End If

            Dim key As Byte() = Passwordstate.Crypto.GenerateKey(31)

            InTransitKey.Text = Passwordstate.Crypto.ToHexString(key)

            SiteLocation.Focus()

        End If

    End Sub


    Protected Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        Response.Redirect("default.aspx")
    End Sub


    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click

        ' The validators' verdict, for a post whose browser skipped them.
        If Page.IsValid = False Then Exit Sub

        ' The key is saved exactly as the hex text in the box.
        Passwordstate.SiteLocation.AddSiteLocation(SiteLocation.Text, InTransitKey.Text, AllowedIPRanges.Text, MaintenanceStart.SelectedValue, MaintenanceFinish.SelectedValue, PollFrequency.SelectedValue, GatewayURL.Text, PurgeSessionRecordings.Text)

        Response.Redirect("default.aspx")

    End Sub

    Protected Sub GenerateNewKeyButton_Click(sender As Object, e As EventArgs) Handles GenerateNewKeyButton.Click

        ' This replaces any key typed or shown earlier.
        Dim key As Byte() = Passwordstate.Crypto.GenerateKey(31)

        InTransitKey.Text = Passwordstate.Crypto.ToHexString(key)

    End Sub

End Class
