Imports System.Text.RegularExpressions

Public Class VideosAddTests
    ''' <summary>Adds a video as the signed-in member and gives the link to its play page from the list.</summary>
    Friend Shared Function AddVideo(browser As Browser, title As String) As String
        browser.Open("VideosAdd.aspx")
        Dim list = browser.PostBack("txtvideid", "dQw4w9WgXcQ", "txtvideotitle", title, "txtvideodescription", "A song", "btnAddVideo", "Add video")
        Return Regex.Match(list, "href='(VideosPlayComments\.aspx\?id=\d+)'>" & title & "</a></td>\s*<td>A song</td><td>" &
                           Now.ToString("dd/MM/yyyy") & "</td><td>[^<]+</td>\s*<td>alice</td>").Groups(1).Value
    End Function

    <Fact>
    Public Sub AddedVideoIsListedWithItsPlayLink()
        Dim browser As New Browser()
        browser.SignIn("VideosAdd.aspx", "alice")
        Dim title = "Video " & Guid.NewGuid().ToString("N")
        Assert.NotEmpty(AddVideo(browser, title))

        browser.Open("VideosAdd.aspx")
        ' The empty title must bring the alert. The video must also stay out of the list, which is
        ' checked through its unique description.
        Dim untitled = browser.PostBack("txtvideid", "abc123", "txtvideotitle", "", "txtvideodescription", "Untitled " & title, "btnAddVideo", "Add video")
        Assert.Contains("alert('Sorry, you have not added the correct video code or / and a title for the video');", untitled)
        Assert.DoesNotContain("Untitled " & title, browser.Open("VideosAdd.aspx"))
    End Sub
End Class
