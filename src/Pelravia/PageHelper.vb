Namespace Pelravia.WebLibrary
    Public NotInheritable Class PageHelper
        ''' <summary>
        ''' Puts a control back as it first stood: a text box empty, a list on its first item.
        ''' With a container, each control within it is reset the same way.
        ''' </summary>
        Public Shared Sub ResetControls(Optional ByVal container As Control = Nothing, Optional ByVal control As Control = Nothing)
            If container IsNot Nothing Then
                For Each child As Control In container.Controls
                    ResetControls(child, child)
                Next
            End If
            If TypeOf control Is TextBox Then
                CType(control, TextBox).Text = ""
            ElseIf TypeOf control Is ListControl Then
                CType(control, ListControl).SelectedIndex = 0
            End If
        End Sub
    End Class
End Namespace
