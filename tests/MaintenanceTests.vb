''' <summary>
''' Signs in as bob, posts a uniquely titled maintenance note and expects it back as a table row
''' with today's date in dd/MM/yyyy form and bob's name.
''' </summary>
Public Class MaintenanceTests
    <Fact>
    Public Sub PostedNoteIsListedWithTodayAndItsMember()
        Dim browser As New Browser()
        browser.SignIn("Maintenance.aspx", "bob")
        Dim title = "Note " & Guid.NewGuid().ToString("N")
        Dim list = browser.PostBack("tb_Maintenance", title, "btn_Submit", "Submit")
        Assert.Contains("<tr><td>" & title & "</td><td>" & Now.ToString("dd/MM/yyyy") & "</td><td>bob</td></tr>", list)
    End Sub
End Class
