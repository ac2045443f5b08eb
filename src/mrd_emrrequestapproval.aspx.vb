' Lists EMR requests within a date range and lets the user either approve pending requests or
' cancel earlier approvals. The optReq and optAprv option buttons pick the mode: pending rows bind
' to Rptrpatientlist and approved rows to RptrAprovecancel, and the other repeater is emptied. The
' Show button checks the date boxes and calls Load_EmrRequest. The save button collects checked
' rows from the repeater for the current mode, passes them to the business layer with a flag, and
' then reloads the list. All user feedback goes through RunScript, which calls the client
' functions ShowError, ShowSuccess and scrolltbl.
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Linq
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class MRD_MRD_EmrRequestApproval
    Inherits System.Web.UI.Page
    Dim _genFun As New GenFunction

    Private Sub Load_EmrRequest()
        Dim objdal As New MRD_EmrRequestApprovalBLL
        Dim dtReq As New DataTable
        ' If neither option button is checked, the default "N" remains and the pending list is
        ' loaded.
        Dim FlgCancl As String = "N"
        Try
            If optReq.Checked = True Then
                FlgCancl = "N"
            ElseIf optAprv.Checked = True Then
                FlgCancl = "Y"
            End If
            Dim TFDT As DateTime
            Dim TTDT As DateTime
            ' Both boxes are parsed with the same dd/MM/yyyy pattern that Page_Load writes, so the
            ' default values always parse.
            _genFun.ConvertToDate(txtReqFrom.Value, TFDT, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtReqTo.Value, TTDT, "dd/MM/yyyy")
            ' Equal dates pass this check, so the default range of today to today loads a single
            ' day.
            If TTDT >= TFDT Then
                dtReq = objdal.GetEmrRequestList(TFDT, TTDT, FlgCancl, Session("HoCode"))
                ' Only the repeater for the current mode keeps rows. This matters because
                ' SaveEmrRequest reads checked rows from whichever repeater matches the mode.
                If FlgCancl = "N" Then
                    RptrAprovecancel.DataSource = Nothing
                    RptrAprovecancel.DataBind()
                    Rptrpatientlist.DataSource = dtReq
                    Rptrpatientlist.DataBind()
                ElseIf FlgCancl = "Y" Then
                    Rptrpatientlist.DataSource = Nothing
                    Rptrpatientlist.DataBind()
                    RptrAprovecancel.DataSource = dtReq
                    RptrAprovecancel.DataBind()
                End If
                RunScript("scrolltbl();")
            Else
                RunScript("ShowError('Warning','To date must be greater than from date')")
                txtReqTo.Focus()
                RunScript("scrolltbl();")
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load EMR request.');")
        End Try
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            _genFun.CheckSession()
            txtReqFrom.Value = Date.Now.ToString("dd/MM/yyyy")
            txtReqTo.Value = Date.Now.ToString("dd/MM/yyyy")
        End If
        ' This runs on every request, including postbacks, so the button caption always follows
        ' the selected mode.
        If optAprv.Checked = False Then
            btnSave1.Value = "Approve"
        Else
            btnSave1.Value = "Cancel Approval"
        End If
    End Sub
    Protected Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        If txtReqFrom.Value = "" Then
            RunScript("ShowError('Warning','From date cannot be blank')")
            Exit Sub
        End If
        If txtReqTo.Value = "" Then
            RunScript("ShowError('Warning','To date cannot be blank')")
            Exit Sub
        End If
        Load_EmrRequest()
    End Sub

    Private Sub SaveEmrRequest()
        Dim lstEmrrequest As New List(Of MRD_EmrRequestApprovalDto)
        Dim objdal As New MRD_EmrRequestApprovalBLL
        Dim FlgCancl As String = "Y"
        Try
            ' The save flag is the opposite of the load flag for the same mode: pending rows,
            ' loaded with "N", are saved with "Y", and approved rows, loaded with "Y", are saved
            ' with "N".
            If optAprv.Checked = False Then
                FlgCancl = "Y"
                For i As Integer = 0 To Rptrpatientlist.Items.Count - 1
                    ' Rows are read by control ID, so each item template must contain ChkMark,
                    ' hdnptno and hdnernslno, or the cast or the property access fails and the
                    ' catch block reports the error.
                    Dim ChkMark As HtmlInputCheckBox = CType(Rptrpatientlist.Items(i).FindControl("ChkMark"), HtmlInputCheckBox)
                    If ChkMark.Checked = True Then
                        Dim objREq As New MRD_EmrRequestApprovalDto
                        objREq.PatientNo = CType(Rptrpatientlist.Items(i).FindControl("hdnptno"), HtmlInputHidden).Value
                        objREq.ErnSlno = CType(Rptrpatientlist.Items(i).FindControl("hdnernslno"), HtmlInputHidden).Value
                        lstEmrrequest.Add(objREq)
                    End If
                Next
            Else
                FlgCancl = "N"
                For i As Integer = 0 To RptrAprovecancel.Items.Count - 1
                    Dim ChkMark As HtmlInputCheckBox = CType(RptrAprovecancel.Items(i).FindControl("ChkMark"), HtmlInputCheckBox)
                    If ChkMark.Checked = True Then
                        Dim objREq As New MRD_EmrRequestApprovalDto
                        objREq.PatientNo = CType(RptrAprovecancel.Items(i).FindControl("hdnptno"), HtmlInputHidden).Value
                        objREq.ErnSlno = CType(RptrAprovecancel.Items(i).FindControl("hdnernslno"), HtmlInputHidden).Value
                        lstEmrrequest.Add(objREq)
                    End If
                Next
            End If
            If lstEmrrequest.Count > 0 Then
                ' A False result from the business layer shows the same warning as an empty
                ' selection.
                If objdal.SaveEmrRequest(lstEmrrequest, FlgCancl, Session("UserCode"), Session("Hocode")) = True Then
                    RunScript("ShowSuccess();")
                    ' After a successful save, the list for the current mode is reloaded with the
                    ' dates still in the boxes.
                    Load_EmrRequest()
                    RunScript("scrolltbl();")
                Else
                    RunScript("ShowError('Warning','No data to save')")
                    RunScript("scrolltbl();")
                End If
            Else
                RunScript("ShowError('Warning','No data to save')")
                RunScript("scrolltbl();")
            End If
            If optAprv.Checked = False Then
                btnSave1.Value = "Approve"
            Else
                btnSave1.Value = "Cancel Approval"
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save EMR request.');")
            RunScript("scrolltbl();")
        Finally
        End Try
    End Sub

    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag = True Then
            ' This wraps the script in a jQuery document-ready handler and does not add script
            ' tags; no caller here passes True.
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' The key combines the current time to the second with a random number, so several calls
        ' within one request get different keys. Without this, registrations that repeat a type
        ' and key would be ignored. The final True makes ASP.NET add the script tags.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    Protected Sub btnSave1_ServerClick(sender As Object, e As EventArgs) Handles btnSave1.ServerClick
        SaveEmrRequest()
    End Sub
End Class
