Namespace Passwordstate

    ''' <summary>One item of the list the hosts tree is bound to; NodeDataBound reads CombinedID.</summary>
    Public Class HostsSiteDataItem

        Public Sub New(ByVal id As Integer, ByVal parentId As Integer, ByVal text As String, ByVal combinedId As String)
            Me.ID = id
            Me.ParentID = parentId
            Me.Text = text
            Me.CombinedID = combinedId
        End Sub

        Public Property ID As Integer
        Public Property ParentID As Integer
        Public Property Text As String
        Public Property CombinedID As String

    End Class

End Namespace
