' On submit, inserts a Maintenance row holding the textbox text, today's date as dd/MM/yyyy text
' and the signed-in member's provider key, then redirects to the same page.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.Security
Public Class Maintenance
    Inherits System.Web.UI.Page

    Protected Sub btn_Submit_Click(sender As Object, e As EventArgs) Handles btn_Submit.Click
        Using DBconnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)
            Dim DBCommandString As String = "INSERT INTO Maintenance (Title,DateCreated,UserFkID) VALUES (@f1,@f2,@f3)"
            Dim DBCommand As New OleDbCommand(DBCommandString, DBconnection)
            ' OleDb binds parameters by position, not by name, so these calls must stay in @f1,
            ' @f2, @f3 order.
            DBCommand.Parameters.AddWithValue("@f1", tb_Maintenance.Text)
            DBCommand.Parameters.AddWithValue("@f2", Now.Date.ToString("dd/MM/yyyy"))
            DBCommand.Parameters.AddWithValue("@f3", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            DBconnection.Open()
            DBCommand.ExecuteNonQuery()
            DBconnection.Close()
            DBCommand.Dispose()
            DBconnection.Dispose()
        End Using
        ' Redirecting reloads the page with a GET, so a browser refresh does not resubmit the
        ' insert.
        Response.Redirect("Maintenance.aspx")
    End Sub
End Class
