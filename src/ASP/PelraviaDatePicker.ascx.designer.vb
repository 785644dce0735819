Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class usercontrols_tssipldatepicker_ascx
        Inherits Global.UserControls_PelraviaDatePicker

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/UserControls/PelraviaDatePicker.ascx"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControluxDate() As TextBox
            Dim textBox As New TextBox()
            uxDate = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me.Page)
            textBox.ID = "uxDate"
            textBox.CssClass = "form-control"
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Dim parser As IParserAccessor = Me
            parser.AddParsedSubObject(__BuildControluxDate())
        End Sub
    End Class
End Namespace
