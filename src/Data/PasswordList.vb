Namespace Passwordstate

    Public Class PasswordList

        ' The request's one row while it is still pending (not yet flagged approved), else no rows.
        Public Shared Function QueryPendingAccessRequest(accessRequestID As String) As DataTable
            ' The inner joins need existing user and list rows. The LEFT JOIN keeps a request that
            ' matches no password, and for PasswordID 0 Description comes from the list rather
            ' than the password. UserName is first name, a space, then surname, e.g. 'John Smith'.
            Return Common.Query("SELECT r.UserID, u.FirstName || ' ' || u.Surname AS UserName, r.PasswordListID, l.PasswordList, l.TreePath, l.ImageFileName, l.TimeBasedAccessRequired, " &
                "r.PasswordID, p.Title, CASE WHEN r.PasswordID = 0 THEN l.Description ELSE p.Description END AS Description, r.Permissions, r.AccessCommencesAt, r.AccessExpiresAt, " &
                "r.Reason, r.ResetPasswordAccessExpires, r.ApprovalCount, r.NoApprovers " &
                "FROM AccessRequests r JOIN Users u ON u.UserID = r.UserID JOIN PasswordLists l ON l.PasswordListID = r.PasswordListID " &
                "LEFT JOIN Passwords p ON p.PasswordID = r.PasswordID WHERE r.AccessRequestID = @p0 AND r.Approved = 0", accessRequestID)
        End Function

        Public Shared Sub UpdateRequestAccessFieldModifiedApprover(accessRequestID As String, passwordListID As String, passwordID As String, userID As String, accessType As String, accessCommencesAt As Object, accessExpiresAt As Object, resetPasswordAccessExpires As Boolean)
            Common.Execute("UPDATE AccessRequests SET Permissions = @p1, AccessCommencesAt = @p2, AccessExpiresAt = @p3, ResetPasswordAccessExpires = @p4 WHERE AccessRequestID = @p0",
                accessRequestID, accessType, accessCommencesAt, accessExpiresAt, resetPasswordAccessExpires)
        End Sub

        ''' <summary>
        ''' Two separate statements: ApprovalCount rises by one (0 becomes 1), then a row records
        ''' which approver acted and at what server local time.
        ''' </summary>
        Public Shared Sub UpdateRequestAccessApprovalCount(accessRequestID As String, approverUserID As String)
            Common.Execute("UPDATE AccessRequests SET ApprovalCount = ApprovalCount + 1 WHERE AccessRequestID = @p0", accessRequestID)
            Common.Execute("INSERT INTO AccessRequestApprovals (AccessRequestID, UserID, ApprovedAt) VALUES (@p0, @p1, @p2)", accessRequestID, approverUserID, DateTime.Now)
        End Sub

        ' Makes sure the user holds a permission on the list with this expiry; True when it does.
        Public Shared Function GrantListAccess(permissionType As String, userID As String, passwordListID As String, passwordList As String, text As String, accessType As String, accessExpiresAt As Object, reason As String, mobileAccess As Boolean) As Boolean
            ' A new row takes every given value. If the user already has a row for the list, only
            ' ExpiresAt and Reason are replaced; the old Permissions and MobileAccess stay, and
            ' ModifyListPermissionsAccessRequest can set those. ON CONFLICT needs (PasswordListID,
            ' UserID) to be unique.
            Common.Execute("INSERT INTO PasswordListPermissions (PasswordListID, UserID, Permissions, ExpiresAt, Reason, MobileAccess) VALUES (@p0, @p1, @p2, @p3, @p4, @p5) " &
                "ON CONFLICT (PasswordListID, UserID) DO UPDATE SET ExpiresAt = excluded.ExpiresAt, Reason = excluded.Reason",
                passwordListID, userID, accessType, accessExpiresAt, reason, mobileAccess)
            ' Reads the row back instead of counting changes, so the result is True after an
            ' insert and after an update alike; the unique pair keeps the count at 0 or 1.
            Return Common.Query("SELECT 1 FROM PasswordListPermissions WHERE PasswordListID = @p0 AND UserID = @p1", passwordListID, userID).Rows.Count = 1
        End Function

        ''' <summary>
        ''' Changes an existing row only; when the user has no row for the list, nothing changes and
        ''' no error is raised.
        ''' </summary>
        Public Shared Sub ModifyListPermissionsAccessRequest(userID As String, passwordListID As String, passwordList As String, accessType As String, mobileAccess As Boolean)
            Common.Execute("UPDATE PasswordListPermissions SET Permissions = @p2, MobileAccess = @p3 WHERE PasswordListID = @p0 AND UserID = @p1", passwordListID, userID, accessType, mobileAccess)
        End Sub

        Public Shared Sub DeleteAccessRequest(accessRequestID As String)
            ' Approval rows go first so that none is left pointing at a deleted request; each
            ' delete runs on its own connection, not in one transaction.
            Common.Execute("DELETE FROM AccessRequestApprovals WHERE AccessRequestID = @p0", accessRequestID)
            Common.Execute("DELETE FROM AccessRequests WHERE AccessRequestID = @p0", accessRequestID)
        End Sub

        ' Takes the request out of the pending ones; the scheduled job grants it at its start date.
        Public Shared Sub UpdateRequestAccessApprovedField(accessRequestID As String)
            Common.Execute("UPDATE AccessRequests SET Approved = 1 WHERE AccessRequestID = @p0", accessRequestID)
        End Sub

    End Class

End Namespace
