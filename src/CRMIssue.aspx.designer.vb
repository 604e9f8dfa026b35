Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class crm_crmissue_aspx
    Inherits Global.CRM_CRMIssue

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/CRM/CRMIssue.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies() As String = New String(7) {}
            dependencies(0) = "~/CRM/CRMIssue.aspx"
            dependencies(1) = "~/CRM/CRMHome.master"
            dependencies(2) = "~/CRM/CRMHome.master.vb"
            dependencies(3) = "~/UIComponents/Alerts.ascx"
            dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
            dependencies(5) = "~/UIComponents/ToolBar.ascx"
            dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
            dependencies(7) = "~/CRM/CRMIssue.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim __ctrl As UpdateProgress = New UpdateProgress()
        Me.divLoadMessage = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = "divLoadMessage"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnSlno() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnSlno = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnSlno"
        __ctrl.Value = "0"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidissuename() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidissuename = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidissuename"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnmode() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnmode = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnmode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnEditDisp() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnEditDisp = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnEditDisp"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlinfodiv() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.infodiv = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "cssNoContent")
        __ctrl.ID = "infodiv"
        __ctrl.Visible = False
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 59px;")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        No Data Found !" & vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlimbtnback() As ImageButton
        Dim __ctrl As ImageButton = New ImageButton()
        Me.imbtnback = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imbtnback"
        __ctrl.ToolTip = "Back"
        __ctrl.Width = New Unit(64.0R, UnitType.Percentage)
        __ctrl.ImageUrl = "~/CRM/img/MoveBack.png"
        __ctrl.CssClass = "NewButton "
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCRMIssueDtls() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.CRMIssueDtls = __ctrl
        __ctrl.ID = "CRMIssueDtls"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 450px; overflow:auto;")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivBackground() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divBackground = __ctrl
        __ctrl.ID = "divBackground"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BGDiv")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:none; height:680px; margin-top:-48%;")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivTitle() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divTitle = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "crmtitle CRMColor")
        __ctrl.ID = "divTitle"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                New Issue" & vbCrLf & "                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtIssue() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtIssue = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatory")
        __ctrl.ID = "txtIssue"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%")
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtDesc() As HtmlTextArea
        Dim __ctrl As HtmlTextArea = New HtmlTextArea()
        Me.txtDesc = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtDesc"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewText Mandatory")
        CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As ListItem
        Dim __ctrl As ListItem = New ListItem()
        __ctrl.Value = "Y"
        __ctrl.Text = "Yes"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As ListItem
        Dim __ctrl As ListItem = New ListItem()
        __ctrl.Value = "N"
        __ctrl.Text = "No"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbActive() As HtmlSelect
        Dim __ctrl As HtmlSelect = New HtmlSelect()
        Me.cmbActive = __ctrl
        __ctrl.ID = "cmbActive"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.__BuildControl__control4())
        __parser.AddParsedSubObject(Me.__BuildControl__control5())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnSave() As Button
        Dim __ctrl As Button = New Button()
        Me.btnSave = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnSave"
        __ctrl.CssClass = "NewButton"
        __ctrl.Text = " Save "
        __ctrl.ToolTip = "Save"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 60px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtClose() As Button
        Dim __ctrl As Button = New Button()
        Me.btClose = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btClose"
        __ctrl.CssClass = "NewButton"
        __ctrl.Text = "Close"
        __ctrl.ToolTip = "Close"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 16%; width: 60px; cursor:pointer;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlAddIssueDiv() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.AddIssueDiv = __ctrl
        __ctrl.ID = "AddIssueDiv"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder EntryDiv")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 35%; height: 150px; min-height: 35%; overflow-y: auto; margin-top: -27%; display: none")
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 424, True))
        __parser.AddParsedSubObject(Me.__BuildControldivTitle())
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(424, 441, True))
        __parser.AddParsedSubObject(Me.__BuildControltxtIssue())
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(865, 349, True))
        __parser.AddParsedSubObject(Me.__BuildControltxtDesc())
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1214, 338, True))
        __parser.AddParsedSubObject(Me.__BuildControlcmbActive())
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1552, 441, True))
        __parser.AddParsedSubObject(Me.__BuildControlbtnSave())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        __parser.AddParsedSubObject(Me.__BuildControlbtClose())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                    </tr>" & vbCrLf & vbCrLf & "                                </table>" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivContent() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divContent = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divContent"
        Dim slnoHidden As HtmlInputHidden, issueNameHidden As HtmlInputHidden, modeHidden As HtmlInputHidden
        Dim editButton As HtmlInputButton
        Dim infoDivControl As HtmlGenericControl
        Dim backButton As ImageButton
        Dim detailsDiv As HtmlGenericControl, backgroundDiv As HtmlGenericControl, addIssueDivControl As HtmlGenericControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        slnoHidden = Me.__BuildControlhdnSlno()
        __parser.AddParsedSubObject(slnoHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
        issueNameHidden = Me.__BuildControlhidissuename()
        __parser.AddParsedSubObject(issueNameHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
        modeHidden = Me.__BuildControlhdnmode()
        __parser.AddParsedSubObject(modeHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
        editButton = Me.__BuildControlbtnEditDisp()
        __parser.AddParsedSubObject(editButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        infoDivControl = Me.__BuildControlinfodiv()
        __parser.AddParsedSubObject(infoDivControl)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1993, 527, True))
        backButton = Me.__BuildControlimbtnback()
        __parser.AddParsedSubObject(backButton)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2520, 734, True))
        detailsDiv = Me.__BuildControlCRMIssueDtls()
        __parser.AddParsedSubObject(detailsDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
        backgroundDiv = Me.__BuildControldivBackground()
        __parser.AddParsedSubObject(backgroundDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        addIssueDivControl = Me.__BuildControlAddIssueDiv()
        __parser.AddParsedSubObject(addIssueDivControl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class="" LGShadow "" style=""margin-top: 20px; height:525px; width:100%;"">" & vbCrLf & "                "))
        __parser.AddParsedSubObject(Me.__BuildControldivContent())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As AsyncPostBackTrigger
        Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        __ctrl.ControlID = "btnEditDisp"
        __ctrl.EventName = "ServerClick"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As AsyncPostBackTrigger
        Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        __ctrl.ControlID = "btnSave"
        __ctrl.EventName = "Click"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As UpdatePanelTriggerCollection)
        __ctrl.Add(Me.__BuildControl__control7())
        __ctrl.Add(Me.__BuildControl__control8())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel2 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        __ctrl.ID = "UpdatePanel2"
        Me.__BuildControl__control6(__ctrl.Triggers)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3254, 1931, True))
        __parser.AddParsedSubObject(Me.__BuildControldivLoadMessage())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        __parser.AddParsedSubObject(Me.__BuildControlUpdatePanel2())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As crm_crmissue_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/CRM/CRMHome.master"
        Me.InitializeCulture()
        Me.AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1769069903
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
