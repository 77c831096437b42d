Imports Xunit

''' <summary>Expanding a folder on demand and refreshing the tree to a host, through the site.</summary>
Public Class OnDemandTests

    ''' <summary>The markup of the children that a client callback to the tree answers with.</summary>
    Private Shared Function Expand(browser As Site, page As String, folder As Integer) As String
        ' The tree is named in __CALLBACKID and the folder ID goes in __CALLBACKPARAM. The stub's
        ' RaiseCallbackEvent takes that ID as the value of the node being expanded.
        Dim answer As String = browser.PostBack(page, "__CALLBACKID", "RadTreeView1", "__CALLBACKPARAM", folder.ToString())
        ' Everything up to the first "|" is dropped. The rest, the children's list markup, is
        ' wrapped in a div with the tree's id, as the page renders it.
        Return "<div id=""RadTreeView1"">" & answer.Substring(answer.IndexOf("|"c) + 1) & "</div>"
    End Function

    <Fact>
    Public Sub ExpandingAFolderLoadsItsChildren()
        Site.Reset("HostsLoadOnDemand", "True")
        Dim servers As Integer = Site.Add(0, "Servers", True)
        Dim web As Integer = Site.Add(servers, "Web", True)
        Dim leaf As Integer = Site.Add(servers, "Host", False)
        Dim deep As Integer = Site.Add(web, "Deep", False)
        Dim browser As New Site()
        Dim page As String = browser.Get()

        ' Under load on demand the first page holds only the top level: the node valued "0" and
        ' Servers, but none of Servers' children.
        Assert.Equal({"0", servers.ToString()}, Site.Values(page))
        Assert.Equal("ServerSideCallBack", Site.Node(page, servers).@<data-expandmode>)
        Assert.Equal("0", Site.Selected(page))

        Dim children As String = Expand(browser, page, servers)
        Assert.Equal({web.ToString(), leaf.ToString()}, Site.Values(children))
        Assert.Equal("ServerSideCallBack", Site.Node(children, web).@<data-expandmode>)
        Assert.Null(Site.Node(children, leaf).@<data-expandmode>)
        Assert.Equal("False", Site.Node(children, leaf).@Folder)
        Assert.Contains("images/folder_i.png", Site.Node(children, web).ToString())

        Assert.Equal({deep.ToString()}, Site.Values(Expand(browser, page, web)))
        ' Expanding a host answers with an empty list.
        Assert.Empty(Site.Values(Expand(browser, page, deep)))
    End Sub

    <Fact>
    Public Sub RefreshingSelectsTheHostInTheWholeTree()
        Site.Reset()
        Dim folder As Integer = Site.Add(0, "Folder", True)
        Dim leaf As Integer = Site.Add(folder, "Host", False)
        Dim browser As New Site()

        ' A postback targeting RadAjaxManager1 raises its AjaxRequest event, with the leaf's ID as
        ' the argument.
        Dim page As String = browser.PostBack(browser.Get(), "__EVENTTARGET", "RadAjaxManager1", "__EVENTARGUMENT", leaf.ToString())

        ' Without load on demand, the refreshed page holds the folder and the leaf as well.
        Assert.Equal({"0", folder.ToString(), leaf.ToString()}, Site.Values(page))
        Assert.Equal(leaf.ToString(), Site.Selected(page))
    End Sub

    <Fact>
    Public Sub RefreshingUnderLoadOnDemandRefillsThePathToTheFolder()
        Site.Reset("HostsLoadOnDemand", "True")
        Dim top As Integer = Site.Add(0, "Top", True)
        Dim middle As Integer = Site.Add(top, "Middle", True)
        Dim folder As Integer = Site.Add(middle, "Folder", True)
        Dim leaf As Integer = Site.Add(folder, "Host", False)
        Site.Add(0, "Other", True)
        Site.Setting("FolderHostID", folder.ToString())
        Dim browser As New Site()

        Dim page As String = browser.PostBack(browser.Get(), "__EVENTTARGET", "RadAjaxManager1", "__EVENTARGUMENT", leaf.ToString())

        ' The path from the top down to the folder is filled back in. The folder hangs under
        ' Middle, and the leaf under the folder.
        Assert.Equal(middle.ToString(), Site.Parent(page, folder))
        Assert.Equal(folder.ToString(), Site.Parent(page, leaf))
        ' Here it is the folder that ends up selected, not the host.
        Assert.Equal(folder.ToString(), Site.Selected(page))
    End Sub

End Class
