Namespace Passwordstate

    Public Class Password

        ''' <summary>
        ''' INSERT OR REPLACE first deletes any row that clashes with the new one on a unique key,
        ''' so a repeated grant overwrites the old one. The result is True when exactly one row is
        ''' reported changed.
        ''' </summary>
        Public Shared Function GrantPasswordAccess(permissionType As String, userID As String, passwordListID As String, passwordID As String, title As String, passwordList As String, text As String, accessType As String, accessExpiresAt As Object, flag1 As Boolean, reason As String, flag2 As Boolean, resetPasswordOnExpiry As Boolean) As Boolean
            Return Common.Execute("INSERT OR REPLACE INTO PasswordPermissions (PasswordID, PasswordListID, UserID, Permissions, ExpiresAt, Reason, ResetPasswordOnExpiry) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                passwordID, passwordListID, userID, accessType, accessExpiresAt, reason, resetPasswordOnExpiry) = 1
        End Function

    End Class

End Namespace
