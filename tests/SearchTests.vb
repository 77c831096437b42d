Imports System.Text.RegularExpressions
Imports Passwordstate
Imports Xunit

''' <summary>Searching the hosts and clearing the search, through the site.</summary>
Public Class SearchTests

    ''' <summary>
    ''' Posts the page back as a change event of RadComboBox1 with the term as its text. PostBack
    ''' copies the hidden fields from the page it is given, so that page must be the one just
    ''' fetched by this same browser.
    ''' </summary>
    Private Shared Function Search(browser As Site, page As String, term As String) As String
        Return browser.PostBack(page, "__EVENTTARGET", "RadComboBox1", "RadComboBox1", term)
    End Function

    Private Shared Function StartupScript(page As String) As String
        ' Finds the NavigateToHost call with its hex ID and quoted title. The title pattern lets
        ' backslash escapes through, so an escaped quote does not end the match. With no call on
        ' the page, Match.Value is "", which is what the tests check for.
        Return Regex.Match(page, "NavigateToHost\('[0-9a-f]*', '(\\.|[^'\\])*'\);").Value
    End Function

    <Fact>
    Public Sub SearchingShowsTheMatchingHostsInTheirFoldersOnly()
        ' Each test rebuilds the shared database, because the tests run one at a time against one
        ' site.
        Site.Reset()
        Dim servers As Integer = Site.Add(0, "Servers", True)
        Dim web As Integer = Site.Add(servers, "Web", True)
        ' This host has an empty title, so only its host name, in capitals, holds "web". The
        ' search is expected to match it anyway.
        Dim first As Integer = Site.Add(web, "", False, "WEB01.example")
        Dim second As Integer = Site.Add(servers, "Intranet web", False)
        ' "Database" and the empty "Mail" folder do not contain the term and are expected to be
        ' pruned.
        Site.Add(servers, "Database", False)
        Site.Add(servers, "Mail", True)
        Dim browser As New Site()

        Dim page As String = Search(browser, browser.Get(), "web")

        ' The expected order is document order: Web's subtree comes before the host "Intranet
        ' web", which sits directly under Servers.
        Assert.Equal({"0", servers.ToString(), web.ToString(), first.ToString(), second.ToString()}, Site.Values(page))
        ' The folder on the path to a match is expected to be expanded, so the match is visible.
        Assert.Contains("rtExpanded", Site.Node(page, web).@class)
        Assert.Contains("id=""EraseButton""", page)
        ' With two matches and no RSL_HostID setting, no host is opened.
        Assert.Equal("", StartupScript(page))
    End Sub

    <Fact>
    Public Sub ClearingTheSearchShowsTheWholeTreeAgain()
        Site.Reset()
        Dim folder As Integer = Site.Add(0, "Folder", True)
        Site.Add(folder, "Alpha", False)
        Site.Add(folder, "Beta", False)
        Dim browser As New Site()
        Dim page As String = Search(browser, browser.Get(), "alpha")
        ' Three values: the root, Folder and Alpha.
        Assert.Equal(3, Site.Values(page).Length)

        ' A click on an image input is posted as name.x and name.y coordinates. The box still
        ' holds "alpha", so the erase must override it.
        page = browser.PostBack(page, "RadComboBox1", "alpha", "EraseButton.x", "4", "EraseButton.y", "4")

        ' Four values: the root, Folder, Alpha and Beta again.
        Assert.Equal(4, Site.Values(page).Length)
        Assert.DoesNotContain("id=""EraseButton""", page)
        Assert.DoesNotContain("value=""alpha""", page)
    End Sub

    <Fact>
    Public Sub PruningKeepsFoldersWhoseNameOrPathMatches()
        Site.Reset()
        Dim prod As Integer = Site.Add(0, "Prod", True)
        Dim inner As Integer = Site.Add(prod, "Inner", True)
        ' This folder has no children, but its own name matches, so it is kept. "Unrelated"
        ' matches neither by name nor by path.
        Dim emptyMatch As Integer = Site.Add(0, "Empty prod folder", True)
        Site.Add(0, "Unrelated", True)
        Dim browser As New Site()

        Dim page As String = Search(browser, browser.Get(), "prod")

        ' Inner is kept because its path, Prod/Inner, contains the term. The expected order puts
        ' emptyMatch before prod, so it is not insertion order.
        Assert.Equal({"0", emptyMatch.ToString(), prod.ToString(), inner.ToString()}, Site.Values(page))
    End Sub

    <Fact>
    Public Sub ASingleMatchIsSelectedAndOpened()
        Site.Reset()
        Site.Add(0, "Other", False)
        ' The apostrophe, double quotes and closing script tag check how the title is escaped
        ' inside the startup script.
        Dim match As Integer = Site.Add(0, "O'Brien ""box"" </script>", False)
        Dim browser As New Site()

        Dim page As String = browser.PostBack(browser.Get(), "RadComboBox1", "brien", "SearchButton.x", "2", "SearchButton.y", "2")

        Assert.Equal(match.ToString(), Site.Selected(page))
        Dim script As String = StartupScript(page)
        ' Only the prefix up to the title's first letter is compared. The escaping of the rest is
        ' checked by Parses.
        Assert.StartsWith("NavigateToHost('" & Crypto.XOREncryption("9119", match.ToString()) & "', 'O", script)
        ' Needs node on the PATH. A broken escape would make node --check exit non-zero.
        Assert.True(Site.Parses(script))
    End Sub

    <Fact>
    Public Sub WithSeveralMatchesTheSessionsRslHostIsOpened()
        Site.Reset()
        Dim rsl As Integer = Site.Add(0, "Match one", False)
        Site.Add(0, "Match two", False)
        ' With several matches, this setting picks the host that is selected and opened.
        Site.Setting("RSL_HostID", rsl.ToString())
        Dim browser As New Site()

        Dim page As String = Search(browser, browser.Get(), "match")

        Assert.Equal(rsl.ToString(), Site.Selected(page))
        Assert.Equal("NavigateToHost('" & Crypto.XOREncryption("9119", rsl.ToString()) & "', 'Match one');", StartupScript(page))
    End Sub

    <Fact>
    Public Sub WithNoMatchTheTemporaryFolderIsSearched()
        Site.Reset("RSLMatchingPasswords", "True")
        ' Folder permissions are granted, yet drag and drop is expected to stay off in this view.
        Site.Grant("Hosts Folder Permissions")
        Site.Add(0, "Permanent", False)
        Dim folder As Integer = Site.Add(0, "Imported", True, table:="HostsTemporaryFolder")
        Dim match As Integer = Site.Add(folder, "Imported match", False, table:="HostsTemporaryFolder")
        Dim second As Integer = Site.Add(folder, "Imported match two", False, table:="HostsTemporaryFolder")
        Site.Setting("RSL_HostID", match.ToString())
        Dim browser As New Site()

        Dim page As String = Search(browser, browser.Get(), "match")

        Assert.Equal({"0", folder.ToString(), match.ToString(), second.ToString()}, Site.Values(page))
        ' Folders from HostsTemporaryFolder are expected to carry their own icon.
        Assert.Contains("images/folder_tmp.png", Site.Node(page, folder).ToString())
        Assert.Contains("data-enabledraganddrop=""false""", page)
        ' With several matches the session's RSL host is selected and opened.
        Assert.Equal(match.ToString(), Site.Selected(page))
        Assert.Equal("NavigateToHost('" & Crypto.XOREncryption("9119", match.ToString()) & "', 'Imported match');", StartupScript(page))
    End Sub

End Class
