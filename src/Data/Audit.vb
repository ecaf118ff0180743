Namespace Passwordstate

    Public Class Audit

        ''' <summary>
        ''' Each entry is stamped with the web server's local time when it is written, and a Nothing
        ''' list or password ID is stored as SQL NULL by Common.
        ''' </summary>
        Public Shared Sub AddAuditing(activity As String, description As String, passwordListID As String, passwordID As String)
            Common.Execute("INSERT INTO AuditTrail (ActivityAt, Activity, Description, PasswordListID, PasswordID) VALUES (@p0, @p1, @p2, @p3, @p4)",
                DateTime.Now, activity, description, passwordListID, passwordID)
        End Sub

    End Class

End Namespace
