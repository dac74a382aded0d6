' Handles postback events on the registration page: patient-type and chart dropdown changes, the
' cancel button, adding and removing an attached card, and row binding in the insurance grid. Most
' handlers send client script that, when hfmenu holds "R", disables the referring-doctor dropdown
' and hides the search button, edit button and search message, and otherwise shows them. The
' script is re-sent after each postback because client-side changes to the page do not survive a
' full postback. Each handler catches any exception and logs it with the method name and raw URL
' instead of letting it reach the page.
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    Protected Sub cmbPatientType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPatientType.SelectedIndexChanged
        Try
            ' When insurance is not ticked, the scheme text and scheme code hidden fields are
            ' cleared before the type details reload. When it is ticked, both values are kept.
            If chkInsurance.Checked = False Then
                txtschemval.Value = ""
                hdnschemecode.Value = ""
            End If
            ' pattype is a page-level field. It records which control triggered the lookup, and
            ' GetPatientTypeDetails receives that name.
            pattype = "cmbPatientType"
            GetPatientTypeDetails(pattype)
            ' Once the DOM is ready, the script clicks the scheme-consult button on the client, so
            ' its client action runs again after this postback.
            _genfun.RunScript(Me, "$(document).ready(function() {$('#btnschemecunslt').click();});", False)
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try

    End Sub
    Protected Sub cmbChartFor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChartFor.SelectedIndexChanged
        Try

            ' Binding an empty DataTable clears any earlier search results from the repeater when
            ' the chart target changes.
            Dim dt As New Data.DataTable
            RptRegistration.DataSource = dt
            RptRegistration.DataBind()

            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            cmbChartFor.Focus()
            ' Unlike the patient-type handler, this handler and the ones below end with
            ' DisableOnEditing("").
            DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub
    Protected Sub crosscnlBTN_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles crosscnlBTN.ServerClick
        Try

            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub
    Protected Sub btAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAdd.Click
        Try
            ' AttachCard runs only when a file was actually chosen. Without a file, the handler
            ' only reapplies the scripts.
            If FileUpload1.HasFile Then
                AttachCard()
            End If
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                ' DisableOnSaving() is added to the script in both branches, so it runs on the
                ' client after an add regardless of hfmenu.
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden');DisableOnSaving(); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');DisableOnSaving();", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

    Protected Sub imgRemove_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgRemove.Click
        Try
            ' Removing the card hides both image buttons and clears the stored file name, its
            ' source and the displayed label, which together describe the current attachment.
            imgRemove.Visible = False
            imgAttach.Visible = False
            hdnFileName.Value = ""
            hdnSourse.Value = ""
            lblFileName.Text = ""
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub

    Protected Sub grdInsurance_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdInsurance.RowDataBound
        Try
            Dim objhospitalsettingsDto As New HospitalSettingsDto
            Dim objhospitalsettingsBLL As New SettingsBLL
            ' The settings are loaded on every RowDataBound event, including header and footer
            ' rows, although only data rows use them.
            objhospitalsettingsDto = objhospitalsettingsBLL.GetHospitalSettings()

            Dim mainimagepath As String
            If e.Row.RowType = DataControlRowType.DataRow Then
                Dim hypLinkFilePath As WebControls.HyperLink = DirectCast(e.Row.FindControl("lblFileNameview"), WebControls.HyperLink)
                ' The bound NavigateUrl holds only the stored file name. It is rebuilt below into
                ' a full path under the patient's policy-card folder.
                mainimagepath = hypLinkFilePath.NavigateUrl
                ' An empty value is left unchanged. For example, WebImagePath "img", patient ID
                ' "P01" and file "card1.jpg" give "img/PatientDocs/P01/PolicyCards/card1.jpg".
                If mainimagepath <> "" Then
                    hypLinkFilePath.NavigateUrl = objhospitalsettingsDto.WebImagePath + "/PatientDocs/" + txtPatientID.Value + "/PolicyCards/" + mainimagepath
                End If
            End If
            ' This runs once per bound row, including non-data rows.
            DisableOnEditing("")
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl(), ex, "", "")
        End Try
    End Sub
End Class
