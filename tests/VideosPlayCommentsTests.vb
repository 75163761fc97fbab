Imports System.Text.RegularExpressions

Public Class VideosPlayCommentsTests
    Private ReadOnly Alice As New Browser()
    Private ReadOnly Title As String = "Video " & Guid.NewGuid().ToString("N")
    Private ReadOnly Link As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test signs alice in again and works on a
    ''' video of its own, starting from no likes or comments.
    ''' </summary>
    Public Sub New()
        Alice.SignIn("VideosAdd.aspx", "alice")
        Link = VideosAddTests.AddVideo(Alice, Title)
    End Sub

    ''' <summary>
    ''' The digits are read from the span with that id. If the span is missing, the group is empty
    ''' and CInt throws.
    ''' </summary>
    Private Shared Function Total(page As String, label As String) As Integer
        Return CInt(Regex.Match(page, "<span id=""" & label & """>(\d+)</span>").Groups(1).Value)
    End Function

    <Fact>
    Public Sub EveryLoadRaisesTheViewsByOne()
        Dim first = Alice.Open(Link)
        Assert.Contains("<h1>" & Title & "</h1>", first)
        Assert.Contains("/embed/dQw4w9WgXcQ", first)
        Assert.Equal(0, Total(first, "lblTotalCounts"))
        ' Opening the link again must add exactly one view to the count shown on the first load.
        Assert.Equal(Total(first, "lblTotalViews") + 1, Total(Alice.Open(Link), "lblTotalViews"))
    End Sub

    <Fact>
    Public Sub LikeRaisesTheLikesAndReplacesOnlyThatMembersButton()
        Dim before = Total(Alice.Open(Link), "lblTotalCounts")
        ' An image button posts its click point as name.x and name.y. Once alice likes the video,
        ' her page shows imgLike in place of ImageButton1.
        Dim liked = Alice.PostBack("ImageButton1.x", "1", "ImageButton1.y", "1")
        Assert.Equal(before + 1, Total(liked, "lblTotalCounts"))
        Assert.Contains("id=""imgLike""", liked)
        Assert.DoesNotContain("id=""ImageButton1""", liked)

        Dim bob As New Browser()
        ' bob reaches the play page through the login redirect. He sees alice's like in the total
        ' but still has his own like button.
        Dim other = bob.SignIn(Link, "bob")
        Assert.Equal(before + 1, Total(other, "lblTotalCounts"))
        Assert.Contains("id=""ImageButton1""", other)
        Assert.DoesNotContain("id=""imgLike""", other)
    End Sub

    <Fact>
    Public Sub CommentIsListedWithItsMemberAndAnEmptyOneIsRefused()
        Alice.Open(Link)
        Dim refused = Alice.PostBack("txtAddVideoComment", "", "btnAddComment", "Add comment")
        Assert.Contains("alert('Please Enter a Comment');", refused)
        ' The video is new, so no Comment header means the refused comment was not stored.
        Assert.DoesNotContain("<th>Comment</th>", Alice.Open(Link))

        Dim listed = Alice.PostBack("txtAddVideoComment", "Great song", "btnAddComment", "Add comment")
        Assert.Matches("<tr><td>Great song</td><td>" & Now.ToString("dd/MM/yyyy") & "</td><td>[^<]+</td><td>alice</td></tr>", listed)
    End Sub
End Class
