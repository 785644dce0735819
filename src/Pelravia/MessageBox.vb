Namespace Pelravia.UserControls
    Public Module MessageBox
        ''' <summary>
        ''' Puts the message into the current page's uxMessageInfo label and shows it, or hides it when empty.
        ''' </summary>
        Public Sub Show(ByVal message As String)
            Dim label As Label = FindMessageLabel(HttpContext.Current.Handler)
            label.Text = message
            label.Visible = message <> ""
        End Sub

        Private Function FindMessageLabel(ByVal parent As Control) As Label
            For Each child As Control In parent.Controls
                If child.ID = "uxMessageInfo" Then Return child
                Dim found As Label = FindMessageLabel(child)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function
    End Module
End Namespace
