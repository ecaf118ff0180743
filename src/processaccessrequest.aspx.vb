' Shows one pending access request, chosen by the AccessRequestID session value, and lets the
' current user approve it, deny it or go back to the pending list. Page_Load fills the form once
' through PopulateFields, which also stores RA_TimeBasedAccessRequired in session for
' PreChecksOkay to read on the later postback. Approving runs PreChecksOkay and then
' ApproveRequest. ApproveRequest re-reads the request, saves the approver's edits, counts this
' approval, audits it, and once the count reaches the required number of approvers either grants
' access at once or marks the request approved for a later start.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Security.Cryptography
Imports System.Data
Imports Telerik.Web.UI
Imports Passwordstate

Partial Class passwords_shared_processaccessrequest
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Page.IsPostBack = False Then
            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = System.Environment.NewLine & Common.ReturnCSSStyling()

            Session("ViewAccessRequests") = "False"

            PopulateFields()

            ' On a passive node both action buttons are disabled and their client-side handlers
            ' removed, so only Cancel stays usable.
            If Session("PassiveNode") = True Then
                DenyButton.Enabled = False
                DenyButton.OnClientClick = Nothing
                DenyButton.CssClass = "stLink2_Disabled"

                ApproveButton.Enabled = False
                ApproveButton.OnClientClick = Nothing
                ApproveButton.CssClass = "stLink2_Disabled"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each row overwrites the same controls, so if the query returned several rows the last one
    ''' would be what is shown. With no rows, the page and method name go into the FunctionCall
    ''' session value and the user is sent to the record-not-found page. Passing False to Redirect
    ''' lets the method carry on, so dt.Dispose still runs.
    ''' </summary>
    Sub PopulateFields()
        Dim dt As New DataTable
        dt = Passwordstate.PasswordList.QueryPendingAccessRequest(Session("AccessRequestID"))

        If dt.Rows.Count = 0 Then
            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " + Page.Request.Url.AbsolutePath + ", Method = " + System.Reflection.MethodInfo.GetCurrentMethod.Name
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            For Each dr As DataRow In dt.Rows

                UserLabel.Text = Web.HttpUtility.HtmlEncode( dr.Item("Username").ToString() & " (" & dr.Item("UserID").ToString() & ")" )

                ' A PasswordID of "0" marks a request for a whole password list; any other value
                ' is a request for one password.
                If dr.Item("PasswordID") <> "0" Then
                    PasswordList.Text = Web.HttpUtility.HtmlEncode(dr.Item("TreePath"))

                    Description2.Text = Web.HttpUtility.HtmlEncode(dr.Item("Description"))
                    Description1.Text = ""
                    Title.Text = Web.HttpUtility.HtmlEncode(dr.Item("Title"))
                    ResetPasswordAccessExpiresDIV.Visible = True

                    ' Password-level requests are not offered the "A" (Administrator) access type;
                    ' only list-level requests keep it.
                    AccessType.Items.Remove(AccessType.Items.FindByValue("A"))
                Else
                    PasswordTitleTR.Visible = False
                    PasswordList.Text = Web.HttpUtility.HtmlEncode(dr.Item("TreePath"))
                    Description1.Text = Web.HttpUtility.HtmlEncode(dr.Item("Description"))
                    Description2.Text = ""
                    Title.Text = "Not applicable"
                    ResetPasswordAccessExpiresDIV.Visible = False
                End If

                ' A list without its own image falls back to the generic key bullet.
                If dr.Item("ImageFileName").ToString() <> "" Then
                    PasswordListImage.ImageUrl = "~/images/lookupimages/" & dr.Item("ImageFileName").ToString()
                Else
                    PasswordListImage.ImageUrl = "~/images/bullet_key.png"
                End If

                ' Preselects the permission the requester asked for; the approver may change it
                ' before approving, and ApproveRequest uses the changed value.
                AccessType.SelectedValue = dr.Item("Permissions").ToString()
                Reason.Text = dr.Item("Reason").ToString()

                ' A null date column gives an empty string from ToString, so the picker keeps its
                ' empty state instead of receiving a value.
                If dr.Item("AccessCommencesAt").ToString() <> "" Then
                    AccessCommencesAt.DbSelectedDate = dr.Item("AccessCommencesAt")
                End If

                If dr.Item("AccessExpiresAt").ToString() <> "" Then
                    AccessExpiresAt.DbSelectedDate = dr.Item("AccessExpiresAt")
                End If

                If dr.Item("TimeBasedAccessRequired").ToString() = "True" Then
                    ExpiryDateLabel.Text = "(Mandatory for this Password List)"
                    ExpiryDateLabel.Font.Bold = True
                End If
                ' Kept in session because PreChecksOkay runs on a postback, where this row is not
                ' re-read.
                Session("RA_TimeBasedAccessRequired") = dr.Item("TimeBasedAccessRequired").ToString()

                ' The column's "True" or "False" text is converted implicitly to the Boolean the
                ' checkbox needs.
                ResetPasswordAccessExpires.Checked = dr.Item("ResetPasswordAccessExpires").ToString()

            Next
        End If

        dt.Dispose()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Response.Redirect("/passwords/shared/viewpendingaccessrequests.aspx")
    End Sub

    Private Sub DenyButton_Click(sender As Object, e As EventArgs) Handles DenyButton.Click
        ' Denial is handled on a separate page, which gets the request ID in the query string.
        Response.Redirect("/passwords/shared/accessrequestdenied.aspx?AccessRequestID=" & Session("AccessRequestID"))
    End Sub

    Private Sub ApproveButton_Click(sender As Object, e As EventArgs) Handles ApproveButton.Click
        If PreChecksOkay() Then
            ApproveRequest()
        End If
    End Sub

    ''' <summary>
    ''' Both checks always run, and each failure raises its own alert. The result is True only if
    ''' neither fails. For example, a time-based list with no expiry date and no access type gives
    ''' two alerts and False.
    ''' </summary>
    Function PreChecksOkay() As Boolean
        Dim PassIt As Boolean = True

        If Session("RA_TimeBasedAccessRequired") = "True" And AccessExpiresAt.DbSelectedDate Is Nothing Then
            PassIt = False
            RadAjaxManager1.Alert("You must specify an Expiration Date before proceeding.")
        End If

        If AccessType.SelectedValue = "" Then
            PassIt = False
            RadAjaxManager1.Alert("You must select what type of access you require before proceeding.")
        End If

        Return PassIt
    End Function

    ''' <summary>
    ''' The request is re-queried rather than taken from the form. If another approver has already
    ''' completed it, no row comes back and only a popup is shown, without a redirect.
    ''' </summary>
    Sub ApproveRequest()
        Dim ApprovalCount As Integer = 0
        Dim AccessTypeForAuditing As String = ""
        Dim AuditDescription As String = ""

        Dim dt As New DataTable
        dt = Passwordstate.PasswordList.QueryPendingAccessRequest(Session("AccessRequestID"))

        If dt.Rows.Count = 0 Then
            dt.Dispose()

            Dim strJS As String = "displayPopupMessage('It appears the Access Request has just been processed by somebody else.');"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "runJavaScript", strJS, True)
        Else
            For Each dr As DataRow In dt.Rows

                ' ApprovalCount starts from the number of approvals already stored for the
                ' request.
                ApprovalCount = dr.Item("ApprovalCount").ToString()

                Dim AccessType As String = ""

                AccessType = Me.AccessType.SelectedValue
                ' Maps the access code to the word used in the audit text. Any other code leaves
                ' the word empty.
                Select Case AccessType
                    Case "V"
                        AccessTypeForAuditing = "View"
                    Case "M"
                        AccessTypeForAuditing = "Modify"
                    Case "A"
                        AccessTypeForAuditing = "Administrator"
                End Select

                ' Saves the approver's chosen access type, dates and reset flag on the request
                ' before the approval is counted.
                Passwordstate.PasswordList.UpdateRequestAccessFieldModifiedApprover(Session("AccessRequestID"), dr.Item("PasswordListID").ToString(), dr.Item("PasswordID").ToString(), dr.Item("UserID").ToString(), AccessType, AccessCommencesAt.DbSelectedDate, AccessExpiresAt.DbSelectedDate, ResetPasswordAccessExpires.Checked)

                ' Counts this approval only while the stored count is short of the required
                ' number. Example: NoApprovers 2 and ApprovalCount 0 gives a count of 1, so there
                ' is no grant yet. The second approver moves the count from 1 to 2, which matches,
                ' and access is granted.
                If dr.Item("NoApprovers").ToString() <> ApprovalCount.ToString() Then
                    Passwordstate.PasswordList.UpdateRequestAccessApprovalCount(Session("AccessRequestID"), Session("UserID"))
                    ApprovalCount = ApprovalCount + 1

                    If dr.Item("PasswordID").ToString() = "0" Then
                        AuditDescription = System.Web.HttpContext.Current.Session("FirstName") & " " & System.Web.HttpContext.Current.Session("Surname") & " (" & System.Web.HttpContext.Current.Session("UserID") & ") approved '" & AccessTypeForAuditing & "' to the Password List '" & dr.Item("PasswordList").ToString() & "' for " & dr.Item("UserName").ToString() & " (" & dr.Item("UserID").ToString() & ")."
                        Audit.AddAuditing("Access to Password List Approved", AuditDescription, dr.Item("PasswordListID").ToString(), 0)
                    Else
                        AuditDescription = System.Web.HttpContext.Current.Session("FirstName") & " " & System.Web.HttpContext.Current.Session("Surname") & " (" & System.Web.HttpContext.Current.Session("UserID") & ") approved '" & AccessTypeForAuditing & "' to the Password '" & dr.Item("Title").ToString() & "' in Password List '" & dr.Item("PasswordList").ToString() & "' for " & dr.Item("UserName").ToString() & " (" & dr.Item("UserID").ToString() & ")."
                        Audit.AddAuditing("Access to Password Approved", AuditDescription, dr.Item("PasswordListID").ToString(), dr.Item("PasswordID").ToString())
                    End If

                End If

                ' This will be true if there no longer are any pending approvers for the access request
                If dr.Item("NoApprovers").ToString() = ApprovalCount.ToString() Then

                    ' First if there is no password, then we are updating the list permissions, otherwise we are updating password permissions
                    If AccessCommencesAt.DbSelectedDate Is Nothing Then

                        ' With no commencement date, access is granted immediately: to the list
                        ' when PasswordID is "0", otherwise to the single password. With a
                        ' commencement date, the request is only flagged as approved.
                        If dr.Item("PasswordID").ToString() = "0" Then
                            ' List permissions are changed only when GrantListAccess reports
                            ' success.
                            If Passwordstate.PasswordList.GrantListAccess("User Account", dr.Item("UserID").ToString(), dr.Item("PasswordListID").ToString(), dr.Item("PasswordList").ToString(), "", AccessType, AccessExpiresAt.DbSelectedDate, dr.Item("Reason").ToString(), Session("MobileAccessPermissionsDefault")) = True Then
                                Passwordstate.PasswordList.ModifyListPermissionsAccessRequest(dr.Item("UserID").ToString(), dr.Item("PasswordListID").ToString(), dr.Item("PasswordList").ToString(), AccessType, Session("MobileAccessPermissionsDefault"))
                            End If
                        Else
                            If Password.GrantPasswordAccess("User Account", dr.Item("UserID").ToString(), dr.Item("PasswordListID").ToString(), dr.Item("PasswordID").ToString(), dr.Item("Title").ToString(), dr.Item("PasswordList").ToString(), "", AccessType, AccessExpiresAt.DbSelectedDate, False, dr.Item("Reason").ToString(), False, ResetPasswordAccessExpires.Checked) = True Then
                            End If
                        End If

                        ' The request is deleted once the grant has been attempted, whatever the
                        ' grant returned.
                        Passwordstate.PasswordList.DeleteAccessRequest(Session("AccessRequestID"))
                    Else
                        ' Just flag this request as approved, so the SQL job executes when the time comes
                        Passwordstate.PasswordList.UpdateRequestAccessApprovedField(Session("AccessRequestID"))
                    End If
                End If
            Next

            dt.Dispose()

            ' Returns to the pending-requests list after every row has been processed.
            Response.Redirect("/passwords/shared/viewpendingaccessrequests.aspx")
        End If
    End Sub

End Class
