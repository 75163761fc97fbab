Imports System.Data.OleDb
Imports System.Configuration

Public Class AddPhone
    Inherits System.Web.UI.Page

    Protected Sub btn_save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_save.Click
        'Save the file to the pictures folder
        Dim sSavePath As String = ""

        If (fup_pic.HasFile) Then
            sSavePath = Request.MapPath("pictures")
            sSavePath += "/" + fup_pic.FileName
            fup_pic.SaveAs(sSavePath)
        Else
            Exit Sub
        End If

        'Save data into a database
        Dim connPhones As New OleDbConnection(ConfigurationManager.ConnectionStrings("PhonesConn").ConnectionString)

        Dim sSQL As String = "INSERT INTO Phones (Brand,Model_Number,Year_Make,Price,Picture,GSM_URL,PostCode,Description,Adding_User) VALUES (@f1,@f2,@f3,@f4,@f5,@f6,@f7,@f8,@f9)"
        Dim cmdPhones As New OleDbCommand(sSQL, connPhones)
        connPhones.Open()

        'Use parameters to minimise SQL injection attacks
        cmdPhones.Parameters.AddWithValue("@f1", tb_Brand.Text)
        cmdPhones.Parameters.AddWithValue("@f2", tb_ModelName.Text)
        cmdPhones.Parameters.AddWithValue("@f3", tb_Year.Text)
        cmdPhones.Parameters.AddWithValue("@f4", tb_Price.Text)
        cmdPhones.Parameters.AddWithValue("@f5", "pictures/" + fup_pic.FileName)
        cmdPhones.Parameters.AddWithValue("@f6", tb_URL.Text)
        cmdPhones.Parameters.AddWithValue("@f7", tb_PostCode.Text)
        cmdPhones.Parameters.AddWithValue("@f8", tb_Description.Text)
        cmdPhones.Parameters.AddWithValue("@f9", User.Identity.Name)

        cmdPhones.ExecuteNonQuery()
        connPhones.Close()

        Response.Redirect("GalleryPhones.aspx")
    End Sub

End Class
