Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class admin_default_aspx
        Inherits Global.admin_default

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/admin/default.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/admin/default.aspx"
                dependencies(1) = "~/admin/default.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim ctrl As Literal = New Literal()
            Me.litHead = ctrl
            ctrl.ID = "litHead"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Me.Head1 = ctrl
            ctrl.ID = "Head1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.__BuildControl__control2())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8000.min.js""></script>" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControl__control3())
            parser.AddParsedSubObject(Me.__BuildControllitHead())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 2364, True))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadStyleSheetManager1() As Telerik.Web.UI.RadStyleSheetManager
            Dim ctrl As Telerik.Web.UI.RadStyleSheetManager = New Telerik.Web.UI.RadStyleSheetManager()
            Me.RadStyleSheetManager1 = ctrl
            ctrl.ID = "RadStyleSheetManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As Telerik.Web.UI.RadScriptManager = New Telerik.Web.UI.RadScriptManager()
            Me.RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ctrl.AsyncPostBackTimeout = 3600
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "WebTimeStart"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = Me.__BuildControl__control7()
            __ctrl.Add(updatedControl)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As Telerik.Web.UI.AjaxSetting
            Dim ctrl As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
            ctrl.AjaxControlID = "SpeedTestButton"
            Me.__BuildControl__control6(ctrl.UpdatedControls)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As Telerik.Web.UI.AjaxSettingsCollection)
            Dim setting As Telerik.Web.UI.AjaxSetting = Me.__BuildControl__control5()
            __ctrl.Add(setting)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ctrl As Telerik.Web.UI.RadAjaxManager = New Telerik.Web.UI.RadAjaxManager()
            Me.RadAjaxManager1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxManager1"
            CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__BuildControl__control4(ctrl.AjaxSettings)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As Image
            Dim ctrl As Image = New Image()
            Me.Image1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image1"
            ctrl.ImageUrl = "~/images/black-system-settings-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage3() As Image
            Dim ctrl As Image = New Image()
            Me.Image3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image3"
            ctrl.ImageUrl = "~/images/black-information-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim ctrl As Image = New Image()
            Me.Image2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/black-reporting-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBuildNoLabel() As Label
            Dim ctrl As Label = New Label()
            Me.BuildNoLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BuildNoLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBrowserBuildNo() As Label
            Dim ctrl As Label = New Label()
            Me.BrowserBuildNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BrowserBuildNo"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMobileBuildNo() As Label
            Dim ctrl As Label = New Label()
            Me.MobileBuildNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MobileBuildNo"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlResetPortalLabel() As Label
            Dim ctrl As Label = New Label()
            Me.ResetPortalLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ResetPortalLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRemoteSitesLabel() As Label
            Dim ctrl As Label = New Label()
            Me.RemoteSitesLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RemoteSitesLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlWebServerName() As Label
            Dim ctrl As Label = New Label()
            Me.WebServerName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "WebServerName"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDatabaseServerName() As Label
            Dim ctrl As Label = New Label()
            Me.DatabaseServerName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DatabaseServerName"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlFIPSLabel() As Label
            Dim ctrl As Label = New Label()
            Me.FIPSLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "FIPSLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAuthenticationModel() As Label
            Dim ctrl As Label = New Label()
            Me.AuthenticationModel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AuthenticationModel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUsersLabel() As Label
            Dim ctrl As Label = New Label()
            Me.UsersLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UsersLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSecurityAdministratorsLabel() As Label
            Dim ctrl As Label = New Label()
            Me.SecurityAdministratorsLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SecurityAdministratorsLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSharedPasswordListsLabel() As Label
            Dim ctrl As Label = New Label()
            Me.SharedPasswordListsLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SharedPasswordListsLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSharedPasswordsLabel() As Label
            Dim ctrl As Label = New Label()
            Me.SharedPasswordsLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SharedPasswordsLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExpiredSharedPasswordsLabel() As Label
            Dim ctrl As Label = New Label()
            Me.ExpiredSharedPasswordsLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ExpiredSharedPasswordsLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAuditEventsLabel() As Label
            Dim ctrl As Label = New Label()
            Me.AuditEventsLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AuditEventsLabel"
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSpeedTestButton() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.SpeedTestButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SpeedTestButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            ctrl.OnClientClick = "updateClientTime();"
            ctrl.Visible = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Speed Test"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage4() As Image
            Dim ctrl As Image = New Image()
            Me.Image4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image4"
            ctrl.ImageUrl = "~/images/black-upgrade-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMaintenanceModeLabel() As Label
            Dim ctrl As Label = New Label()
            Me.MaintenanceModeLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MaintenanceModeLabel"
            ctrl.Text = "Maintenance Mode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMaintenanceModeButton() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.MaintenanceModeButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MaintenanceModeButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Disable Maintenance Mode"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMaintenanceModeDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.MaintenanceModeDiv = ctrl
            ctrl.ID = "MaintenanceModeDiv"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             <div class=""line"" style=""width: 820px;""></div> " & vbCrLf & "             <div class=""title"">"))
            parser.AddParsedSubObject(Me.__BuildControlImage4())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            parser.AddParsedSubObject(Me.__BuildControlMaintenanceModeLabel())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2364, 408, True))
            parser.AddParsedSubObject(Me.__BuildControlMaintenanceModeButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             <br /><br />" & vbCrLf & "            <div class=""line"" style=""width: 820px;""></div>   " & vbCrLf & "        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage5() As Image
            Dim ctrl As Image = New Image()
            Me.Image5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image5"
            ctrl.ImageUrl = "~/images/black-upgrade-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlEnableMaintenanceButton() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.EnableMaintenanceButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "EnableMaintenanceButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Enable Maintenance Mode"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage6() As Image
            Dim ctrl As Image = New Image()
            Me.Image6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image6"
            ctrl.ImageUrl = "~/images/red-info-16.png"
            ctrl.ImageAlign = ImageAlign.AbsBottom
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMissingRoleDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.MissingRoleDiv = ctrl
            ctrl.ID = "MissingRoleDiv"
            ctrl.Visible = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-top: 3px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 &nbsp;&nbsp;&nbsp;"))
            parser.AddParsedSubObject(Me.__BuildControlImage6())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;You do not have the required Security Administrator Role to enable Maintenance Mode." & vbCrLf & "            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlEnableMaintenanceModeDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.EnableMaintenanceModeDiv = ctrl
            ctrl.ID = "EnableMaintenanceModeDiv"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             <div class=""line"" style=""width: 820px;""></div> " & vbCrLf & "             <div class=""title"">"))
            parser.AddParsedSubObject(Me.__BuildControlImage5())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2772, 391, True))
            parser.AddParsedSubObject(Me.__BuildControlEnableMaintenanceButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            parser.AddParsedSubObject(Me.__BuildControlMissingRoleDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "             <br />" & vbCrLf & "            <br />" & vbCrLf & "            <div class=""line"" style=""width: 820px;""></div>   " & vbCrLf & "         "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage7() As Image
            Dim ctrl As Image = New Image()
            Me.Image7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image7"
            ctrl.ImageUrl = "~/images/black-preferences-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlActiveUsersButton() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.ActiveUsersButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ActiveUsersButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("View Active Users"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlActiveUsersDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.ActiveUsersDiv = ctrl
            ctrl.ID = "ActiveUsersDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 280px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         <div class=""title"">"))
            parser.AddParsedSubObject(Me.__BuildControlImage7())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;Active Users</div>  " & vbCrLf & "                        To view the active users on the Passwordstate web site, please click on the button below." & vbCrLf & vbCrLf & "                        <br /><br /><br /><br />" & vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlActiveUsersButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         <br />" & vbCrLf & "                        <br />" & vbCrLf & "                     "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage8() As Image
            Dim ctrl As Image = New Image()
            Me.Image8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image8"
            ctrl.ImageUrl = "~/images/black-preferences-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlQueuedEmailsButton() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.QueuedEmailsButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "QueuedEmailsButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("View Queued Emails"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlQueuedEmailssDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.QueuedEmailssDiv = ctrl
            ctrl.ID = "QueuedEmailssDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 280px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""title"">"))
            parser.AddParsedSubObject(Me.__BuildControlImage8())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3163, 279, True))
            parser.AddParsedSubObject(Me.__BuildControlQueuedEmailsButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         <br />" & vbCrLf & "                        <br />" & vbCrLf & "                     "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage9() As Image
            Dim ctrl As Image = New Image()
            Me.Image9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image9"
            ctrl.ImageUrl = "~/images/black-health-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHealthReportButton() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.HealthReportButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "HealthReportButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("View Health Report"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHealthReportsDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.HealthReportsDiv = ctrl
            ctrl.ID = "HealthReportsDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 280px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""title"">"))
            parser.AddParsedSubObject(Me.__BuildControlImage9())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;Health Report</div>  " & vbCrLf & "                        To view if there are any recommendations regarding the 'health' of Passwordstate, please click the button below." & vbCrLf & vbCrLf & "                        <br /><br /><br />" & vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlHealthReportButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         <br />" & vbCrLf & "                        <br />" & vbCrLf & "                     "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As Telerik.Web.UI.RadAjaxPanel = New Telerik.Web.UI.RadAjaxPanel()
            Me.MainPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ctrl.Height = New Unit(100.0R, UnitType.Percentage)
            ctrl.CssClass = "mainPanel"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "overflow: auto;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "    <div class=""title"">"))
            parser.AddParsedSubObject(Me.__BuildControlImage1())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3442, 360, True))
            parser.AddParsedSubObject(Me.__BuildControlImage3())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;About</div>" & vbCrLf & "                        <div class=""line"" style=""width: 545px;""></div> " & vbCrLf & "                </td>" & vbCrLf & "                <td class=""style5"">&nbsp;</td>" & vbCrLf & "                <td class=""style17"">" & vbCrLf & "                    <div class=""title"">"))
            parser.AddParsedSubObject(Me.__BuildControlImage2())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3802, 483, True))
            parser.AddParsedSubObject(Me.__BuildControlBuildNoLabel())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                Browser Extension API Build Number : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlBrowserBuildNo())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                Mobile Client Build Number : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlMobileBuildNo())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                         <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                Password Reset Portal Build Number : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlResetPortalLabel())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                         <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                Remote Site Locations Build Number : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlRemoteSitesLabel())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                Web Server Name : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlWebServerName())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                Database Server Name : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlDatabaseServerName())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                FIPS Encryption : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlFIPSLabel())
            parser.AddParsedSubObject(New LiteralControl("</strong></td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td class=""style16"">" & vbCrLf & "                                Authentication Model : <strong>"))
            parser.AddParsedSubObject(Me.__BuildControlAuthenticationModel())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4285, 2946, False))
            parser.AddParsedSubObject(Me.__BuildControlUsersLabel())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7231, 382, True))
            parser.AddParsedSubObject(Me.__BuildControlSecurityAdministratorsLabel())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7613, 1038, True))
            parser.AddParsedSubObject(Me.__BuildControlSharedPasswordListsLabel())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8651, 368, True))
            parser.AddParsedSubObject(Me.__BuildControlSharedPasswordsLabel())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9019, 378, True))
            parser.AddParsedSubObject(Me.__BuildControlExpiredSharedPasswordsLabel())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9397, 1041, True))
            parser.AddParsedSubObject(Me.__BuildControlAuditEventsLabel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlSpeedTestButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlMaintenanceModeDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlEnableMaintenanceModeDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        <table style=""border: 0px; padding: 0px;"">" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""vertical-align: top;"">" & vbCrLf & "                     "))
            parser.AddParsedSubObject(Me.__BuildControlActiveUsersDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td style=""vertical-align: top; width: 10px;""></td>" & vbCrLf & "                <td style=""vertical-align: top;"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlQueuedEmailssDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td style=""vertical-align: top; width: 10px;""></td>" & vbCrLf & "                <td style=""vertical-align: top;"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlHealthReportsDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "         <div class=""line"" style=""width: 820px;""></div> " & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlWebTimeStart() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.WebTimeStart = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "WebTimeStart"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSpeedTestButton2() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.SpeedTestButton2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SpeedTestButton2"
            ctrl.CausesValidation = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlRadStyleSheetManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlRadScriptManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(Me.__BuildControlRadAjaxManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "         "))
            parser.AddParsedSubObject(Me.__BuildControlMainPanel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlWebTimeStart())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControlSpeedTestButton2())
            parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "        " & vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_default_aspx)
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            parser.AddParsedSubObject(Me.__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 383159269
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
