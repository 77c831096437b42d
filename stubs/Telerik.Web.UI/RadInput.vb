' Stand-in for Telerik UI for ASP.NET AJAX: the text box and the tree's context menu, written from
' the page's calls alone.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Enum AnimationType
        None
    End Enum

    ''' <summary>A text box (posted text, TextChanged) that shows EmptyMessage as its placeholder.</summary>
    Public Class RadTextBox
        Inherits TextBox

        Public Property Skin As String = ""
        Public Property EmptyMessage As String = ""

        Protected Overrides Sub AddAttributesToRender(ByVal writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            If EmptyMessage <> "" Then writer.AddAttribute("placeholder", EmptyMessage)
        End Sub
    End Class

    Public Class AnimationSettings
        Public Property Type As AnimationType
    End Class

    Public Class RadMenuItem
        Inherits WebControl

        Public Property Text As String = ""
        Public Property Value As String = ""
        Public Property ImageUrl As String = ""
    End Class

    Public Class RadMenuItemCollection
        Inherits List(Of RadMenuItem)
    End Class

    Public Class RadTreeViewContextMenu
        Inherits Control

        Public Property Skin As String = ""
        Public ReadOnly Property Items As New RadMenuItemCollection
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
    End Class

End Namespace
