Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>Showing the hosts tree, through the site as ./run.sh start runs it.</summary>
Public Class TreeTests

    <Fact>
    Public Sub ShowsTheFoldersAndHostsFromTheDatabase()
        Site.Reset()
        ' Propagate gives the folder_p icon, and expanded gives rtExpanded. Web sets neither, so
        ' it gets folder_i and stays collapsed.
        Dim servers As Integer = Site.Add(0, "Servers", True, propagate:=True, expanded:=True)
        Dim web As Integer = Site.Add(servers, "Web", True)
        ' With an empty title, the node's text is expected to be the host name.
        Dim named As Integer = Site.Add(web, "", False, "web01.example")
        Dim page As String = New Site().Get()

        Assert.Equal({"0", servers.ToString(), web.ToString(), named.ToString()}, Site.Values(page))
        Assert.Equal("Hosts Home", Site.Node(page, 0).Value)
        ' Top-level folders are not nested inside the root's li, so Parent finds no ancestor and
        ' returns "".
        Assert.Equal("", Site.Parent(page, servers))
        Assert.Equal(web.ToString(), Site.Parent(page, named))
        Assert.Equal("web01.example", Site.Node(page, named).Value)
        Assert.Contains("images/folder_p.png", Site.Node(page, servers).ToString())
        Assert.Contains("images/folder_i.png", Site.Node(page, web).ToString())
        Assert.Contains("images/black-hosts-16.png", Site.Node(page, named).ToString())
        Assert.Contains("rtExpanded", Site.Node(page, servers).@class)
        Assert.DoesNotContain("rtExpanded", Site.Node(page, web).@class)
        Assert.DoesNotContain("id=""EmptyWarning""", page)
        ' With no permalink or HostID setting, the root is selected.
        Assert.Equal("0", Site.Selected(page))
    End Sub

    <Fact>
    Public Sub AnEmptyTreeShowsTheRootAndTheGettingStartedText()
        Site.Reset()
        Dim page As String = New Site().Get()

        Assert.Equal({"0"}, Site.Values(page))
        Assert.Contains("id=""EmptyWarning""", page)
    End Sub

    <Fact>
    Public Sub TheRootLabelShowsTheNodeLimit()
        ' The limit of 2 against three folders: the label names the limit, and only the root plus
        ' two nodes are expected.
        Site.Reset("HostsNavTreeNodeLimit", "2")
        Site.Add(0, "A", True)
        Site.Add(0, "B", True)
        Site.Add(0, "C", True)
        Dim page As String = New Site().Get()

        Assert.Equal("Hosts Home (max 2 nodes)", Site.Node(page, 0).Value)
        Assert.Equal(3, Site.Values(page).Length)
    End Sub

    <Fact>
    Public Sub PermalinksSelectTheFolderOrTheRoot()
        ' The test expects the second folder added to the freshly created table to get HostID 2.
        Site.Reset("HostID", "2")
        Dim folder As Integer = Site.Add(0, "Permalinked", True)
        Site.Add(0, "Selected by HostID", True)
        Site.Setting("PermalinkHostID", folder.ToString())

        Assert.Equal("2", Site.Selected(New Site().Get()))
        ' ViewHostFolder selects the PermalinkHostID folder. ViewHost without it falls back to the
        ' root.
        Assert.Equal(folder.ToString(), Site.Selected(New Site().Get("?ViewHostFolder=true")))
        Assert.Equal("0", Site.Selected(New Site().Get("?ViewHost=true")))
    End Sub

    <Fact>
    Public Sub FolderPermissionsAllowDragAndDropExceptOnAPassiveNode()
        Site.Reset()
        Dim folder As Integer = Site.Add(0, "Folder", True)
        Dim page As String = New Site().Get()
        Assert.Contains("data-enabledraganddrop=""false""", page)
        Assert.Contains("var HostFolderPermissions = 'False'", page)

        Site.Grant("Hosts Folder Permissions")
        page = New Site().Get()
        Assert.Contains("data-enabledraganddrop=""true""", page)
        Assert.Contains("var HostFolderPermissions = 'True'", page)
        ' With the grant and no passive node, folders carry no data-allowdrag attribute at all.
        Assert.Null(Site.Node(page, folder).@<data-allowdrag>)

        ' PassiveNode is expected to turn drag and drop off despite the grant, and to mark each
        ' folder as not draggable.
        Site.Setting("PassiveNode", "True")
        page = New Site().Get()
        Assert.Contains("data-enabledraganddrop=""false""", page)
        Assert.Contains("data-enabledraganddropbetweennodes=""false""", page)
        Assert.Equal("false", Site.Node(page, folder).@<data-allowdrag>)
    End Sub

    <Fact>
    Public Sub ASiteFilterKeepsFoldersAndOnlyThatSitesHosts()
        ' The folder's SiteID of 3 does not filter it out. Only hosts are filtered, so "Theirs" is
        ' dropped.
        Site.Reset("RSL_SiteID", "7")
        Dim folder As Integer = Site.Add(0, "Folder", True, siteID:=3)
        Dim ours As Integer = Site.Add(folder, "Ours", False, siteID:=7)
        Site.Add(folder, "Theirs", False, siteID:=3)

        Assert.Equal({"0", folder.ToString(), ours.ToString()}, Site.Values(New Site().Get()))
    End Sub

    <Fact>
    Public Sub ASessionWithNoUserIsRefused()
        Site.Reset("UserID", "")
        Dim browser As New Site()
        browser.Get()
        ' Send records the status code, because the body alone does not show the refusal.
        Assert.Equal(Net.HttpStatusCode.Unauthorized, browser.Status)
    End Sub

    <Fact>
    Public Sub TheHeadScriptParses()
        Site.Reset()
        ' The apostrophe and quotes in PerformSearch check that the search text is escaped in the
        ' head script.
        Dim page As String = New Site().Get("?PerformSearch=it's%20""quoted""")
        ' Takes the first text/javascript block whose body starts with a // comment.
        Dim script As String = Regex.Match(page, "<script type=""text/javascript"">\s*//.*?</script>", RegexOptions.Singleline).Value
        Assert.Contains("function NavigateToHost(", script)
        ' The opening and closing tags are stripped, so node checks only the JavaScript.
        Assert.True(Site.Parses(script.Substring(script.IndexOf(">"c) + 1).Replace("</script>", "")))
    End Sub

End Class
