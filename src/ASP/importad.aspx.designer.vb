Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class admin_passwordresetportal_users_importad_aspx
        Inherits Global.admin_passwordresetportal_users_importad

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/admin/passwordresetportal/users/importad.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/admin/passwordresetportal/users/importad.aspx"
                dependencies(1) = "~/admin/passwordresetportal/users/importad.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlStylesheetLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "~/App_Themes/stylesheet-8000.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTitle() As HtmlTitle
            Dim title As New HtmlTitle()
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim ctrl As New Literal()
            litHead = ctrl
            ctrl.ID = "litHead"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock1 = ctrl
            ctrl.ID = "RadCodeBlock1"
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderRadCodeBlock1))
            Return ctrl
        End Function

        Private Sub __RenderRadCodeBlock1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            __w.Write(vbCrLf & "   <script type=""text/javascript"">" & vbCrLf & "   function pageLoad() {" & vbCrLf & vbCrLf & "       //Give the RadComboBox focus - we need a delay for IE8 - seems to be a known issue" & vbCrLf & "       setTimeout(function () {" & vbCrLf & "           document.getElementById('")
            __w.Write(SearchTextBox.ClientID)
            __w.Write("').focus();" & vbCrLf & "       }, 1000);" & vbCrLf & "      " & vbCrLf & "    } " & vbCrLf & vbCrLf & vbCrLf & "       function showLoadingPanel(sender, eventArgs) {" & vbCrLf & "           //Listboxes must be cleared in javascript and code behind " & vbCrLf & "           var SearchResultsListBox = $find(""")
            __w.Write(SearchResultsListBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 0, 351, True)
            __w.Write(AddNewUserListBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 351, 359, True)
            __w.Write(SearchResultsListBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 710, 828, True)
            __w.Write(ADDomainComboBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 1538, 610, True)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<style type=""text/css"">" & vbCrLf & ".loadingImage" & vbCrLf & "{" & vbCrLf & "    float: left;" & vbCrLf & "    padding-top: 5px;" & vbCrLf & "    padding-left: 5px;" & vbCrLf & "}" & vbCrLf & ".style1" & vbCrLf & "    {" & vbCrLf & "        height: 17px;" & vbCrLf & "        width: 25px;" & vbCrLf & "    }" & vbCrLf & "</style>" & vbCrLf))
            Dim link As HtmlLink = __BuildControlStylesheetLink()
            parser.AddParsedSubObject(link)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8136.min.js""></script>" & vbCrLf))
            Dim title As HtmlTitle = __BuildControlTitle()
            parser.AddParsedSubObject(title)
            Dim headLiteral As Literal = __BuildControllitHead()
            parser.AddParsedSubObject(headLiteral)
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock = __BuildControlRadCodeBlock1()
            parser.AddParsedSubObject(codeBlock)
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ctrl.AsyncPostBackTimeout = 3600
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanelUpdated() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "MainPanel"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlMainPanelUpdatedControls(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated As Telerik.Web.UI.AjaxUpdatedControl = __BuildControlMainPanelUpdated()
            __ctrl.Add(updated)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanelSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "MainPanel"
            __BuildControlMainPanelUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxPanel1Updated() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "RadAjaxPanel1"
            updated.LoadingPanelID = "RadAjaxLoadingPanel1"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchTextBoxUpdatedControls(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated As Telerik.Web.UI.AjaxUpdatedControl = __BuildControlRadAjaxPanel1Updated()
            __ctrl.Add(updated)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchTextBoxSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SearchTextBox"
            __BuildControlSearchTextBoxUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchForUpdated() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "SearchForRadioButton"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlViewDetailsUpdated() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "ViewDetailsButton"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchForUpdatedControls(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim searchForUpdated As Telerik.Web.UI.AjaxUpdatedControl = __BuildControlSearchForUpdated()
            __ctrl.Add(searchForUpdated)
            Dim viewDetailsUpdated As Telerik.Web.UI.AjaxUpdatedControl = __BuildControlViewDetailsUpdated()
            __ctrl.Add(viewDetailsUpdated)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchForSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SearchForRadioButton"
            __BuildControlSearchForUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchResultsUpdated() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "SearchResultsListBox"
            updated.LoadingPanelID = "RadAjaxLoadingPanel1"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchButtonUpdatedControls(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated As Telerik.Web.UI.AjaxUpdatedControl = __BuildControlSearchResultsUpdated()
            __ctrl.Add(updated)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchButtonSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SearchButton"
            __BuildControlSearchButtonUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAddNewUserUpdated() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "AddNewUserListBox"
            updated.LoadingPanelID = "RadAjaxLoadingPanel1"
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlAddButtonUpdatedControls(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated As Telerik.Web.UI.AjaxUpdatedControl = __BuildControlAddNewUserUpdated()
            __ctrl.Add(updated)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAddButtonSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "AddButton"
            __BuildControlAddButtonUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSaveButtonUpdated() As Telerik.Web.UI.AjaxUpdatedControl
            Dim updated As New Telerik.Web.UI.AjaxUpdatedControl()
            updated.ControlID = "SaveButton"
            updated.LoadingPanelID = "RadAjaxLoadingPanel2"
            updated.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return updated
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSaveButtonUpdatedControls(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated As Telerik.Web.UI.AjaxUpdatedControl = __BuildControlSaveButtonUpdated()
            __ctrl.Add(updated)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSaveButtonSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SaveButton"
            __BuildControlSaveButtonUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlAjaxSettings(ByVal __ctrl As Telerik.Web.UI.AjaxSettingsCollection)
            Dim mainPanelSetting As Telerik.Web.UI.AjaxSetting = __BuildControlMainPanelSetting()
            __ctrl.Add(mainPanelSetting)
            Dim searchTextBoxSetting As Telerik.Web.UI.AjaxSetting = __BuildControlSearchTextBoxSetting()
            __ctrl.Add(searchTextBoxSetting)
            Dim searchForSetting As Telerik.Web.UI.AjaxSetting = __BuildControlSearchForSetting()
            __ctrl.Add(searchForSetting)
            Dim searchButtonSetting As Telerik.Web.UI.AjaxSetting = __BuildControlSearchButtonSetting()
            __ctrl.Add(searchButtonSetting)
            Dim addButtonSetting As Telerik.Web.UI.AjaxSetting = __BuildControlAddButtonSetting()
            __ctrl.Add(addButtonSetting)
            Dim saveButtonSetting As Telerik.Web.UI.AjaxSetting = __BuildControlSaveButtonSetting()
            __ctrl.Add(saveButtonSetting)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ctrl As New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxManager1"
            CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            __BuildControlAjaxSettings(ctrl.AjaxSettings)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim ctrl As New Image()
            Image2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/black-user-accounts-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUserDetailsTab() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "User Details"
            Return tab
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTabs(ByVal __ctrl As Telerik.Web.UI.RadTabCollection)
            Dim tab As Telerik.Web.UI.RadTab = __BuildControlUserDetailsTab()
            __ctrl.Add(tab)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadTabStrip1() As Telerik.Web.UI.RadTabStrip
            Dim ctrl As New Telerik.Web.UI.RadTabStrip()
            RadTabStrip1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadTabStrip1"
            ctrl.Orientation = Telerik.Web.UI.TabStripOrientation.HorizontalTop
            ctrl.Width = New Unit(697, UnitType.Pixel)
            ctrl.SelectedIndex = 0
            ctrl.MultiPageID = "RadMultiPage1"
            ctrl.Skin = "Metro"
            ctrl.CausesValidation = False
            __BuildControlTabs(ctrl.Tabs)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel9() As Label
            Dim ctrl As New Label()
            Label9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label9"
            ctrl.Text = "Search :"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchTextBox() As TextBox
            Dim ctrl As New TextBox()
            SearchTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SearchTextBox"
            ctrl.Width = New Unit(470, UnitType.Pixel)
            ctrl.MaxLength = 50
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeydown", "if (event.keyCode == 13) { document.getElementById('SearchButton').click(); return false; }")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchButton() As ImageButton
            Dim ctrl As New ImageButton()
            SearchButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SearchButton"
            ctrl.ImageUrl = "/images/search.gif"
            ctrl.OnClientClick = "showLoadingPanel(this);"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlADDomainComboBox() As Telerik.Web.UI.RadComboBox
            Dim ctrl As New Telerik.Web.UI.RadComboBox()
            ADDomainComboBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ADDomainComboBox"
            ctrl.Skin = "Metro"
            ctrl.Width = New Unit(475, UnitType.Pixel)
            ctrl.AutoPostBack = True
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUserItem() As ListItem
            Dim item As New ListItem()
            item.Selected = True
            item.Value = "User"
            item.Text = "User"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSecurityGroupItem() As ListItem
            Dim item As New ListItem()
            item.Value = "Security Group"
            item.Text = "Security Group"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchForItems(ByVal __ctrl As ListItemCollection)
            Dim userItem As ListItem = __BuildControlUserItem()
            __ctrl.Add(userItem)
            Dim groupItem As ListItem = __BuildControlSecurityGroupItem()
            __ctrl.Add(groupItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchForRadioButton() As RadioButtonList
            Dim ctrl As New RadioButtonList()
            SearchForRadioButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SearchForRadioButton"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ctrl.AutoPostBack = True
            __BuildControlSearchForItems(ctrl.Items)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlVertSpacingImage1() As Image
            Dim ctrl As New Image()
            VertSpacingImage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "VertSpacingImage1"
            ctrl.ImageUrl = "~/images/spacer.gif"
            ctrl.ImageAlign = ImageAlign.TextTop
            ctrl.Width = New Unit(0, UnitType.Pixel)
            ctrl.Height = New Unit(16, UnitType.Pixel)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlViewDetailsButton() As ImageButton
            Dim ctrl As New ImageButton()
            ViewDetailsButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ViewDetailsButton"
            ctrl.ImageUrl = "~/images/grey-view-members-16.png"
            ctrl.ImageAlign = ImageAlign.TextTop
            ctrl.AlternateText = "Click to view membership of the selected Security Group"
            ctrl.Width = New Unit(16, UnitType.Pixel)
            ctrl.Height = New Unit(16, UnitType.Pixel)
            ctrl.CausesValidation = False
            ctrl.OnClientClick = "return viewSecurityGroupMembership();"
            ctrl.Enabled = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 195px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchResultsListBox() As Telerik.Web.UI.RadListBox
            Dim ctrl As New Telerik.Web.UI.RadListBox()
            SearchResultsListBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SearchResultsListBox"
            ctrl.Height = New Unit(300, UnitType.Pixel)
            ctrl.Width = New Unit(300, UnitType.Pixel)
            ctrl.Skin = "Metro"
            ctrl.SelectionMode = Telerik.Web.UI.ListBoxSelectionMode.Multiple
            ctrl.Sort = Telerik.Web.UI.RadListBoxSort.Ascending
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAddButton() As Telerik.Web.UI.RadButton
            Dim ctrl As New Telerik.Web.UI.RadButton()
            AddButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AddButton"
            ctrl.Skin = "Metro"
            ctrl.Width = New Unit(24, UnitType.Pixel)
            ctrl.Height = New Unit(24, UnitType.Pixel)
            ctrl.Text = ">>"
            ctrl.OnClientClicked = "addButtonClick"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 5px; padding-left: 2px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRemoveButton() As Telerik.Web.UI.RadButton
            Dim ctrl As New Telerik.Web.UI.RadButton()
            RemoveButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RemoveButton"
            ctrl.Skin = "Metro"
            ctrl.Width = New Unit(24, UnitType.Pixel)
            ctrl.Height = New Unit(24, UnitType.Pixel)
            ctrl.Text = "<<"
            ctrl.ToolTip = "Remove the selected user(s)"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 5px; padding-left: 2px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAddNewUserListBox() As Telerik.Web.UI.RadListBox
            Dim ctrl As New Telerik.Web.UI.RadListBox()
            AddNewUserListBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AddNewUserListBox"
            ctrl.Height = New Unit(300, UnitType.Pixel)
            ctrl.Width = New Unit(300, UnitType.Pixel)
            ctrl.Skin = "Metro"
            ctrl.SelectionMode = Telerik.Web.UI.ListBoxSelectionMode.Multiple
            ctrl.Sort = Telerik.Web.UI.RadListBoxSort.Ascending
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDetailsPage() As Telerik.Web.UI.RadPageView
            Dim ctrl As New Telerik.Web.UI.RadPageView()
            DetailsPage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DetailsPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2148, 386, True))
            Dim searchLabel As Label = __BuildControlLabel9()
            parser.AddParsedSubObject(searchLabel)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;</td>" & vbCrLf & "                    <td>"))
            Dim searchBox As TextBox = __BuildControlSearchTextBox()
            parser.AddParsedSubObject(searchBox)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    <td>"))
            Dim searchImageButton As ImageButton = __BuildControlSearchButton()
            parser.AddParsedSubObject(searchImageButton)
            parser.AddParsedSubObject(New LiteralControl("<br />       " & vbCrLf & "                    </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td>AD Domain :</td>" & vbCrLf & "                        <td>" & vbCrLf & "                            "))
            Dim domainComboBox As Telerik.Web.UI.RadComboBox = __BuildControlADDomainComboBox()
            parser.AddParsedSubObject(domainComboBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2534, 258, True))
            Dim searchForList As RadioButtonList = __BuildControlSearchForRadioButton()
            parser.AddParsedSubObject(searchForList)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2792, 353, True))
            Dim spacingImage As Image = __BuildControlVertSpacingImage1()
            parser.AddParsedSubObject(spacingImage)
            Dim viewDetails As ImageButton = __BuildControlViewDetailsButton()
            parser.AddParsedSubObject(viewDetails)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3145, 341, True))
            Dim searchResults As Telerik.Web.UI.RadListBox = __BuildControlSearchResultsListBox()
            parser.AddParsedSubObject(searchResults)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf & "                            </td>" & vbCrLf & "                            <td class=""style1"">" & vbCrLf & "                            <div style=""text-align: center;"" >" & vbCrLf & "                                "))
            Dim addRadButton As Telerik.Web.UI.RadButton = __BuildControlAddButton()
            parser.AddParsedSubObject(addRadButton)
            parser.AddParsedSubObject(New LiteralControl("<br /><br />" & vbCrLf & "                                "))
            Dim removeRadButton As Telerik.Web.UI.RadButton = __BuildControlRemoveButton()
            parser.AddParsedSubObject(removeRadButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div></td>" & vbCrLf & "                            <td>" & vbCrLf & "                                    "))
            Dim newUserList As Telerik.Web.UI.RadListBox = __BuildControlAddNewUserListBox()
            parser.AddParsedSubObject(newUserList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </td>" & vbCrLf & "                </tr>" & vbCrLf & "                </table>" & vbCrLf & "                </td></tr>" & vbCrLf & "        </table>" & vbCrLf & "        </div>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadMultiPage1() As Telerik.Web.UI.RadMultiPage
            Dim ctrl As New Telerik.Web.UI.RadMultiPage()
            RadMultiPage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadMultiPage1"
            ctrl.SelectedIndex = 0
            ctrl.Width = New Unit(695, UnitType.Pixel)
            ctrl.CssClass = "multiPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        <!-- Beginning of Details Tab -->" & vbCrLf & "        "))
            Dim pageView As Telerik.Web.UI.RadPageView = __BuildControlDetailsPage()
            parser.AddParsedSubObject(pageView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <!-- End of Details Tab -->" & vbCrLf & vbCrLf & "      "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlStatusLabel() As Label
            Dim ctrl As New Label()
            StatusLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "StatusLabel"
            ctrl.Text = "Status: "
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSaveButton() As LinkButton
            Dim ctrl As New LinkButton()
            SaveButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveButton"
            ctrl.CssClass = "stLink2"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Save"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCancelButton() As LinkButton
            Dim ctrl As New LinkButton()
            CancelButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CancelButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Cancel"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlloadingImage1() As Image
            Dim ctrl As New Image()
            loadingImage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "loadingImage1"
            ctrl.ImageUrl = "~/images/loading.gif"
            ctrl.CssClass = "loadingImage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxLoadingPanel1() As Telerik.Web.UI.RadAjaxLoadingPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxLoadingPanel()
            RadAjaxLoadingPanel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxLoadingPanel1"
            ctrl.Width = New Unit(220, UnitType.Pixel)
            ctrl.Height = New Unit(300, UnitType.Pixel)
            Dim loadingImage As Image = __BuildControlloadingImage1()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(loadingImage)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlloadingImage2() As Image
            Dim ctrl As New Image()
            loadingImage2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "loadingImage2"
            ctrl.ImageUrl = "~/images/loading.gif"
            ctrl.CssClass = "loadingImage"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -3px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxLoadingPanel2() As Telerik.Web.UI.RadAjaxLoadingPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxLoadingPanel()
            RadAjaxLoadingPanel2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxLoadingPanel2"
            Dim loadingImage As Image = __BuildControlloadingImage2()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(loadingImage)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            ctrl.Width = New Unit(100, UnitType.Percentage)
            ctrl.Height = New Unit(100, UnitType.Percentage)
            ctrl.CssClass = "mainPanel"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">"))
            Dim titleImage As Image = __BuildControlImage2()
            parser.AddParsedSubObject(titleImage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3486, 273, True))
            Dim tabStrip As Telerik.Web.UI.RadTabStrip = __BuildControlRadTabStrip1()
            parser.AddParsedSubObject(tabStrip)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->" & vbCrLf & "    "))
            Dim multiPage As Telerik.Web.UI.RadMultiPage = __BuildControlRadMultiPage1()
            parser.AddParsedSubObject(multiPage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        " & vbCrLf & vbCrLf & "        <table style=""width: 700px; padding-top: 8px;"">" & vbCrLf & "            <tr><td><div style=""text-align: left"">"))
            Dim statusText As Label = __BuildControlStatusLabel()
            parser.AddParsedSubObject(statusText)
            parser.AddParsedSubObject(New LiteralControl("</div></td>" & vbCrLf & "            <td><div style=""text-align: right"">" & vbCrLf & "            "))
            Dim saveLink As LinkButton = __BuildControlSaveButton()
            parser.AddParsedSubObject(saveLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim cancelLink As LinkButton = __BuildControlCancelButton()
            parser.AddParsedSubObject(cancelLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "       </div>" & vbCrLf & "       " & vbCrLf & "       "))
            Dim loadingPanel1 As Telerik.Web.UI.RadAjaxLoadingPanel = __BuildControlRadAjaxLoadingPanel1()
            parser.AddParsedSubObject(loadingPanel1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       "))
            Dim loadingPanel2 As Telerik.Web.UI.RadAjaxLoadingPanel = __BuildControlRadAjaxLoadingPanel2()
            parser.AddParsedSubObject(loadingPanel2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       </div>" & vbCrLf & "       "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManager As Telerik.Web.UI.RadScriptManager = __BuildControlRadScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim ajaxManager As Telerik.Web.UI.RadAjaxManager = __BuildControlRadAjaxManager1()
            parser.AddParsedSubObject(ajaxManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        "))
            Dim ajaxPanel As Telerik.Web.UI.RadAjaxPanel = __BuildControlMainPanel()
            parser.AddParsedSubObject(ajaxPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_passwordresetportal_users_importad_aspx)
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = __BuildControlHead()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1065175853
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
