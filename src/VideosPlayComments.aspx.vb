' Records and shows activity for the video whose id arrives in the request. Each load writes a
' view row, then reads the view total, whether the signed-in user has liked the video, and the
' like total. Each step opens its own connection from the PhonesConn string. The comment and like
' handlers each insert a row and redirect to this page with the same id, so the next load rebuilds
' the totals and the like controls from the database.
Imports System.Data.OleDb
Imports System.Web.Security
Public Class VideosPlayComments
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' There is no IsPostBack check, so every load writes a view row. That includes the postback
    ''' from either button and the load that follows its redirect.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim SEQuery As String
        SEQuery = "INSERT INTO Video_Views_Stats (VideoID,DateViewed,TimeViewed) VALUES (@f1,@f2,@f3)"


        Using mycon3 As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)

            mycon3.Open()
            Dim SECommand As New OleDbCommand(SEQuery, mycon3)
            ' Request.Params searches the query string, form, cookies and server variables in
            ' turn, while the click handlers read the id from QueryString only. Parameters bind by
            ' position, so their order must match the VALUES list.
            SECommand.Parameters.AddWithValue("@f1", Request.Params("id"))
            SECommand.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
            SECommand.Parameters.AddWithValue("@f3", DateTime.Now.ToString("t"))
            SECommand.ExecuteNonQuery()
            mycon3.Close()
            SECommand.Dispose()
            mycon3.Dispose()
        End Using


        'Views where VideoID=VideoID

        Dim ViewsQuery As String
        ViewsQuery = "SELECT * FROM VideoView WHERE VideoID=@f20"


        Using myconn10 As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)
            myconn10.Open()
            Dim ViewsCommand As New OleDbCommand(ViewsQuery, myconn10)
            ViewsCommand.Parameters.AddWithValue("@f20", Request.Params("id"))


            Dim ViewsReader As OleDbDataReader
            ViewsReader = ViewsCommand.ExecuteReader()

            ViewsReader.Read()

            If Not IsDBNull(ViewsReader("CountOfID")) Then
                lblTotalViews.Text = ViewsReader("CountOfID")

            End If

            ViewsReader.Close()
            ViewsCommand.Dispose()
            myconn10.Close()
            myconn10.Dispose()
        End Using


        ' imgLike and ImageButton1 work as a pair: the image marks a like already recorded, and
        ' the button lets the user add one.
        imgLike.Visible = False

        Dim SEQueryLikes As String
        SEQueryLikes = "SELECT * FROM Video_Likes WHERE UserID = @f1 AND VideoID = @f2"


        Using mycon4 As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)
            Dim SECommandLikes As New OleDbCommand(SEQueryLikes, mycon4)

            ' Needs a signed-in user the membership provider can find, because Membership.GetUser
            ' returns Nothing otherwise and reading ProviderUserKey then throws.
            SECommandLikes.Parameters.AddWithValue("@f1", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            SECommandLikes.Parameters.AddWithValue("@f2", Request.Params("id"))
            mycon4.Open()

            Dim SEReaderLikes As OleDbDataReader
            SEReaderLikes = SECommandLikes.ExecuteReader()



            ' Any matching row means this user has already liked this video, so the like button is
            ' hidden and the marker is shown. Several duplicate rows in Video_Likes have the same
            ' effect as one.
            If SEReaderLikes.HasRows Then
                imgLike.Visible = True
                ImageButton1.Visible = False
            Else
                imgLike.Visible = False
                ImageButton1.Visible = True
            End If

            SECommandLikes.Dispose()
            mycon4.Close()
            mycon4.Dispose()
        End Using

        'Total likes where videoID = videoID

        Dim LikesQuery As String
        LikesQuery = "SELECT * FROM VideoLikesQuery WHERE VideoID=@f20"


        Using myconn20 As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)
            myconn20.Open()
            Dim LikeCommand As New OleDbCommand(LikesQuery, myconn20)
            LikeCommand.Parameters.AddWithValue("@f20", Request.Params("id"))


            Dim LikeReader As OleDbDataReader
            LikeReader = LikeCommand.ExecuteReader()

            ' The likes total takes CountOfID from the first row of VideoLikesQuery; a video with no
            ' likes has no row there, and the label keeps the text it has in the markup.
            If LikeReader.Read() AndAlso Not IsDBNull(LikeReader("CountOfID")) Then
                lblTotalCounts.Text = LikeReader("CountOfID")

            End If

            LikeReader.Close()
            LikeCommand.Dispose()
            myconn20.Close()
            myconn20.Dispose()
        End Using


    End Sub

    ''' <summary>
    ''' Rejects only an exactly empty comment. Otherwise it stores the comment with the text date,
    ''' the short time, the user's key and the id from the query string.
    ''' </summary>
    Protected Sub btnAddComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddComment.Click
        If txtAddVideoComment.Text = "" Then
            ClientScript.RegisterStartupScript(Me.GetType(), "message", "alert('Please Enter a Comment');", True)

        Else

            Dim Query As String
            Query = "INSERT INTO Video_Comments (CommentBody,DateUploaded,TimeUploaded,UserID,VideoID) VALUES (@f1,@f2,@f3,@f4,@f5)"

            Using myconnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)
                myconnection.Open()

                Dim Command As New OleDbCommand(Query, myconnection)
                Command.Parameters.AddWithValue("@f1", txtAddVideoComment.Text)
                Command.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
                Command.Parameters.AddWithValue("@f3", DateTime.Now.ToString("t"))
                Command.Parameters.AddWithValue("@f4", Membership.GetUser(User.Identity.Name).ProviderUserKey)
                Command.Parameters.AddWithValue("@f5", Request.QueryString("id"))

                Command.ExecuteNonQuery()
                myconnection.Close()
                Command.Dispose()
                myconnection.Dispose()
            End Using
            ' Keeping the id in the redirect URL lets the reloaded page find the same video. It
            ' also turns the postback into a GET, so a refresh does not repeat the insert.
            Response.Redirect("VideosPlayComments.aspx?id=" & Request.QueryString("id"))
        End If

    End Sub

    ''' <summary>
    ''' Page_Load runs before this handler on the postback, so the like state it set up predates the
    ''' insert. The redirect reloads the page so that the marker replaces the button.
    ''' </summary>
    Protected Sub ImageButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageButton1.Click

        ImageButton1.Visible = False
        Dim SEQueryAdd As String
        SEQueryAdd = "INSERT INTO Video_Likes (VideoID,UserID) VALUES (@f1,@f2)"


        Using mycon2 As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)


            Dim SECommandAdd As New OleDbCommand(SEQueryAdd, mycon2)
            ' The parameters go in VideoID then UserID order, matching the column list, because
            ' OleDb binds them by position.
            SECommandAdd.Parameters.AddWithValue("@f1", Request.Params("id"))
            SECommandAdd.Parameters.AddWithValue("@f2", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            mycon2.Open()
            SECommandAdd.ExecuteNonQuery()

            mycon2.Close()
            SECommandAdd.Dispose()
            mycon2.Dispose()
        End Using

        Response.Redirect("VideosPlayComments.aspx?id=" & Request.QueryString("id"))

    End Sub
End Class
