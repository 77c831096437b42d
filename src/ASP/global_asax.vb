' The application class. Its Session_Start is a stand-in for the sign-in of the larger program,
' which this project does not hold: it fills each new session from the Settings table.
Imports System.Web

Namespace ASP

    Public Class global_asax
        Inherits HttpApplication

        Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
            For Each row As DataRow In Passwordstate.Common.QueryTable("SELECT ""Name"", ""Value"" FROM ""Settings""").Rows
                Session(row("Name").ToString()) = row("Value").ToString()
            Next
        End Sub

    End Class

End Namespace
