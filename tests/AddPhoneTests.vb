Imports System.Text.RegularExpressions

''' <summary>
''' The model takes a fresh Guid so that the gallery heading, and the picture found through it, can
''' only belong to the phone saved in this run.
''' </summary>
Public Class AddPhoneTests
    <Fact>
    Public Sub SavedPhoneLandsInTheGalleryWithItsPicture()
        Dim browser As New Browser()
        Dim model = "Model " & Guid.NewGuid().ToString("N")
        Dim picture = New Byte() {137, 80, 78, 71, 1, 2, 3, 4}
        browser.Open("AddPhone.aspx")
        Dim gallery = browser.PostBack("tb_Brand", "Nokia", "tb_ModelName", model, "tb_Year", "2001", "tb_Price", "35",
                                       "fup_pic", picture, "tb_URL", "http://gsm.example/3310", "tb_PostCode", "AB1 2CD",
                                       "tb_Description", "Sturdy", "btn_save", "Save")
        Assert.Contains("<h2>Nokia " & model & "</h2>", gallery)
        Assert.Contains("Year: 2001, price: 35, post code: AB1 2CD", gallery)
        Assert.Contains("<p>Sturdy</p>", gallery)
        Assert.Contains("href='http://gsm.example/3310'", gallery)
        ' The regex takes the picture's path from the img tag that sits just before this phone's
        ' "Year: 2001" line, so it gets this phone's file and not another phone's.
        Dim source = Regex.Match(gallery, "src=""(pictures/[^""]+)"" />\s*<p>Year: 2001").Groups(1).Value
        Assert.Equal(picture, browser.GetBytes(source))

        browser.Open("AddPhone.aspx")
        ' A second phone is saved with different picture bytes, and the first path must still
        ' serve the first bytes, so saving never overwrites an earlier phone's picture.
        browser.PostBack("tb_Brand", "Nokia", "tb_ModelName", "Other " & model, "fup_pic", New Byte() {137, 80, 78, 71, 9}, "btn_save", "Save")
        Assert.Equal(picture, browser.GetBytes(source))

        browser.Open("AddPhone.aspx")
        Dim unsaved = "Model " & Guid.NewGuid().ToString("N")
        ' This post has no fup_pic file, and the phone must then be missing from the gallery.
        browser.PostBack("tb_Brand", "Nokia", "tb_ModelName", unsaved, "btn_save", "Save")
        Assert.DoesNotContain(unsaved, browser.Open("GalleryPhones.aspx"))
    End Sub
End Class
