' STAND-IN for the ViewPoint API's user item (see Session.vb). Sign-in is not rebuilt: the user is
' the name given at sign-in, and nothing on the stand-in server changes it.

Namespace Users

    Public Class UserItem

        Private ReadOnly _name As String

        Public Event Changed As EventHandler

        Friend Sub New(ByVal name As String)
            _name = name
        End Sub

        ''' <summary>Changed is never raised: nothing on the stand-in server changes a user.</summary>
        Public Sub Subscribe()
        End Sub

        ''' <summary>Nothing on the stand-in server holds user data to bring up to date.</summary>
        Public Sub Synchronize()
        End Sub

    End Class

End Namespace
