' On load, shows a completion HTML fragment from disk, then activates the portal user named by the
' ActivationId request value and shows either the success panel or the failure panel.
Imports System.IO

Partial Class PPortal_ActivateAccount
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim GF As New GenFunction
        Try
            Dim objUserDto As New Cylaza.Sysatro.CAS.Core.PortalUserDto
            Dim objUserBll As New Cylaza.Sysatro.CAS.Domain.PortalUserBLL()
            ' The file is looked up in an html subfolder next to the current page.
            Dim strHTMLPath As String = Server.MapPath(".") & "\html\"
            Dim html As String = ""
            Dim fi As New FileInfo(strHTMLPath & "RegistrationComplete.html")
            Dim sr As StreamReader = fi.OpenText
            ' HtmlDecode turns entity-encoded markup back into raw HTML before it is set as
            ' InnerHtml.
            html = Server.HtmlDecode(sr.ReadToEnd())
            sr.Close()
            DivActivationSub.InnerHtml = html
            'Update Flag & Status
            If objUserBll.ActivateUser(Request("ActivationId")) = True Then
                divActivation.Visible = True
                divActFailed.Visible = False
            Else
                divActFailed.Visible = True
                divActivation.Visible = False
            End If
        Catch ex As Exception
            ' Any exception shows the failure panel, including a missing HTML file, in which case
            ' activation is never attempted.
            divActFailed.Visible = True
            divActivation.Visible = False
        End Try
    End Sub
End Class
