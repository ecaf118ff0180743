' Builds the server control tree for the access-request processing page. The tree has a head with
' stylesheets, scripts and code blocks, then a form with a script manager, an Ajax manager and an
' Ajax panel. The panel holds a one-tab details view (user, password list, title, access type,
' start and expiry pickers, reason, reset-on-expiry checkbox) and Approve, Deny and Cancel link
' buttons. FrameworkInitialize drives the build: it points the page at a shared string resource,
' then calls __BuildControlTree. That method calls each builder top-down and appends each returned
' child to its parent in document order, after which FrameworkInitialize registers file
' dependencies and turns on request validation. Builders for named controls also store the new
' control in the matching inherited field, which is how the base page reaches them, and most
' builders report their control to optional Browser Link trace helpers that are looked up once by
' reflection.
Imports System.Reflection
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page type served for processaccessrequest.aspx. It inherits its event code from
    ''' passwords_shared_processaccessrequest, and implementing IRequiresSessionState gives each
    ''' request read and write access to session state.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class passwords_shared_processaccessrequest_aspx
        Inherits Global.passwords_shared_processaccessrequest
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Set by the first constructor call once the string resource and file dependencies are
        ''' cached, so later instances skip that work and share the cached values.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Page string resource read once per type. FrameworkInitialize hands it to
        ''' SetStringResourcePointer so that __Render__control7 can copy slices of it with
        ''' WriteUTF8ResourceString.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the markup and code-behind paths, registered on every instance by
        ''' AddWrappedFileDependencies in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object
        ''' <summary>
        ''' The three tracing MethodInfo fields are resolved once, when the type's shared fields
        ''' initialize. Each holds Nothing when the helper type or method cannot be found, which
        ''' turns the matching wrapper into a no-op.
        ''' </summary>
        Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")
        ''' <summary>
        ''' Used only by __PageInspector_BeginRenderTracing, before each write in
        ''' __Render__control7.
        ''' </summary>
        Private Shared __PageInspector_BeginRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("BeginRenderTracing")
        ''' <summary>
        ''' Used only by __PageInspector_EndRenderTracing, after each write in __Render__control7.
        ''' </summary>
        Private Shared __PageInspector_EndRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("EndRenderTracing")

        ''' <summary>
        ''' Sets the page's app-relative path, fills the shared caches on the first construction
        ''' only, and raises the script timeout on every new instance.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/passwords/shared/processaccessrequest.aspx"
            ' ReadStringResource and GetWrappedFileDependencies run once per type. __initialized
            ' is set only after both return, so an exception leaves the flag False and the next
            ' instance tries again.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Two dependencies: the markup file and its code-behind file.
                Dim dependencies As String() = New String() {"~/passwords/shared/processaccessrequest.aspx", "~/passwords/shared/processaccessrequest.aspx.vb"}
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 works out to about 347 days
            ' (30000000 / 86400 ≈ 347.2). In effect this removes the request time limit for this
            ' page.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not wired up by name. The base page
        ''' must attach its handlers explicitly, for example with Handles clauses, or they never
        ''' run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Opening text of the document: blank lines, the HTML5 doctype and the html element with
        ''' the XHTML namespace. It is the first child added to the page, so the doctype is the
        ''' first markup in the response.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            ' The trailing True in the trace array is passed only for literal text controls;
            ' server controls such as links and labels pass False.
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 232, 68, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Looks up a static helper method by name on the Browser Link TraceHelpers type.
        ''' Type.GetType is called with throwOnError False, so a missing type yields Nothing instead
        ''' of an exception, and GetMethod likewise yields Nothing for an unknown name. Callers
        ''' treat Nothing as tracing disabled.
        ''' </summary>
        Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
            Dim helperType As Type = Type.GetType("Microsoft.WebTools.BrowserLink.Runtime.WebForms.TraceHelpers, Microsoft.WebTools.BrowserLink.Tracing, Version=16.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
            If helperType IsNot Nothing Then
                Return helperType.GetMethod(helperName)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Forwards the argument array to the cached SetTraceData method as a static call with a
        ''' Nothing target. When the helper was not found the call is skipped, so every builder can
        ''' call this unconditionally.
        ''' </summary>
        Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
            If __PageInspector_SetTraceDataMethod IsNot Nothing Then
                __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' Render-time counterpart to SetTraceData. __Render__control7 calls it immediately before
        ''' each chunk it writes and pairs it with __PageInspector_EndRenderTracing afterwards, so
        ''' the Begin and End calls must stay balanced around every write.
        ''' </summary>
        Private Sub __PageInspector_BeginRenderTracing(ByVal parameters As Object())
            If __PageInspector_BeginRenderTracingMethod IsNot Nothing Then
                __PageInspector_BeginRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' Closes the span opened by the last BeginRenderTracing call and receives only the writer.
        ''' Like the other wrappers, it does nothing when the helper method is absent.
        ''' </summary>
        Private Sub __PageInspector_EndRenderTracing(ByVal parameters As Object())
            If __PageInspector_EndRenderTracingMethod IsNot Nothing Then
                __PageInspector_EndRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' Stylesheet link for the head. The Href starts with ~, which HtmlLink resolves against
        ''' the application root at render time. rel and type go through IAttributeAccessor and
        ''' render as plain attributes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim __ctrl As New HtmlLink()
            __ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 340, 81, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Second stylesheet, appended right after the first. Its rules therefore come later in the
        ''' cascade and win ties against stylesheet-8000.css.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As New HtmlLink()
            __ctrl.Href = "~/App_Themes/Menu.Metro.css"
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 427, 76, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Script tags written as literal text, so their root-relative src values reach the browser
        ''' exactly as typed, with no ~ resolution. The jQuery tag precedes the second script, so it
        ''' loads first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""/App_JScript/jquery-1.12.4.min.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""/App_JScript/cs_library-8537.min.js""></script>" & vbCrLf & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 503, 182, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Empty title element; nothing in this tree gives it text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlTitle
            Dim __ctrl As New HtmlTitle()
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 685, 15, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Named Literal stored in litHead. It has no text here, so anything the base page assigns
        ''' to litHead.Text appears inside the head, after the title element.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim __ctrl As New Literal()
            litHead = __ctrl
            __ctrl.ID = "litHead"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 706, 43, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' RadCodeBlock whose content comes from a render delegate instead of child controls.
        ''' Because the delegate runs at render time, the URL it writes is computed per request,
        ''' after the code-behind has run.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As Telerik.Web.UI.RadCodeBlock
            Dim __ctrl As New Telerik.Web.UI.RadCodeBlock()
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control7))
            ' The code block gets no ID, so only RadCodeBlock1 below can be found by name.
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 755, 1030, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes three pieces in order: 361 bytes of the string resource starting at offset 0, the
        ''' URL of the Metro skin's action sprite, then 478 bytes starting at offset 361. The second
        ''' slice begins exactly where the first ends (0 + 361 = 361), so the resource text is split
        ''' around the URL with no gap or overlap. Changing either length means moving the other
        ''' offset to match.
        ''' </summary>
        Private Sub __Render__control7(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/processaccessrequest.aspx", 792, 361, True})
            Me.WriteUTF8ResourceString(__w, 0, 361, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/processaccessrequest.aspx", 1153, 131, False})
            ' GetWebResourceUrl resolves the sprite from the resources of the assembly that
            ' defines RadGrid. The URL therefore follows the assembly loaded at run time rather
            ' than a fixed path.
            __w.Write(Telerik.Web.SkinRegistrar.GetWebResourceUrl(Me.Page, GetType(Telerik.Web.UI.RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png"))
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/processaccessrequest.aspx", 1284, 478, True})
            Me.WriteUTF8ResourceString(__w, 361, 478, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
        End Sub

        ''' <summary>
        ''' Empty script element, the only child of RadCodeBlock1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & "        <script type=""text/javascript"">" & vbCrLf & vbCrLf & "</script>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1847, 60, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Named code block wrapping the empty script above; it is stored in RadCodeBlock1 so code
        ''' can reach it by that field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim __ctrl As New Telerik.Web.UI.RadCodeBlock()
            ' The field is assigned before the ID and children are set, so the field and the
            ' returned control are the same instance from the start.
            RadCodeBlock1 = __ctrl
            __ctrl.ID = "RadCodeBlock1"
            Dim literal As LiteralControl = Me.__BuildControl__control8()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(literal)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1791, 139, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the server-side head and fills it in a fixed order: site stylesheet, menu
        ''' stylesheet, script tags, title, litHead, the rendered code block and RadCodeBlock1. Each
        ''' child is built and then appended at once, so the AddParsedSubObject sequence is the
        ''' render order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim __ctrl As New HtmlHead("head")
            Head1 = __ctrl
            __ctrl.ID = "Head1"
            ' stylesheetLink is built before the parser reference is taken but is still the first
            ' child appended, below.
            Dim stylesheetLink As HtmlLink = Me.__BuildControl__control3()
            Dim menuLink As HtmlLink
            Dim scripts As LiteralControl
            Dim title As HtmlTitle
            Dim headLiteral As Literal
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock
            Dim codeBlock1 As Telerik.Web.UI.RadCodeBlock
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(stylesheetLink)
            menuLink = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(menuLink)
            scripts = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(scripts)
            title = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(title)
            headLiteral = Me.__BuildControllitHead()
            __parser.AddParsedSubObject(headLiteral)
            codeBlock = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(codeBlock)
            codeBlock1 = Me.__BuildControlRadCodeBlock1()
            __parser.AddParsedSubObject(codeBlock1)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 300, 1639, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As LiteralControl
            ' Opens the body element between the head and the form.
            Dim __ctrl As New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1939, 14, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As LiteralControl
            ' Whitespace that starts the form's children, kept as its own literal so the output
            ' spacing matches the markup.
            Dim __ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1985, 10, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Script manager, placed first inside the form, ahead of the Ajax manager and panel that
        ''' need one registered before them. AsyncPostBackTimeout is in seconds, so 3600 lets a
        ''' partial postback run for up to one hour.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim __ctrl As New Telerik.Web.UI.RadScriptManager()
            ' Stored in RadScriptManager1 so the base page can reach the manager by field.
            RadScriptManager1 = __ctrl
            __ctrl.ID = "RadScriptManager1"
            __ctrl.AsyncPostBackTimeout = 3600
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1995, 119, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2114, 10, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Update target RadGrid1, rendered inline when refreshed: UpdatePanelRenderMode.Inline
        ''' wraps it in a span rather than a div.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As Telerik.Web.UI.AjaxUpdatedControl
            Dim __ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ' ControlID is a string match on the target's ID, not a reference, so a typo or rename
            ' shows up only at run time.
            __ctrl.ControlID = "RadGrid1"
            __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the single RadGrid1 entry to the UpdatedControls collection passed in by the
        ''' caller; nothing is returned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = Me.__BuildControl__control15()
            __ctrl.Add(updatedControl)
        End Sub

        ''' <summary>
        ''' Ajax setting in which requests raised by RadAjaxManager1 itself refresh RadGrid1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As Telerik.Web.UI.AjaxSetting
            Dim __ctrl As New Telerik.Web.UI.AjaxSetting()
            ' The source is named by ID string, matching the ID given in
            ' __BuildControlRadAjaxManager1.
            __ctrl.AjaxControlID = "RadAjaxManager1"
            Me.__BuildControl__control14(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same RadGrid1 target as in __BuildControl__control15, but left at the default render
        ''' mode.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Telerik.Web.UI.AjaxUpdatedControl
            Dim __ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            __ctrl.ControlID = "RadGrid1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = Me.__BuildControl__control18()
            __ctrl.Add(updatedControl)
        End Sub

        ''' <summary>
        ''' Ajax setting in which RadGrid1 updates itself, so its own postbacks redraw the grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As Telerik.Web.UI.AjaxSetting
            Dim __ctrl As New Telerik.Web.UI.AjaxSetting()
            __ctrl.AjaxControlID = "RadGrid1"
            Me.__BuildControl__control17(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the two settings in order: manager-to-grid first, then grid-to-grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Telerik.Web.UI.AjaxSettingsCollection)
            Dim managerSetting As Telerik.Web.UI.AjaxSetting = Me.__BuildControl__control13()
            __ctrl.Add(managerSetting)
            Dim gridSetting As Telerik.Web.UI.AjaxSetting = Me.__BuildControl__control16()
            __ctrl.Add(gridSetting)
        End Sub

        ''' <summary>
        ''' Builds RadAjaxManager1 and loads its AjaxSettings. ApplyStyleSheetSkin runs before any
        ''' property is set, so theme skin values act as defaults that the explicit assignments
        ''' below override; the same order is used in every skinned builder here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim __ctrl As New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadAjaxManager1"
            ' Unlike on the script manager, the timeout is set here as the raw string "3600"
            ' through IAttributeAccessor rather than a typed property, so it lands in the
            ' control's attribute collection.
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__BuildControl__control12(__ctrl.AjaxSettings)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2124, 738, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As LiteralControl
            ' Opens outerPageContainer. Its closing div comes from __BuildControl__control59 after
            ' MainPanel, so the panel sits inside it.
            Dim __ctrl As New LiteralControl(vbCrLf & "        <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2862, 80, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As LiteralControl
            ' First child of MainPanel: opens innerPageContainer, paddingContainer and the title
            ' div. The title div is closed by __BuildControl__control21 and the other two by
            ' __BuildControl__control58, so these literals must change together.
            Dim __ctrl As New LiteralControl(vbCrLf & "                <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "                    <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "                        <div class=""title"">" & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3066, 250, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Title icon placed inside the title div; the Image control resolves the ~ path at render
        ''' time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim __ctrl As New Image()
            Image2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image2"
            __ctrl.ImageUrl = "~/images/black-request-access-16.png"
            __ctrl.ImageAlign = ImageAlign.Baseline
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3316, 110, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As LiteralControl
            ' Closes the title div after the icon, then draws the 350 px rule and the instruction
            ' text that come before the tab strip.
            Dim __ctrl As New LiteralControl("&nbsp;Process Access Request" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""line"" style=""width: 350px;""></div>" & vbCrLf & vbCrLf & "                        Below are the user's access request details. Please modify, approve or deny as appropriate." & vbCrLf & "                        <br /><br />" & vbCrLf & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3426, 317, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' The tab strip's only tab.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As Telerik.Web.UI.RadTab
            Dim __ctrl As New Telerik.Web.UI.RadTab()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Access Request Settings"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3993, 64, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds that one tab, so 0 is the only valid SelectedIndex for the strip.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As Telerik.Web.UI.RadTabCollection)
            Dim tab As Telerik.Web.UI.RadTab = Me.__BuildControl__control23()
            __ctrl.Add(tab)
        End Sub

        ''' <summary>
        ''' Tab strip linked to RadMultiPage1 through MultiPageID, a string match on the other
        ''' control's ID, so renaming RadMultiPage1 breaks the link without any build error.
        ''' SelectedIndex 0 here agrees with SelectedIndex 0 on the multipage and Selected on the
        ''' page view. CausesValidation False lets tab clicks post back without running validators.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadTabStrip1() As Telerik.Web.UI.RadTabStrip
            Dim __ctrl As New Telerik.Web.UI.RadTabStrip()
            RadTabStrip1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadTabStrip1"
            __ctrl.Orientation = Telerik.Web.UI.TabStripOrientation.HorizontalTop
            __ctrl.SelectedIndex = 0
            __ctrl.MultiPageID = "RadMultiPage1"
            __ctrl.Skin = "Metro"
            __ctrl.CausesValidation = False
            ' The 630 px width matches RadMultiPage1's width so the tabs line up with the page
            ' below.
            __ctrl.Width = New Unit(630.0R, UnitType.Pixel)
            Me.__BuildControl__control22(__ctrl.Tabs)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3743, 399, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As LiteralControl
            ' Carries an HTML comment that is sent to the browser with the page. The literal ends
            ' immediately before the multipage.
            Dim __ctrl As New LiteralControl(vbCrLf & "                        <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4142, 148, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As LiteralControl
            ' Leading whitespace inside the multipage, before its page view.
            Dim __ctrl As New LiteralControl(vbCrLf & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4399, 32, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As LiteralControl
            ' Opens a padded div and the details table, then starts the User row and leaves its
            ' value cell open for UserLabel.
            Dim __ctrl As New LiteralControl(vbCrLf & "                                <div style=""padding: 10px;"">" & vbCrLf & vbCrLf & "                                    <table cellpadding=""0"" cellspacing=""0"">" & vbCrLf & "                                     <tr>" & vbCrLf & "                                        <td style=""height: 25px; width: 130px; vertical-align: top;""><strong>User :</strong></td>" & vbCrLf & "                                        <td style=""vertical-align: top;"">" & vbCrLf & "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4524, 436, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Label for the requesting user. It has no text here, so any text comes from code using
        ''' the UserLabel field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUserLabel() As Label
            Dim __ctrl As New Label()
            UserLabel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "UserLabel"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4960, 53, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As LiteralControl
            ' Closes the User row and opens the Password List row up to its value cell.
            Dim __ctrl As New LiteralControl("</td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""height: 25px; width: 130px; vertical-align: top;""><strong>Password List :</strong></td>" & vbCrLf & "                                        <td style=""vertical-align: top;"">" & vbCrLf & "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5013, 351, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Icon shown before the password list name, with a zero-pixel border, a Style attribute
        ''' aligning it to the text top and an empty title attribute. No ImageUrl is set here, so
        ''' the source must come from code using the PasswordListImage field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPasswordListImage() As Image
            Dim __ctrl As New Image()
            PasswordListImage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "PasswordListImage"
            __ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("Style", "vertical-align: text-top;")
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("title", "")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5364, 122, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5486, 46, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Password list name label. It is followed in the same cell by a non-breaking space and
        ''' Description1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPasswordList() As Label
            Dim __ctrl As New Label()
            PasswordList = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "PasswordList"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5532, 56, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As LiteralControl
            Dim __ctrl As New LiteralControl("&nbsp;")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5588, 6, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Second label in the Password List cell, stored in Description1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDescription1() As Label
            Dim __ctrl As New Label()
            Description1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Description1"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5594, 56, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As LiteralControl
            ' Closes the Password List row. The next row is a server-side HtmlTableRow, not
            ' literal markup.
            Dim __ctrl As New LiteralControl("</td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5650, 86, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As LiteralControl
            Dim __ctrl As New LiteralControl("<strong>Password Title :</strong>")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5879, 33, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Label cell of the Password Title row, 120 px wide, holding the bold caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlTableCell
            Dim __ctrl As New HtmlTableCell("td")
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 25px; width: 120px; vertical-align: top;")
            Dim literal As LiteralControl = Me.__BuildControl__control33()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(literal)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5818, 99, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Label named Title for the password title, followed in its cell by a non-breaking space
        ''' and Description2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTitle() As Label
            Dim __ctrl As New Label()
            Title = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Title"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5992, 49, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As LiteralControl
            Dim __ctrl As New LiteralControl("&nbsp;")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6041, 6, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDescription2() As Label
            Dim __ctrl As New Label()
            Description2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Description2"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6047, 56, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Value cell of the Password Title row: Title, a non-breaking space, then Description2,
        ''' appended in that order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlTableCell
            Dim __ctrl As New HtmlTableCell("td")
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: top;")
            Dim titleLabel As Label = Me.__BuildControlTitle()
            Dim spacer As LiteralControl
            Dim descriptionLabel As Label
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(titleLabel)
            spacer = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(spacer)
            descriptionLabel = Me.__BuildControlDescription2()
            __parser.AddParsedSubObject(descriptionLabel)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5959, 149, False})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the label cell and then the value cell, giving this row the same two columns as the
        ''' literal rows around it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As HtmlTableCellCollection)
            Dim labelCell As HtmlTableCell = Me.__BuildControl__control32()
            __ctrl.Add(labelCell)
            Dim valueCell As HtmlTableCell = Me.__BuildControl__control34()
            __ctrl.Add(valueCell)
        End Sub

        ''' <summary>
        ''' The only row of the details table built as a server control with an ID. Storing it in
        ''' PasswordTitleTR lets code act on the whole row, such as changing its Visible property,
        ''' while the other rows are fixed text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPasswordTitleTR() As HtmlTableRow
            Dim __ctrl As New HtmlTableRow()
            PasswordTitleTR = __ctrl
            __ctrl.ID = "PasswordTitleTR"
            Me.__BuildControl__control31(__ctrl.Cells)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5736, 415, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As LiteralControl
            ' Opens the Access Type row, 30 px high, up to its value cell.
            Dim __ctrl As New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""height: 30px; width: 120px; vertical-align: top;""><strong>Access Type :</strong></td>" & vbCrLf & "                                        <td style=""vertical-align: top;"">" & vbCrLf & "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6151, 301, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' The list stores single letters while showing words: V for View here, M for Modify and A
        ''' for Administrator below. Code reading AccessType.SelectedValue therefore gets the
        ''' letter, not the word.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Value = "V"
            __ctrl.Text = "View"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Value = "M"
            __ctrl.Text = "Modify"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Value = "A"
            __ctrl.Text = "Administrator"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the items in the order View, Modify, Administrator, which is also their
        ''' left-to-right order under the horizontal layout.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As ListItemCollection)
            Dim viewItem As ListItem = Me.__BuildControl__control38()
            __ctrl.Add(viewItem)
            Dim modifyItem As ListItem = Me.__BuildControl__control39()
            __ctrl.Add(modifyItem)
            Dim administratorItem As ListItem = Me.__BuildControl__control40()
            __ctrl.Add(administratorItem)
        End Sub

        ''' <summary>
        ''' Horizontal radio list with no item marked selected here. The inline style uses a -10 px
        ''' left margin and zero padding, both marked !important so the theme cannot override them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAccessType() As RadioButtonList
            Dim __ctrl As New RadioButtonList()
            AccessType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "AccessType"
            __ctrl.RepeatDirection = RepeatDirection.Horizontal
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("style", "padding: 0px !important; margin-left: -10px !important;")
            Me.__BuildControl__control37(__ctrl.Items)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6452, 531, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As LiteralControl
            ' Closes the Access Type row and opens the Start Date row.
            Dim __ctrl As New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""height: 30px; width: 120px; vertical-align: top;""><strong>Start Date :</strong></td>" & vbCrLf & "                                        <td style=""vertical-align: top;"">" & vbCrLf & "                                             ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6983, 391, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Configures the start picker's text input. hh with tt means a 12-hour clock plus an AM/PM
        ''' designator, so 14:05 displays as 02:05 PM.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As Telerik.Web.UI.RadDateInput)
            __ctrl.ID = "DateInput1"
            __ctrl.DateFormat = "yyyy-MM-dd hh:mm tt"
        End Sub

        ''' <summary>
        ''' The DateInput formats and parses the typed value. The picker's value stays empty when
        ''' the field is left blank.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAccessCommencesAt() As Telerik.Web.UI.RadDateTimePicker
            Dim __ctrl As New Telerik.Web.UI.RadDateTimePicker()
            AccessCommencesAt = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "AccessCommencesAt"
            __ctrl.Width = New Unit(200.0R, UnitType.Pixel)
            __ctrl.Skin = "Metro"
            ' DateInput is a sub-object owned by the picker, so it is configured in place through
            ' __BuildControl__control42 rather than built and appended.
            Me.__BuildControl__control42(__ctrl.DateInput)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7374, 335, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As LiteralControl
            ' Hint text for a blank start, then closes that row and opens the Expiration Date row.
            Dim __ctrl As New LiteralControl(" (Leave blank for no specific start)   " & vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""height: 30px; width: 120px; vertical-align: top;""><strong>Expiration Date :</strong></td>" & vbCrLf & "                                        <td style=""vertical-align: top;"">" & vbCrLf & "                                             ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7709, 435, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same ID pattern and format as the start input, so both pickers display date and time
        ''' identically.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As Telerik.Web.UI.RadDateInput)
            __ctrl.ID = "DateInput2"
            __ctrl.DateFormat = "yyyy-MM-dd hh:mm tt"
        End Sub

        ''' <summary>
        ''' Expiry picker mirroring AccessCommencesAt in width, skin and date format. Its
        ''' blank-field hint is a separate label rather than literal text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAccessExpiresAt() As Telerik.Web.UI.RadDateTimePicker
            Dim __ctrl As New Telerik.Web.UI.RadDateTimePicker()
            AccessExpiresAt = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "AccessExpiresAt"
            __ctrl.Width = New Unit(200.0R, UnitType.Pixel)
            __ctrl.Skin = "Metro"
            Me.__BuildControl__control44(__ctrl.DateInput)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 8144, 333, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As LiteralControl
            Dim __ctrl As New LiteralControl(" ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 8477, 1, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike the start hint, which is fixed literal text, the expiry hint is a Label stored in
        ''' ExpiryDateLabel, so code can change or hide it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlExpiryDateLabel() As Label
            Dim __ctrl As New Label()
            ExpiryDateLabel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ExpiryDateLabel"
            __ctrl.Text = "(Leave blank for no specific end)"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 8478, 100, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As LiteralControl
            ' Closes the Expiration Date row and opens the Reason row. The asterisk is plain
            ' markup in the caption cell.
            Dim __ctrl As New LiteralControl("  " & vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""height: 30px; width: 120px; vertical-align: top;""><strong>Reason :</strong><span class=""requiredField"">*</span></td>" & vbCrLf & "                                        <td style=""vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 8578, 378, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Multi-line text box, 7 rows and 380 px wide; TextBoxMode.MultiLine makes it render as a
        ''' textarea.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlReason() As TextBox
            Dim __ctrl As New TextBox()
            Reason = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Reason"
            __ctrl.Rows = 7
            __ctrl.Width = New Unit(380.0R, UnitType.Pixel)
            __ctrl.TextMode = TextBoxMode.MultiLine
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 8956, 98, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As LiteralControl
            ' Closes the Reason row and the details table. The reset checkbox block follows
            ' outside the table but still inside the padded div.
            Dim __ctrl As New LiteralControl("</td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9054, 130, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & "                                         <br />" & vbCrLf & "                                         ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9267, 92, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unchecked by default. Its text places six non-breaking spaces (ChrW(160)) between
        ''' "Password" and "Generator", which widen the gap and keep the two words from wrapping
        ''' apart.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlResetPasswordAccessExpires() As CheckBox
            Dim __ctrl As New CheckBox()
            ResetPasswordAccessExpires = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ResetPasswordAccessExpires"
            __ctrl.Text = "Automatically generate new Password when this access expires (uses the Password List's Password " & New String(ChrW(160), 6) & "Generator options, and will execute any associated Password Reset Tasks if there are any)"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9359, 292, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As LiteralControl
            Dim __ctrl As New LiteralControl("<br /><br />" & vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9651, 50, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Div holding the checkbox between a line break and two trailing breaks, indented 10 px.
        ''' As a named server control stored in ResetPasswordAccessExpiresDIV, it can be hidden as a
        ''' unit along with its spacing.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlResetPasswordAccessExpiresDIV() As HtmlGenericControl
            Dim __ctrl As New HtmlGenericControl("div")
            ResetPasswordAccessExpiresDIV = __ctrl
            __ctrl.ID = "ResetPasswordAccessExpiresDIV"
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 10px;")
            Dim leading As LiteralControl = Me.__BuildControl__control48()
            Dim resetCheckBox As CheckBox
            Dim trailing As LiteralControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(leading)
            resetCheckBox = Me.__BuildControlResetPasswordAccessExpires()
            __parser.AddParsedSubObject(resetCheckBox)
            trailing = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(trailing)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9184, 523, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As LiteralControl
            ' Closes the padded div opened by __BuildControl__control26; it is the last child of
            ' the page view.
            Dim __ctrl As New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9707, 70, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the single page view with the details form. The locals are declared in one order
        ''' but appended in another, and only the AddParsedSubObject sequence matters. That sequence
        ''' must interleave literals and controls exactly as written, because each literal opens or
        ''' closes table markup around the control that follows it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAccessRequestView() As Telerik.Web.UI.RadPageView
            Dim __ctrl As New Telerik.Web.UI.RadPageView()
            AccessRequestView = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "AccessRequestView"
            ' Selected True together with SelectedIndex 0 on the multipage makes this view the one
            ' shown on first render; the white background is set directly on it.
            __ctrl.Selected = True
            __ctrl.BackColor = System.Drawing.Color.White
            Dim tableStart As LiteralControl = Me.__BuildControl__control26()
            Dim passwordTitleRow As HtmlTableRow
            Dim accessTypeStart As LiteralControl
            Dim accessTypeList As RadioButtonList
            Dim startDateStart As LiteralControl
            Dim commencesPicker As Telerik.Web.UI.RadDateTimePicker
            Dim expiryDateStart As LiteralControl
            Dim expiresPicker As Telerik.Web.UI.RadDateTimePicker
            Dim expirySpacer As LiteralControl
            Dim expiryLabel As Label
            Dim reasonStart As LiteralControl
            Dim userLabelControl As Label
            Dim reasonTextBox As TextBox
            Dim tableEnd As LiteralControl
            Dim resetDiv As HtmlGenericControl
            Dim viewEnd As LiteralControl
            Dim passwordListStart As LiteralControl
            Dim listImage As Image
            Dim listImageSpacer As LiteralControl
            Dim listLabel As Label
            Dim listSpacer As LiteralControl
            Dim listDescription As Label
            Dim passwordListEnd As LiteralControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(tableStart)
            userLabelControl = Me.__BuildControlUserLabel()
            __parser.AddParsedSubObject(userLabelControl)
            passwordListStart = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(passwordListStart)
            listImage = Me.__BuildControlPasswordListImage()
            __parser.AddParsedSubObject(listImage)
            listImageSpacer = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(listImageSpacer)
            listLabel = Me.__BuildControlPasswordList()
            __parser.AddParsedSubObject(listLabel)
            listSpacer = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(listSpacer)
            listDescription = Me.__BuildControlDescription1()
            __parser.AddParsedSubObject(listDescription)
            passwordListEnd = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(passwordListEnd)
            ' The Password Title row sits between two literals: the one before ends after a closed
            ' row and the one after opens a new tr. The server row therefore slots in as one
            ' complete table row.
            passwordTitleRow = Me.__BuildControlPasswordTitleTR()
            __parser.AddParsedSubObject(passwordTitleRow)
            accessTypeStart = Me.__BuildControl__control36()
            __parser.AddParsedSubObject(accessTypeStart)
            accessTypeList = Me.__BuildControlAccessType()
            __parser.AddParsedSubObject(accessTypeList)
            startDateStart = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(startDateStart)
            commencesPicker = Me.__BuildControlAccessCommencesAt()
            __parser.AddParsedSubObject(commencesPicker)
            expiryDateStart = Me.__BuildControl__control43()
            __parser.AddParsedSubObject(expiryDateStart)
            expiresPicker = Me.__BuildControlAccessExpiresAt()
            __parser.AddParsedSubObject(expiresPicker)
            expirySpacer = Me.__BuildControl__control45()
            __parser.AddParsedSubObject(expirySpacer)
            expiryLabel = Me.__BuildControlExpiryDateLabel()
            __parser.AddParsedSubObject(expiryLabel)
            reasonStart = Me.__BuildControl__control46()
            __parser.AddParsedSubObject(reasonStart)
            reasonTextBox = Me.__BuildControlReason()
            __parser.AddParsedSubObject(reasonTextBox)
            tableEnd = Me.__BuildControl__control47()
            __parser.AddParsedSubObject(tableEnd)
            resetDiv = Me.__BuildControlResetPasswordAccessExpiresDIV()
            __parser.AddParsedSubObject(resetDiv)
            viewEnd = Me.__BuildControl__control50()
            __parser.AddParsedSubObject(viewEnd)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4431, 5368, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9799, 26, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadMultiPage1() As Telerik.Web.UI.RadMultiPage
            ' Holds the one page view between whitespace literals. The ID must stay RadMultiPage1
            ' to match the tab strip's MultiPageID.
            Dim __ctrl As New Telerik.Web.UI.RadMultiPage()
            RadMultiPage1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadMultiPage1"
            __ctrl.SelectedIndex = 0
            Dim leading As LiteralControl
            Dim pageView As Telerik.Web.UI.RadPageView
            Dim trailing As LiteralControl
            Dim __parser As IParserAccessor
            __ctrl.Width = New Unit(630.0R, UnitType.Pixel)
            __ctrl.CssClass = "multiPage"
            leading = Me.__BuildControl__control25()
            __parser = __ctrl
            __parser.AddParsedSubObject(leading)
            pageView = Me.__BuildControlAccessRequestView()
            __parser.AddParsedSubObject(pageView)
            trailing = Me.__BuildControl__control51()
            __parser.AddParsedSubObject(trailing)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4290, 5558, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As LiteralControl
            ' Opens a 633 px table with a right-aligned cell that holds the three action links.
            Dim __ctrl As New LiteralControl(vbCrLf & vbCrLf & "                        <table border=""0"" style=""width: 633px; padding-top: 5px;"">" & vbCrLf & "                        <tr><td align=""right"">" & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 9848, 164, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As LiteralControl
            ' Caption of the approve link, added as its child content rather than through a Text
            ' property.
            Dim __ctrl As New LiteralControl("Approve Request")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10081, 15, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' CausesValidation keeps its default of True here, so approving runs page validation
        ''' first. Deny and Cancel set it to False.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlApproveButton() As LinkButton
            Dim __ctrl As New LinkButton()
            ApproveButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ApproveButton"
            __ctrl.CssClass = "stLink2"
            Dim caption As LiteralControl = Me.__BuildControl__control53()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(caption)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10012, 101, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As LiteralControl
            Dim __ctrl As New LiteralControl(vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10113, 30, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As LiteralControl
            Dim __ctrl As New LiteralControl("Deny Request")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10234, 12, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Posts back without running validators, so a denial goes through even when field input
        ''' would fail validation.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDenyButton() As LinkButton
            Dim __ctrl As New LinkButton()
            DenyButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DenyButton"
            __ctrl.CssClass = "stLink2"
            __ctrl.CausesValidation = False
            Dim caption As LiteralControl = Me.__BuildControl__control55()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(caption)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10143, 120, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As LiteralControl
            ' Whitespace between the Deny and Cancel links.
            Dim __ctrl As New LiteralControl("                            " & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10263, 58, True})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As LiteralControl
            Dim __ctrl As New LiteralControl("Cancel")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10414, 6, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Also skips validation. It shares the stLink2 class with the other two links, so all
        ''' three look alike.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlCancelButton() As LinkButton
            Dim __ctrl As New LinkButton()
            CancelButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "CancelButton"
            __ctrl.CssClass = "stLink2"
            __ctrl.CausesValidation = False
            Dim caption As LiteralControl = Me.__BuildControl__control57()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(caption)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10321, 116, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As LiteralControl
            ' Closes the button table, then the paddingContainer and innerPageContainer opened by
            ' __BuildControl__control20, making it the last child of MainPanel.
            Dim __ctrl As New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "            ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10437, 168, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Ajax panel wrapping all visible content: title, tab strip, multipage and the three
        ''' links. Because the buttons and tab strip sit inside it, their postbacks are handled as
        ''' partial updates of the panel rather than full page loads.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim __ctrl As New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MainPanel"
            Dim containerStart As LiteralControl
            Dim denyLink As LinkButton
            Dim denySpacer As LiteralControl
            Dim cancelLink As LinkButton
            Dim containerEnd As LiteralControl
            Dim titleImage As Image
            Dim introText As LiteralControl
            Dim tabStrip As Telerik.Web.UI.RadTabStrip
            Dim tabStripSpacer As LiteralControl
            Dim multiPage As Telerik.Web.UI.RadMultiPage
            Dim buttonsStart As LiteralControl
            Dim approveLink As LinkButton
            Dim approveSpacer As LiteralControl
            Dim __parser As IParserAccessor
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            __ctrl.Height = New Unit(100.0R, UnitType.Percentage)
            __ctrl.CssClass = "mainPanel"
            ' Overflow auto is set as a raw Style attribute, alongside the 100 % width and height
            ' above, so the panel scrolls instead of spilling when its content is larger.
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("Style", "overflow: auto;")
            containerStart = Me.__BuildControl__control20()
            __parser = __ctrl
            __parser.AddParsedSubObject(containerStart)
            titleImage = Me.__BuildControlImage2()
            __parser.AddParsedSubObject(titleImage)
            introText = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(introText)
            tabStrip = Me.__BuildControlRadTabStrip1()
            __parser.AddParsedSubObject(tabStrip)
            tabStripSpacer = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(tabStripSpacer)
            multiPage = Me.__BuildControlRadMultiPage1()
            __parser.AddParsedSubObject(multiPage)
            buttonsStart = Me.__BuildControl__control52()
            __parser.AddParsedSubObject(buttonsStart)
            approveLink = Me.__BuildControlApproveButton()
            __parser.AddParsedSubObject(approveLink)
            approveSpacer = Me.__BuildControl__control54()
            __parser.AddParsedSubObject(approveSpacer)
            denyLink = Me.__BuildControlDenyButton()
            __parser.AddParsedSubObject(denyLink)
            denySpacer = Me.__BuildControl__control56()
            __parser.AddParsedSubObject(denySpacer)
            cancelLink = Me.__BuildControlCancelButton()
            __parser.AddParsedSubObject(cancelLink)
            containerEnd = Me.__BuildControl__control58()
            __parser.AddParsedSubObject(containerEnd)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2942, 7686, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As LiteralControl
            ' Closes outerPageContainer after the panel, ending the form's content.
            Dim __ctrl As New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10628, 22, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Server form whose children are appended in dependency order: script manager first, Ajax
        ''' manager next, then the outer container and MainPanel. The Ajax controls need a script
        ''' manager registered before them, so moving it later in this sequence would break them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As New HtmlForm()
            form1 = __ctrl
            __ctrl.ID = "form1"
            Dim formStart As LiteralControl = Me.__BuildControl__control10()
            Dim scriptManager As Telerik.Web.UI.RadScriptManager
            Dim managerSpacer As LiteralControl
            Dim ajaxManager As Telerik.Web.UI.RadAjaxManager
            Dim panelStart As LiteralControl
            Dim panel As Telerik.Web.UI.RadAjaxPanel
            Dim formEnd As LiteralControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(formStart)
            scriptManager = Me.__BuildControlRadScriptManager1()
            __parser.AddParsedSubObject(scriptManager)
            managerSpacer = Me.__BuildControl__control11()
            __parser.AddParsedSubObject(managerSpacer)
            ajaxManager = Me.__BuildControlRadAjaxManager1()
            ' The Ajax manager comes after the script manager and before MainPanel, so its
            ' settings exist before the panel's content is built.
            __parser.AddParsedSubObject(ajaxManager)
            panelStart = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(panelStart)
            panel = Me.__BuildControlMainPanel()
            __parser.AddParsedSubObject(panel)
            formEnd = Me.__BuildControl__control59()
            __parser.AddParsedSubObject(formEnd)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1953, 8704, False})
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As LiteralControl
            ' Closes body and html; the last child of the page.
            Dim __ctrl As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10657, 20, True})
            Return __ctrl
        End Function

        ''' <summary>
        ''' Sets view-state encryption and culture before any child exists. It then appends the
        ''' doctype text, head, body-opening text, form and closing text to the page in that order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As passwords_shared_processaccessrequest_aspx)
            ' View state is always encrypted for this page, whatever individual controls request.
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            ' InitializeCulture is called before any child control is created, so culture settings
            ' made by the base page are in place for everything built afterwards.
            Me.InitializeCulture()
            Dim documentStart As LiteralControl = Me.__BuildControl__control2()
            Dim head As HtmlHead
            Dim bodyStart As LiteralControl
            Dim form As HtmlForm
            Dim documentEnd As LiteralControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(documentStart)
            head = Me.__BuildControlHead1()
            __parser.AddParsedSubObject(head)
            bodyStart = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(bodyStart)
            form = Me.__BuildControlform1()
            __parser.AddParsedSubObject(form)
            documentEnd = Me.__BuildControl__control60()
            __parser.AddParsedSubObject(documentEnd)
        End Sub

        ''' <summary>
        ''' Order matters here. The string resource pointer is set before the tree is built because
        ''' __Render__control7 later reads slices of that resource. Dependencies are added once the
        ''' tree exists, and ValidateInput comes last, turning on request validation so form, query
        ''' string and cookie values are checked when first read.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Offset 0 points at the start of the shared resource, which the fixed offsets in
            ' __Render__control7 are counted from.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed integer as the type's hash code instead of computing one at run time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1083787200
        End Function

        ''' <summary>
        ''' Delegates straight to the base ProcessRequest, which runs the page lifecycle. The
        ''' override adds no behaviour of its own.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
