' Stand-in for Telerik UI for ASP.NET AJAX, which no registry serves: only the types and members
' that the page calls, as plain Web Forms controls. Postbacks are full page postbacks.

<Assembly: WebResource("Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png", "image/png")>

Namespace Telerik.Web

    Public NotInheritable Class SkinRegistrar
        Public Shared Function GetWebResourceUrl(page As Page, type As Type, resourceName As String) As String
            Return page.ClientScript.GetWebResourceUrl(type, resourceName)
        End Function
    End Class

End Namespace

Namespace Telerik.Web.UI

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits Collection(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection()
    End Class

    Public Class AjaxSettingsCollection
        Inherits Collection(Of AjaxSetting)
    End Class

    Public Class RadAjaxManager
        Inherits Control
        Implements IAttributeAccessor

        Private ReadOnly _attributes As New Collections.Generic.Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private _alertCount As Integer

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection()

        Public Function GetAttribute(key As String) As String Implements IAttributeAccessor.GetAttribute
            Dim value As String = Nothing
            _attributes.TryGetValue(key, value)
            Return value
        End Function

        Public Sub SetAttribute(key As String, value As String) Implements IAttributeAccessor.SetAttribute
            _attributes(key) = value
        End Sub

        ' Each call adds its own startup script, so the browser shows one alert per call.
        Public Sub Alert(text As String)
            _alertCount += 1
            Page.ClientScript.RegisterStartupScript(GetType(RadAjaxManager), "RadAjaxManagerAlert" & _alertCount, "alert(" & HttpUtility.JavaScriptStringEncode(text, True) & ");", True)
        End Sub
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ' Renders its render delegate when one is set, else its children (Control.RenderChildren).
    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Enum TabStripOrientation
        HorizontalTop
    End Enum

    Public Class RadTab
        Inherits Control
        Public Property Text As String
    End Class

    Public Class RadTabCollection
        Inherits Collection(Of RadTab)
    End Class

    ''' <summary>
    ''' Tabs render as plain spans with no links or script, unlike Telerik's clickable tabs.
    ''' SelectedIndex, MultiPageID, Orientation, Skin and CausesValidation are only stored, so
    ''' clicking a tab switches nothing.
    ''' </summary>
    Public Class RadTabStrip
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public ReadOnly Property Tabs As New RadTabCollection()
        Public Property Orientation As TabStripOrientation
        Public Property SelectedIndex As Integer
        Public Property MultiPageID As String
        Public Property Skin As String
        Public Property CausesValidation As Boolean

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For Each tab As RadTab In Tabs
                writer.RenderBeginTag(HtmlTextWriterTag.Span)
                writer.WriteEncodedText(tab.Text)
                writer.RenderEndTag()
            Next
        End Sub
    End Class

    Public Class RadPageView
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub
        Public Property Selected As Boolean
    End Class

    ' Renders only the page view at SelectedIndex.
    Public Class RadMultiPage
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property SelectedIndex As Integer

        ''' <summary>
        ''' Telerik's RadMultiPage by default renders every page view and hides the unselected ones
        ''' in the browser. Here the others are left out of the HTML, and RadPageView.Selected is
        ''' ignored.
        ''' </summary>
        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim index As Integer = 0
            For Each child As Control In Controls
                If TypeOf child Is RadPageView Then
                    If index = SelectedIndex Then child.RenderControl(writer)
                    index += 1
                End If
            Next
        End Sub
    End Class

    Public Class RadDateInput
        Public Property ID As String
        Public Property DateFormat As String
    End Class

    ' A text input holding the date in DateInput.DateFormat; the posted text is read back with it.
    Public Class RadDatePicker
        Inherits WebControl
        Implements IPostBackDataHandler

        Private _selectedDate As Object

        Public Property Skin As String
        Public ReadOnly Property DateInput As New RadDateInput()

        ' Nothing when empty, else the DateTime; a database null empties it.
        Public Property DbSelectedDate As Object
            Get
                Return _selectedDate
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    _selectedDate = Nothing
                Else
                    _selectedDate = CDate(value)
                End If
            End Set
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Input
            End Get
        End Property

        ''' <summary>
        ''' Renders a single text input with no calendar popup, unlike Telerik's picker.
        ''' </summary>
        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "text")
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            If _selectedDate IsNot Nothing Then
                writer.AddAttribute(HtmlTextWriterAttribute.Value, CDate(_selectedDate).ToString(DateInput.DateFormat, CultureInfo.InvariantCulture))
            End If
            MyBase.AddAttributesToRender(writer)
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim parsed As DateTime
            If DateTime.TryParseExact(postCollection(postDataKey), DateInput.DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, parsed) Then
                _selectedDate = parsed
            Else
                _selectedDate = Nothing
            End If
            ' Returning False means no change event ever follows, whereas Telerik's picker raises
            ' SelectedDateChanged.
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub
    End Class

    Public Class RadDateTimePicker
        Inherits RadDatePicker
    End Class

    ' Only its type is used, to name the assembly that carries the skin sprite.
    Public Class RadGrid
    End Class

End Namespace
