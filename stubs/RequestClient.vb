' Stand-in for the client of the bank's HelpDesk web service, which can't be had here. It serves the
' LC applications listed in LCApplications.csv (copied into bin/ by the build) and keeps the
' amendment requests in memory while the site runs.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class RequestClient
        Private Const PendingStatus As Integer = 801

        Private Class AmendmentRequest
            Public RequestId, UserId, AccountId, LCApplicationId, OrgElementId, Status, RequestType As Integer
            Public LCNumber, AmendmentDate, Remark As String
        End Class

        Private Shared ReadOnly Requests As New List(Of AmendmentRequest)

        ''' <summary>The LC numbers of the account's LC applications in the org element.</summary>
        Public Function loadLCNumber(ByVal accountId As Integer, ByVal orgElementId As Integer) As DataSet
            Return Table("LCApplicationNo", From app In Applications() Where CInt(app(2)) = accountId AndAlso CInt(app(3)) = orgElementId Select app(1))
        End Function

        ''' <summary>The id of the LC application with that LC number in the org element.</summary>
        Public Function load_lcapplicationid(ByVal lcNumber As String, ByVal orgElementId As Integer) As DataSet
            Return Table("lcapplicationid", From app In Applications() Where app(1) = lcNumber AndAlso CInt(app(3)) = orgElementId Select app(0))
        End Function

        ''' <summary>
        ''' Stores the request and returns its id, or 0 while a request of that type for that LC application is pending.
        ''' </summary>
        Public Function Save_LCAmendment(ByVal userId As Integer, ByVal accountId As Integer, ByVal lcapplicationid As Integer, ByVal lcNumber As String, ByVal amendmentDate As String, ByVal orgElementId As Integer, ByVal status As Integer, ByVal remark As String, ByVal requestType As Integer) As Integer
            SyncLock Requests
                If Requests.Exists(Function(r) r.LCApplicationId = lcapplicationid AndAlso r.RequestType = requestType AndAlso r.Status = PendingStatus) Then Return 0
                Dim request As New AmendmentRequest With {.RequestId = Requests.Count + 1, .UserId = userId, .AccountId = accountId,
                    .LCApplicationId = lcapplicationid, .LCNumber = lcNumber, .AmendmentDate = amendmentDate, .OrgElementId = orgElementId,
                    .Status = status, .Remark = remark, .RequestType = requestType}
                Requests.Add(request)
                Return request.RequestId
            End SyncLock
        End Function

        ' Each row: id, LC number, account id, org element id.
        Private Shared Function Applications() As IEnumerable(Of String())
            Return From line In IO.File.ReadAllLines(IO.Path.Combine(HttpRuntime.BinDirectory, "LCApplications.csv")).Skip(1) Select line.Split(","c)
        End Function

        Private Shared Function Table(ByVal column As String, ByVal values As IEnumerable(Of String)) As DataSet
            Dim ds As New DataSet
            ds.Tables.Add().Columns.Add(column)
            For Each value As String In values
                ds.Tables(0).Rows.Add(value)
            Next
            Return ds
        End Function
    End Class
End Namespace
