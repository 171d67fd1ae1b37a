Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Public Class theatre_theatreblock_aspx
    Inherits Global.Theatre_TheatreBlock
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Theatre/TheatreBlock.aspx"
        If Not __initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/Theatre/TheatreBlock.aspx"
            dependencies(1) = "~/Theatre/TheatreBlock.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim title As New HtmlTitle()
        Return title
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim link As New HtmlLink()
        CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
        link.Href = "../Img/favicon.ico"
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../CSS/EMRPatientRecord.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/NSStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../CSS/jquery.datetimepicker.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        Dim head As New HtmlHead("head")
        Dim title As HtmlTitle = Me.__BuildControl__control3()
        Dim iconLink, styleLink, recordStyleLink, nsStyleLink, jqueryUiLink, dateTimePickerLink As HtmlLink
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(title)
        iconLink = Me.__BuildControl__control4()
        parser.AddParsedSubObject(iconLink)
        styleLink = Me.__BuildControl__control5()
        parser.AddParsedSubObject(styleLink)
        recordStyleLink = Me.__BuildControl__control6()
        parser.AddParsedSubObject(recordStyleLink)
        nsStyleLink = Me.__BuildControl__control7()
        parser.AddParsedSubObject(nsStyleLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery-1.9.0.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery-ui-1.10.0.custom.js""></script>" & vbCrLf & "    "))
        jqueryUiLink = Me.__BuildControl__control8()
        parser.AddParsedSubObject(jqueryUiLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        dateTimePickerLink = Me.__BuildControl__control9()
        parser.AddParsedSubObject(dateTimePickerLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.datetimepicker.full.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/php-date-formatter.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""TheatreBlock.js""></script>" & vbCrLf))
        Return head
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlscripmanager1() As ScriptManager
        Dim manager As New ScriptManager()
        scripmanager1 = manager
        manager.ID = "scripmanager1"
        Return manager
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 <div class=""divLoadStatus"" style=""top:4px;"">" & vbCrLf & "                Working...Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim progress As New UpdateProgress()
        UpdateProgress1 = progress
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        progress.ID = "UpdateProgress1"
        progress.AssociatedUpdatePanelID = "UpdParameter"
        Return progress
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidBkSlno() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidBkSlno = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidBkSlno"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtTheatre() As HtmlInputText
        Dim input As New HtmlInputText()
        txtTheatre = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtTheatre"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        input.Disabled = True
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTheatre() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidTheatre = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTheatre"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtTable() As HtmlInputText
        Dim input As New HtmlInputText()
        txtTable = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtTable"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        input.Disabled = True
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTable() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidTable = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTable"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblCaption() As HtmlGenericControl
        Dim caption As New HtmlGenericControl("h2")
        lblCaption = caption
        caption.TemplateControl = Me
        CType(caption, IAttributeAccessor).SetAttribute("style", "margin-top: 0px;")
        caption.ID = "lblCaption"
        Dim parser As IParserAccessor = caption
        parser.AddParsedSubObject(New LiteralControl("Block"))
        Return caption
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFromDt() As HtmlInputText
        Dim input As New HtmlInputText()
        txtFromDt = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtFromDt"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtToDt() As HtmlInputText
        Dim input As New HtmlInputText()
        txtToDt = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtToDt"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtBlkRemarks() As HtmlTextArea
        Dim area As New HtmlTextArea()
        txtBlkRemarks = area
        area.ID = "txtBlkRemarks"
        CType(area, IAttributeAccessor).SetAttribute("style", "width: 90%; resize: none;")
        CType(area, IAttributeAccessor).SetAttribute("maxlength", "100")
        CType(area, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return area
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltdblockremarks() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        tdblockremarks = cell
        cell.TemplateControl = Me
        cell.ID = "tdblockremarks"
        Dim remarks As HtmlTextArea
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Block Remarks<br />" & vbCrLf & "                                    "))
        remarks = Me.__BuildControltxtBlkRemarks()
        parser.AddParsedSubObject(remarks)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtReleaseRemarks() As HtmlTextArea
        Dim area As New HtmlTextArea()
        txtReleaseRemarks = area
        area.ID = "txtReleaseRemarks"
        CType(area, IAttributeAccessor).SetAttribute("style", "width: 90%; resize: none;")
        CType(area, IAttributeAccessor).SetAttribute("maxlength", "100")
        CType(area, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return area
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltdreleaseremarks() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        tdreleaseremarks = cell
        cell.TemplateControl = Me
        cell.ID = "tdreleaseremarks"
        Dim remarks As HtmlTextArea
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Unblock Remarks<br />" & vbCrLf & "                                    "))
        remarks = Me.__BuildControltxtReleaseRemarks()
        parser.AddParsedSubObject(remarks)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btSave = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btSave"
        button.Value = "Block [Alt+S]"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnRelease() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnRelease = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnRelease"
        button.Value = "UnBlock [Alt+S]"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnadRelease() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnadRelease = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnadRelease"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtadSave() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btadSave = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btadSave"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim slnoHidden As HtmlInputHidden
        Dim releaseCell As HtmlTableCell
        Dim saveButton, releaseButton, adReleaseButton, adSaveButton As HtmlInputButton
        Dim theatreText As HtmlInputText
        Dim theatreHidden As HtmlInputHidden
        Dim tableText As HtmlInputText
        Dim tableHidden As HtmlInputHidden
        Dim caption As HtmlGenericControl
        Dim fromText, toText As HtmlInputText
        Dim blockCell As HtmlTableCell
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""SummaryDiv"" style=""margin-top: 0px; padding: 3px; width: 100%; box-sizing: border-box;"">" & vbCrLf & "                    "))
        slnoHidden = Me.__BuildControlhidBkSlno()
        parser.AddParsedSubObject(slnoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""sectionSubTitle"" style=""font-weight: bold"">" & vbCrLf & "                        <p class=""lable"">" & vbCrLf & "                            Theatre</p>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""span12"">" & vbCrLf & "                        "))
        theatreText = Me.__BuildControltxtTheatre()
        parser.AddParsedSubObject(theatreText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        theatreHidden = Me.__BuildControlhidTheatre()
        parser.AddParsedSubObject(theatreHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""sectionSubTitle"" style=""font-weight: bold"">" & vbCrLf & "                        <p class=""lable"">" & vbCrLf & "                            Table</p>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""span12"">" & vbCrLf & "                        "))
        tableText = Me.__BuildControltxtTable()
        parser.AddParsedSubObject(tableText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        tableHidden = Me.__BuildControlhidTable()
        parser.AddParsedSubObject(tableHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    "))
        caption = Me.__BuildControllblCaption()
        parser.AddParsedSubObject(caption)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <table style=""width: 100%;padding:10px;"" cellpadding=""0"" cellspacing=""0"">" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td>From<br />" & vbCrLf & "                                    "))
        fromText = Me.__BuildControltxtFromDt()
        parser.AddParsedSubObject(fromText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>To<br />" & vbCrLf & "                                    "))
        toText = Me.__BuildControltxtToDt()
        parser.AddParsedSubObject(toText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            <tr>" & vbCrLf & "                                "))
        blockCell = Me.__BuildControltdblockremarks()
        parser.AddParsedSubObject(blockCell)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        releaseCell = Me.__BuildControltdreleaseremarks()
        parser.AddParsedSubObject(releaseCell)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                        "))
        saveButton = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        releaseButton = Me.__BuildControlbtnRelease()
        parser.AddParsedSubObject(releaseButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <input name=""CloseButton"" type=""button"" class=""NewButton"" id=""CloseButton"" value=""Close [Alt+O]"" style=""height: 30px; width: 100px;"" accesskey=""O"" />" & vbCrLf & "                        "))
        adReleaseButton = Me.__BuildControlbtnadRelease()
        parser.AddParsedSubObject(adReleaseButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        adSaveButton = Me.__BuildControlbtadSave()
        parser.AddParsedSubObject(adSaveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdParameter() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdParameter = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        panel.ID = "UpdParameter"
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim manager As ScriptManager
        Dim progress As UpdateProgress
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        manager = Me.__BuildControlscripmanager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        progress = Me.__BuildControlUpdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        panel = Me.__BuildControlUpdParameter()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return form
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As theatre_theatreblock_aspx)
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1795213959
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
