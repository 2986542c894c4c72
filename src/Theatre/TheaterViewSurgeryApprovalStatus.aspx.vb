' Shows the approval entries for one theatre booking, chosen by the request value "tbSlno", split
' into five sections by approval type. On first load it fetches the booking's approval details and
' the approval parameters for the session's "HoCode". Each section is shown only when its flag in
' the first parameter row is "Y", and its repeater gets the detail rows whose TBC_TYPE matches
' that section's code. If either table is empty, every section is hidden and a warning is shown in
' the browser. Any exception is logged and reported as an error.
Imports System.Reflection.MethodBase
Imports System.Data
Imports System.Data.SqlClient
Imports Cylaza.Mediware.CAS.Domain

Partial Class Theater_ViewSurgeryApprovalStatus
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper used for both browser script injection and file logging.
    ''' </summary>
    Dim _genFun As New GenFunction

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks skip the load, so the queries run once per page visit.
        If Not IsPostBack Then
            LoadPendingSurgeryApproval()
        End If
    End Sub
    Private Sub LoadPendingSurgeryApproval()
        Try
            Dim dtDetails As New DataTable
            Dim oTheaterBLL As New TheaterBLL
            ' Request(...) reads the key from the query string, form, cookies or server variables,
            ' whichever holds it first.
            dtDetails = oTheaterBLL.GetPendingApprovalRequestsDetails(Request("tbSlno"))
            Dim dt As DataTable
            dt = oTheaterBLL.RetrieveApprovalBookingAlertParameters(CStr(Session("HoCode")))
            If dt.Rows.Count > 0 Then
                If dtDetails.Rows.Count > 0 Then
                    ' Only the first parameter row matters, and any flag value other than exactly
                    ' "Y" hides the section.
                    If dt.Rows(0)("MHC_SURGEONAPROVALREQD") = "Y" Then
                        DivSurgeon.Visible = True
                        ' DataTable.Select returns a DataRow array that the repeater binds
                        ' directly. For example, details with TBC_TYPE values SR, SR, AN give two
                        ' surgeon items here and one anaesthesiologist item below.
                        rptSurgeon.DataSource = dtDetails.Select("TBC_TYPE='SR'")
                        rptSurgeon.DataBind()
                    Else
                        DivSurgeon.Visible = False
                    End If
                    If dt.Rows(0)("MHC_ANAESTHAPROVALREQD") = "Y" Then
                        DivAnaesthesiologist.Visible = True
                        rptAnaesthesiologist.DataSource = dtDetails.Select("TBC_TYPE='AN'")
                        rptAnaesthesiologist.DataBind()
                    Else
                        DivAnaesthesiologist.Visible = False
                    End If
                    If dt.Rows(0)("MHC_EQUIPMENTAPROVALREQD") = "Y" Then
                        DivEquiptment.Visible = True
                        rptEquiptment.DataSource = dtDetails.Select("TBC_TYPE='EQ'")
                        rptEquiptment.DataBind()
                    Else
                        DivEquiptment.Visible = False
                    End If
                    If dt.Rows(0)("MHC_SCRUPNSAPROVALREQD") = "Y" Then
                        DivScrubNurse.Visible = True
                        RptScrubNurse.DataSource = dtDetails.Select("TBC_TYPE='SN'")
                        RptScrubNurse.DataBind()
                    Else
                        DivScrubNurse.Visible = False
                    End If
                    If dt.Rows(0)("MHC_CIRCULNSAPROVALREQD") = "Y" Then
                        DivCirculatoryNurse.Visible = True
                        rptCirculatoryNurse.DataSource = dtDetails.Select("TBC_TYPE='CN'")
                        rptCirculatoryNurse.DataBind()
                    Else
                        DivCirculatoryNurse.Visible = False
                    End If
                Else
                    ' The parameters exist but the booking has no detail rows, so every section is
                    ' hidden.
                    DivSurgeon.Visible = False
                    DivAnaesthesiologist.Visible = False
                    DivEquiptment.Visible = False
                    DivScrubNurse.Visible = False
                    DivCirculatoryNurse.Visible = False
                    _genFun.RunScript(Me, "ShowError('Warning','No data found ');", True)
                End If
            Else
                DivSurgeon.Visible = False
                DivAnaesthesiologist.Visible = False
                DivEquiptment.Visible = False
                DivScrubNurse.Visible = False
                DivCirculatoryNurse.Visible = False
                _genFun.RunScript(Me, "ShowError('Warning','No parameter found ');", True)
            End If
        Catch ex As Exception
            ' The log entry records the method name, the message and the raw URL of the request.
            _genFun.AddToLogFile("Method : " & GetCurrentMethod().Name & " , Exception: " & ex.Message() & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Error in loading pending  details  ');", True)
        End Try
    End Sub
End Class
