' Stand-in for ASP.NET membership on SQL Server: its members are the users listed under
' system.web/authentication/forms/credentials in Web.config, and a member's key is the member's name.
' The members that the site does not call throw NotSupportedException.
Imports System.Web.Configuration
Imports System.Web.Security

Namespace Stubs

    Public Class CredentialsMembershipProvider
        Inherits MembershipProvider

        Private Shared Function Find(username As String) As FormsAuthenticationUser
            Dim authentication = CType(WebConfigurationManager.GetSection("system.web/authentication"), AuthenticationSection)
            Return authentication.Forms.Credentials.Users(username)
        End Function

        Public Overrides Function ValidateUser(username As String, password As String) As Boolean
            Dim user = Find(username)
            ' The password is compared as plain text with the one in Web.config, ignoring the
            ' credentials' passwordFormat, and failures are not counted. SqlMembershipProvider, by
            ' contrast, checks the password in its configured format and locks a member out after
            ' too many failed attempts.
            Return user IsNot Nothing AndAlso user.Password = password
        End Function

        Public Overrides Function GetUser(username As String, userIsOnline As Boolean) As MembershipUser
            If Find(username) Is Nothing Then Return Nothing
            ' The user is keyed by name, has no email, is never locked out, and has every date set
            ' to MinValue. userIsOnline is ignored, whereas SqlMembershipProvider keys users by a
            ' Guid and, when userIsOnline is true, also updates the last-activity date.
            Return New MembershipUser(Name, username, username, Nothing, Nothing, Nothing, True, False,
                                      Date.MinValue, Date.MinValue, Date.MinValue, Date.MinValue, Date.MinValue)
        End Function

        Public Overrides Property ApplicationName As String
            Get
                Throw New NotSupportedException()
            End Get
            Set(value As String)
                Throw New NotSupportedException()
            End Set
        End Property

        Public Overrides ReadOnly Property EnablePasswordRetrieval As Boolean
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property EnablePasswordReset As Boolean
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property RequiresQuestionAndAnswer As Boolean
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property MaxInvalidPasswordAttempts As Integer
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property PasswordAttemptWindow As Integer
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property RequiresUniqueEmail As Boolean
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property PasswordFormat As MembershipPasswordFormat
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property MinRequiredPasswordLength As Integer
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property MinRequiredNonAlphanumericCharacters As Integer
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides ReadOnly Property PasswordStrengthRegularExpression As String
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Overrides Function CreateUser(username As String, password As String, email As String, passwordQuestion As String, passwordAnswer As String, isApproved As Boolean, providerUserKey As Object, ByRef status As MembershipCreateStatus) As MembershipUser
            Throw New NotSupportedException()
        End Function

        Public Overrides Function ChangePasswordQuestionAndAnswer(username As String, password As String, newPasswordQuestion As String, newPasswordAnswer As String) As Boolean
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetPassword(username As String, answer As String) As String
            Throw New NotSupportedException()
        End Function

        Public Overrides Function ChangePassword(username As String, oldPassword As String, newPassword As String) As Boolean
            Throw New NotSupportedException()
        End Function

        Public Overrides Function ResetPassword(username As String, answer As String) As String
            Throw New NotSupportedException()
        End Function

        Public Overrides Sub UpdateUser(user As MembershipUser)
            Throw New NotSupportedException()
        End Sub

        Public Overrides Function UnlockUser(userName As String) As Boolean
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetUser(providerUserKey As Object, userIsOnline As Boolean) As MembershipUser
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetUserNameByEmail(email As String) As String
            Throw New NotSupportedException()
        End Function

        Public Overrides Function DeleteUser(username As String, deleteAllRelatedData As Boolean) As Boolean
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetAllUsers(pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetNumberOfUsersOnline() As Integer
            Throw New NotSupportedException()
        End Function

        Public Overrides Function FindUsersByName(usernameToMatch As String, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
            Throw New NotSupportedException()
        End Function

        Public Overrides Function FindUsersByEmail(emailToMatch As String, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
            Throw New NotSupportedException()
        End Function
    End Class

End Namespace
