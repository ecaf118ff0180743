' The page's jobs, driven through the running program as a browser drives them.
Public Class ProcessAccessRequestTests
    Implements IClassFixture(Of Site)

    Private Const PagePath As String = "/passwords/shared/processaccessrequest.aspx"
    Private Const PendingList As String = "/passwords/shared/viewpendingaccessrequests.aspx"
    Private ReadOnly _site As Site
    Private ReadOnly _browser As Browser

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh browser with no
    ''' cookies, while the Site and its database are shared by all tests in the class; that is why
    ''' each test uses its own request ID and user jsmith&lt;id&gt;.
    ''' </summary>
    Public Sub New(site As Site)
        _site = site
        _browser = New Browser(site)
    End Sub

    ' A pending request of user jsmith<id>, opened by the approver signed in to it.
    Private Function OpenRequest(id As Integer, listID As Integer, passwordID As Integer, permissions As String, Optional expiresAt As String = Nothing, Optional noApprovers As Integer = 1, Optional session As String = "") As Browser.Response
        ' Users is filled by position: ID, first name, surname.
        _site.Execute("INSERT INTO Users VALUES (@p0, 'John', 'Smith')", "jsmith" & id)
        ' ApprovalCount and Approved are left to the schema defaults, which the later checks
        ' expect to be 0.
        _site.Execute("INSERT INTO AccessRequests (AccessRequestID, UserID, PasswordListID, PasswordID, Permissions, AccessExpiresAt, Reason, ResetPasswordAccessExpires, NoApprovers) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 'On call', 1, @p6)",
            id, "jsmith" & id, listID, passwordID, permissions, expiresAt, noApprovers)
        ' session appends extra session values to the sign-in query, e.g. "&PassiveNode=True",
        ' while signing in as the approver.
        _browser.SignIn("AccessRequestID=" & id & session)
        Return _browser.Open()
    End Function

    ''' <summary>
    ''' Takes name, value, name, value and so on. A Nothing value is kept, and Click then leaves
    ''' that field out of the post.
    ''' </summary>
    Private Shared Function Changes(ParamArray pairs As String()) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            fields(pairs(i)) = pairs(i + 1)
        Next
        Return fields
    End Function

    <Fact>
    Public Sub OpenShowsAListRequest()
        ' PasswordID 0 is a request for the whole of list 1, 'Servers', which Site seeds with no
        ' image.
        Dim page = OpenRequest(1, 1, 0, "M", "2026-12-31 17:00:00")

        Assert.Equal(200, page.Status)
        Assert.Contains("<span id=""UserLabel"">John Smith (jsmith1)</span>", page.Body)
        Assert.Contains("<span id=""PasswordList"">\Infrastructure\Servers</span>&nbsp;<span id=""Description1"">Server logins</span>", page.Body)
        Assert.Matches("id=""PasswordListImage""[^>]*src=""../../images/bullet_key.png""", page.Body)
        Assert.Matches("value=""M"" checked=""checked""", page.Body)
        ' The stored '2026-12-31 17:00:00' is shown in the picker's format as '2026-12-31 05:00
        ' PM'.
        Assert.Matches("name=""AccessExpiresAt"" value=""2026-12-31 05:00 PM""", page.Body)
        Assert.Contains("(Leave blank for no specific end)", page.Body)
        Assert.Matches("name=""Reason""[^>]*>\s*On call</textarea>", page.Body)
        Assert.Contains("Administrator", page.Body)
        ' A list request renders neither the password title row nor the reset checkbox.
        Assert.DoesNotContain("PasswordTitleTR", page.Body)
        Assert.DoesNotContain("ResetPasswordAccessExpires", page.Body)
    End Sub

    <Fact>
    Public Sub ApproveGrantsTheListAndDeletesTheRequest()
        Dim page = OpenRequest(2, 1, 0, "M", session:="&MobileAccessPermissionsDefault=True")
        ' The user already holds 'M' on the list, so GrantListAccess takes its update branch. The
        ' later check expects 'V' and MobileAccess 1, from the session default, so the type and
        ' mobile flag are rewritten as well.
        _site.Execute("INSERT INTO PasswordListPermissions (PasswordListID, UserID, Permissions) VALUES (1, 'jsmith2', 'M')")

        ' The posted '2027-01-05 09:30 AM' is expected back as '2027-01-05 09:30:00' in the
        ' database.
        Dim answer = _browser.Click(page, "ApproveButton", Changes("AccessType", "V", "AccessExpiresAt", "2027-01-05 09:30 AM"))

        Assert.Equal(302, answer.Status)
        Assert.Equal(PendingList, answer.Location)
        Assert.Equal("V|2027-01-05 09:30:00|On call|1", _site.Scalar("SELECT Permissions || '|' || ExpiresAt || '|' || Reason || '|' || MobileAccess FROM PasswordListPermissions WHERE PasswordListID = 1 AND UserID = 'jsmith2'"))
        Assert.Null(_site.Scalar("SELECT 1 FROM AccessRequests WHERE AccessRequestID = 2"))
        Assert.Equal("Ann Approver (approver) approved 'View' to the Password List 'Servers' for John Smith (jsmith2).", _site.Scalar("SELECT Description FROM AuditTrail WHERE Activity = 'Access to Password List Approved' AND Description LIKE '%(jsmith2).'"))
    End Sub

    <Fact>
    Public Sub DenyHandsTheRequestToTheDenialPage()
        Dim page = OpenRequest(3, 1, 0, "V")

        Dim answer = _browser.Click(page, "DenyButton")

        Assert.Equal(302, answer.Status)
        Assert.Equal("/passwords/shared/accessrequestdenied.aspx?AccessRequestID=3", answer.Location)
        ' Deny only redirects, with the request ID in the query; the approval count stays 0.
        Assert.Equal("0", _site.Scalar("SELECT ApprovalCount FROM AccessRequests WHERE AccessRequestID = 3"))
    End Sub

    <Fact>
    Public Sub CancelGoesBackToThePendingRequests()
        Dim page = OpenRequest(4, 1, 0, "V")

        Dim answer = _browser.Click(page, "CancelButton")

        Assert.Equal(302, answer.Status)
        Assert.Equal(PendingList, answer.Location)
        Assert.Equal("0", _site.Scalar("SELECT ApprovalCount FROM AccessRequests WHERE AccessRequestID = 4"))
    End Sub

    <Fact>
    Public Sub APasswordRequestShowsItsTitleAndGrantsThePassword()
        ' PasswordID 10 is seeded by Site as 'db01 root', 'Database server', in list 1.
        Dim page = OpenRequest(5, 1, 10, "V")

        Assert.Contains("<span id=""Title"">db01 root</span>&nbsp;<span id=""Description2"">Database server</span>", page.Body)
        Assert.Contains("<span id=""Description1""></span>", page.Body)
        ' The Administrator option is offered only for list requests.
        Assert.DoesNotContain("Administrator", page.Body)
        Assert.Matches("id=""ResetPasswordAccessExpires""[^>]*checked=""checked""", page.Body)

        Dim answer = _browser.Click(page, "ApproveButton", Changes("AccessType", "M", "AccessExpiresAt", "2027-01-05 09:30 AM"))

        Assert.Equal(PendingList, answer.Location)
        ' The grant row carries the password's list ID, 1, and the reset flag set on the request.
        Assert.Equal("1|M|2027-01-05 09:30:00|1", _site.Scalar("SELECT PasswordListID || '|' || Permissions || '|' || ExpiresAt || '|' || ResetPasswordOnExpiry FROM PasswordPermissions WHERE PasswordID = 10 AND UserID = 'jsmith5'"))
        Assert.Null(_site.Scalar("SELECT 1 FROM AccessRequests WHERE AccessRequestID = 5"))
        Assert.Equal("Ann Approver (approver) approved 'Modify' to the Password 'db01 root' in Password List 'Servers' for John Smith (jsmith5).", _site.Scalar("SELECT Description FROM AuditTrail WHERE Activity = 'Access to Password Approved' AND PasswordID = 10 AND Description LIKE '%(jsmith5).'"))
    End Sub

    <Fact>
    Public Sub AListThatRequiresTimeBasedAccessMarksTheExpiryMandatory()
        ' Site seeds list 2 with the image 'firewall.png' and time-based access required.
        Dim page = OpenRequest(6, 2, 0, "V")

        Assert.Contains("<span id=""ExpiryDateLabel"" style=""font-weight:bold;"">(Mandatory for this Password List)</span>", page.Body)
        Assert.Matches("id=""PasswordListImage""[^>]*src=""../../images/lookupimages/firewall.png""", page.Body)
    End Sub

    <Fact>
    Public Sub OnAPassiveNodeApproveAndDenyAreDisabled()
        Dim page = OpenRequest(7, 1, 0, "V", session:="&PassiveNode=True")

        ' Web Forms marks a disabled control with the aspNetDisabled class and renders a disabled
        ' link button without an href.
        Assert.Matches("<a id=""ApproveButton"" class=""aspNetDisabled stLink2_Disabled"">", page.Body)
        Assert.Matches("<a id=""DenyButton"" class=""aspNetDisabled stLink2_Disabled"">", page.Body)
        Assert.Matches("<a id=""CancelButton"" class=""stLink2"" href=", page.Body)
    End Sub

    <Fact>
    Public Sub ARequestThatIsNotPendingIsNotFound()
        ' No request 999 exists, so the page finds no pending row and redirects.
        _browser.SignIn("AccessRequestID=999")

        Dim answer = _browser.Open()

        Assert.Equal(302, answer.Status)
        Assert.Equal("/error/recordnotfound.aspx", answer.Location)
    End Sub

    <Fact>
    Public Sub AnUnsignedBrowserSignsInFirstAndComesBack()
        _site.Execute("INSERT INTO Users VALUES ('jsmith9', 'John', 'Smith')")
        _site.Execute("INSERT INTO AccessRequests (AccessRequestID, UserID, PasswordListID, Permissions) VALUES (9, 'jsmith9', 1, 'V')")

        ' No session cookie yet, so the page sends the browser to sign in.
        Dim answer = _browser.Open()
        Assert.Equal(302, answer.Status)
        ' The return path is URL-encoded with lower-case hex, as HttpUtility.UrlEncode writes it.
        Assert.Equal("/signin.ashx?ReturnUrl=%2fpasswords%2fshared%2fprocessaccessrequest.aspx", answer.Location)

        ' The stub sign-in sets the session and redirects to the decoded ReturnUrl.
        answer = _browser.SignIn("AccessRequestID=9&ReturnUrl=" & Uri.EscapeDataString(PagePath))
        Assert.Equal(PagePath, answer.Location)
        Assert.Contains("John Smith (jsmith9)", _browser.Open().Body)
    End Sub

    ''' <summary>
    ''' Each row gives the request ID, the posted expiry, the posted access type (Nothing leaves it
    ''' out) and which alerts are expected. List 2 needs an expiry, and Permissions Nothing leaves
    ''' no type checked. Row 12 expects both alerts on one response, since each Alert call adds its
    ''' own script.
    ''' </summary>
    <Theory>
    <InlineData(10, "2027-01-05 09:30 AM", Nothing, False, True)>
    <InlineData(11, "", "V", True, False)>
    <InlineData(12, "", Nothing, True, True)>
    Public Sub ApproveChecksTheExpiryAndTheAccessTypeFirst(id As Integer, expiresAt As String, accessType As String, expiryAlert As Boolean, accessTypeAlert As Boolean)
        Dim page = OpenRequest(id, 2, 0, Nothing)

        Dim answer = _browser.Click(page, "ApproveButton", Changes("AccessExpiresAt", expiresAt, "AccessType", accessType))

        Assert.Equal(200, answer.Status)
        Assert.Equal(expiryAlert, answer.Body.Contains("alert(""You must specify an Expiration Date before proceeding."");"))
        Assert.Equal(accessTypeAlert, answer.Body.Contains("alert(""You must select what type of access you require before proceeding."");"))
        ' A refused approval never reaches the approval count.
        Assert.Equal("0", _site.Scalar("SELECT ApprovalCount FROM AccessRequests WHERE AccessRequestID = @p0", id))
    End Sub

    <Fact>
    Public Sub WithTwoApproversTheFirstApprovalOnlyCounts()
        Dim page = OpenRequest(13, 1, 0, "V", noApprovers:=2)

        ' No changes, so the form goes back as rendered, with type 'V' checked.
        _browser.Click(page, "ApproveButton")

        ' After one of two approvals the count is 1 and Approved stays 0, and no permission exists
        ' yet.
        Assert.Equal("1|0", _site.Scalar("SELECT ApprovalCount || '|' || Approved FROM AccessRequests WHERE AccessRequestID = 13"))
        Assert.Equal("approver", _site.Scalar("SELECT UserID FROM AccessRequestApprovals WHERE AccessRequestID = 13"))
        Assert.Null(_site.Scalar("SELECT 1 FROM PasswordListPermissions WHERE UserID = 'jsmith13'"))

        ' A second browser has its own cookies and so its own session, signed in as user 'second'.
        Dim second As New Browser(_site)
        second.Get("/signin.ashx?UserID=second&FirstName=Sam&Surname=Second&AccessRequestID=13")
        Dim answer = second.Click(second.Open(), "ApproveButton")

        Assert.Equal(PendingList, answer.Location)
        Assert.Equal("V", _site.Scalar("SELECT Permissions FROM PasswordListPermissions WHERE UserID = 'jsmith13'"))
        Assert.Null(_site.Scalar("SELECT 1 FROM AccessRequests WHERE AccessRequestID = 13"))
        ' Each of the two approvals leaves one audit entry.
        Assert.Equal("2", _site.Scalar("SELECT COUNT(*) FROM AuditTrail WHERE Description LIKE '%(jsmith13).'"))
    End Sub

    <Fact>
    Public Sub AStartDateOnlyFlagsTheRequestApproved()
        Dim page = OpenRequest(14, 1, 0, "V")

        ' With a start date the approval only flags the request; '08:00 PM' is stored as 20:00:00
        ' and no permission is granted.
        Dim answer = _browser.Click(page, "ApproveButton", Changes("AccessCommencesAt", "2027-02-01 08:00 PM"))

        Assert.Equal(PendingList, answer.Location)
        Assert.Equal("1|2027-02-01 20:00:00", _site.Scalar("SELECT Approved || '|' || AccessCommencesAt FROM AccessRequests WHERE AccessRequestID = 14"))
        Assert.Null(_site.Scalar("SELECT 1 FROM PasswordListPermissions WHERE UserID = 'jsmith14'"))
    End Sub

    <Fact>
    Public Sub ARequestProcessedMeanwhileShowsThePopup()
        Dim page = OpenRequest(15, 1, 0, "V")
        Dim other As New Browser(_site)
        other.Get("/signin.ashx?UserID=second&FirstName=Sam&Surname=Second&AccessRequestID=15")
        ' The other approver, needing no second approval, takes the request while this browser's
        ' page is still open.
        other.Click(other.Open(), "ApproveButton")

        ' This browser posts its stale form. The request row is gone, so the page answers 200 with
        ' a popup instead of redirecting.
        Dim answer = _browser.Click(page, "ApproveButton")

        Assert.Equal(200, answer.Status)
        Assert.Contains("displayPopupMessage('It appears the Access Request has just been processed by somebody else.');", answer.Body)
    End Sub

End Class
