' Holds one set of logon details and moves them to and from My.Settings. The constructor loads the
' last saved values and Save writes the current ones back, with the password passing through
' UnprotectPassword on the way in and ProtectPassword on the way out. Setters are Friend, so code
' outside the assembly can only read the values.
Imports System.Security.Cryptography
Imports System.Text

Public Class LogonInformation

#Region " Constructor "

    Friend Sub New()
        Me.UserName = My.Settings.LastUserName
        Me.Server = My.Settings.LastServer
        Me.SavePassword = My.Settings.SavePassword

        ' The stored password is decrypted only when the SavePassword flag is set; otherwise
        ' Password starts as an empty string.
        If Me.SavePassword Then
            Me.Password = UnprotectPassword(My.Settings.LastPassword)
        Else
            Me.Password = ""
        End If
    End Sub

#End Region

#Region " Public Properties "

    Public Property UserName() As String
        Get
            Return _UserName
        End Get
        Friend Set(ByVal value As String)
            _UserName = value
        End Set
    End Property
    Private _UserName As String

    Public Property Password() As String
        Get
            Return _Password
        End Get
        Friend Set(ByVal value As String)
            _Password = value
        End Set
    End Property
    Private _Password As String

    Public Property Server() As String
        Get
            Return _Server
        End Get
        Friend Set(ByVal value As String)
            _Server = value
        End Set
    End Property
    Private _Server As String

    Public Property SavePassword() As Boolean
        Get
            Return _SavePassword
        End Get
        Friend Set(ByVal value As Boolean)
            _SavePassword = value
        End Set
    End Property
    Private _SavePassword As Boolean

#End Region

#Region " Friend Methods "

    Friend Sub Save()
        My.Settings.LastUserName = Me.UserName

        If Me.SavePassword Then
            My.Settings.LastPassword = ProtectPassword(Me.Password)
        Else
            ' Clearing LastPassword when saving is off removes any earlier encrypted value.
            My.Settings.LastPassword = ""
        End If

        My.Settings.LastServer = Me.Server
        My.Settings.SavePassword = Me.SavePassword
    End Sub

    Private Shared Function ProtectPassword(ByVal password As String) As String
        If String.IsNullOrEmpty(password) Then
            Return password
        End If
        ' The UTF-8 bytes are encrypted with the Windows data protection API in the current-user
        ' scope, so only that user account can decrypt them. They are then Base64-encoded to fit a
        ' string setting.
        Dim encrypted As Byte() = ProtectedData.Protect(Encoding.UTF8.GetBytes(password), Nothing, DataProtectionScope.CurrentUser)
        Return Convert.ToBase64String(encrypted)
    End Function

    Private Shared Function UnprotectPassword(ByVal storedPassword As String) As String
        If String.IsNullOrEmpty(storedPassword) Then
            Return storedPassword
        End If
        ' A value that is not valid Base64, or that cannot be decrypted for this user, is returned
        ' unchanged instead of throwing.
        Try
            Dim decrypted As Byte() = ProtectedData.Unprotect(Convert.FromBase64String(storedPassword), Nothing, DataProtectionScope.CurrentUser)
            Return Encoding.UTF8.GetString(decrypted)
        Catch ex As FormatException
            Return storedPassword
        Catch ex As CryptographicException
            Return storedPassword
        End Try
    End Function

#End Region

End Class
