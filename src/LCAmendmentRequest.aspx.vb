' Lets a signed-in user raise an amendment request against one of the account's LC applications.
' The first load fills the LC number list for the session's account and selected org element.
' Picking an entry looks up its application id and keeps it in ViewState. Save later sends that id
' with the chosen number, date and remark, so a selection must come before saving. Save checks the
' inputs first, then reports the new request id or a duplicate.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web
Imports Pelravia.UserControls.MessageBox


Public Class LCAmendmentRequest
    Inherits System.Web.UI.Page

    Protected WithEvents uxMessageInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxLCNumberLiteral As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents uxLCNumberType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents uxAmendmentDateLiteral As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents uxAmendmentDate As Global.ASP.usercontrols_tssipldatepicker_ascx
    Protected WithEvents uxlRemark As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents uxremark As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' These integer values go to Save_LCAmendment as the request type and status; only Pending is
    ''' sent from this page.
    ''' </summary>
    Private Enum eRequestType As Integer
        LCAmendment = 8
    End Enum
    Private Enum eRequestStatus As Integer
        LCAmendment_Pending = 801
        LCAmendment_Accepted = 802
        LCAmendment_Sanctioned = 803
    End Enum
    ''' <summary>
    ''' Binds the dropdown only when the first table has rows, using the LC application number as
    ''' both text and value; with no rows, the list keeps the items it already had.
    ''' </summary>
    Private Sub PopulateLCNumber()
        Dim ds As DataSet
        Dim objAmendmentLC As New MelleLio.WsHelpDesk.Proxy.RequestClient


        ds = objAmendmentLC.loadLCNumber(Session("HelpDesk_AccountId"), Pelravia.Bank.SessionHelper.SelectedAccountOrgElementId)
        If ds.Tables(0).Rows.Count > 0 Then
            uxLCNumberType.DataSource = ds
            uxLCNumberType.DataTextField = "LCApplicationNo"
            uxLCNumberType.DataValueField = "LCApplicationNo"
            uxLCNumberType.DataBind()
        End If

        ds = Nothing
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The list binds only on the first request, so a postback does not rebind it and wipe the
        ' user's selection.
        If Not IsPostBack Then
            PopulateLCNumber()

        End If

    End Sub
    Protected Sub uxLCNumberType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxLCNumberType.SelectedIndexChanged
        Dim ds As DataSet
        Dim objAmendmentLC As New MelleLio.WsHelpDesk.Proxy.RequestClient


        ' Takes the first row's id and stores it in ViewState, so it survives postbacks until Save
        ' reads it; switching LC also clears the remark.
        ds = objAmendmentLC.load_lcapplicationid(uxLCNumberType.SelectedValue, Pelravia.Bank.SessionHelper.SelectedAccountOrgElementId)
        If ds.Tables(0).Rows.Count > 0 Then
            ViewState("lcapplicationid") = ds.Tables(0).Rows(0).Item("lcapplicationid").ToString
            clear()
            Show("")

        End If
    End Sub

    Protected Sub uxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSave.Click
        Dim objAmendmentLC As MelleLio.WsHelpDesk.Proxy.RequestClient
        Dim iRequestID As Integer = 0
        ' Validation returns early, so no client is created and nothing is sent when an input is
        ' missing.
        If validateLCAmendment() = False Then Exit Sub
        objAmendmentLC = New MelleLio.WsHelpDesk.Proxy.RequestClient

        iRequestID = objAmendmentLC.Save_LCAmendment(Pelravia.Bank.SessionHelper.User.UserId, Session("HelpDesk_AccountId"), ViewState("lcapplicationid"), uxLCNumberType.SelectedValue, uxAmendmentDate.Text, Pelravia.Bank.SessionHelper.SelectedAccountOrgElementId, eRequestStatus.LCAmendment_Pending, uxremark.Text, eRequestType.LCAmendment)

        ' A positive id means a new request was stored; zero or less is reported as a duplicate,
        ' and the remark is kept.
        If iRequestID > 0 Then
            Show(String.Format("LCAmendment request submitted successfully and your Request ID is [ {0} ]", iRequestID.ToString()))
            clear()
        Else
            Show("Request already submitted.")
        End If

    End Sub
    ''' <summary>
    ''' Resets only the remark box; the date and LC selection keep their values.
    ''' </summary>
    Private Sub clear()
        Pelravia.WebLibrary.PageHelper.ResetControls(, uxremark)
    End Sub

    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancel.Click
        clear()
        ' Unlike the post-save reset, Cancel also resets the LC dropdown.
        Pelravia.WebLibrary.PageHelper.ResetControls(, uxLCNumberType)
        Show("")

    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one message shows; index 0 of the
    ''' list counts as no choice made.
    ''' </summary>
    Private Function validateLCAmendment() As Boolean
        Dim Valid As Boolean = True
        If uxLCNumberType.SelectedIndex = 0 Then
            Show("Select LC Number Type")
            Valid = False
            Return Valid
        ElseIf uxremark.Text = "" Then
            Show("Enter Remark")
            Valid = False
            Return Valid
        ElseIf uxAmendmentDate.Text = "" Then
            Show("Enter Amendment Date")
            Valid = False
            Return Valid

        End If
        Return Valid
    End Function
End Class
