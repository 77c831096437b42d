' Stand-in for Telerik UI for ASP.NET AJAX: the Ajax manager, panels and code block, written from
' the page's calls alone. Postbacks are plain full postbacks; the AJAX partial updates of Telerik's
' client-side framework are not rebuilt.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Enum AjaxLoadingPanelBackgroundPosition
        Center
    End Enum

    Public Class AjaxRequestEventArgs
        Inherits EventArgs

        Public Sub New(ByVal argument As String)
            Me.Argument = argument
        End Sub

        Public ReadOnly Property Argument As String
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String = ""
        Public Property LoadingPanelID As String = ""
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String = ""
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)

        Public Sub AddAjaxSetting(ByVal ajaxifiedControl As Control, ByVal updatedControl As Control)
            Dim setting As New AjaxSetting With {.AjaxControlID = ajaxifiedControl.ID}
            setting.UpdatedControls.Add(New AjaxUpdatedControl With {.ControlID = updatedControl.ID})
            Add(setting)
        End Sub
    End Class

    ''' <summary>
    ''' Raises AjaxRequest for a postback whose event target is the manager, with the postback's
    ''' argument. Renders nothing.
    ''' </summary>
    Public Class RadAjaxManager
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Event AjaxRequest(ByVal sender As Object, ByVal e As AjaxRequestEventArgs)

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            RaiseEvent AjaxRequest(Me, New AjaxRequestEventArgs(eventArgument))
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Class RadAjaxLoadingPanel
        Inherits Panel

        Public Property Skin As String = ""
        Public Property BackgroundTransparency As Integer
        Public Property BackgroundPosition As AjaxLoadingPanelBackgroundPosition
    End Class

    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

End Namespace
