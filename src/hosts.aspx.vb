' Builds a RadTreeView of host folders and hosts, keeps it filtered by a search term and lets it
' load folders on demand. Rows from the Host data layer become a flat list of HostsSiteDataItem
' objects, which are bound by ID and ParentID, and each bound node then gets icons and attributes.
' Page_Load does the first bind. The search combo, search button and erase button rebind with the
' current filter, and an AJAX request rebinds around a given host. In load-on-demand mode,
' expanding a folder calls back into PopulateNodeOnDemand. Session values carry the shared state,
' such as permissions, passive-node mode, node limits, the site filter and the selected host.
Imports System.Data
Imports Telerik.Web.UI
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports Passwordstate

Partial Class navigation_hosts
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Runs the full setup only on the first request. Postbacks skip the rebind and only resize the
    ''' tree, so the tree content on a postback comes from view state or from the event handlers
    ''' below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Page.IsPostBack = False Then

            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine & Common.ReturnCSSStyling()

            'Set up some of our session variables
            Session("TogglePLState") = ""

            ' This must be set before the bind below, because BindToDataSet reads
            ' HostFolderPermissions to decide whether drag and drop stays on.
            Session("HostFolderPermissions") = FeaturePermission.QueryFeaturesAccess("Hosts Folder Permissions", Session("UserID"))

            ' A passive node never records sessions, and it also loses drag and drop further down,
            ' both for the tree and for each bound node.
            If Session("PassiveNode") = True Then
                Session("RecordSessions") = "False"
            Else
                Session("RecordSessions") = FeaturePermission.QueryFeaturesAccess("Record Remote Sessions", Session("UserID"))
            End If

            Session("NavigatedFromAdministration") = "False"

            ' In load-on-demand mode the stored position is reset to "0". The bind then keeps the
            ' root "Hosts Home" node selected, because no host row matches 0.
            If Session("HostsLoadOnDemand") = "True" Then
                Session("LastHostsNavTreeNode") = "0"

                Session("HostID") = "0"
            End If

            ' Session("HostID") is passed as a string but ends up in an Integer parameter, so it
            ' must hold a whole number when this runs.
            Me.BindToDataSet(RadTreeView1, Session("HostID"), RadComboBox1.Text)

            ' After the bind, the selected node is either the root or the host whose ID matched
            ' the HostID passed in, and its value is stored in ClickedNode.
            ClickedNode.Text = RadTreeView1.SelectedNode.Value

            ' The tree height is the browser height minus a fixed 111 plus the logo height. For
            ' example, BrowserHeight 900 and LogoHeight 60 give 900 - 171 = 729 pixels.
            If RadTreeView1.Nodes.Count <> "1" Then ' Will only have one node when an error is encountered
                RadTreeView1.Height = CInt(Session("BrowserHeight") - CInt(111 + Session("LogoHeight")))
            End If

            ' A permalink to a folder selects the node whose value equals
            ' Session("PermalinkHostID"). If the node is not in the tree, the selection made by
            ' the bind stays.
            If Request.QueryString("ViewHostFolder") = "true" Then
                Dim node As RadTreeNode = RadTreeView1.FindNodeByValue(Session("PermalinkHostID"))
                If node IsNot Nothing Then
                    node.Selected = True
                End If
            End If

            ' A permalink to a host puts the selection back on the root node, whose value is
            ' always "0".
            If Request.QueryString("ViewHost") = "true" Then
                Dim node As RadTreeNode = RadTreeView1.FindNodeByValue("0")
                node.Selected = True
            End If

            If Session("PassiveNode") = True Then
                RadTreeView1.EnableDragAndDrop = False
                RadTreeView1.EnableDragAndDropBetweenNodes = False
            End If

            ' EmptyWarning is shown under the same top-level count of one that skips the height
            ' calculation above.
            If RadTreeView1.Nodes.Count = "1" Then
                EmptyWarning.Visible = True
            End If

        Else
            ' The same height formula as on the first load, re-applied on every postback.
            If RadTreeView1.Nodes.Count <> "1" Then 'Will only have one node when an error is encountered
                RadTreeView1.Height = CInt(Session("BrowserHeight") - CInt(111 + Session("LogoHeight")))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Forwards to the show-all builder. The string HostID is converted implicitly to the Integer
    ''' parameter there.
    ''' </summary>
    Public Sub BindToDataSet(ByVal treeView As RadTreeView, ByVal HostID As String, ByVal FilterCriteria As String)
        BindToDataSet_ShowAllNodes(treeView, HostID, FilterCriteria)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree. It queries the matching rows, makes a list with a root item plus
    ''' one item per allowed row, and data-binds that list. It then finds each bound node again to
    ''' set icons and attributes. When filtering, it removes folders with no match beneath them and
    ''' navigates to a single matching host. Finally it applies the drag-and-drop permission and may
    ''' fall back to the temporary-folder query.
    ''' </summary>
    Public Sub BindToDataSet_ShowAllNodes(ByVal treeView As RadTreeView, ByVal HostID As Integer, ByVal FilterCriteria As String)
        Dim ds As DataTable
        Dim i As Integer = 0
        Dim iCount As Integer = 0
        Dim iFolderCount As Integer = 0
        Dim iLeafNode As Integer = 0
        Dim sCombinedLeafID As String = ""
        Dim list As List(Of Passwordstate.HostsSiteDataItem)

        ' The filter is lowercased once here. The matching code below also lowercases both sides,
        ' so the comparisons ignore case.
        FilterCriteria = FilterCriteria.ToLower()

        ds = Passwordstate.Host.QueryHostsNavTree(FilterCriteria, Session("HostsNavTreeNodeLimit"))

        list = New List(Of Passwordstate.HostsSiteDataItem)()

        ' The root item always has ID 0, parent 0 and CombinedID "0:0". With a limit of 500, its
        ' label reads "Hosts Home (max 500 nodes)".
        If Session("HostsNavTreeNodeLimit") = 0 Then
            list.Add(New Passwordstate.HostsSiteDataItem(0, 0, "Hosts Home", "0:0"))
        Else
            list.Add(New Passwordstate.HostsSiteDataItem(0, 0, "Hosts Home (max " & Session("HostsNavTreeNodeLimit") & " nodes)", "0:0"))
        End If

        ' With no rows the list holds only the root item, so the bind below leaves a tree with
        ' just "Hosts Home".
        If ds.Rows.Count = 0 Then
            ' Don't do anything here, otherwise we'll wipe out the existing nodes if using terms that doesn't match anything
        Else

            Dim strCheckNodeParentID As String
            For Each row As DataRow In ds.Rows
                ' The CombinedID joins host and parent, so host 42 under folder 7 gives "42:7".
                ' The decoration loop later finds the bound node by this value.
                strCheckNodeParentID = row("HostID") & ":" & row("ParentHostID")
                ' With no site filter, every row is added. With a site filter, folders are always
                ' added, but hosts only when their SiteID equals the filter. The Title is used as
                ' the node text when it is non-empty, and the HostName otherwise.
                If Session("RSL_SiteID") = "" Then
                    If row("Title").ToString() <> "" Then
                        list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("Title"), strCheckNodeParentID))
                    Else
                        list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("HostName"), strCheckNodeParentID))
                    End If
                Else
                    If row("Folder").ToString() = "True" Then
                        If row("Title").ToString() <> "" Then
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("Title"), strCheckNodeParentID))
                        Else
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("HostName"), strCheckNodeParentID))
                        End If
                    ElseIf Session("RSL_SiteID") = row("SiteID").ToString() Then
                        If row("Title").ToString() <> "" Then
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("Title"), strCheckNodeParentID))
                        Else
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("HostName"), strCheckNodeParentID))
                        End If
                    End If
                End If
            Next
        End If

        ' ID and ParentID build the hierarchy, and the value field is also ID, so FindNodeByValue
        ' looks up nodes by HostID. The CombinedID lookup further down finds nodes only if
        ' RadTreeView1_NodeDataBound runs for this bind and copies the attribute.
        treeView.DataTextField = "Text"
        treeView.DataFieldID = "ID"
        treeView.DataFieldParentID = "ParentID"
        treeView.DataValueField = "ID"
        treeView.DataSource = list
        treeView.DataBind()

        ' The root gets Folder "" and SiteID "0". It gets CombinedTreePath "\" only when
        ' filtering, because only the filter pruning reads that attribute.
        Dim node As RadTreeNode = treeView.FindNodeByValue("0")
        node.Attributes.Add("CombinedID", "0:0")
        node.Attributes.Add("Folder", "")
        node.Attributes.Add("SiteID", "0")
        If FilterCriteria <> "" Then
            node.Attributes.Add("CombinedTreePath", "\")
        End If
        node.ImageUrl = "~/images/black-hosts-16.png"
        If Session("NavTreeNodeLimit") = 0 Then
            node.ToolTip = "Drag & drop Host Folders to reorganize them in this navigation tree"
        Else
            node.ToolTip = "You have limited the number of Folders and Host records you want to retrieved based on a setting on your Preferences screen."
        End If
        ' The root is selected and expanded by default. A row whose HostID matches the HostID
        ' argument moves the selection to that row's node below.
        node.Selected = True
        node.Expanded = True

        Dim strCombinedID As String = ""
        ' A second pass over the same rows. Hosts dropped by the site filter were never bound, so
        ' their lookup returns Nothing and they are skipped.
        For Each row As DataRow In ds.Rows
            i = i + 1
            strCombinedID = row("HostID") & ":" & row("ParentHostID")
            node = treeView.FindNodeByAttribute("CombinedID", strCombinedID)

            If Not node Is Nothing Then

                ' Folders get an icon based on PropagatePermissions. For hosts, the count and the
                ' last host's plain and encoded IDs are kept, because the single-match navigation
                ' below uses them.
                If row("Folder") = "True" Then
                    If row("PropagatePermissions").ToString() = "True" Then
                        node.ImageUrl = "~/images/folder_p.png"
                    Else
                        node.ImageUrl = "~/images/folder_i.png"
                    End If
                Else
                    iCount = iCount + 1
                    iLeafNode = row("HostID").ToString()
                    sCombinedLeafID = Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString())
                    node.ImageUrl = "~/images/black-hosts-16.png"
                End If
                node.Attributes.Add("Folder", row("Folder").ToString())
                node.Attributes.Add("SiteID", row("SiteID").ToString())
                node.Attributes.Add("PropagatePermissions", row("PropagatePermissions").ToString())
                ' SortSeed holds the HostID passed through Crypto.XOREncryption with the same
                ' fixed key used for the NavigateToHost argument.
                node.Attributes.Add("SortSeed", Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString()))

                ' When remote site licences have expired, nodes from any site other than "0" are
                ' drawn in italic firebrick.
                If Session("RemoteSiteLicensesExpired") = "True" And row("SiteID").ToString() <> "0" Then
                    node.Font.Italic = True
                    node.ForeColor = Color.Firebrick
                End If

                If FilterCriteria <> "" Then
                    node.Attributes.Add("CombinedTreePath", row("CombinedTreePath2").ToString())
                End If

                If Session("PassiveNode") = True Then
                    node.AllowDrag = False
                End If

                ' An Integer-to-row comparison, so the HostID argument 0 selects nothing here.
                If HostID = row("HostID") Then
                    node.Selected = True
                End If

                ' Without load on demand, each node's expanded state comes from the row. With it,
                ' only folders get ServerSideCallBack, so expanding one raises NodeExpand and
                ' fills it through PopulateNodeOnDemand.
                If Session("HostsLoadOnDemand") = "False" Then
                    If row("Expanded").ToString() = "True" Then
                        node.Expanded = True
                    Else
                        node.Expanded = False
                    End If
                Else
                    If row("Folder") = "True" Then
                        node.ExpandMode = Telerik.Web.UI.TreeNodeExpandMode.ServerSideCallBack
                    End If
                End If

            End If

        Next

        ' Folders are checked in ascending ParentHostID order. Each folder counts its descendant
        ' hosts, plus any descendant folders and itself whose text or CombinedTreePath contains
        ' the filter. A folder with a count of 0 is removed along with its subtree. For example,
        ' with the filter "web", a folder "Servers" holding only a non-matching subfolder
        ' "Archive" and no hosts scores 0 and is removed.
        If FilterCriteria <> "" Then
            Dim dsSubFolders As DataTable
            ' Sorting works on a copy returned by resort, so the order of ds itself is unchanged
            ' for the later steps.
            dsSubFolders = resort(ds, "ParentHostID", "ASC")

            For Each row As DataRow In dsSubFolders.Rows
                If row("Folder").ToString() = "True" Then
                    ' A folder inside a subtree that was already removed is no longer found, and
                    ' it is skipped.
                    node = treeView.FindNodeByValue(row("HostID"))
                    If Not node Is Nothing Then

                        Dim iFileCount As Integer = 0
                        node.Expanded = True
                        For Each n As RadTreeNode In node.GetAllNodes
                            If n.Attributes("Folder").ToString() = "False" Then
                                iFileCount = iFileCount + 1
                            ElseIf n.Text.ToString().ToLower().Contains(FilterCriteria.ToLower()) Or n.Attributes("CombinedTreePath").ToString().ToLower().Contains(FilterCriteria.ToLower()) Then
                                iFileCount = iFileCount + 1
                            End If
                        Next

                        If node.Text.ToString().ToLower().Contains(FilterCriteria.ToLower()) Or node.Attributes("CombinedTreePath").ToString().ToLower().Contains(FilterCriteria.ToLower()) Then
                            iFileCount = iFileCount + 1
                        End If

                        If iFileCount = 0 Then
                            node.Remove()
                        End If
                    End If
                End If
            Next
        End If

        'If we are filtering then we only have one node, then we want to get details on that node to display - mainly for quick navigation
        If FilterCriteria <> "" And iCount = 1 Then
            ' Exactly one host among the bound rows selects that host and queues a NavigateToHost
            ' startup script. The script gets the encoded ID and the JavaScript-encoded node text,
            ' under the key "CloseWindow".
            node = treeView.FindNodeByValue(iLeafNode)
            If (Not node Is Nothing) Then
                node.Selected = True
                Dim scriptText As String = "NavigateToHost('" & sCombinedLeafID & "', '" & HttpUtility.JavaScriptStringEncode(node.Text) & "');"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", scriptText, True)
            End If
        Else
            ' When filtering finds no hosts or several, a host stored in Session("RSL_HostID") is
            ' selected and navigated to instead, provided it is in the tree.
            If (FilterCriteria <> "" And (iCount = 0 Or iCount > 1)) AndAlso (Session("RSL_HostID") <> "") Then
                iLeafNode = Session("RSL_HostID")

                node = treeView.FindNodeByValue(iLeafNode)

                If (Not node Is Nothing) Then
                    node.Selected = True
                    Dim scriptText As String = "NavigateToHost('" & Passwordstate.Crypto.XOREncryption("9119", iLeafNode.ToString()) & "', '" & HttpUtility.JavaScriptStringEncode(node.Text) & "');"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", scriptText, True)
                End If
            End If
            ' HostNameForTab is cleared on every bind except a filtered bind with exactly one
            ' host.
            Session("HostNameForTab") = ""
        End If

        ds.Clear()
        ds.Dispose()
        ds = Nothing

        ' This reads the session value that Page_Load sets before its bind, and it acts on
        ' RadTreeView1 whatever tree was passed in.
        If Session("HostFolderPermissions") = False Then
            RadTreeView1.EnableDragAndDrop = False
        End If

        If Session("RSLMatchingPasswords") = "True" Then
            ' When this option is on and a filter matched no hosts, the tree is rebound from the
            ' temporary-folder query. That bind replaces everything built above.
            If FilterCriteria <> "" And iCount = 0 Then
                QueryHostsTemporaryFolder(treeView, HostID, FilterCriteria)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as the show-all builder, with four differences. The rows come from
    ''' QueryHostsNavTreeTemporaryFolder, and every folder gets the temporary-folder icon. The
    ''' passive-node drag check and the temporary-folder fallback are left out. Drag and drop always
    ''' ends up disabled.
    ''' </summary>
    Public Sub QueryHostsTemporaryFolder(ByVal treeView As RadTreeView, ByVal HostID As Integer, ByVal FilterCriteria As String)

        Dim ds As DataTable
        Dim i As Integer = 0
        Dim iCount As Integer = 0
        Dim iFolderCount As Integer = 0
        Dim iLeafNode As Integer = 0
        Dim sCombinedLeafID As String = ""
        Dim list As List(Of Passwordstate.HostsSiteDataItem)

        FilterCriteria = FilterCriteria.ToLower()

        ' The same node limit from the session caps this query as well.
        ds = Passwordstate.Host.QueryHostsNavTreeTemporaryFolder(FilterCriteria, Session("HostsNavTreeNodeLimit"))

        list = New List(Of Passwordstate.HostsSiteDataItem)()

        If Session("HostsNavTreeNodeLimit") = 0 Then
            list.Add(New Passwordstate.HostsSiteDataItem(0, 0, "Hosts Home", "0:0"))
        Else
            list.Add(New Passwordstate.HostsSiteDataItem(0, 0, "Hosts Home (max " & Session("HostsNavTreeNodeLimit") & " nodes)", "0:0"))
        End If

        If ds.Rows.Count = 0 Then
            ' Don't do anything here, otherwise we'll wipe out the existing nodes if using terms that doesn't match anything
        Else

            Dim strCheckNodeParentID As String
            For Each row As DataRow In ds.Rows
                strCheckNodeParentID = row("HostID") & ":" & row("ParentHostID")
                If Session("RSL_SiteID") = "" Then
                    If row("Title").ToString() <> "" Then
                        list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("Title"), strCheckNodeParentID))
                    Else
                        list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("HostName"), strCheckNodeParentID))
                    End If
                Else
                    If row("Folder").ToString() = "True" Then
                        If row("Title").ToString() <> "" Then
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("Title"), strCheckNodeParentID))
                        Else
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("HostName"), strCheckNodeParentID))
                        End If
                    ElseIf Session("RSL_SiteID") = row("SiteID").ToString() Then
                        If row("Title").ToString() <> "" Then
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("Title"), strCheckNodeParentID))
                        Else
                            list.Add(New Passwordstate.HostsSiteDataItem(row("HostID"), row("ParentHostID"), row("HostName"), strCheckNodeParentID))
                        End If
                    End If
                End If
            Next
        End If

        treeView.DataTextField = "Text"
        treeView.DataFieldID = "ID"
        treeView.DataFieldParentID = "ParentID"
        treeView.DataValueField = "ID"
        treeView.DataSource = list
        ' DataBind replaces the nodes that BindToDataSet_ShowAllNodes bound just before this call.
        treeView.DataBind()

        Dim node As RadTreeNode = treeView.FindNodeByValue("0")
        node.Attributes.Add("CombinedID", "0:0")
        node.Attributes.Add("Folder", "")
        node.Attributes.Add("SiteID", "0")
        If FilterCriteria <> "" Then
            node.Attributes.Add("CombinedTreePath", "\")
        End If
        node.ImageUrl = "~/images/black-hosts-16.png"
        If Session("NavTreeNodeLimit") = 0 Then
            node.ToolTip = "Drag & drop Host Folders to reorganize them in this navigation tree"
        Else
            node.ToolTip = "You have limited the number of Folders and Host records you want to retrieved based on a setting on your Preferences screen."
        End If
        node.Selected = True
        node.Expanded = True

        Dim strCombinedID As String = ""
        For Each row As DataRow In ds.Rows
            i = i + 1
            strCombinedID = row("HostID") & ":" & row("ParentHostID")
            node = treeView.FindNodeByAttribute("CombinedID", strCombinedID)

            If Not node Is Nothing Then

                ' Folders get the temporary-folder icon whatever their PropagatePermissions value
                ' is, although that value is still stored as an attribute below.
                If row("Folder") = "True" Then
                    node.ImageUrl = "~/images/folder_tmp.png"
                Else
                    iCount = iCount + 1
                    iLeafNode = row("HostID").ToString()
                    sCombinedLeafID = Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString())
                    node.ImageUrl = "~/images/black-hosts-16.png"
                End If
                node.Attributes.Add("Folder", row("Folder").ToString())
                node.Attributes.Add("SiteID", row("SiteID").ToString())
                node.Attributes.Add("PropagatePermissions", row("PropagatePermissions").ToString())
                node.Attributes.Add("SortSeed", Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString()))

                If Session("RemoteSiteLicensesExpired") = "True" And row("SiteID").ToString() <> "0" Then
                    node.Font.Italic = True
                    node.ForeColor = Color.Firebrick
                End If

                If FilterCriteria <> "" Then
                    node.Attributes.Add("CombinedTreePath", row("CombinedTreePath2").ToString())
                End If

                If HostID = row("HostID") Then
                    node.Selected = True
                End If

                If Session("HostsLoadOnDemand") = "False" Then
                    If row("Expanded").ToString() = "True" Then
                        node.Expanded = True
                    Else
                        node.Expanded = False
                    End If
                Else
                    If row("Folder") = "True" Then
                        node.ExpandMode = Telerik.Web.UI.TreeNodeExpandMode.ServerSideCallBack
                    End If
                End If

            End If

        Next

        ' Same pruning rule as the main bind: a folder with no host beneath it and no matching
        ' folder text or path at or below it is removed.
        If FilterCriteria <> "" Then
            Dim dsSubFolders As DataTable
            dsSubFolders = resort(ds, "ParentHostID", "ASC")

            For Each row As DataRow In dsSubFolders.Rows
                If row("Folder").ToString() = "True" Then
                    node = treeView.FindNodeByValue(row("HostID"))
                    If Not node Is Nothing Then

                        Dim iFileCount As Integer = 0
                        node.Expanded = True
                        For Each n As RadTreeNode In node.GetAllNodes
                            If n.Attributes("Folder").ToString() = "False" Then
                                iFileCount = iFileCount + 1
                            ElseIf n.Text.ToString().ToLower().Contains(FilterCriteria.ToLower()) Or n.Attributes("CombinedTreePath").ToString().ToLower().Contains(FilterCriteria.ToLower()) Then
                                iFileCount = iFileCount + 1
                            End If
                        Next

                        If node.Text.ToString().ToLower().Contains(FilterCriteria.ToLower()) Or node.Attributes("CombinedTreePath").ToString().ToLower().Contains(FilterCriteria.ToLower()) Then
                            iFileCount = iFileCount + 1
                        End If

                        If iFileCount = 0 Then
                            node.Remove()
                        End If
                    End If
                End If
            Next
        End If

        'If we are filtering then we only have one node, then we want to get details on that node to display - mainly for quick navigation
        If FilterCriteria <> "" And iCount = 1 Then
            ' Auto-navigation to a single matching host follows the same rule as in the main bind.
            node = treeView.FindNodeByValue(iLeafNode)
            If (Not node Is Nothing) Then
                node.Selected = True
                Dim scriptText As String = "NavigateToHost('" & sCombinedLeafID & "', '" & HttpUtility.JavaScriptStringEncode(node.Text) & "');"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", scriptText, True)
            End If
        Else
            If (FilterCriteria <> "" And (iCount = 0 Or iCount > 1)) AndAlso (Session("RSL_HostID") <> "") Then
                iLeafNode = Session("RSL_HostID")

                node = treeView.FindNodeByValue(iLeafNode)

                If (Not node Is Nothing) Then
                    node.Selected = True
                    Dim scriptText As String = "NavigateToHost('" & Passwordstate.Crypto.XOREncryption("9119", iLeafNode.ToString()) & "', '" & HttpUtility.JavaScriptStringEncode(node.Text) & "');"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", scriptText, True)
                End If
            End If
            Session("HostNameForTab") = ""
        End If

        ds.Dispose()

        ' The temporary-folder view is never reorganized by dragging, whatever the folder
        ' permission is.
        RadTreeView1.EnableDragAndDrop = False

    End Sub

    ''' <summary>
    ''' Returns the direct children of one host folder from the data layer, keyed by the folder's
    ''' HostID.
    ''' </summary>
    Private Shared Function GetChildNodes(ByVal parentId As String) As DataTable

        'Return the child nodes for the parent node
        'passed as an argument from the database
        Return Passwordstate.Host.GetHostsFolderChildNodes(parentId)
    End Function

    ''' <summary>
    ''' Fills a folder being expanded with its direct children. The nodes are built by hand rather
    ''' than data-bound, so NodeDataBound does not run for them and no CombinedID attribute is set.
    ''' Icons, attributes, licence styling and the passive-node drag rule match the bound tree. The
    ''' nodes are appended to whatever e.Node already holds.
    ''' </summary>
    Public Sub PopulateNodeOnDemand(ByVal e As RadTreeNodeEventArgs, ByVal expandMode As TreeNodeExpandMode)
        Dim ds As DataTable = GetChildNodes(e.Node.Value)
        Dim i As Integer = 0
        Dim iCount As Integer = 0
        Dim iLeafNode As Integer = 0
        Dim iFolderCount As Integer = 0
        Dim sCombinedLeafID As String = ""

        For Each row As DataRow In ds.Rows
            Dim node As New RadTreeNode
            If row("Title").ToString() <> "" Then
                node.Text = row("Title").ToString()
            Else
                node.Text = row("HostName").ToString()
            End If
            node.Value = row("HostID").ToString()
            i = i + 1

            Dim strCombinedID As String = row("HostID") & ":" & row("ParentHostID")

            ' Only child folders get the expand mode, so hosts stay leaves while subfolders load
            ' on demand when they are expanded in turn.
            If (row("Folder") = "True") Then
                If row("PropagatePermissions").ToString() = "True" Then
                    node.ImageUrl = "~/images/folder_p.png"
                Else
                    node.ImageUrl = "~/images/folder_i.png"
                End If
                node.ExpandMode = expandMode
            Else
                iCount = iCount + 1
                iLeafNode = row("HostID").ToString()
                sCombinedLeafID = Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString())
                node.ImageUrl = "~/images/black-hosts-16.png"
            End If
            node.Attributes.Add("Folder", row("Folder").ToString())
            node.Attributes.Add("SiteID", row("SiteID").ToString())

            node.Attributes.Add("PropagatePermissions", row("PropagatePermissions").ToString())
            node.Attributes.Add("SortSeed", Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString()))

            If Session("RemoteSiteLicensesExpired") = "True" And row("SiteID").ToString() <> "0" Then
                node.Font.Italic = True
                node.ForeColor = Color.Firebrick
            End If

            If Session("PassiveNode") = True Then
                node.AllowDrag = False
            End If

            e.Node.Nodes.Add(node)

        Next

        ' Expanding the parent here makes the new children show at once.
        e.Node.Expanded = True

        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Reloads the children of one folder that is already in RadTreeView1, found by HostID. It
    ''' builds the same nodes as PopulateNodeOnDemand and also selects the child whose ID equals
    ''' Session("FolderHostID"). The folder must exist in the tree, and the caller clears its old
    ''' children first so that nothing appears twice.
    ''' </summary>
    Public Sub RefreshNodeOnDemand(ByVal expandMode As TreeNodeExpandMode, ByVal HostID As String)
        Dim i As Integer = 0

        Dim iCount As Integer = 0
        Dim node As RadTreeNode = RadTreeView1.FindNodeByValue(HostID)
        Dim ds As DataTable = GetChildNodes(HostID)
        Dim iLeafNode As Integer = 0
        Dim iFolderCount As Integer = 0
        Dim sCombinedLeafID As String = ""

        For Each row As DataRow In ds.Rows
            Dim n As New RadTreeNode
            If row("Title").ToString() <> "" Then
                n.Text = row("Title").ToString()
            Else
                n.Text = row("HostName").ToString()
            End If
            n.Value = row("HostID").ToString()
            i = i + 1

            Dim strCombinedID As String = row("HostID") & ":" & row("ParentHostID")

            If (row("Folder") = "True") Then
                If row("PropagatePermissions").ToString() = "True" Then
                    n.ImageUrl = "~/images/folder_p.png"
                Else
                    n.ImageUrl = "~/images/folder_i.png"
                End If
                n.ExpandMode = expandMode
            Else
                iCount = iCount + 1
                iLeafNode = row("HostID").ToString()
                sCombinedLeafID = Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString())
                n.ImageUrl = "~/images/black-hosts-16.png"
            End If
            n.Attributes.Add("Folder", row("Folder").ToString())
            n.Attributes.Add("SiteID", row("SiteID").ToString())

            n.Attributes.Add("PropagatePermissions", row("PropagatePermissions").ToString())
            n.Attributes.Add("SortSeed", Passwordstate.Crypto.XOREncryption("9119", row("HostID").ToString()))

            If Session("RemoteSiteLicensesExpired") = "True" And row("SiteID").ToString() <> "0" Then
                n.Font.Italic = True
                n.ForeColor = Color.Firebrick
            End If

            If Session("PassiveNode") = True Then
                n.AllowDrag = False
            End If

            ' A string comparison between the row ID and the session value, which marks the target
            ' folder on the path that is being rebuilt.
            If row("HostID").ToString() = Session("FolderHostID") Then
                n.Selected = True
            End If

            node.Nodes.Add(n)
        Next

        node.Expanded = True
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Passes ServerSideCallBack so that subfolders added on expansion load on demand as well.
    ''' </summary>
    Protected Sub RadTreeView1_NodeExpand(ByVal sender As Object, ByVal e As RadTreeNodeEventArgs)
        PopulateNodeOnDemand(e, TreeNodeExpandMode.ServerSideCallBack)
    End Sub

    ''' <summary>
    ''' Sets the sort on the given table's DefaultView, so that view stays sorted, and returns a new
    ''' table with the rows in that order. For example, colName "ParentHostID" with direction "ASC"
    ''' gives the sort string "ParentHostID ASC".
    ''' </summary>
    Public Shared Function resort(ByVal dt As DataTable, ByVal colName As String, ByVal direction As String) As DataTable

        dt.DefaultView.Sort = colName & " " & direction
        Return dt.DefaultView.ToTable()

    End Function


    Protected Sub RadTreeView1_NodeDataBound(sender As Object, e As Telerik.Web.UI.RadTreeNodeEventArgs)
        ' Copies the bound item's CombinedID, such as "42:7", into a node attribute.
        ' FindNodeByAttribute relies on this attribute to decorate nodes after DataBind.
        e.Node.Attributes("CombinedID") = TryCast(e.Node.DataItem, Passwordstate.HostsSiteDataItem).CombinedID.ToString()
    End Sub

    Protected Sub RadAjaxManager1_AjaxRequest(ByVal sender As Object, ByVal e As Telerik.Web.UI.AjaxRequestEventArgs) Handles RadAjaxManager1.AjaxRequest

        ' The argument is taken as the HostID to select. An empty argument does nothing.
        If e.Argument <> "" Then

            Me.BindToDataSet(RadTreeView1, e.Argument, RadComboBox1.Text)

            ' Adds the tree to the controls that this AJAX request updates.
            RadAjaxManager1.AjaxSettings.AddAjaxSetting(RadAjaxManager1, RadTreeView1)

            If Session("HostsLoadOnDemand") = "True" Then

                ' In load-on-demand mode the bind leaves folders collapsed and empty. Each folder
                ' returned for FolderHostID is cleared and refilled, so the path down to that
                ' folder shows again.
                Dim dt As DataTable = Passwordstate.Host.GetTopLevelFolderStructure(Session("FolderHostID"))

                For Each row As DataRow In dt.Rows

                    Dim node As RadTreeNode = RadTreeView1.FindNodeByValue(row("HostID").ToString())
                    ' Folders not present in the rebuilt tree are skipped.
                    If node Is Nothing Then
                    Else
                        node.Nodes.Clear()
                        RefreshNodeOnDemand(TreeNodeExpandMode.ServerSideCallBack, row("HostID").ToString())
                    End If
                Next

                dt.Dispose()

            End If

        End If

    End Sub

    Protected Sub RadComboBox1_TextChanged(sender As Object, e As EventArgs) Handles RadComboBox1.TextChanged
        ' The erase button is shown only while there is search text.
        If RadComboBox1.Text <> "" Then
            EraseButton.Visible = True
        Else
            EraseButton.Visible = False
        End If

        ' The selected node takes priority over the session HostID, so the rebind keeps the user's
        ' current selection.
        Dim HostID As String = Session("HostID")

        If RadTreeView1.SelectedValue.ToString() <> "" Then
            HostID = RadTreeView1.SelectedNode.Value.ToString()
        End If

        ' When HideNodes is on, searching turns SessionHideNodes off. Clearing the search turns it
        ' back on.
        If Session("HideNodes") = True Then
            Session("SessionHideNodes") = False
        End If

        Me.BindToDataSet(RadTreeView1, HostID, RadComboBox1.Text)
    End Sub

    ''' <summary>
    ''' Does the same as a text change: the same button visibility, the same HostID choice, and a
    ''' rebind with the current text.
    ''' </summary>
    Protected Sub SearchButton_Click(sender As Object, e As ImageClickEventArgs) Handles SearchButton.Click
        If RadComboBox1.Text <> "" Then
            EraseButton.Visible = True
        Else
            EraseButton.Visible = False
        End If

        Dim HostID As String = Session("HostID")

        If RadTreeView1.SelectedValue.ToString() <> "" Then
            HostID = RadTreeView1.SelectedNode.Value.ToString()
        End If

        If Session("HideNodes") = True Then
            Session("SessionHideNodes") = False
        End If

        Me.BindToDataSet(RadTreeView1, HostID, RadComboBox1.Text)
    End Sub

    ''' <summary>
    ''' Clears the filter and rebinds with an empty string. The full tree returns, and no host is
    ''' auto-navigated to, because the navigation branches need a non-empty filter.
    ''' </summary>
    Protected Sub EraseButton_Click(sender As Object, e As ImageClickEventArgs) Handles EraseButton.Click
        EraseButton.Visible = False
        RadComboBox1.Text = ""

        Dim HostID As String = Session("HostID")

        If RadTreeView1.SelectedValue.ToString() <> "" Then
            HostID = RadTreeView1.SelectedNode.Value.ToString()
        End If

        If Session("HideNodes") = True Then
            Session("SessionHideNodes") = True
        End If

        Me.BindToDataSet(RadTreeView1, HostID, RadComboBox1.Text)
    End Sub


End Class
