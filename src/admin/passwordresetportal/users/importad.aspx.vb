' Import Users From Active Directory: searches the AD domains named in web.config for users and
' security groups and imports the chosen ones into the portal's user list (App_Data/users.xml).
Public Class admin_passwordresetportal_users_importad
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each control field is WithEvents so that the Handles clauses below can bind to its events.
    ''' </summary>
    Protected WithEvents litHead As Literal
    Protected WithEvents RadCodeBlock1 As Telerik.Web.UI.RadCodeBlock
    Protected WithEvents RadScriptManager1 As Telerik.Web.UI.RadScriptManager
    Protected WithEvents RadAjaxManager1 As Telerik.Web.UI.RadAjaxManager
    Protected WithEvents MainPanel As Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents Image2 As Image
    Protected WithEvents RadTabStrip1 As Telerik.Web.UI.RadTabStrip
    Protected WithEvents RadMultiPage1 As Telerik.Web.UI.RadMultiPage
    Protected WithEvents DetailsPage As Telerik.Web.UI.RadPageView
    Protected WithEvents Label9 As Label
    Protected WithEvents SearchTextBox As TextBox
    Protected WithEvents SearchButton As ImageButton
    Protected WithEvents ADDomainComboBox As Telerik.Web.UI.RadComboBox
    Protected WithEvents SearchForRadioButton As RadioButtonList
    Protected WithEvents VertSpacingImage1 As Image
    Protected WithEvents ViewDetailsButton As ImageButton
    ''' <summary>
    ''' Each result item's value is "domain|distinguishedName", for example "PORTAL|CN=Alice
    ''' Adams,...". It is built in SearchButton_Click and split on "|" by ViewDetailsButton_Click
    ''' and SaveButton_Click, so an item carries its own domain wherever it is moved.
    ''' </summary>
    Protected WithEvents SearchResultsListBox As Telerik.Web.UI.RadListBox
    Protected WithEvents AddButton As Telerik.Web.UI.RadButton
    Protected WithEvents RemoveButton As Telerik.Web.UI.RadButton
    Protected WithEvents AddNewUserListBox As Telerik.Web.UI.RadListBox
    Protected WithEvents StatusLabel As Label
    Protected WithEvents SaveButton As LinkButton
    Protected WithEvents CancelButton As LinkButton
    Protected WithEvents RadAjaxLoadingPanel1 As Telerik.Web.UI.RadAjaxLoadingPanel
    Protected WithEvents loadingImage1 As Image
    Protected WithEvents RadAjaxLoadingPanel2 As Telerik.Web.UI.RadAjaxLoadingPanel
    Protected WithEvents loadingImage2 As Image
    Protected WithEvents form1 As HtmlControls.HtmlForm

    Private Const NothingSelected As String = "Status: Please select an entry first."
    'The directory's user accounts that also meet the condition in {0}
    Private Const UserFilter As String = "(&(objectCategory=person)(objectClass=user){0})"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Items are filled only on the first request, because the drop-down keeps them in view
        ' state across postbacks and adding them again would list each domain twice. Each
        ' connection string name becomes a domain choice.
        If Not IsPostBack Then
            For Each domain As ConnectionStringSettings In ConfigurationManager.ConnectionStrings
                ADDomainComboBox.Items.Add(domain.Name)
            Next
        End If
    End Sub

    Protected Sub SearchButton_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles SearchButton.Click
        'Listboxes must be cleared in javascript and code behind
        SearchResultsListBox.Items.Clear()
        AddNewUserListBox.Items.Clear()
        Dim text = SearchTextBox.Text.Trim()
        If text = "" Then
            StatusLabel.Text = "Status: Please enter a search term."
            Return
        End If
        ' The search term is escaped before it goes into the filter, so a typed "*" or ")" is
        ' matched literally. For the text "a", match is (|(sAMAccountName=*a*)(displayName=*a*)),
        ' a substring test on either attribute.
        Dim match = String.Format("(|(sAMAccountName=*{0}*)(displayName=*{0}*))", FilterValue(text))
        Dim filter = String.Format(UserFilter, match)
        If SearchForRadioButton.SelectedValue = "Security Group" Then
            ' A group search replaces the user filter instead of adding to it. The bitwise-AND
            ' matching rule requires the 0x80000000 bit of groupType, which security groups have
            ' and distribution groups lack.
            filter = "(&(objectCategory=group)(groupType:1.2.840.113556.1.4.803:=2147483648)" & match & ")"
        End If
        Try
            For Each result As SearchResult In FindInDirectory(ADDomainComboBox.SelectedValue, filter)
                SearchResultsListBox.Items.Add(New ListItem(EntryText(result), ADDomainComboBox.SelectedValue & "|" & Attribute(result, "distinguishedName")))
            Next
            ' The kind in the message is the radio button's value, giving for example "Status: 5
            ' User(s) found."
            StatusLabel.Text = String.Format("Status: {0} {1}(s) found.", SearchResultsListBox.Items.Count, SearchForRadioButton.SelectedValue)
        Catch ex As Exception
            ' This also catches a domain name that has no connection string, so every failure ends
            ' up as a status line instead of an error page.
            StatusLabel.Text = DirectoryError(ADDomainComboBox.SelectedValue, ex)
        End Try
    End Sub

    'Results of the other kind or domain are stale
    Protected Sub SearchFor_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles SearchForRadioButton.SelectedIndexChanged, ADDomainComboBox.SelectedIndexChanged
        ViewDetailsButton.Enabled = (SearchForRadioButton.SelectedValue = "Security Group")
        ' Only the search results are cleared; pending imports carry their own domain in their
        ' value.
        SearchResultsListBox.Items.Clear()
    End Sub

    Protected Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        MoveSelectedItems(SearchResultsListBox, AddNewUserListBox)
    End Sub

    Protected Sub RemoveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveButton.Click
        MoveSelectedItems(AddNewUserListBox, SearchResultsListBox)
    End Sub

    Protected Sub ViewDetailsButton_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles ViewDetailsButton.Click
        ' SelectedItem is the lowest-index selected item, so with several selected only the first
        ' is shown.
        Dim group = SearchResultsListBox.SelectedItem
        If group Is Nothing Then
            StatusLabel.Text = NothingSelected
            Return
        End If
        Dim entry = group.Value.Split("|"c)
        Try
            ' memberOf matches direct members only, so a user who is in the group only through a
            ' nested group is not listed.
            Dim members = FindInDirectory(entry(0), String.Format(UserFilter, "(memberOf=" & FilterValue(entry(1)) & ")"))
            ' The group and member names are HTML-encoded because the label writes its Text
            ' unescaped.
            StatusLabel.Text = "Status: Members of " & Server.HtmlEncode(group.Text & ": " & String.Join(", ", members.Cast(Of SearchResult)().Select(AddressOf EntryText).OrderBy(Function(name) name)))
        Catch ex As Exception
            StatusLabel.Text = DirectoryError(entry(0), ex)
        End Try
    End Sub

    'A user is imported as itself, a security group as each user among its members
    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        If AddNewUserListBox.Items.Count = 0 Then
            StatusLabel.Text = "Status: There are no users to import."
            Return
        End If
        Dim userListPath = Server.MapPath("~/App_Data/users.xml")
        ' When the file is missing, the list starts as an empty Users root. Nothing is written to
        ' disk until every item has been searched.
        Dim users = If(File.Exists(userListPath), XDocument.Load(userListPath), <?xml version="1.0"?><Users/>)
        Dim imported = 0, existing = 0
        For Each item As ListItem In AddNewUserListBox.Items
            Dim entry = item.Value.Split("|"c)
            Dim found As SearchResultCollection
            Try
                ' One search handles both kinds of entry. A user entry matches its own
                ' distinguishedName, and a group entry matches every user whose memberOf names it.
                ' UserFilter keeps the group object itself out of the results.
                found = FindInDirectory(entry(0), String.Format(UserFilter, String.Format("(|(distinguishedName={0})(memberOf={0}))", FilterValue(entry(1)))))
            Catch ex As Exception
                StatusLabel.Text = DirectoryError(entry(0), ex)
                ' Returning here skips users.Save, so accounts found for earlier items are not
                ' written either. The pending list keeps its items, so the save can be retried.
                Return
            End Try
            For Each result As SearchResult In found
                Dim account = Attribute(result, "sAMAccountName")
                ' The domain is compared exactly and the account name case-insensitively. Elements
                ' added earlier in this same save are already in users.Root, so a user reached
                ' both directly and through a group is counted once as imported and once as
                ' existing.
                If users.Root.<User>.Any(Function(user) user.@Domain = entry(0) AndAlso String.Equals(user.@AccountName, account, StringComparison.OrdinalIgnoreCase)) Then
                    existing += 1
                Else
                    users.Root.Add(<User Domain=<%= entry(0) %> AccountName=<%= account %> DisplayName=<%= Attribute(result, "displayName") %> Email=<%= Attribute(result, "mail") %>/>)
                    imported += 1
                End If
            Next
        Next
        ' The directory is needed only on the very first save; when App_Data already exists, the
        ' call does nothing.
        Directory.CreateDirectory(Path.GetDirectoryName(userListPath))
        users.Save(userListPath)
        AddNewUserListBox.Items.Clear()
        StatusLabel.Text = String.Format("Status: {0} user(s) imported, {1} already in the user list.", imported, existing)
    End Sub

    Protected Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        SearchTextBox.Text = ""
        SearchResultsListBox.Items.Clear()
        AddNewUserListBox.Items.Clear()
        StatusLabel.Text = "Status: "
    End Sub

    Private Sub MoveSelectedItems(ByVal source As ListBox, ByVal target As ListBox)
        ' The selected items are copied with ToList first, because removing items while
        ' enumerating the collection itself would break the enumeration.
        Dim selected = source.Items.Cast(Of ListItem)().Where(Function(item) item.Selected).ToList()
        If selected.Count = 0 Then
            StatusLabel.Text = NothingSelected
            Return
        End If
        For Each item In selected
            source.Items.Remove(item)
            ' Clearing Selected makes the item arrive unselected, so a later move does not carry
            ' it straight back.
            item.Selected = False
            ' The target keeps at most one entry for each value.
            If target.Items.FindByValue(item.Value) Is Nothing Then target.Items.Add(item)
        Next
    End Sub

    'The domain's connection string holds its LDAP path and the service account to search with
    Private Shared Function FindInDirectory(ByVal domain As String, ByVal filter As String) As SearchResultCollection
        ' The connection string is parsed as key=value pairs with case-insensitive keys. A domain
        ' name with no connection string throws, and every caller catches that exception.
        Dim settings As New DbConnectionStringBuilder() With {.ConnectionString = ConfigurationManager.ConnectionStrings(domain).ConnectionString}
        Using root As New DirectoryEntry(CStr(settings("Path")), CStr(settings("User ID")), CStr(settings("Password"))),
              searcher As New DirectorySearcher(root, filter, {"sAMAccountName", "displayName", "mail", "distinguishedName"})
            Try
                ' Finally runs after FindAll has produced its collection and before the Using
                ' block disposes the searcher and root.
                Return searcher.FindAll()
            Finally
                'Mono's searcher closes a bound connection's socket before it aborts the thread that reads from it, and the
                'two race: the host crashes. Bound anonymously, the connection is closed after that thread has stopped.
                Dim connection = GetType(DirectorySearcher).GetField("_conn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(searcher)
                ' The field lookup uses ?., so on a runtime whose searcher has no _conn field the
                ' rebind is skipped. The connection is typed Object, so Connected and Bind are
                ' resolved late, at run time.
                If connection IsNot Nothing AndAlso connection.Connected Then connection.Bind("", "")
            End Try
        End Using
    End Function

    Private Shared Function Attribute(ByVal result As SearchResult, ByVal name As String) As String
        Dim values = result.Properties(name)
        ' A missing or empty attribute gives Nothing, and a multi-valued attribute gives its first
        ' value.
        Return If(values Is Nothing OrElse values.Count = 0, Nothing, CStr(values(0)))
    End Function

    Private Shared Function EntryText(ByVal result As SearchResult) As String
        Dim account = Attribute(result, "sAMAccountName")
        Dim displayName = Attribute(result, "displayName")
        ' This gives "Alice Adams (aadams)" for an entry with a display name, or just
        ' "Administrator" when the entry has none.
        Return If(displayName Is Nothing, account, displayName & " (" & account & ")")
    End Function

    Private Shared Function FilterValue(ByVal text As String) As String
        ' The backslash is escaped first so that the backslashes added by the later escapes are
        ' not doubled. For example, "a*(b)" becomes "a\2a\28b\29".
        Return text.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29")
    End Function

    Private Function DirectoryError(ByVal domain As String, ByVal ex As Exception) As String
        ' Only the exception message is HTML-encoded; the domain name comes from configuration.
        Return "Status: The " & domain & " directory could not be searched: " & Server.HtmlEncode(ex.Message)
    End Function
End Class
