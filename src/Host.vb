Imports Npgsql

Namespace Passwordstate

    Public Class Host

        Private Const Columns As String = """HostID"", ""ParentHostID"", ""HostName"", ""Title"", ""Folder"", ""SiteID"", ""PropagatePermissions"", ""Expanded"""
        Private Const Name As String = "CASE WHEN {0}""Title"" <> '' THEN {0}""Title"" ELSE {0}""HostName"" END"

        ''' <summary>
        ''' All folders, plus the hosts whose Title or HostName contains the filter (all hosts when
        ''' it is empty), at most nodeLimit rows when that is above 0, each with CombinedTreePath2,
        ''' its path of names from the top. With load on demand and no filter, the top level only.
        ''' </summary>
        Public Shared Function QueryHostsNavTree(ByVal filter As String, ByVal nodeLimit As Integer) As DataTable
            Return QueryNavTree("Hosts", filter, nodeLimit)
        End Function

        ''' <summary>The same as QueryHostsNavTree, from the temporary folder's table.</summary>
        Public Shared Function QueryHostsNavTreeTemporaryFolder(ByVal filter As String, ByVal nodeLimit As Integer) As DataTable
            Return QueryNavTree("HostsTemporaryFolder", filter, nodeLimit)
        End Function

        Private Shared Function QueryNavTree(ByVal table As String, ByVal filter As String, ByVal nodeLimit As Integer) As DataTable
            Dim sql As String = "WITH RECURSIVE tree AS (" &
                " SELECT h.*, '\' || " & String.Format(Name, "h.") & " AS path FROM """ & table & """ h WHERE h.""ParentHostID"" = 0" &
                " UNION ALL SELECT c.*, t.path || '\' || " & String.Format(Name, "c.") & " FROM """ & table & """ c JOIN tree t ON c.""ParentHostID"" = t.""HostID"")" &
                " SELECT " & Columns & ", path AS ""CombinedTreePath2"" FROM tree" &
                " WHERE (@filter <> '' OR ""ParentHostID"" = 0 OR NOT COALESCE((SELECT ""Value"" = 'True' FROM ""Settings"" WHERE ""Name"" = 'HostsLoadOnDemand'), false))" &
                " AND (""Folder"" OR strpos(lower(""Title""), lower(@filter)) > 0 OR strpos(lower(""HostName""), lower(@filter)) > 0)" &
                " ORDER BY ""Folder"" DESC, lower(" & String.Format(Name, "") & "), ""HostID""" &
                " LIMIT CASE WHEN @limit > 0 THEN @limit END"
            Return Common.QueryTable(sql, New NpgsqlParameter("filter", If(filter, "")), New NpgsqlParameter("limit", nodeLimit))
        End Function

        ''' <summary>The direct children of a folder.</summary>
        Public Shared Function GetHostsFolderChildNodes(ByVal parentId As Integer) As DataTable
            Return Common.QueryTable("SELECT " & Columns & " FROM ""Hosts"" WHERE ""ParentHostID"" = @parent" &
                " ORDER BY ""Folder"" DESC, lower(" & String.Format(Name, "") & "), ""HostID""", New NpgsqlParameter("parent", parentId))
        End Function

        ''' <summary>The folders on the path from the top level down to the folder, top first.</summary>
        Public Shared Function GetTopLevelFolderStructure(ByVal folderHostID As Integer) As DataTable
            Return Common.QueryTable("WITH RECURSIVE path AS (" &
                " SELECT ""HostID"", ""ParentHostID"", 0 AS depth FROM ""Hosts"" WHERE ""HostID"" = @folder AND ""Folder""" &
                " UNION ALL SELECT h.""HostID"", h.""ParentHostID"", p.depth + 1 FROM ""Hosts"" h JOIN path p ON h.""HostID"" = p.""ParentHostID"")" &
                " SELECT ""HostID"", ""ParentHostID"" FROM path ORDER BY depth DESC", New NpgsqlParameter("folder", folderHostID))
        End Function

    End Class

End Namespace
