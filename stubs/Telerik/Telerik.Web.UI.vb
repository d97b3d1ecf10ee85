' Stand-in for the Telerik.Web.UI control library, which no registry here serves: only the members that the
' About page calls, doing their plain work on ASP.NET's own controls. Postbacks are full ones.
Namespace Telerik.Web.UI

    ' Telerik's style sheets are not shipped, so there is nothing to render.
    Public Class RadStyleSheetManager
        Inherits Control
    End Class

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    ' Holds which controls a postback updates; as every postback is a full one, it renders nothing.
    Public Class RadAjaxManager
        Inherits WebControl

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

End Namespace
