Imports Passwordstate
Imports Xunit

''' <summary>The data layer's rules that the jobs rest on, against the database.</summary>
Public Class DataLayerTests

    ''' <summary>
    ''' The IDs come back in the table's row order. Tests that compare with a fixed array therefore
    ''' also check the query's ORDER BY, while those that sort both sides check only which rows come
    ''' back.
    ''' </summary>
    Private Shared Function Ids(dt As DataTable) As Integer()
        Return dt.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("HostID"))).ToArray()
    End Function

    <Fact>
    Public Sub NavTreeFilterKeepsAllFoldersAndTheHostsWhoseTitleOrNameMatchInAnyCase()
        Site.Reset()
        Dim servers As Integer = Site.Add(0, "Servers", True)
        Dim web As Integer = Site.Add(servers, "Web", True)
        Dim byTitle As Integer = Site.Add(web, "Mail WEB gateway", False)
        Dim byName As Integer = Site.Add(web, "", False, "web02.example")
        Dim other As Integer = Site.Add(servers, "Database", False, "db01")

        ' Servers and Web are folders, so they stay whatever their names. byTitle matches "web"
        ' through lower(). byName has an empty Title, so the name CASE falls back to its host
        ' name, which contains "web". Database is neither a folder nor a match.
        Dim dt As DataTable = Host.QueryHostsNavTree("web", 0)
        Assert.Equal({servers, web, byTitle, byName}.OrderBy(Function(i) i), Ids(dt).OrderBy(Function(i) i))
        ' The path is built top down: "\Servers", then "\Web", then "\web02.example". The host
        ' name is used because the Title is empty.
        Assert.Equal("\Servers\Web\web02.example", dt.Select("HostID = " & byName)(0)("CombinedTreePath2"))
        ' With an empty filter, strpos of '' is 1 in PostgreSQL, so every row passes the name
        ' test. With no HostsLoadOnDemand setting, the COALESCE gives false and no level is cut,
        ' so all five rows come back.
        Assert.Equal(5, Host.QueryHostsNavTree("", 0).Rows.Count)
        Assert.Equal("\Servers\Database", Host.QueryHostsNavTree("", 0).Select("HostID = " & other)(0)("CombinedTreePath2"))
    End Sub

    <Fact>
    Public Sub NavTreeReturnsAtMostTheNodeLimit()
        Site.Reset()
        For i As Integer = 1 To 5
            Site.Add(0, "Host " & i, False)
        Next
        ' With a limit of 3 the query ends in LIMIT 3. A limit of 0 would give LIMIT NULL, which
        ' means no limit.
        Assert.Equal(3, Host.QueryHostsNavTree("", 3).Rows.Count)
    End Sub

    <Fact>
    Public Sub NavTreeUnderLoadOnDemandIsTheTopLevelUnlessFiltered()
        Site.Reset("HostsLoadOnDemand", "True")
        Dim servers As Integer = Site.Add(0, "Servers", True)
        Dim top As Integer = Site.Add(0, "Top host", False)
        Dim inner As Integer = Site.Add(servers, "Inner host", False)

        ' With load on demand and no filter, only rows with ParentHostID 0 are kept. Folder DESC
        ' puts the Servers folder ahead of the top host.
        Assert.Equal({servers, top}, Ids(Host.QueryHostsNavTree("", 0)))
        ' A non-empty filter lifts the top-level cut. Servers stays as a folder, Inner host
        ' matches, and Top host does not contain "inner".
        Assert.Equal({servers, inner}, Ids(Host.QueryHostsNavTree("inner", 0)))
    End Sub

    <Fact>
    Public Sub TemporaryFolderQueryReadsItsOwnTable()
        Site.Reset()
        Site.Add(0, "Kept host", False)
        Dim folder As Integer = Site.Add(0, "Imported", True, table:="HostsTemporaryFolder")
        Dim leaf As Integer = Site.Add(folder, "Kept in temporary", False, table:="HostsTemporaryFolder")
        Site.Add(folder, "Other", False, table:="HostsTemporaryFolder")

        Dim dt As DataTable = Host.QueryHostsNavTreeTemporaryFolder("kept", 0)
        ' Only the temporary table is read, so "Kept host" in Hosts is absent and "Other" fails
        ' the filter. The folder sorts first, so Rows(1) is the leaf.
        Assert.Equal({folder, leaf}, Ids(dt))
        Assert.Equal("\Imported\Kept in temporary", dt.Rows(1)("CombinedTreePath2"))
    End Sub

    <Fact>
    Public Sub FolderChildNodesAreTheDirectChildrenOnly()
        Site.Reset()
        Dim servers As Integer = Site.Add(0, "Servers", True)
        Dim web As Integer = Site.Add(servers, "Web", True)
        Dim leaf As Integer = Site.Add(servers, "Host", False)
        Site.Add(web, "Deep host", False)

        ' Folders sort first, so Web comes before Host. Deep host is a grandchild and is not
        ' returned.
        Assert.Equal({web, leaf}, Ids(Host.GetHostsFolderChildNodes(servers)))
        ' Nothing has the leaf as its parent, so no rows come back.
        Assert.Empty(Ids(Host.GetHostsFolderChildNodes(leaf)))
    End Sub

    <Fact>
    Public Sub TopLevelFolderStructureRunsFromTheTopDownToTheFolder()
        Site.Reset()
        Dim a As Integer = Site.Add(0, "A", True)
        Dim b As Integer = Site.Add(a, "B", True)
        Dim c As Integer = Site.Add(b, "C", True)
        Site.Add(0, "Elsewhere", True)

        ' The recursion starts at C with depth 0 and climbs through B and A. Ordering by depth
        ' DESC gives A, B, C.
        Assert.Equal({a, b, c}, Ids(Host.GetTopLevelFolderStructure(c)))
        ' The starting row must be a folder whose HostID equals the argument. None matches 0, so
        ' the recursion has nothing to climb from.
        Assert.Empty(Ids(Host.GetTopLevelFolderStructure(0)))
    End Sub

    <Fact>
    Public Sub FeatureAccessIsGrantedOnlyWhereAllowedForThatUser()
        Site.Reset()
        Site.Grant("Hosts Folder Permissions")
        Site.Execute("INSERT INTO ""FeatureAccess"" VALUES ('Record Remote Sessions', '1', false)")

        Assert.True(FeaturePermission.QueryFeaturesAccess("Hosts Folder Permissions", "1"))
        Assert.False(FeaturePermission.QueryFeaturesAccess("Hosts Folder Permissions", "2"))
        ' The row exists but its Allowed is false, so access is refused.
        Assert.False(FeaturePermission.QueryFeaturesAccess("Record Remote Sessions", "1"))
    End Sub

End Class
