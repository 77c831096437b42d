Imports System.Web.UI
Imports Telerik.Web.UI

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope>
Public Class navigation_hosts_aspx
    Inherits Global.navigation_hosts

    ''' <summary>
    ''' Set by the first constructor call so that the resource read and the dependency wrapping run
    ''' once per type rather than once per request; later instances reuse the two shared values
    ''' below.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's static string resource; FrameworkInitialize points each instance at it, and
    ''' __RenderRadCodeBlock1 writes slices of it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the two file paths listed in the constructor; it is built once and then
    ''' registered on every request in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object
    ''' <summary>
    ''' The three trace method handles are resolved once, when the type is initialized, in
    ''' declaration order; each is Nothing when the helper type or method cannot be found, and the
    ''' matching wrapper method then skips the call.
    ''' </summary>
    Private Shared __PageInspector_SetTraceDataMethod As System.Reflection.MethodInfo = __PageInspector_LoadHelper("SetTraceData")
    Private Shared __PageInspector_BeginRenderTracingMethod As System.Reflection.MethodInfo = __PageInspector_LoadHelper("BeginRenderTracing")
    Private Shared __PageInspector_EndRenderTracingMethod As System.Reflection.MethodInfo = __PageInspector_LoadHelper("EndRenderTracing")

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        ' Set on each instance before anything else; the framework uses this path as the page's
        ' own location when it resolves URLs that are relative to the page.
        Me.AppRelativeVirtualPath = "~/navigation/hosts.aspx"
        ' Only the first instance reads the resource and wraps the dependency list; the flag is
        ' set last, after both shared values have been assigned.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' The markup file and its code file; they are registered as file dependencies of the
            ' response so that cached output tied to them is dropped when either file changes.
            Dim dependencies As String() = New String() {"~/navigation/hosts.aspx", "~/navigation/hosts.aspx.vb"}
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Runs on every instance, outside the one-time block; the value is in seconds, so
        ' long-running requests on this page are not cut off by the usual script time limit.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of Page_ methods by name, so any page or control
    ''' event handler has to be attached explicitly, as the tree's NodeDataBound and NodeExpand
    ''' handlers are in __BuildControlRadTreeView1.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control2() As LiteralControl
        ' Opening text of the document, with the doctype and the html start tag; it is the first
        ' child added in __BuildControlTree, so it renders before the head.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        ' The last argument is True here and in every LiteralControl builder and False for server
        ' controls; all the arguments are passed through unchanged to the trace helper, if one is
        ' loaded.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 194, 68, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' Looks up the trace helper type by its assembly-qualified name without throwing when it is
    ''' missing and without ignoring case; when the assembly is absent the result is Nothing, so
    ''' every trace call in this class becomes a no-op instead of failing the request.
    ''' </summary>
    Private Shared Function __PageInspector_LoadHelper(helperName As String) As System.Reflection.MethodInfo
        Dim helperType As System.Type = System.Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=15.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
        If helperType IsNot Nothing Then
            ' GetMethod returns Nothing when the type has no public method of that name, which the
            ' three wrappers also treat as a reason to skip the call.
            Return helperType.GetMethod(helperName)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Invokes the helper as a static method (target Nothing) with the argument array exactly as
    ''' given; when no helper was found the call is skipped, so building the page never depends on
    ''' it.
    ''' </summary>
    Private Sub __PageInspector_SetTraceData(parameters As Object())
        If __PageInspector_SetTraceDataMethod IsNot Nothing Then
            __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    ''' <summary>
    ''' Called before each piece of script output with the writer and details of that piece; in
    ''' __RenderRadCodeBlock1 every call is paired one-to-one with an
    ''' __PageInspector_EndRenderTracing call right after the write.
    ''' </summary>
    Private Sub __PageInspector_BeginRenderTracing(parameters As Object())
        If __PageInspector_BeginRenderTracingMethod IsNot Nothing Then
            __PageInspector_BeginRenderTracingMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    ''' <summary>
    ''' Closes the span opened by the matching Begin call and receives only the writer; skipping it
    ''' while keeping Begin would leave the pairing unbalanced.
    ''' </summary>
    Private Sub __PageInspector_EndRenderTracing(parameters As Object())
        If __PageInspector_EndRenderTracingMethod IsNot Nothing Then
            __PageInspector_EndRenderTracingMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlLink
        ' Stylesheet link for the head; HtmlLink resolves the leading ~ in Href to the application
        ' root when it renders, so the link works wherever the application is mounted.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        ctrl.Href = "~/App_Themes/stylesheet-8000.css"
        ' rel and type are set through IAttributeAccessor so they render as plain attributes on
        ' the link tag alongside the resolved href.
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 296, 81, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control4() As LiteralControl
        ' jQuery and a site script library are loaded here, in the head and before the script
        ' block, so the script written by __RenderRadCodeBlock1 can already call $ and the library
        ' functions when the browser runs it.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "<script src=""/App_JScript/jquery-1.12.4.min.js"" type=""text/javascript""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8537.min.js""></script>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 377, 168, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlTitle
        ' Server-side title element, so code that sets Page.Title has somewhere to put the text;
        ' nothing in this builder assigns a title itself.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTitle = New System.Web.UI.HtmlControls.HtmlTitle()
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 545, 15, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControllitHead() As System.Web.UI.WebControls.Literal
        ' Literal placeholder in the head, kept in litHead so page code can inject markup there; a
        ' Literal with no Text renders nothing.
        Dim ctrl As System.Web.UI.WebControls.Literal = New System.Web.UI.WebControls.Literal()
        litHead = ctrl
        ctrl.ID = "litHead"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 562, 43, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control6() As LiteralControl
        ' Page-specific CSS for the Telerik controls, placed after the stylesheet link so these
        ' rules win over earlier ones of equal specificity; the !important flags let them override
        ' the skins' own rules, for example hiding the search box arrow and letting the tree
        ' scroll with overflow auto.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "<style type=""text/css""> " & vbCrLf & vbCrLf &
            "         .rcbArrowCellRight " & vbCrLf & "        { " & vbCrLf & "            border-color: transparent !important;" & vbCrLf & "        } " & vbCrLf & vbCrLf &
            "        #RadComboBox1_Arrow" & vbCrLf & "        { " & vbCrLf & "            display: none !important;" & vbCrLf & "        }" & vbCrLf & vbCrLf &
            "        .RadTreeView {  " & vbCrLf & "            overflow: auto !important;  " & vbCrLf & "        } " & vbCrLf & vbCrLf &
            "        .RadInput_Metro .riTextBox, html body .RadInputMgr_Metro {" & vbCrLf & "            border-color: #b6b8be !important;" & vbCrLf & "             border-radius: 3px;" & vbCrLf & "        }" & vbCrLf & vbCrLf &
            "        div.RadTreeView {" & vbCrLf & "          line-height: 15px;" & vbCrLf & "        }" & vbCrLf & vbCrLf &
            "        div.RadTreeView .rtSp {" & vbCrLf & "          height: 15px;" & vbCrLf & "        }" & vbCrLf & vbCrLf &
            "        .rmItem .rmDisabled" & vbCrLf & "        {" & vbCrLf & "            color: #808080 !important;" & vbCrLf & "        }" & vbCrLf &
            "    </style> " & vbCrLf & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 605, 723, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlRadCodeBlock1() As RadCodeBlock
        ' Holds the page's client script. Its content comes from a render delegate instead of
        ' child controls, so the client IDs and session values it embeds are read when the page
        ' renders, after the whole control tree exists; a RadCodeBlock is the Telerik way to keep
        ' such expressions without locking the head's Controls collection against changes by the
        ' Ajax controls.
        Dim ctrl As RadCodeBlock = New RadCodeBlock()
        RadCodeBlock1 = ctrl
        ctrl.ID = "RadCodeBlock1"
        ' The delegate replaces normal child rendering; without it the block would render no
        ' script at all.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderRadCodeBlock1))
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1328, 22544, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes the script in one pass, alternating static text and dynamic values. Larger static
    ''' pieces come from the string resource: each WriteUTF8ResourceString call passes an offset and
    ''' a length, and each offset starts where the previous piece ended (0 + 1390 = 1390, 1390 + 944
    ''' = 2334, 2334 + 535 = 2869, up to 20315 + 1150 = 21465), so the resource is read in order
    ''' with no gaps or overlaps. Shorter static pieces are written as string literals, and every
    ''' write is bracketed by a Begin/End trace pair.
    ''' </summary>
    Private Sub __RenderRadCodeBlock1(__w As HtmlTextWriter, parameterContainer As Control)
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 1384, 1390, True})
        ' First resource piece, offset 0 and 1390 long; the static text it holds ends right where
        ' the session host value is inserted.
        Me.WriteUTF8ResourceString(__w, 0, 1390, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 2774, 22, False})
        ' The host ID from session is written into the script at this point; the literal that
        ' follows begins with a closing quote and semicolon, so the value ends up inside a quoted
        ' script string that is then passed to ScrollNode. When the session has no such entry,
        ' Write with Nothing writes nothing and the string is empty.
        __w.Write(Session("HostID"))
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 2796, 81, True})
        ' Closes the host ID string, asks ScrollNode to bring that host into view, and starts a
        ' $find lookup whose quoted argument is completed by the tree's client ID written next.
        __w.Write("';" & vbCrLf & "            ScrollNode(HostID);" & vbCrLf & "        " & vbCrLf & "            var treeView = $find(""")
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 2877, 26, False})
        ' ClientID is the ID the element actually carries in the browser, which can differ from
        ' the server ID; $find needs that browser form to locate the tree's client object.
        __w.Write(RadTreeView1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 2903, 944, True})
        ' Second resource piece, starting at 1390, where the first ended, and 944 long.
        Me.WriteUTF8ResourceString(__w, 1390, 944, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 3847, 41, False})
        ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so a
        ' PerformSearch value cannot end the surrounding quoted string early, and a missing
        ' parameter encodes to an empty string. The next literal closes the string and compares it
        ' with 'True', so only that exact text runs performHostSearchFromToolbar; for example
        ' ?PerformSearch=true in lower case does not match.
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request.QueryString("PerformSearch")))
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 3888, 166, True})
        ' Ends the function holding the search check and begins ScrollNode, whose first statement
        ' again looks the tree up by the client ID written next.
        __w.Write("';" & vbCrLf & "            if (performSearch == 'True')" & vbCrLf & "                performHostSearchFromToolbar();" & vbCrLf & vbCrLf & "        }" & vbCrLf & "}" & vbCrLf & vbCrLf & "function ScrollNode(HostID)" & vbCrLf & "{" & vbCrLf & "   var tree = $find(""")
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 4054, 28, False})
        ' The tree's client ID appears several times in this script; each occurrence is written
        ' separately, so renaming the tree's server ID only needs the change in
        ' __BuildControlRadTreeView1.
        __w.Write(RadTreeView1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 4082, 535, True})
        ' Third resource piece at 2334 (1390 + 944), 535 long.
        Me.WriteUTF8ResourceString(__w, 2334, 535, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 4617, 28, False})
        ' Despite its ID, the search control is the RadTextBox built in
        ' __BuildControlRadComboBox1; its client ID is embedded here so the script can reach it.
        __w.Write(RadComboBox1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 4645, 268, True})
        ' Fourth resource piece at 2869 (2334 + 535), 268 long.
        Me.WriteUTF8ResourceString(__w, 2869, 268, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 4913, 26, False})
        __w.Write(RadTreeView1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 4939, 183, True})
        ' Reads the tree's top-level node count; when it is not 1, the script computes pageHeight
        ' as the height of #MainPanel minus 70 pixels, for example a 600-pixel panel gives 530,
        ' and then looks up the tree element by the client ID written next.
        __w.Write(""")" & vbCrLf & "        var nodeCount = treeView.get_nodes().get_count();" & vbCrLf & "        if (nodeCount != ""1"") {" & vbCrLf & "           var pageHeight = parseInt($('#MainPanel').height() - 70);" & vbCrLf & "           $get(""")
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 5122, 27, False})
        __w.Write(RadTreeView1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 5149, 278, True})
        ' Fifth resource piece at 3137 (2869 + 268), 278 long.
        Me.WriteUTF8ResourceString(__w, 3137, 278, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 5427, 26, False})
        __w.Write(RadTreeView1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 5453, 252, True})
        ' Ends a function that returns the value of the tree's selected node and begins
        ' RefreshHostsTree, which finds the Ajax manager by the client ID written next.
        __w.Write(""")" & vbCrLf & "    var selectedNode = treeView.get_selectedNode();" & vbCrLf & "    return selectedNode.get_value();" & vbCrLf & vbCrLf & "}" & vbCrLf & vbCrLf & "//This routine will initiate an Ajax Request so we can refresh the navigation tree" & vbCrLf & "function RefreshHostsTree(HostID) {" & vbCrLf & "    var ajaxManager = $find(""")
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 5705, 31, False})
        ' RefreshHostsTree works through RadAjaxManager1; the first Ajax setting makes a request
        ' from that manager refresh the tree while AjaxLoadingPanel1 covers it.
        __w.Write(RadAjaxManager1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 5736, 805, True})
        ' Sixth resource piece at 3415 (3137 + 278), 805 long.
        Me.WriteUTF8ResourceString(__w, 3415, 805, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 6541, 37, False})
        ' The host folder permissions value from session is written into the script here; as with
        ' the host ID, nothing is written when the session has no such entry.
        __w.Write(Session("HostFolderPermissions"))
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 6578, 16095, True})
        ' The largest resource piece, at 4220 (3415 + 805) and 16095 long, holding most of the
        ' client script.
        Me.WriteUTF8ResourceString(__w, 4220, 16095, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 22673, 26, False})
        ' Client ID of the hidden ClickedNode box, which is built later inside the form; it is
        ' available here because rendering only starts after the whole control tree has been
        ' built.
        __w.Write(ClickedNode.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/navigation/hosts.aspx", 22699, 1150, True})
        ' Last resource piece, at 20315 (4220 + 16095) and 1150 long, so the resource writes cover
        ' offsets 0 to 21465 without a gap.
        Me.WriteUTF8ResourceString(__w, 20315, 1150, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
        ' The tag name is passed explicitly; an HtmlHead in the page's control tree becomes
        ' Page.Header, which themes and Page.Title rely on.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
        Head1 = ctrl
        ctrl.ID = "Head1"
        ' Children are added in render order: stylesheet, scripts, title, litHead, styles and the
        ' script block; the script block comes last so the libraries it calls are loaded first in
        ' the browser.
        Dim child As Control = __BuildControl__control3()
        ' AddParsedSubObject is the same path the page parser uses, so each child joins the
        ' Controls collection in the order it is added, and that order is the order of the HTML.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        child = __BuildControl__control4()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control5()
        parser.AddParsedSubObject(child)
        child = __BuildControllitHead()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control6()
        parser.AddParsedSubObject(child)
        child = __BuildControlRadCodeBlock1()
        parser.AddParsedSubObject(child)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 262, 23619, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control7() As LiteralControl
        ' Opens the body; the form built in __BuildControlform1 follows it, and
        ' __BuildControl__control84 later closes both body and html.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "<body class=""PageBackground"">" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 23881, 33, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control8() As LiteralControl
        ' Whitespace between tags is kept as small literal controls so the rendered HTML keeps the
        ' markup's line layout; removing them changes only whitespace.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 23946, 2, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlRadScriptManager1() As RadScriptManager
        ' The script manager is the first server control in the form, ahead of the Ajax manager
        ' and Ajax panels that rely on it being present.
        Dim ctrl As RadScriptManager = New RadScriptManager()
        RadScriptManager1 = ctrl
        ctrl.ID = "RadScriptManager1"
        ' The timeout is in seconds, so a partial postback may run for up to 3600 seconds (one
        ' hour) before the client stops waiting.
        ctrl.AsyncPostBackTimeout = 3600
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 23948, 119, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control9() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 24067, 2, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control13() As AjaxUpdatedControl
        ' The tree is refreshed when the Ajax manager itself starts a request, and
        ' AjaxLoadingPanel1 is shown over it while it reloads; this is the only updated-control
        ' entry in the page that names a loading panel.
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadTreeView1"
        ctrl.LoadingPanelID = "AjaxLoadingPanel1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control12(__ctrl As AjaxUpdatedControlsCollection)
        ' Fills the manager setting's UpdatedControls with its single tree entry.
        Dim updated As AjaxUpdatedControl = __BuildControl__control13()
        __ctrl.Add(updated)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control11() As AjaxSetting
        ' Setting 1 of 6: requests raised through the Ajax manager, such as the one
        ' RefreshHostsTree starts from client script, refresh only the tree.
        Dim setting As AjaxSetting = New AjaxSetting()
        setting.AjaxControlID = "RadAjaxManager1"
        __BuildControl__control12(setting.UpdatedControls)
        Return setting
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control16() As AjaxUpdatedControl
        ' Entries 16 to 27 list what a postback from the tree refreshes: the tree itself and
        ' eleven hidden drag-state text boxes. None of them sets UpdatePanelRenderMode, so they
        ' keep the default wrapper.
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadTreeView1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control17() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ' Refreshed together with the tree so that values the server writes to these boxes during
        ' a tree postback reach the browser in the same partial response as the redrawn tree.
        ctrl.ControlID = "ParentNodeValueBeforeDrag"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control18() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "SourceNodeValue"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control19() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "SourceNodeText"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control20() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "SourceNodeFolder"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control21() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "SourceNodePropagatePermissions"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control22() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "SourceNodePrivate"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control23() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "DestNodeValue"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control24() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "DestNodeText"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control25() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "DestNodeFolder"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control26() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "DestNodePropagatePermissions"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control27() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "DestNodePrivate"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control15(__ctrl As AjaxUpdatedControlsCollection)
        Dim updated As AjaxUpdatedControl = __BuildControl__control16()
        __ctrl.Add(updated)
        updated = __BuildControl__control17()
        __ctrl.Add(updated)
        updated = __BuildControl__control18()
        __ctrl.Add(updated)
        updated = __BuildControl__control19()
        __ctrl.Add(updated)
        updated = __BuildControl__control20()
        __ctrl.Add(updated)
        updated = __BuildControl__control21()
        __ctrl.Add(updated)
        updated = __BuildControl__control22()
        __ctrl.Add(updated)
        updated = __BuildControl__control23()
        __ctrl.Add(updated)
        updated = __BuildControl__control24()
        __ctrl.Add(updated)
        updated = __BuildControl__control25()
        __ctrl.Add(updated)
        updated = __BuildControl__control26()
        __ctrl.Add(updated)
        updated = __BuildControl__control27()
        __ctrl.Add(updated)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control14() As AjaxSetting
        Dim setting As AjaxSetting = New AjaxSetting()
        ' Setting 2 of 6. AjaxControlID takes the server ID, not the client ID; renaming the
        ' tree's ID in __BuildControlRadTreeView1 without changing it here and in the other
        ' settings would leave these entries pointing at no control.
        setting.AjaxControlID = "RadTreeView1"
        __BuildControl__control15(setting.UpdatedControls)
        Return setting
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control30() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadComboBox1"
        ' Inline render mode wraps the refreshed control in a span rather than a div, so the
        ' search box, its buttons and the tree keep their inline layout after an update.
        ctrl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control31() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "EraseButton"
        ctrl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control32() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadTreeView1"
        ctrl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control29(__ctrl As AjaxUpdatedControlsCollection)
        ' Three inline entries: the search box, EraseButton and the tree, refreshed together so
        ' the search text, the clear icon and the filtered tree stay in step.
        Dim updated As AjaxUpdatedControl = __BuildControl__control30()
        __ctrl.Add(updated)
        updated = __BuildControl__control31()
        __ctrl.Add(updated)
        updated = __BuildControl__control32()
        __ctrl.Add(updated)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control28() As AjaxSetting
        Dim setting As AjaxSetting = New AjaxSetting()
        ' Setting 3 of 6: the search box posts back on change because AutoPostBack is on, and this
        ' setting turns that postback into a partial refresh of the box, EraseButton and the tree.
        setting.AjaxControlID = "RadComboBox1"
        __BuildControl__control29(setting.UpdatedControls)
        Return setting
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control35() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadTreeView1"
        ctrl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control34(__ctrl As AjaxUpdatedControlsCollection)
        Dim updated As AjaxUpdatedControl = __BuildControl__control35()
        __ctrl.Add(updated)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control33() As AjaxSetting
        Dim setting As AjaxSetting = New AjaxSetting()
        ' Setting 4 of 6: clicking SearchButton refreshes only the tree, inline; the search box
        ' keeps its text as typed.
        setting.AjaxControlID = "SearchButton"
        __BuildControl__control34(setting.UpdatedControls)
        Return setting
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control38() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadComboBox1"
        ctrl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control39() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "EraseButton"
        ctrl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control40() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadTreeView1"
        ctrl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control37(__ctrl As AjaxUpdatedControlsCollection)
        Dim updated As AjaxUpdatedControl = __BuildControl__control38()
        __ctrl.Add(updated)
        updated = __BuildControl__control39()
        __ctrl.Add(updated)
        updated = __BuildControl__control40()
        __ctrl.Add(updated)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control36() As AjaxSetting
        Dim setting As AjaxSetting = New AjaxSetting()
        ' Setting 5 of 6: EraseButton refreshes the same three controls as the search box, in the
        ' same order, so clearing a search can also reset the box and hide or show the button.
        setting.AjaxControlID = "EraseButton"
        __BuildControl__control37(setting.UpdatedControls)
        Return setting
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control43() As AjaxUpdatedControl
        Dim ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ctrl.ControlID = "RadTreeView1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control42(__ctrl As AjaxUpdatedControlsCollection)
        Dim updated As AjaxUpdatedControl = __BuildControl__control43()
        __ctrl.Add(updated)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control41() As AjaxSetting
        Dim setting As AjaxSetting = New AjaxSetting()
        ' Setting 6 of 6: ProcessNodeDropButton's postback refreshes the tree with the default
        ' render mode and without a loading panel.
        setting.AjaxControlID = "ProcessNodeDropButton"
        __BuildControl__control42(setting.UpdatedControls)
        Return setting
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control10(__ctrl As AjaxSettingsCollection)
        Dim setting As AjaxSetting = __BuildControl__control11()
        __ctrl.Add(setting)
        setting = __BuildControl__control14()
        __ctrl.Add(setting)
        setting = __BuildControl__control28()
        __ctrl.Add(setting)
        setting = __BuildControl__control33()
        __ctrl.Add(setting)
        setting = __BuildControl__control36()
        __ctrl.Add(setting)
        setting = __BuildControl__control41()
        __ctrl.Add(setting)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlRadAjaxManager1() As RadAjaxManager
        Dim ctrl As RadAjaxManager = New RadAjaxManager()
        RadAjaxManager1 = ctrl
        ' ApplyStyleSheetSkin runs before the other properties are set, so any value assigned
        ' below overrides the stylesheet-theme skin instead of being replaced by it; the other
        ' control builders follow the same order.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadAjaxManager1"
        ' AsyncPostBackTimeout is stored as a string attribute through IAttributeAccessor rather
        ' than as a typed property; its value, 3600, matches the script manager's timeout.
        CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
        ' The settings name controls by server ID, including ones built later in this class, such
        ' as RadTreeView1 in __BuildControlMainPanel and the hidden text boxes in
        ' __BuildControlform1.
        __BuildControl__control10(ctrl.AjaxSettings)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 24069, 2918, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control44() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & " ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 26987, 3, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control45() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 27061, 10, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control46() As LiteralControl
        ' Opens innerPageContainer inside MainPanel; the closing div is the literal from
        ' __BuildControl__control65, added last to MainPanel, so the two must stay paired.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""padding: 0px 0px 0px 3px !important;"">" & vbCrLf & vbCrLf &
            "    <!-- following Ajax Panel is required because of the Toggle Button for visibility of all the users Password Lists/Folders they have access to -->" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 27208, 270, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control47() As LiteralControl
        ' Opens a one-row, one-cell table inside RadAjaxPanel1; __BuildControl__control50 closes
        ' the cell, row and table after the search controls.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "        <table style=""border: 0px; padding: 0px; width: 100%"">" & vbCrLf & "            <tr>" & vbCrLf &
            "                <td style=""vertical-align: top; width: 100%;"">" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 27593, 170, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlRadComboBox1() As RadTextBox
        ' Search box. Despite the method and ID names it builds a RadTextBox, stored in the
        ' RadComboBox1 field, and the client script also reaches it by this ID.
        Dim ctrl As RadTextBox = New RadTextBox()
        RadComboBox1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadComboBox1"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        ' Filter is set as a raw attribute through IAttributeAccessor, not as a typed property, so
        ' it is kept as an attribute value on the control.
        CType(ctrl, IAttributeAccessor).SetAttribute("Filter", "Contains")
        ctrl.Skin = "Metro"
        ' With AutoPostBack on, a change in the text posts back, and the third Ajax setting turns
        ' that postback into a partial refresh instead of a full page load.
        ctrl.AutoPostBack = True
        ctrl.Height = New System.Web.UI.WebControls.Unit(24.0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.TabIndex = 0
        ' EmptyMessage is shown inside the box while it is empty and is not the box's value.
        ctrl.EmptyMessage = "Search Hosts ..."
        ' Margins of 10 pixels on top, left and bottom place the box inside the table cell; the
        ' search and clear buttons are positioned relative to this layout with absolute offsets.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 10px; margin-left: 10px; margin-bottom: 10px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 27763, 261, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control48() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28024, 22, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSearchButton() As System.Web.UI.WebControls.ImageButton
        ' Image button that submits the search; the fourth Ajax setting makes its click refresh
        ' only the tree.
        Dim ctrl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        SearchButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SearchButton"
        ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0.0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ImageUrl = "~/images/black-search-16.png"
        ' Absolutely positioned 17 pixels from the top and 20 pixels from the right of its nearest
        ' positioned ancestor; EraseButton uses right 40 pixels, so it sits 20 pixels further left
        ' on the same line.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top: 17px; right: 20px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28046, 179, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control49() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(" " & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28225, 23, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlEraseButton() As System.Web.UI.WebControls.ImageButton
        ' Image button that clears the search; the fifth Ajax setting makes its click refresh the
        ' search box, itself and the tree.
        Dim ctrl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        EraseButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "EraseButton"
        ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0.0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ImageUrl = "~/images/black-clean-16.png"
        ' Starts invisible, so no HTML is sent for it on first load; the search box and
        ' EraseButton settings both list it as updated, so a partial response can bring it in once
        ' Visible is set to True.
        ctrl.Visible = False
        ctrl.ToolTip = "Click to clear the search textbox"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top: 17px; right: 40px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28248, 237, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control50() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(" " & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28485, 69, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlRadAjaxPanel1() As RadAjaxPanel
        ' Ajax panel around the search row; its children render in the order added: table start,
        ' search box, SearchButton, EraseButton and table end.
        Dim ctrl As RadAjaxPanel = New RadAjaxPanel()
        RadAjaxPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadAjaxPanel1"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        ' The 20-pixel right padding is set as a raw style attribute with !important so skin
        ' styles cannot override it.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 0px 20px 0px 0px !important;")
        Dim child As Control = __BuildControl__control47()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        child = __BuildControlRadComboBox1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control48()
        parser.AddParsedSubObject(child)
        child = __BuildControlSearchButton()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control49()
        parser.AddParsedSubObject(child)
        child = __BuildControlEraseButton()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control50()
        parser.AddParsedSubObject(child)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 27478, 1099, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control51() As LiteralControl
        ' Whitespace between the search panel and the tree; every whitespace literal in MainPanel
        ' is added in markup order between the real controls.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28577, 8, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control53() As RadTreeNodeBinding
        ' A single node binding with no fields mapped; it is added to the tree's DataBindings
        ' without setting any properties.
        Dim binding As RadTreeNodeBinding = New RadTreeNodeBinding()
        Return binding
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control52(__ctrl As RadTreeNodeBindingCollection)
        ' Fills the tree's DataBindings with the one empty binding.
        Dim binding As RadTreeNodeBinding = __BuildControl__control53()
        __ctrl.Add(binding)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control56() As RadMenuItem
        ' Each menu item builder applies the skin first, then sets label, value, icon and a fixed
        ' width of 220 pixels, so the six items line up to the same width.
        Dim item As RadMenuItem = New RadMenuItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Add Folder"
        ' Value is the identifier that code compares to tell which item was clicked; Text is only
        ' the visible label, so it can change without affecting that check.
        item.Value = "AddFolder"
        ' Icon paths start with a slash and are written as given, so they are relative to the site
        ' root rather than to the application path.
        item.ImageUrl = "/images/black-password-folders-16.png"
        item.Width = New System.Web.UI.WebControls.Unit(220.0, System.Web.UI.WebControls.UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 29469, 120, False})
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control57() As RadMenuItem
        Dim item As RadMenuItem = New RadMenuItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Add Hosts to Folder"
        item.Value = "AddHostsToFolder"
        item.ImageUrl = "/images/black-hosts-16.png"
        item.Width = New System.Web.UI.WebControls.Unit(220.0, System.Web.UI.WebControls.UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 29611, 125, False})
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control58() As RadMenuItem
        Dim item As RadMenuItem = New RadMenuItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Edit Properties"
        item.Value = "EditProperties"
        item.ImageUrl = "/images/black-system-settings-16.png"
        item.Width = New System.Web.UI.WebControls.Unit(220.0, System.Web.UI.WebControls.UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 29778, 129, False})
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control59() As RadMenuItem
        Dim item As RadMenuItem = New RadMenuItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Remove Host From Folder"
        item.Value = "RemoveHost"
        item.ImageUrl = "/images/black-logout-16.png"
        item.Width = New System.Web.UI.WebControls.Unit(220.0, System.Web.UI.WebControls.UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 29929, 124, False})
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control60() As RadMenuItem
        Dim item As RadMenuItem = New RadMenuItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Remove All Hosts from Folder"
        item.Value = "RemoveAllHosts"
        item.ImageUrl = "/images/black-clean-16.png"
        item.Width = New System.Web.UI.WebControls.Unit(220.0, System.Web.UI.WebControls.UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 30075, 132, False})
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control61() As RadMenuItem
        Dim item As RadMenuItem = New RadMenuItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "View Permissions"
        item.Value = "ViewPermissions"
        item.ImageUrl = "/images/black-user-accounts-16.png"
        item.Width = New System.Web.UI.WebControls.Unit(220.0, System.Web.UI.WebControls.UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 30229, 129, False})
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control55(__ctrl As RadMenuItemCollection)
        Dim item As RadMenuItem = __BuildControl__control56()
        __ctrl.Add(item)
        item = __BuildControl__control57()
        __ctrl.Add(item)
        item = __BuildControl__control58()
        __ctrl.Add(item)
        item = __BuildControl__control59()
        __ctrl.Add(item)
        item = __BuildControl__control60()
        __ctrl.Add(item)
        item = __BuildControl__control61()
        __ctrl.Add(item)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control62(__ctrl As AnimationSettings)
        ' Turns off the collapse animation, so the menu disappears at once when it closes.
        __ctrl.Type = AnimationType.None
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlMainContextMenu() As RadTreeViewContextMenu
        ' Context menu attached to the tree through its ContextMenus collection; the tree's
        ' ContextMenuShowing and onClientContextMenuItemClicking client hooks run when it opens
        ' and when an item is chosen.
        Dim ctrl As RadTreeViewContextMenu = New RadTreeViewContextMenu()
        MainContextMenu = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "MainContextMenu"
        ctrl.Skin = "Metro"
        __BuildControl__control55(ctrl.Items)
        __BuildControl__control62(ctrl.CollapseAnimation)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 29341, 1159, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control54(__ctrl As RadTreeViewContextMenuCollection)
        Dim menu As RadTreeViewContextMenu = __BuildControlMainContextMenu()
        __ctrl.Add(menu)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlRadTreeView1() As RadTreeView
        ' The folder and host tree, placed in MainPanel between the search panel and EmptyWarning.
        Dim ctrl As RadTreeView = New RadTreeView()
        RadTreeView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadTreeView1"
        ctrl.Skin = "Metro"
        ' Postbacks from the tree skip page validators, so drag-and-drop and expand requests are
        ' not blocked by validation on other controls.
        ctrl.CausesValidation = False
        ctrl.EnableDragAndDrop = True
        ' With view state off and load-on-demand nodes not persisted, the tree keeps no node state
        ' between requests; each postback has to rebuild or reload its nodes, and NodeExpand is
        ' the server hook when a node is expanded.
        ctrl.EnableViewState = False
        ctrl.PersistLoadOnDemandNodes = False
        ' Lets nodes be dropped between other nodes as well as onto them; the client
        ' onNodeDropping handler runs before a drop completes.
        ctrl.EnableDragAndDropBetweenNodes = True
        ' These are names of client-side functions that the browser looks up by name, so renaming
        ' a script function needs the matching change here.
        ctrl.OnClientContextMenuShowing = "ContextMenuShowing"
        ctrl.OnClientContextMenuItemClicking = "onClientContextMenuItemClicking"
        ctrl.OnClientNodeExpanding = "onNodeExpand"
        ctrl.OnClientNodeCollapsing = "onNodeCollapse"
        ctrl.OnClientNodeClicked = "onNodeClicked"
        ctrl.OnClientNodeDropping = "onNodeDropping"
        ' Segoe UI is quoted because the family name contains a space; the other names are
        ' fallbacks in order when it is not installed.
        ctrl.Font.Names = New String() {"'Segoe UI'", "Tahoma", "arial", "sans-serif"}
        ' A 13-pixel font; the style block in the head also sets the tree's line height and spacer
        ' height to 15 pixels to match.
        ctrl.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(13.0, System.Web.UI.WebControls.UnitType.Pixel))
        __BuildControl__control52(ctrl.DataBindings)
        __BuildControl__control54(ctrl.ContextMenus)
        ' Wired explicitly because SupportAutoEvents is False; the handler methods are inherited
        ' from navigation_hosts, since this class does not declare them.
        AddHandler ctrl.NodeDataBound, AddressOf RadTreeView1_NodeDataBound
        AddHandler ctrl.NodeExpand, AddressOf RadTreeView1_NodeExpand
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28585, 1968, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control63() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30553, 8, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control64() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        <fieldset style=""width: 100%; padding-top: 12px; padding-bottom: 12px; padding-right: 3px; padding-left: 5px;"">" & vbCrLf &
            "            You can start organizing your Host records into Folders here by right clicking on 'Hosts Home' and adding your first Folder." & vbCrLf &
            "            <br /><br />From there you can add further folders, import host records into them, designing a structure which makes sense to you." & vbCrLf &
            "            <br /><br />Once done, you can begin using Privileged Remote Session Management in Passwordstate." & vbCrLf &
            "            <br /><br />Please also refer to the documentation under the Help Menu for detailed instructions if required." & vbCrLf &
            "        </fieldset>" & vbCrLf & "    ")
        ' Guidance text shown to a user whose tree has nothing to organize yet; it is the only
        ' child of EmptyWarning.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30682, 664, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlEmptyWarning() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Container for the guidance text, kept in EmptyWarning so page code can switch it on.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        EmptyWarning = ctrl
        ctrl.ID = "EmptyWarning"
        ' Starts with Visible False, so none of its HTML is sent until page code sets it visible.
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 15px; margin-right: 30px; padding-top: 10px;")
        Dim child As LiteralControl = __BuildControl__control64()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30561, 791, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control65() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    </div>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31352, 14, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlMainPanel() As RadAjaxPanel
        ' Ajax panel holding innerPageContainer with the search row, the tree and EmptyWarning.
        Dim ctrl As RadAjaxPanel = New RadAjaxPanel()
        MainPanel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "MainPanel"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.Height = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.CssClass = "mainPanel"
        ' Width and height of 100 percent plus overflow hidden make the panel fill its container
        ' without scrollbars of its own; the tree's overflow auto rule in the head supplies the
        ' scrolling instead.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "overflow: hidden !important;")
        ' Children render in the order added, opening with the div start from
        ' __BuildControl__control46 and closing with the div end from __BuildControl__control65.
        Dim child As Control = __BuildControl__control46()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        child = __BuildControlRadAjaxPanel1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control51()
        parser.AddParsedSubObject(child)
        child = __BuildControlRadTreeView1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control63()
        parser.AddParsedSubObject(child)
        child = __BuildControlEmptyWarning()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control65()
        parser.AddParsedSubObject(child)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 27071, 4318, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control66() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31389, 2, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlouterPageContainer() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Outermost div in the form, wrapping MainPanel between two whitespace literals.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        outerPageContainer = ctrl
        ctrl.ID = "outerPageContainer"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "outerPageContainer")
        Dim child As Control = __BuildControl__control45()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        child = __BuildControlMainPanel()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control66()
        parser.AddParsedSubObject(child)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 26990, 4407, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control67() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "    <!-- Beginning Hidden Fields - These hidden fields are used to help visually speed up processing of drag-n-dropping a tree node-->" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31397, 144, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlParentNodeValueBeforeDrag() As System.Web.UI.WebControls.TextBox
        ' Hidden with display none rather than with Visible False, so the box still renders and
        ' posts its value; client script can read and write it, and the server reads it back on
        ' postback. Every hidden text box below follows the same pattern.
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ParentNodeValueBeforeDrag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ParentNodeValueBeforeDrag"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31541, 96, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control68() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31637, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSourceNodeValue() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        SourceNodeValue = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SourceNodeValue"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31643, 86, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control69() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31729, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSourceNodeText() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        SourceNodeText = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SourceNodeText"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31735, 85, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control70() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31820, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSourceNodePrivate() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        SourceNodePrivate = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SourceNodePrivate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31826, 88, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control71() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31914, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSourceNodeFolder() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        SourceNodeFolder = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SourceNodeFolder"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31920, 87, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control72() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32007, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSourceNodePropagatePermissions() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        SourceNodePropagatePermissions = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SourceNodePropagatePermissions"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32013, 101, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control73() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32114, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlDestNodeValue() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        DestNodeValue = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DestNodeValue"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32120, 84, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control74() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32204, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlDestNodeText() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        DestNodeText = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DestNodeText"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32210, 83, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control75() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32293, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlDestNodeFolder() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        DestNodeFolder = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DestNodeFolder"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32299, 85, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control76() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32384, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlDestNodePropagatePermissions() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        DestNodePropagatePermissions = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DestNodePropagatePermissions"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32390, 99, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control77() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32489, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlDestNodePrivate() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        DestNodePrivate = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DestNodePrivate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32495, 86, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control78() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32581, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlClickedNode() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ClickedNode = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ClickedNode"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32587, 82, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control79() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32669, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlProcessNodeDropButton() As System.Web.UI.WebControls.LinkButton
        ' LinkButton with no text, so it renders an empty anchor; it sits in the form among the
        ' hidden boxes, and the sixth Ajax setting makes its postback refresh the tree.
        Dim ctrl As System.Web.UI.WebControls.LinkButton = New System.Web.UI.WebControls.LinkButton()
        ProcessNodeDropButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ProcessNodeDropButton"
        ' Its postback skips validators, so the drop is processed regardless of other input on the
        ' page.
        ctrl.CausesValidation = False
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32675, 100, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control80() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32775, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlCtrlPressed() As System.Web.UI.WebControls.TextBox
        ' Not listed in any Ajax setting, so a partial postback posts its browser value but never
        ' rewrites it.
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        CtrlPressed = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CtrlPressed"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32781, 82, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control81() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32863, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlToolbarSearchValue() As System.Web.UI.WebControls.TextBox
        ' Also not listed in any Ajax setting, so partial postbacks post its value without
        ' changing what the browser holds.
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ToolbarSearchValue = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ToolbarSearchValue"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32869, 89, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control82() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "     <!-- Beginning Hidden Fields -->" & vbCrLf & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32958, 47, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlAjaxLoadingPanel1() As RadAjaxLoadingPanel
        ' The only loading panel in the page, used by the first Ajax setting while the Ajax
        ' manager refreshes the tree.
        Dim ctrl As RadAjaxLoadingPanel = New RadAjaxLoadingPanel()
        AjaxLoadingPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AjaxLoadingPanel1"
        ctrl.Skin = "Metro"
        ' Background transparency of 100 makes the panel's background fully transparent, so only
        ' the centered loading image shows.
        ctrl.BackgroundTransparency = 100
        ctrl.BackgroundPosition = AjaxLoadingPanelBackgroundPosition.Center
        ' The negative top margin shifts the panel 30 pixels up from where it would otherwise sit.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -30px; margin-left: auto;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33005, 211, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control83() As LiteralControl
        ' Zero-height iframe that loads processhostnode.aspx, a URL relative to this page's
        ' folder; it takes up no space, and its name lets links and forms target it.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "    <iframe id=""processnode_frame"" name=""processnode_frame"" src=""processhostnode.aspx"" style=""width: 100%; height: 0; border: none; BACKGROUND-COLOR:transparent""></iframe>" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33216, 179, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        ' Form holding every posting control and hidden text box, so their values are submitted on
        ' each postback.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
        form1 = ctrl
        ctrl.ID = "form1"
        ' Children are added in render order: the script manager first, then the Ajax manager, the
        ' page container, the hidden boxes with their whitespace, the loading panel and the
        ' iframe.
        Dim child As Control = __BuildControl__control8()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        child = __BuildControlRadScriptManager1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control9()
        parser.AddParsedSubObject(child)
        child = __BuildControlRadAjaxManager1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control44()
        parser.AddParsedSubObject(child)
        child = __BuildControlouterPageContainer()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control67()
        parser.AddParsedSubObject(child)
        child = __BuildControlParentNodeValueBeforeDrag()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control68()
        parser.AddParsedSubObject(child)
        child = __BuildControlSourceNodeValue()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control69()
        parser.AddParsedSubObject(child)
        child = __BuildControlSourceNodeText()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control70()
        parser.AddParsedSubObject(child)
        child = __BuildControlSourceNodePrivate()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control71()
        parser.AddParsedSubObject(child)
        child = __BuildControlSourceNodeFolder()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control72()
        parser.AddParsedSubObject(child)
        child = __BuildControlSourceNodePropagatePermissions()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control73()
        parser.AddParsedSubObject(child)
        child = __BuildControlDestNodeValue()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control74()
        parser.AddParsedSubObject(child)
        child = __BuildControlDestNodeText()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control75()
        parser.AddParsedSubObject(child)
        child = __BuildControlDestNodeFolder()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control76()
        parser.AddParsedSubObject(child)
        child = __BuildControlDestNodePropagatePermissions()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control77()
        parser.AddParsedSubObject(child)
        child = __BuildControlDestNodePrivate()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control78()
        parser.AddParsedSubObject(child)
        child = __BuildControlClickedNode()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control79()
        parser.AddParsedSubObject(child)
        child = __BuildControlProcessNodeDropButton()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control80()
        parser.AddParsedSubObject(child)
        child = __BuildControlCtrlPressed()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control81()
        parser.AddParsedSubObject(child)
        child = __BuildControlToolbarSearchValue()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control82()
        parser.AddParsedSubObject(child)
        child = __BuildControlAjaxLoadingPanel1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control83()
        parser.AddParsedSubObject(child)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 23914, 9488, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control84() As LiteralControl
        ' Closes the body and html opened by __BuildControl__control7 and
        ' __BuildControl__control2.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33402, 22, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControlTree(__ctrl As navigation_hosts_aspx)
        ' Encrypts this page's view state on every response, whether or not any control asks for
        ' it, so its contents cannot be read from the page source.
        __ctrl.ViewStateEncryptionMode = System.Web.UI.ViewStateEncryptionMode.Always
        ' Runs before any control is built, so culture settings apply to everything created below.
        InitializeCulture()
        ' Top-level order is doctype and html start, head, body start, form, then the closing
        ' tags; the head must come first so its styles and scripts load before the body content.
        Dim child As Control = __BuildControl__control2()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(child)
        child = __BuildControlHead1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control7()
        parser.AddParsedSubObject(child)
        child = __BuildControlform1()
        parser.AddParsedSubObject(child)
        child = __BuildControl__control84()
        parser.AddParsedSubObject(child)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        ' The base call runs first so the page's own framework setup is done before this instance
        ' adds anything.
        MyBase.FrameworkInitialize()
        ' Points this instance at the shared resource before the tree is built;
        ' __RenderRadCodeBlock1 later reads slices of it by offset, and without this the resource
        ' writes would have nothing to read.
        Me.SetStringResourcePointer(__stringResource, 0)
        ' Builds the complete control tree on this page instance, once per request.
        __BuildControlTree(Me)
        ' Registers the two source files as dependencies of this response, using the list wrapped
        ' once in the constructor.
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for form, query string and cookie values; each collection is
        ' checked when first read, such as the PerformSearch query value read during rendering.
        Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed value identifying this page type; the framework mixes it into view state
        ' validation, so view state posted from a different page type does not validate here.
        Return -116943879
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
        ' Forwards to the base page handler, which runs the whole life cycle, including
        ' FrameworkInitialize, the page events and rendering.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
