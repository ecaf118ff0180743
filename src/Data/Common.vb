Namespace Passwordstate

    Public Class Common

        ' A browser with no signed-in user is sent to sign in first, with the page to come back to.
        Public Shared Sub QuerySessionStatus(pagePath As String)
            Dim context As HttpContext = HttpContext.Current
            ' A session with no UserID reads as Nothing here, so a missing value and an empty one
            ' both count as signed out.
            If String.IsNullOrEmpty(context.Session("UserID")) Then
                ' True ends the response at once, so nothing after this call in the calling page
                ' runs. The path is URL-encoded, so /passwords/shared/processaccessrequest.aspx
                ' becomes %2fpasswords%2fshared%2fprocessaccessrequest.aspx.
                context.Response.Redirect("/signin.ashx?ReturnUrl=" & HttpUtility.UrlEncode(pagePath), True)
            End If
        End Sub

        ''' <summary>
        ''' Returns one fixed style block; stLink2 and stLink2_Disabled give link buttons their
        ''' enabled and disabled look.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & vbCrLf &
                ".title { font-size: 16px; font-weight: bold; }" & vbCrLf &
                ".line { border-bottom: 1px solid #999999; margin: 5px 0 10px 0; }" & vbCrLf &
                ".stLink2 { padding: 4px 10px; border: 1px solid #999999; color: #000000; text-decoration: none; }" & vbCrLf &
                ".stLink2_Disabled { padding: 4px 10px; border: 1px solid #cccccc; color: #aaaaaa; text-decoration: none; cursor: default; }" & vbCrLf &
                ".requiredField { color: #ff0000; }" & vbCrLf &
                ".multiPage { border: 1px solid #cccccc; }" & vbCrLf &
                "</style>"
        End Function

        ' Runs one statement on the database named in web.config, its values bound as @p0, @p1, ...
        Private Shared Function Run(Of T)(sql As String, values As Object(), action As Func(Of SqliteCommand, T)) As T
            ' Each statement opens and disposes its own connection, so two calls in a row share no
            ' transaction.
            Using connection As New SqliteConnection(Configuration.WebConfigurationManager.ConnectionStrings("Database").ConnectionString)
                connection.Open()
                Using command As New SqliteCommand(sql, connection)
                    For i As Integer = 0 To values.Length - 1
                        ' Argument i is bound to @pi, so the SQL must number its placeholders by
                        ' argument position; Nothing becomes DBNull.Value so that it is stored as
                        ' SQL NULL.
                        command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                    Next
                    ' The action runs before the command and connection are disposed, so it must
                    ' finish all of its reading inside.
                    Return action(command)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Copies every row into a DataTable that outlives the connection; a query with no match
        ''' gives an empty table, not Nothing.
        ''' </summary>
        Friend Shared Function Query(sql As String, ParamArray values As Object()) As DataTable
            Return Run(sql, values, Function(command)
                                        Dim table As New DataTable
                                        Using adapter As New SqliteDataAdapter(command)
                                            adapter.Fill(table)
                                        End Using
                                        Return table
                                    End Function)
        End Function

        ''' <summary>
        ''' Returns the changed-row count, which GrantPasswordAccess compares with 1.
        ''' </summary>
        Friend Shared Function Execute(sql As String, ParamArray values As Object()) As Integer
            Return Run(sql, values, Function(command) command.ExecuteNonQuery())
        End Function

    End Class

End Namespace
