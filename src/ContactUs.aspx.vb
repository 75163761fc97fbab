Imports System.Net.Mail
Partial Public Class ContactUs
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Protected Sub btn_Send_Click(sender As Object, e As EventArgs) Handles btn_Send.Click
        Dim oMail As New MailMessage()

        oMail.To.Add("site.owner@mail.example")
        ' From matches the login account set in Web.config's mailSettings; the visitor's address appears only in the body.
        oMail.[From] = New MailAddress("site.owner@mail.example")

        oMail.Subject = tb_Subject.Text

        ' Each value is HTML-encoded because the body is sent as HTML, so a visitor's markup shows
        ' as text.
        oMail.Body = "Sender Name: " & Server.HtmlEncode(User.Identity.Name) & "<br><br>" & "Sender Email: " & Server.HtmlEncode(tb_Email.Text) & "<br><br>" & Server.HtmlEncode(tb_Message.Text)
        oMail.IsBodyHtml = True

        Dim smtp As New SmtpClient()
        smtp.Send(oMail)
    End Sub
End Class
