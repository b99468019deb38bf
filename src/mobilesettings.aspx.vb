' Loads a single row of mobile app settings into the page's form controls and writes the edited
' values back through the business layer. Page_Load fills the form only on the first request, so a
' postback keeps what the user typed for btnUpdate_ServerClick to read. That handler copies every
' control into a PortalMobAppSettingsDTO, passes it to SaveMobileSettings, and on success calls
' FillMobileSettings again. Status feedback is sent to the browser as jQuery snippets through
' _genFun.RunScript. The two fields below are shared by all three methods for the lifetime of one
' page request.
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class PP_MobileSettings
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Helper used for the session check, for emitting client script, and for writing errors to the
    ''' log file.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Business-layer object that is the only source and sink for the settings: GetMobAppSettings
    ''' reads them and SaveMobileSettings writes them.
    ''' </summary>
    Dim _PortalUsrBll As New PortalUserBLL

#Region "Main Parts of the page Load For This Page"

    ''' <summary>
    ''' Runs on every request, before control events such as btnUpdate.ServerClick fire.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' This call sits outside the Try, so anything it raises is not caught by this method's
        ' Catch.
        _genFun.CheckPortalSession()
        Try
            ' In VB the comparison binds tighter than Not, so this is simply Not IsPostBack.
            ' Filling on a postback would overwrite the user's edits before the click handler
            ' reads them, because Load runs before the button event.
            If Not IsPostBack = True Then

                ' FillMobileSettings catches and reports its own errors through DivMainMsg.
                FillMobileSettings()

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pipeline: reset the status UI, copy each control into the DTO, save it, then show either a
    ''' success message plus a fresh reload or an error text.
    ''' </summary>
    Protected Sub btnUpdate_ServerClick(sender As Object, e As EventArgs) Handles btnUpdate.ServerClick

        ' Registered before the Try, so DivMain is shown on the success, failure and exception
        ' paths alike.
        _genFun.RunScript(Me, "$('#DivMain').show();", True)

        Try

            ' Replaced with an empty string on success or "Error" on failure further down.
            SavingMsg.InnerText = "Saving..."

            Dim PortalMobAppSettings As New PortalMobAppSettingsDTO

            ' Hides any message left from an earlier action; each outcome below either shows it
            ' again or calls ShowMessage.
            _genFun.RunScript(Me, "$('#divMessage').hide()", True)

            ' Every value is trimmed and passed as a string, including the dropdown selections.
            ' The only exception is DateLimit, which is converted to Integer.
            With PortalMobAppSettings
                .ApploginType = cmbAppLoginType.SelectedValue.Trim()
                .AppforceUpdateReq = cmbAppForceUpdateReq.SelectedValue.Trim()
                .HostURL = txtHosturl.Value.Trim()
                .UpdateAvailable = cmbUpdateAvailable.SelectedValue.Trim()
                .AppToken = txtApptoken.Value.Trim()
                .MsgURL = txtMsgUrl.Value.Trim()
                .FbSlno = txtFBSLNO.Value.Trim()
                .ApptCancelAvailable = cmbApptCancelAvailable.SelectedValue.Trim()
                ' An empty box is written back to the control as "0", so the CInt below gets a
                ' number and the textbox shows 0 after the postback. Example: "" becomes "0" and
                ' then 0, while " 15 " is trimmed to "15" and becomes 15. Text made only of
                ' spaces, or non-numeric text, makes CInt throw, and that goes to the Catch, which
                ' shows the exception message.
                If txtDateLimit.Value = "" Then txtDateLimit.Value = 0
                .DateLimit = CInt(txtDateLimit.Value.Trim())
                .MemberOTPReq = cmbMemberOtpReq.SelectedValue.Trim()
                .PaymentGateWayURL = txtPaymentGateWayUrl.Value.Trim()
                .MarkArrival = cmbMarkarrival.SelectedValue.Trim()
                .HostipAddress = txtHostipAddress.Value.Trim()
                .Description = txtDescription.Value.Trim()
                .Website = txtWebsite.Value.Trim()
                .TcLink = txtTcLink.Value.Trim()
                .PolicyLink = txtPolicyLink.Value.Trim()
                .PassProtected = cmdPassprotected.SelectedValue.Trim()
                .PassWordHint = txtPasswordHint.Value.Trim()
                .InvesResultType = txtInvResultType.Value.Trim()
                .FTPFilesPublicURL = txtFTPFilesPublicURL.Value.Trim()
                .PACSenabled = cmdPacsEnabled.SelectedValue.Trim()
                .ShowBookingId = cmdshowBookingId.SelectedValue.Trim()
                .SignupMRDMandatory = cmdSignupMrdMandatory.SelectedValue.Trim()
                .CallCenterEmail = cmdCallCenterEmail.SelectedValue.Trim()
                .EnableEmailAppointment = cmdEnableEmailAppointment.SelectedValue.Trim()
                .OTPTextFormat = txtOtpTextFormat.Value.Trim()
                .DefaultCountryCode = txtDefCountryCode.Value.Trim()
                .EnableBillsScreen = cmdEnableBillsScreen.SelectedValue.Trim()
                .EnableDoctorRating = cmdEnableDoctorRating.SelectedValue.Trim()
                .AppointmentHINT = txtAppointmentHint.Value.Trim()
                .NewUserRegHINT = txtNewUserRegHint.Value.Trim()
                .LoginScreenLabel1 = txtLoginScreenEnLabel1.Value.Trim()
                .LoginScreenLabel2 = txtLoginScreenEnLabel2.Value.Trim()
                .NewsTabTitle = txtNewsTabTitle.Value.Trim()
                .TeleConsultEnabled = cmdTeleConsultEnabled.SelectedValue.Trim()
                .AppID = cmdAppId.SelectedValue.Trim()
                .ConsultHistoryEnabled = cmdConsultHistoryEnabled.SelectedValue.Trim()
                .ImmunizationEnabled = cmdImmunizationEnabled.SelectedValue.Trim()
                .PrescriptionEnabled = cmdPrescriptionEnabled.SelectedValue.Trim()
                .InvestigationEnabled = cmdInvestigationEnabled.SelectedValue.Trim()
                .AppoinmentEnabled = cmdAppoinmentEnabled.SelectedValue.Trim()
            End With

            ' The True start value is overwritten by the save call's return on the next line.
            Dim result As Boolean = True
            ' The Boolean returned here alone decides between the success and failure branches. An
            ' exception from the save skips both and lands in the Catch.
            result = _PortalUsrBll.SaveMobileSettings(PortalMobAppSettings)
            If result = True Then
                SavingMsg.InnerText = ""
                ' The colour is set only on this branch. The failure and exception paths leave
                ' divMessage's style as it was.
                divMessage.Style.Add("color", "black")
                divMessage.InnerText = "Data Updated Successfully"
                ' ShowMessage is a client-side function expected on the page. DivMain is shown
                ' again in the same script.
                _genFun.RunScript(Me, " ShowMessage();$('#DivMain').show();", True)
                FillMobileSettings() ' reloading the mobile settings if the data was updated succesfully... so the user sees the latest data..

            Else
                ' The failure branch shows divMessage directly instead of calling ShowMessage.
                SavingMsg.InnerText = "Error"
                divMessage.InnerText = "Error On Updating Settings"
                _genFun.RunScript(Me, "$('#divMessage').show();", True)
            End If


        Catch ex As Exception
            ' On this path SavingMsg keeps the "Saving..." text set above.
            _genFun.AddToLogFile("Error ! MobileSettings.aspx>>btnUpdate_ServerClick() :" & ex.Message, "", "", Nothing)
            ' The raw exception text goes to the user, and the same text is logged with the page
            ' and method name.
            divMessage.InnerText = ex.Message
            _genFun.RunScript(Me, "$('#divMessage').show();", True)
        End Try
    End Sub


    ''' <summary>
    ''' Reads only row 0 of the table. For each column, DBNull makes a dropdown fall back to
    ''' SelectedIndex 1, the second list item, and leaves a textbox untouched. Any exception partway
    ''' through leaves the later controls as they were and shows DivMainMsg.
    ''' </summary>
    Private Sub FillMobileSettings()
        Try
            ' If Nothing were returned, the .Rows access below would throw NullReferenceException
            ' and end in the Catch.
            Dim DTMobSettings As DataTable = _PortalUsrBll.GetMobAppSettings
            ' Rows after the first are ignored.
            If DTMobSettings.Rows.Count > 0 Then
                ' hidMode is "U" when a stored row exists and "S" when the table is empty.
                hidMode.Value = "U"
                If IsDBNull(DTMobSettings.Rows(0).Item("MSC_APPLOGINTYPE")) Then
                    ' A null column selects the second list item rather than clearing the
                    ' selection.
                    cmbAppLoginType.SelectedIndex = 1
                Else
                    cmbAppLoginType.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_APPLOGINTYPE"))
                End If
                If IsDBNull(DTMobSettings.Rows(0).Item("MSC_APPFORCEUPDATEREQ")) Then
                    cmbAppForceUpdateReq.SelectedIndex = 1
                Else
                    cmbAppForceUpdateReq.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_APPFORCEUPDATEREQ"))
                End If
                ' A null text column leaves the current value in place. When this runs after a
                ' save, that is the user's just-posted text, not an empty box.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_HOSTURL")) Then txtHosturl.Value = CStr(DTMobSettings.Rows(0).Item("MSC_HOSTURL"))
                If IsDBNull(DTMobSettings.Rows(0).Item("MSC_UPDATEAVAILABLE")) Then
                    cmbUpdateAvailable.SelectedIndex = 1
                Else
                    cmbUpdateAvailable.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_UPDATEAVAILABLE"))
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_APPTOKEN")) Then txtApptoken.Value = CStr(DTMobSettings.Rows(0).Item("MSC_APPTOKEN"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_MSGURL")) Then txtMsgUrl.Value = CStr(DTMobSettings.Rows(0).Item("MSC_MSGURL"))
                ' MSN_-prefixed columns are turned into text with CStr like the MSC_ ones.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSN_FBSLNO")) Then txtFBSLNO.Value = CStr(DTMobSettings.Rows(0).Item("MSN_FBSLNO"))
                ' The test is written the other way round from the earlier dropdowns, but the
                ' effect is the same: the stored value if present, otherwise index 1.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_APPTCANCELAVAILABLE")) Then
                    cmbApptCancelAvailable.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_APPTCANCELAVAILABLE"))
                Else
                    cmbApptCancelAvailable.SelectedIndex = 1
                End If

                ' The stored number becomes text here. btnUpdate_ServerClick turns it back into an
                ' Integer with CInt, so the round trip of 30 is "30" and then 30.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSN_DATELIMIT")) Then txtDateLimit.Value = CStr(DTMobSettings.Rows(0).Item("MSN_DATELIMIT"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_MEMBEROTPREQ")) Then
                    cmbMemberOtpReq.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_MEMBEROTPREQ"))
                Else
                    cmbMemberOtpReq.SelectedIndex = 1
                End If

                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_PAYMENTGATEWAYURL")) Then txtPaymentGateWayUrl.Value = CStr(DTMobSettings.Rows(0).Item("MSC_PAYMENTGATEWAYURL"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_MARKARRIVAL")) Then
                    cmbMarkarrival.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_MARKARRIVAL"))
                Else
                    cmbMarkarrival.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_HOSTIPADDRESS")) Then txtHostipAddress.Value = CStr(DTMobSettings.Rows(0).Item("MSC_HOSTIPADDRESS"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_DESCRIPTION")) Then txtDescription.Value = CStr(DTMobSettings.Rows(0).Item("MSC_DESCRIPTION"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_WEBSITE")) Then txtWebsite.Value = CStr(DTMobSettings.Rows(0).Item("MSC_WEBSITE"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_TCLINK")) Then txtTcLink.Value = CStr(DTMobSettings.Rows(0).Item("MSC_TCLINK"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_POLICYLINK")) Then txtPolicyLink.Value = CStr(DTMobSettings.Rows(0).Item("MSC_POLICYLINK"))

                ' Same dropdown pattern as above: the stored value when not null, otherwise the
                ' second item.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_PASSPROTECTED")) Then
                    cmdPassprotected.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_PASSPROTECTED"))
                Else
                    cmdPassprotected.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_PASSWORDHINT")) Then txtPasswordHint.Value = CStr(DTMobSettings.Rows(0).Item("MSC_PASSWORDHINT"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_INVESTIGATIONRESULTTYPE")) Then txtInvResultType.Value = CStr(DTMobSettings.Rows(0).Item("MSC_INVESTIGATIONRESULTTYPE"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_FTPFILESPUBLICURL")) Then txtFTPFilesPublicURL.Value = CStr(DTMobSettings.Rows(0).Item("MSC_FTPFILESPUBLICURL"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_PACSENABLED")) Then
                    cmdPacsEnabled.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_PACSENABLED"))
                Else
                    cmdPacsEnabled.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_SHOWBOOKINGID")) Then
                    cmdshowBookingId.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_SHOWBOOKINGID"))
                Else
                    cmdshowBookingId.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_SIGNUPMRDMANDATORY")) Then
                    cmdSignupMrdMandatory.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_SIGNUPMRDMANDATORY"))
                Else
                    cmdSignupMrdMandatory.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_CALLCENTEREMAIL")) Then
                    cmdCallCenterEmail.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_CALLCENTEREMAIL"))
                Else
                    cmdCallCenterEmail.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_ENABLEEMAILAPPOINTMENT")) Then
                    cmdEnableEmailAppointment.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_ENABLEEMAILAPPOINTMENT"))
                Else
                    cmdEnableEmailAppointment.SelectedIndex = 1
                End If
                ' The OTP text format is copied verbatim. No placeholder handling is done on this
                ' page.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_OTPTEXTFORMAT")) Then txtOtpTextFormat.Value = CStr(DTMobSettings.Rows(0).Item("MSC_OTPTEXTFORMAT"))

                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_DEFAULTCOUNTRYCODE")) Then txtDefCountryCode.Value = CStr(DTMobSettings.Rows(0).Item("MSC_DEFAULTCOUNTRYCODE"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_ENABLEBILLSSCREEN")) Then
                    cmdEnableBillsScreen.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_ENABLEBILLSSCREEN"))
                Else
                    cmdEnableBillsScreen.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_ENABLEDOCTORRATING")) Then
                    cmdEnableDoctorRating.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_ENABLEDOCTORRATING"))
                Else
                    cmdEnableDoctorRating.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_APPOINTMENTHINT")) Then txtAppointmentHint.Value = CStr(DTMobSettings.Rows(0).Item("MSC_APPOINTMENTHINT"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_NEWUSERREGHINT")) Then txtNewUserRegHint.Value = CStr(DTMobSettings.Rows(0).Item("MSC_NEWUSERREGHINT"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_LOGINSCREENLABEL1")) Then txtLoginScreenEnLabel1.Value = CStr(DTMobSettings.Rows(0).Item("MSC_LOGINSCREENLABEL1"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_LOGINSCREENLABEL2")) Then txtLoginScreenEnLabel2.Value = CStr(DTMobSettings.Rows(0).Item("MSC_LOGINSCREENLABEL2"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_NEWSTABTITLE")) Then txtNewsTabTitle.Value = CStr(DTMobSettings.Rows(0).Item("MSC_NEWSTABTITLE"))
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_TELECONSULTENABLED")) Then
                    cmdTeleConsultEnabled.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_TELECONSULTENABLED"))
                Else
                    cmdTeleConsultEnabled.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_APPID")) Then
                    cmdAppId.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_APPID"))
                Else
                    cmdAppId.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_CONSULTHISTORYENABLED")) Then
                    cmdConsultHistoryEnabled.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_CONSULTHISTORYENABLED"))
                Else
                    cmdConsultHistoryEnabled.SelectedIndex = 1
                End If
                ' The lower-case name still resolves, because DataRow lookup by column name falls
                ' back to a case-insensitive match when no exact match exists.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("msc_immunizationenabled")) Then
                    cmdImmunizationEnabled.SelectedValue = CStr(DTMobSettings.Rows(0).Item("msc_immunizationenabled"))
                Else
                    cmdImmunizationEnabled.SelectedIndex = 1
                End If
                ' Mixed-case name. It resolves the same case-insensitive way as the column above.
                If Not IsDBNull(DTMobSettings.Rows(0).Item("Msc_Prescriptionenabled")) Then
                    cmdPrescriptionEnabled.SelectedValue = CStr(DTMobSettings.Rows(0).Item("Msc_Prescriptionenabled"))
                Else
                    cmdPrescriptionEnabled.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_INVESTIGATIONENABLED")) Then
                    cmdInvestigationEnabled.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_INVESTIGATIONENABLED"))
                Else
                    cmdInvestigationEnabled.SelectedIndex = 1
                End If
                If Not IsDBNull(DTMobSettings.Rows(0).Item("MSC_APPOINMENTENABLED")) Then
                    cmdAppoinmentEnabled.SelectedValue = CStr(DTMobSettings.Rows(0).Item("MSC_APPOINMENTENABLED"))
                Else
                    cmdAppoinmentEnabled.SelectedIndex = 1
                End If

            Else

                ' With no stored row, every control keeps its markup default.
                hidMode.Value = "S"

            End If


        Catch ex As Exception
            ' Logged with the page and method name before the generic message is shown. The
            ' exception text itself is not shown to the user here.
            _genFun.AddToLogFile("Error ! MobileSettings.aspx>>FillMobileSettings() :" & ex.Message, "", "", Nothing)
            DivMainMsg.InnerText = "Failed To Load Mobile Settings !"
            _genFun.RunScript(Me, "$('#DivMainMsg').show()", True)
        End Try

    End Sub

#End Region

End Class
