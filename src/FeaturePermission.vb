Imports Npgsql

Namespace Passwordstate

    Public Class FeaturePermission

        ''' <summary>True where FeatureAccess grants the feature to the user.</summary>
        Public Shared Function QueryFeaturesAccess(ByVal featureName As String, ByVal userID As String) As Boolean
            ' A userID of Nothing is sent as an empty string. The row must also have Allowed true,
            ' so a row with Allowed false gives False, as does a missing row, and duplicate rows
            ' still give True.
            Dim dt As DataTable = Common.QueryTable("SELECT 1 FROM ""FeatureAccess"" WHERE ""FeatureName"" = @feature AND ""UserID"" = @user AND ""Allowed""",
                New NpgsqlParameter("feature", featureName), New NpgsqlParameter("user", If(userID, "")))
            Return dt.Rows.Count > 0
        End Function

    End Class

End Namespace
