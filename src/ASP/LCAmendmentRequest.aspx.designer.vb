Imports System.Web.UI
Imports System.Web.UI.WebControls


Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class lcamendmentrequest_aspx
        Inherits Global.LCAmendmentRequest
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/LCAmendmentRequest.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(9) As String
                dependencies(0) = "~/UserControls/VerticalMenu.ascx"
                dependencies(1) = "~/HelpDesk.master"
                dependencies(2) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(3) = "~/LCAmendmentRequest.aspx.vb"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(5) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(6) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
                dependencies(7) = "~/LCAmendmentRequest.aspx"
                dependencies(8) = "~/UserControls/PelraviaDatePicker.ascx"
                dependencies(9) = "~/HelpDesk.master.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMessageInfo() As Label
            Dim label As New Label()
            uxMessageInfo = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "uxMessageInfo"
            label.Text = "Label"
            label.Visible = False
            label.Font.Bold = True
            label.ForeColor = System.Drawing.Color.Red
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLCNumberLiteral() As Literal
            Dim literal As New Literal()
            uxLCNumberLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "uxLCNumberLiteral"
            literal.Text = "LC Number:"
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "Select LC Number"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim item As ListItem = __BuildControl__control3()
            __ctrl.Add(item)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLCNumberType() As DropDownList
            Dim dropDown As New DropDownList()
            uxLCNumberType = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "uxLCNumberType"
            dropDown.CssClass = "form-control"
            dropDown.CausesValidation = True
            dropDown.EnableTheming = True
            dropDown.Font.Bold = True
            dropDown.AutoPostBack = True
            dropDown.AppendDataBoundItems = True
            __BuildControl__control2(dropDown.Items)
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxAmendmentDateLiteral() As Literal
            Dim literal As New Literal()
            uxAmendmentDateLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "uxAmendmentDateLiteral"
            literal.Text = "Amendment Date :"
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxAmendmentDate() As usercontrols_tssipldatepicker_ascx
            Dim datePicker As New usercontrols_tssipldatepicker_ascx()
            uxAmendmentDate = datePicker
            datePicker.InitializeAsUserControl(Me.Page)
            datePicker.ID = "uxAmendmentDate"
            Return datePicker
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxlRemark() As Literal
            Dim literal As New Literal()
            uxlRemark = literal
            literal.TemplateControl = Me
            literal.ID = "uxlRemark"
            literal.Text = "Remark :"
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxremark() As TextBox
            Dim textBox As New TextBox()
            uxremark = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "uxremark"
            textBox.CssClass = "form-control"
            textBox.Width = New Unit(250.0R, UnitType.Pixel)
            textBox.Height = New Unit(50.0R, UnitType.Pixel)
            textBox.TextMode = TextBoxMode.MultiLine
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSave() As Button
            Dim button As New Button()
            uxSave = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "uxSave"
            button.CssClass = "btn btn-default"
            button.Text = "Submit"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxCancel() As Button
            Dim button As New Button()
            uxCancel = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "uxCancel"
            button.CssClass = "btn btn-default"
            button.CausesValidation = False
            button.Text = "Cancel"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim messageLabel As Label
            Dim lcNumberLiteral As Literal
            Dim lcNumberType As DropDownList
            Dim amendmentDateLiteral As Literal
            Dim amendmentDate As usercontrols_tssipldatepicker_ascx
            Dim remarkLiteral As Literal
            Dim remarkBox As TextBox
            Dim saveButton As Button
            Dim cancelButton As Button
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 792, True))
            messageLabel = __BuildControluxMessageInfo()
            parser.AddParsedSubObject(messageLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(792, 521, True))
            lcNumberLiteral = __BuildControluxLCNumberLiteral()
            parser.AddParsedSubObject(lcNumberLiteral)
            parser.AddParsedSubObject(New LiteralControl("<span" & vbCrLf & "                                        style=""color: #ff0000"" __designer:mapid=""22"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
            lcNumberType = __BuildControluxLCNumberType()
            parser.AddParsedSubObject(lcNumberType)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1313, 288, True))
            amendmentDateLiteral = __BuildControluxAmendmentDateLiteral()
            parser.AddParsedSubObject(amendmentDateLiteral)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #ff0000"" __designer:mapid=""22"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
            amendmentDate = __BuildControluxAmendmentDate()
            parser.AddParsedSubObject(amendmentDate)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1601, 270, True))
            remarkLiteral = __BuildControluxlRemark()
            parser.AddParsedSubObject(remarkLiteral)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""color: #ff0000"" __designer:mapid=""22"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            remarkBox = __BuildControluxremark()
            parser.AddParsedSubObject(remarkBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1871, 351, True))
            saveButton = __BuildControluxSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            cancelButton = __BuildControluxCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                </fieldset>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As lcamendmentrequest_aspx)
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            __ctrl.Theme = "bank_theme1"
            Me.InitializeCulture()
            Me.AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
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
            Return 83761054
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
