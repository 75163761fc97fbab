' Validates the video code and title entered by a signed-in user, inserts one row into Videos with
' the upload date, time and that user's membership key, then redirects back to the same page.
Imports System.Data.OleDb
Imports System.Web.Security

Public Class VideosAdd
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub btnAddVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddVideo.Click
        If txtvideid.Text = "" Or txtvideotitle.Text = "" Then
            ClientScript.RegisterStartupScript(Me.GetType(), "message", "alert('Sorry, you have not added the correct video code or / and a title for the video');", True)

        Else
            Dim query As String
            query = "INSERT INTO Videos (VideoLink,VideoTitle,VideoDescription,DateUploaded,TimeUploaded,UsernameID) VALUES (@f1,@f2,@f3,@f4,@f5,@f6)"


            Using myconnect1 As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)

                myconnect1.Open()
                Dim command As New OleDbCommand(query, myconnect1)
                ' OleDb binds parameters by position, not by name, so these calls must stay in the
                ' same order as the VALUES placeholders.
                command.Parameters.AddWithValue("@f1", txtvideid.Text)
                command.Parameters.AddWithValue("@f2", txtvideotitle.Text)
                command.Parameters.AddWithValue("@f3", txtvideodescription.Text)
                ' Date and time are stored as text: a day-first date with two-digit day and month,
                ' and a time in the server culture's short time pattern.
                command.Parameters.AddWithValue("@f4", Now.Date.ToString("dd/MM/yyyy"))
                command.Parameters.AddWithValue("@f5", DateTime.Now.ToString("t"))
                command.Parameters.AddWithValue("@f6", Membership.GetUser(User.Identity.Name).ProviderUserKey)

                command.ExecuteNonQuery()
                myconnect1.Close()
                command.Dispose()
                myconnect1.Dispose()
            End Using

            ' Redirecting to a fresh GET clears the form, so refreshing the browser does not post
            ' the same video again.
            Response.Redirect("VideosAdd.aspx")
        End If

    End Sub
End Class
