' Tests of the import page as site.sh serves it, with the directory stand-ins of stubs/: each
' of the page's tasks is done as a browser does it, posting the page's form back with its view state.
Public Class ImportPageTests
    ''' <summary>
    ''' Every test needs the site already running at this address.
    ''' </summary>
    Private Const PageUrl As String = "http://127.0.0.1:8080/admin/passwordresetportal/users/importad.aspx"
    ''' <summary>
    ''' The path goes from the test binaries up to the repository's src/App_Data, the same file that
    ''' the page's Save writes.
    ''' </summary>
    Private Shared ReadOnly UserListPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/App_Data/users.xml")

    ' The page as a browser holds it: the last response and what its form posts back
    Private Class Browser
        Private ReadOnly client As New HttpClient()
        ''' <summary>
        ''' Html is replaced by every post; the regexes below read the form state from it.
        ''' </summary>
        Public Html As String

        Public Sub New()
            ' The first GET gives Post the hidden fields and view state that it must send back.
            Html = client.GetStringAsync(PageUrl).Result
        End Sub

        ' Posts the form: the given name/value pairs, then the form's other fields as they stand
        Public Function Post(ParamArray pairs As String()) As Browser
            Dim form As New List(Of KeyValuePair(Of String, String))
            ' The pairs alternate name and value, so they must come in even numbers. A name may
            ' repeat, which is how two list box entries get selected in one post.
            For i = 0 To pairs.Length - 1 Step 2
                form.Add(New KeyValuePair(Of String, String)(pairs(i), pairs(i + 1)))
            Next
            ' On a fresh page no option is marked selected, so "PORTAL", the first configured
            ' domain, is used as the fallback.
            Dim domain = Regex.Match(Html, "<option selected=""selected"" value=""(\w+)""")
            ' The hidden inputs carry __VIEWSTATE and __EVENTVALIDATION. The text box, domain and
            ' kind are added as they were rendered, and the text box value is decoded back to what
            ' a browser would post.
            Dim standing = Regex.Matches(Html, "<input type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)""").Cast(Of Match)().
                Select(Function(m) New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value)).Concat({
                New KeyValuePair(Of String, String)("SearchTextBox", Web.HttpUtility.HtmlDecode(Regex.Match(Html, "name=""SearchTextBox"" value=""([^""]*)""").Groups(1).Value)),
                New KeyValuePair(Of String, String)("ADDomainComboBox", If(domain.Success, domain.Groups(1).Value, "PORTAL")),
                New KeyValuePair(Of String, String)("SearchForRadioButton", Regex.Match(Html, "name=""SearchForRadioButton"" value=""([^""]*)"" checked").Groups(1).Value)})
            ' A given name replaces the standing field of the same name. List box selections are
            ' never carried over, so each post selects only the entries it names.
            form.AddRange(standing.Where(Function(field) Not form.Any(Function(given) given.Key = field.Key)))
            Html = client.PostAsync(PageUrl, New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
            Return Me
        End Function

        Public Function Search(ByVal text As String) As Browser
            ' An image button posts its click as name.x and name.y coordinates, which is how
            ' ASP.NET recognises it as the source of the Click.
            Return Post("SearchTextBox", text, "SearchButton.x", "1", "SearchButton.y", "1")
        End Function

        Public Function Choose(ByVal kind As String) As Browser
            ' The event target is the radio list's second item, and the posted kind differs from
            ' the rendered one, so the change event fires for either kind.
            Return Post("__EVENTTARGET", "SearchForRadioButton$1", "SearchForRadioButton", kind)
        End Function

        ' The entries of a list box, as (text, value)
        Public Function Entries(ByVal listBox As String) As List(Of (Text As String, Value As String))
            ' Singleline lets .*? run across lines, and the lazy match stops at this list's own
            ' closing tag.
            Dim list = Regex.Match(Html, "<select name=""" & listBox & """.*?</select>", RegexOptions.Singleline).Value
            ' The capture groups are swapped so that each tuple reads as (text, value). Both are
            ' decoded because the page encodes them.
            Return Regex.Matches(list, "<option value=""([^""]*)"">([^<]*)</option>").Cast(Of Match)().
                Select(Function(m) (Web.HttpUtility.HtmlDecode(m.Groups(2).Value), Web.HttpUtility.HtmlDecode(m.Groups(1).Value))).ToList()
        End Function

        Public Function Texts(ByVal listBox As String) As String()
            Return Entries(listBox).Select(Function(entry) entry.Text).ToArray()
        End Function

        Public Function Value(ByVal listBox As String, ByVal text As String) As String
            ' Single fails the test when the text is missing or appears more than once.
            Return Entries(listBox).Single(Function(entry) entry.Text = text).Value
        End Function

        Public ReadOnly Property Status As String
            Get
                ' The status is decoded because the page encodes directory text before showing it.
                Return Web.HttpUtility.HtmlDecode(Regex.Match(Html, "<span id=""StatusLabel"">(.*?)</span>").Groups(1).Value)
            End Get
        End Property

        Public ReadOnly Property ViewMembersEnabled As Boolean
            Get
                ' A disabled button renders a disabled attribute inside its input tag.
                Return Not Regex.Match(Html, "<input[^>]*name=""ViewDetailsButton""[^>]*>").Value.Contains("disabled")
            End Get
        End Property
    End Class

    <Fact>
    Public Sub OpenShowsTheFormWithTheConfiguredDomains()
        Dim page As New Browser()
        For Each part In {"Import Users From Active", "<span>User Details</span>", "name=""SearchTextBox""", "name=""SearchButton""",
                          "value=""User"" checked", "value=""Security Group""", "name=""SearchResultsListBox""", "name=""AddNewUserListBox""",
                          "value="">>"" id=""AddButton""", "value=""&lt;&lt;"" id=""RemoveButton""", "Save</a>", "Cancel</a>", "Status: </span>"}
            Assert.Contains(part, page.Html)
        Next
        ' The domains appear in the order of their connection strings.
        Assert.Equal({"PORTAL", "BRANCH"}, page.Texts("ADDomainComboBox"))
        Assert.False(page.ViewMembersEnabled)
    End Sub

    <Fact>
    Public Sub SearchListsMatchingUsersSortedAfterClearingBothLists()
        Dim page = New Browser().Search("a")
        ' The results come back sorted by display text, and "a" also matches account names such as
        ' svc-portal.
        Assert.Equal({"Administrator", "Alice Adams (aadams)", "Brian Baker (bbaker)", "Carol Clark (cclark)", "Portal Service (svc-portal)"}, page.Texts("SearchResultsListBox"))
        Assert.Equal("Status: 5 User(s) found.", page.Status)

        ' Alice is moved to the pending list first, so the next search shows that both lists are
        ' cleared. "CLARK" still finds cclark, because the directory matches without regard to
        ' case.
        page.Post("SearchResultsListBox", page.Value("SearchResultsListBox", "Alice Adams (aadams)"), "AddButton", ">>").Search("CLARK")
        Assert.Equal({"Carol Clark (cclark)"}, page.Texts("SearchResultsListBox"))
        Assert.Empty(page.Entries("AddNewUserListBox"))

        ' A blank term is trimmed to empty and rejected, but only after both lists have been
        ' cleared.
        page.Search(" ")
        Assert.Equal("Status: Please enter a search term.", page.Status)
        Assert.Empty(page.Entries("SearchResultsListBox"))
    End Sub

    <Fact>
    Public Sub SearchForSecurityGroupsLeavesOutDistributionGroups()
        Dim page = New Browser().Choose("Security Group").Search("helpdesk")
        ' A distribution group that also matches "helpdesk" is left out.
        Assert.Equal({"HelpdeskStaff"}, page.Texts("SearchResultsListBox"))
        Assert.Equal("Status: 1 Security Group(s) found.", page.Status)
    End Sub

    <Fact>
    Public Sub SwitchingKindClearsResultsAndEnablesViewMembersForGroups()
        Dim page = New Browser().Search("a").Choose("Security Group")
        Assert.True(page.ViewMembersEnabled)
        Assert.Empty(page.Entries("SearchResultsListBox"))
        ' Switching back to User disables View Members again and drops the group results.
        Assert.False(page.Search("helpdesk").Choose("User").ViewMembersEnabled)
        Assert.Empty(page.Entries("SearchResultsListBox"))
    End Sub

    <Fact>
    Public Sub ChangingDomainClearsResultsAndSearchesThatDomain()
        ' Posting the drop-down as the event target acts like its autopostback.
        Dim page = New Browser().Search("a").Post("__EVENTTARGET", "ADDomainComboBox", "ADDomainComboBox", "BRANCH")
        Assert.Empty(page.Entries("SearchResultsListBox"))
        Assert.Equal({"Kate Miller (kmiller)"}, page.Search("miller").Texts("SearchResultsListBox"))
    End Sub

    <Fact>
    Public Sub AddAndRemoveMoveTheSelectedEntries()
        Dim page = New Browser().Search("a")
        ' Naming the list box twice selects two entries in one post.
        page.Post("SearchResultsListBox", page.Value("SearchResultsListBox", "Alice Adams (aadams)"),
                  "SearchResultsListBox", page.Value("SearchResultsListBox", "Brian Baker (bbaker)"), "AddButton", ">>")
        Assert.Equal({"Alice Adams (aadams)", "Brian Baker (bbaker)"}, page.Texts("AddNewUserListBox"))
        Assert.Equal({"Administrator", "Carol Clark (cclark)", "Portal Service (svc-portal)"}, page.Texts("SearchResultsListBox"))

        page.Post("AddNewUserListBox", page.Value("AddNewUserListBox", "Brian Baker (bbaker)"), "RemoveButton", "<<")
        Assert.Equal({"Alice Adams (aadams)"}, page.Texts("AddNewUserListBox"))
        Assert.Contains("Brian Baker (bbaker)", page.Texts("SearchResultsListBox"))

        ' Nothing is selected here, so nothing moves and the list keeps Alice.
        Assert.Equal("Status: Please select an entry first.", page.Post("RemoveButton", "<<").Status)
        Assert.Equal({"Alice Adams (aadams)"}, page.Texts("AddNewUserListBox"))
    End Sub

    <Fact>
    Public Sub ViewMembersShowsTheMembersOfTheSelectedGroup()
        Dim page = New Browser().Choose("Security Group").Search("helpdesk")
        Assert.Contains("function viewSecurityGroupMembership()", page.Html)
        ' The selected group's value gives the domain and distinguished name that the member
        ' search uses.
        page.Post("SearchResultsListBox", page.Value("SearchResultsListBox", "HelpdeskStaff"), "ViewDetailsButton.x", "1", "ViewDetailsButton.y", "1")
        Assert.Equal("Status: Members of HelpdeskStaff: Alice Adams (aadams), Carol Clark (cclark)", page.Status)
    End Sub

    <Fact>
    Public Sub SaveImportsUsersAndGroupMembersOnce()
        ' Deleting the file makes the counts start from an empty user list.
        IO.File.Delete(UserListPath)
        Dim page = New Browser().Search("adams")
        ' A link button posts back through __EVENTTARGET rather than a named field.
        page.Post("SearchResultsListBox", page.Value("SearchResultsListBox", "Alice Adams (aadams)"), "AddButton", ">>").Post("__EVENTTARGET", "SaveButton")
        Assert.Equal("Status: 1 user(s) imported, 0 already in the user list.", page.Status)
        Assert.Empty(page.Entries("AddNewUserListBox"))

        page.Choose("Security Group").Search("helpdesk")
        page.Post("SearchResultsListBox", page.Value("SearchResultsListBox", "HelpdeskStaff"), "AddButton", ">>").Post("__EVENTTARGET", "SaveButton")
        ' HelpdeskStaff's members are Alice and Carol, and Alice is already in the list from the
        ' first save.
        Assert.Equal("Status: 1 user(s) imported, 1 already in the user list.", page.Status)
        Dim users = XDocument.Load(UserListPath).Root.<User>.Select(Function(user) String.Join("/", user.@Domain, user.@AccountName, user.@DisplayName, user.@Email))
        Assert.Equal({"PORTAL/aadams/Alice Adams/alice.adams@portal.test", "PORTAL/cclark/Carol Clark/carol.clark@portal.test"}, users)

        ' The successful save emptied the pending list, so saving again has nothing to import.
        Assert.Equal("Status: There are no users to import.", page.Post("__EVENTTARGET", "SaveButton").Status)
    End Sub

    <Fact>
    Public Sub CancelDiscardsThePendingImport()
        Dim page = New Browser().Search("a")
        page.Post("SearchResultsListBox", page.Value("SearchResultsListBox", "Alice Adams (aadams)"), "AddButton", ">>").Post("__EVENTTARGET", "CancelButton")
        Assert.Empty(page.Entries("SearchResultsListBox"))
        Assert.Empty(page.Entries("AddNewUserListBox"))
        Assert.Equal("Status: ", page.Status)
        ' A cleared text box renders with no value attribute at all.
        Assert.DoesNotContain("name=""SearchTextBox"" value=", page.Html)
    End Sub

    <Fact>
    Public Sub ARefusingDirectoryIsReportedInStatus()
        ' Disabling the BRANCH service account makes that directory refuse the search's bind. The
        ' Finally re-enables it so that other tests can still search BRANCH.
        Dim serviceAccount = Sub(action As String) Process.Start("samba-tool", "user " & action & " svc-portal -s /tmp/portal-ad/branch/etc/smb.conf").WaitForExit()
        serviceAccount("disable")
        Try
            Dim page = New Browser().Post("__EVENTTARGET", "ADDomainComboBox", "ADDomainComboBox", "BRANCH").Search("a")
            Assert.StartsWith("Status: The BRANCH directory could not be searched: ", page.Status)
            Assert.Empty(page.Entries("SearchResultsListBox"))
        Finally
            serviceAccount("enable")
        End Try
    End Sub
End Class
