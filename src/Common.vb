Imports System.Configuration
Imports System.Web
Imports Npgsql

Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' Where the session holds no UserID (nobody signed in, or the session ended), the request
        ''' ends here with status 401.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal path As String)
            Dim context As HttpContext = HttpContext.Current
            If Convert.ToString(context.Session("UserID")) = "" Then
                context.Response.StatusCode = 401
                context.Response.End()
            End If
        End Sub

        ''' <summary>The style of the body's PageBackground class, in the session's page colour.</summary>
        Public Shared Function ReturnCSSStyling() As String
            Dim colour As String = Convert.ToString(HttpContext.Current.Session("PageBackgroundColor"))
            Return "<style type=""text/css"">.PageBackground { background-color: " & HttpUtility.HtmlEncode(colour) & "; }</style>"
        End Function

        ''' <summary>Runs a query against the HostsDatabase connection string and returns its rows.</summary>
        Friend Shared Function QueryTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim dt As New DataTable()
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("HostsDatabase").ConnectionString)
                connection.Open()
                Using command As New NpgsqlCommand(sql, connection)
                    command.Parameters.AddRange(parameters)
                    Using reader As NpgsqlDataReader = command.ExecuteReader()
                        dt.Load(reader)
                    End Using
                End Using
            End Using
            Return dt
        End Function

    End Class

End Namespace
