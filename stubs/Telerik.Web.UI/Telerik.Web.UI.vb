' Stand-in for Telerik.Web.UI, a commercial control suite that no package registry serves.
' It holds only the types and members that the import page calls, each doing its work through
' the nearest ASP.NET control. Telerik's client-side script framework is not rebuilt.
' ASP.NET checks event validation only for controls whose own class carries
' SupportsEventValidation, so the controls that take posted values carry it.
Namespace Telerik.Web.UI

    Public Enum TabStripOrientation
        HorizontalTop
    End Enum

    Public Enum ListBoxSelectionMode
        [Single]
        Multiple
    End Enum

    Public Enum RadListBoxSort
        None
        Ascending
    End Enum

    ' Renders its content through the render method that the page gives it.
    Public Class RadCodeBlock
        Inherits Control
    End Class

    ' An ASP.NET ScriptManager, so that the page's pageLoad runs.
    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property LoadingPanelID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection()
    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)
    End Class

    ' Keeps its settings; its AJAX requests are Telerik's client framework, so it renders nothing.
    Public Class RadAjaxManager
        Inherits WebControl

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection()

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ' Shows only during Telerik's AJAX requests, so it stays hidden.
    Public Class RadAjaxLoadingPanel
        Inherits Panel

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none")
        End Sub
    End Class

    Public Class RadTab
        Inherits Control

        Public Property Text As String
    End Class

    Public Class RadTabCollection
        Inherits List(Of RadTab)
    End Class

    ' Shows the text of its tabs.
    Public Class RadTabStrip
        Inherits WebControl

        Public Property Orientation As TabStripOrientation
        Public Property SelectedIndex As Integer
        Public Property MultiPageID As String
        Public Property Skin As String
        Public Property CausesValidation As Boolean
        Public ReadOnly Property Tabs As New RadTabCollection()

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For Each radTab In Tabs
                writer.RenderBeginTag(HtmlTextWriterTag.Span)
                writer.WriteEncodedText(radTab.Text)
                writer.RenderEndTag()
            Next
        End Sub
    End Class

    Public Class RadPageView
        Inherits Panel
    End Class

    ' Shows only its selected page view.
    Public Class RadMultiPage
        Inherits Panel

        Public Property SelectedIndex As Integer

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Dim index = 0
            For Each pageView In Controls.OfType(Of RadPageView)()
                pageView.Visible = (index = SelectedIndex)
                index += 1
            Next
        End Sub
    End Class

    <SupportsEventValidation>
    Public Class RadComboBox
        Inherits DropDownList

        Public Property Skin As String
    End Class

    ' A multi-select list box that applies its Sort to the items it shows.
    <SupportsEventValidation>
    Public Class RadListBox
        Inherits ListBox

        Public Property Skin As String
        Public Property Sort As RadListBoxSort

        Public Shadows Property SelectionMode As ListBoxSelectionMode
            Get
                Return CType(MyBase.SelectionMode, ListBoxSelectionMode)
            End Get
            Set(value As ListBoxSelectionMode)
                MyBase.SelectionMode = CType(value, ListSelectionMode)
            End Set
        End Property

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If Sort = RadListBoxSort.Ascending Then
                Dim sorted = Items.Cast(Of ListItem)().OrderBy(Function(item) item.Text, StringComparer.CurrentCultureIgnoreCase).ToArray()
                Items.Clear()
                Items.AddRange(sorted)
            End If
        End Sub
    End Class

    <SupportsEventValidation>
    Public Class RadButton
        Inherits Button

        Public Property Skin As String
        Public Property OnClientClicked As String
    End Class

End Namespace
