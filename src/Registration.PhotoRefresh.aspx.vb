' Refreshes the patient photo on the registration page when the image-upload dialog is closed,
' then restores the client-side page state that a postback resets. Hospital settings supply the
' web image base path. The photo stored on the patient record is preferred, with a session value
' as the fallback. Rights, client scripts and edit-state are then reapplied.
Imports System.Web
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class Registration
    Inherits System.Web.UI.Page

    Protected Sub btnCloseImgUpload_ServerClick(sender As Object, e As EventArgs) Handles btnCloseImgUpload.ServerClick
        Dim objPatientBLL As New PatientBLL
        Dim objRegistrationBLL As New RegistrationBLL
        Dim dtPatDetails As New DataTable
        Dim hospDetails As New HospitalSettingsDto
        Dim objSettingsBLL As New SettingsBLL
        Try
            hospDetails = objSettingsBLL.GetHospitalSettings()
            ' Looks up the patient by the hidden ID field only, with the other search arguments
            ' left empty.
            dtPatDetails = objRegistrationBLL.GetPatientById(txtPatientID.Value, "", "", "")
            If dtPatDetails.Rows.Count > 0 Then
                If Not IsDBNull(dtPatDetails.Rows(0)("PatientPhoto")) Then
                    imgPhoto.Src = hospDetails.WebImagePath & "\PatientPhoto\" & dtPatDetails.Rows(0)("PatientPhoto")
                Else
                    imgPhoto.Src = "../Img/nophoto.png"
                    ' Clears the saved file name so no stale photo name carries over when the
                    ' record has none.
                    ViewState("SaveFileName") = ""
                End If
            Else
                ' Used only when no patient row matches the ID.
                If Session("PatientPhoto") <> Nothing Then
                    imgPhoto.Src = hospDetails.WebImagePath & "\PatientPhoto\" & Session("PatientPhoto").ToString()
                End If
            End If
            LoadRights()
            ' Re-runs the page setup scripts after the postback, with the menu value
            ' JavaScript-encoded before it is embedded.
            _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');calculate();", True)


            ' In "R" mode the referring-doctor list is disabled and the search and edit controls
            ' are hidden; otherwise those controls are shown.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility', 'visible'); $('#pateditbtn').css('visibility', 'visible'); $('#lblmsgsearch').css('visibility', 'visible');", True)
            End If
            DisableOnEditing("")
        Catch ex As Exception
            ' Logs the method name and request URL without rethrowing, so the page still renders.
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
End Class
