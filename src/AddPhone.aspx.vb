Imports System.Data.OleDb
Imports System.Configuration

Public Class AddPhone
    Inherits System.Web.UI.Page

    Protected Sub btn_save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_save.Click
        'Save the file to the pictures folder, only with a picture's extension so that the server
        'will not run it, and under a new name so that it replaces no other phone's picture
        Dim sSavePath As String = ""
        Dim sExtension As String = IO.Path.GetExtension(fup_pic.FileName).ToLower()
        Dim sFileName As String = Guid.NewGuid().ToString("N") + sExtension

        If (fup_pic.HasFile) And Array.IndexOf({".jpg", ".jpeg", ".png", ".gif", ".bmp", ".webp"}, sExtension) >= 0 Then
            sSavePath = Request.MapPath("pictures")
            sSavePath += "/" + sFileName
            fup_pic.SaveAs(sSavePath)
        Else
            Exit Sub
        End If

        'Save data into a database
        Using connPhones As New OleDbConnection(ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)

            Dim sSQL As String = "INSERT INTO Phones (Brand,Model_Number,Year_Make,Price,Picture,GSM_URL,PostCode,Description,Adding_User) VALUES (@f1,@f2,@f3,@f4,@f5,@f6,@f7,@f8,@f9)"
            Dim cmdPhones As New OleDbCommand(sSQL, connPhones)
            connPhones.Open()

            'Use parameters to minimise SQL injection attacks
            cmdPhones.Parameters.AddWithValue("@f1", tb_Brand.Text)
            cmdPhones.Parameters.AddWithValue("@f2", tb_ModelName.Text)
            cmdPhones.Parameters.AddWithValue("@f3", tb_Year.Text)
            cmdPhones.Parameters.AddWithValue("@f4", tb_Price.Text)
            cmdPhones.Parameters.AddWithValue("@f5", "pictures/" + sFileName)
            cmdPhones.Parameters.AddWithValue("@f6", tb_URL.Text)
            cmdPhones.Parameters.AddWithValue("@f7", tb_PostCode.Text)
            cmdPhones.Parameters.AddWithValue("@f8", tb_Description.Text)
            cmdPhones.Parameters.AddWithValue("@f9", User.Identity.Name)

            cmdPhones.ExecuteNonQuery()
            connPhones.Close()
        End Using

        Response.Redirect("GalleryPhones.aspx")
    End Sub

End Class
