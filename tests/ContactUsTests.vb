Imports System.IO

Public Class ContactUsTests
    <Fact>
    Public Sub MessageArrivesForTheOwner()
        Dim browser As New Browser()
        Dim subject = "Subject " & Guid.NewGuid().ToString("N")
        browser.Open("ContactUs.aspx")
        browser.PostBack("tb_Email", "visitor@mail.example", "tb_Subject", subject, "tb_Message", "Hello <b>owner</b>", "btn_Send", "Send")
        ' The mail is read from the mail/new folder four levels above the test binaries. Single
        ' fails when no file, or more than one, holds the Guid subject.
        Dim mail = Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "../../../../mail/new")).
            Select(Function(file) System.IO.File.ReadAllText(file)).Single(Function(text) text.Contains(subject))
        Assert.Contains("To: site.owner@mail.example", mail)
        Assert.Contains("Sender Email: visitor@mail.example", mail)
        ' The message's markup arrives HTML-encoded in the mail body.
        Assert.Contains("Hello &lt;b&gt;owner&lt;/b&gt;", mail)
    End Sub
End Class
