Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A visitor's browser on the running site: it keeps the forms cookie and posts a page back with its
''' hidden fields and the values given for its controls.
''' </summary>
Public Class Browser
    Private ReadOnly Client As New HttpClient(New HttpClientHandler()) With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}
    Private Url As Uri
    Public Page As String

    Public Function Open(path As String) As String
        Return Receive(Client.GetAsync(path).Result)
    End Function

    ''' <summary>Posts the page back; fields are control names each followed by a text, or by the bytes of a file.</summary>
    Public Function PostBack(ParamArray fields() As Object) As String
        Dim form As New MultipartFormDataContent()
        For Each hidden As Match In Regex.Matches(Page, "<input type=""hidden"" name=""([^""]*)""[^>]* value=""([^""]*)""")
            form.Add(New StringContent(WebUtility.HtmlDecode(hidden.Groups(2).Value)), hidden.Groups(1).Value)
        Next
        For i = 0 To fields.Length - 1 Step 2
            If TypeOf fields(i + 1) Is Byte() Then
                form.Add(New ByteArrayContent(fields(i + 1)), fields(i), "phone.png")
            Else
                form.Add(New StringContent(fields(i + 1)), fields(i))
            End If
        Next
        Return Receive(Client.PostAsync(Url, form).Result)
    End Function

    ''' <summary>Opens a members' page, which sends the visitor to Login.aspx and back after signing in.</summary>
    Public Function SignIn(path As String, member As String) As String
        Open(path)
        Return PostBack("Login1$UserName", member, "Login1$Password", member & "-pass", "Login1$LoginButton", "Log In")
    End Function

    Public Function GetBytes(path As String) As Byte()
        Return Client.GetByteArrayAsync(path).Result
    End Function

    Private Function Receive(response As HttpResponseMessage) As String
        Page = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Page)
        Url = response.RequestMessage.RequestUri
        Return Page
    End Function
End Class
