Partial Public Class PP_MobileSettings

    '''<summary>
    '''Scriptmanager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Scriptmanager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''DivMainMsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DivMainMsg As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''cmbAppLoginType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbAppLoginType As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmbAppForceUpdateReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbAppForceUpdateReq As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtHosturl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtHosturl As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbUpdateAvailable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbUpdateAvailable As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtApptoken control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtApptoken As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMsgUrl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMsgUrl As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFBSLNO control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFBSLNO As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbApptCancelAvailable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbApptCancelAvailable As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtDateLimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDateLimit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbMemberOtpReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbMemberOtpReq As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtPaymentGateWayUrl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPaymentGateWayUrl As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbMarkarrival control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbMarkarrival As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtHostipAddress control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtHostipAddress As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDescription control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDescription As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtWebsite control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtWebsite As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTcLink control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTcLink As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPolicyLink control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPolicyLink As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmdPassprotected control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdPassprotected As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtPasswordHint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPasswordHint As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtInvResultType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtInvResultType As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFTPFilesPublicURL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFTPFilesPublicURL As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmdPacsEnabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdPacsEnabled As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdshowBookingId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdshowBookingId As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdSignupMrdMandatory control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdSignupMrdMandatory As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdCallCenterEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdCallCenterEmail As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdEnableEmailAppointment control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdEnableEmailAppointment As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtOtpTextFormat control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOtpTextFormat As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDefCountryCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDefCountryCode As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmdEnableBillsScreen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdEnableBillsScreen As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdEnableDoctorRating control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdEnableDoctorRating As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtAppointmentHint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAppointmentHint As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtNewUserRegHint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNewUserRegHint As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtLoginScreenEnLabel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtLoginScreenEnLabel1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtLoginScreenEnLabel2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtLoginScreenEnLabel2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtNewsTabTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNewsTabTitle As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmdTeleConsultEnabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdTeleConsultEnabled As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdAppId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdAppId As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdConsultHistoryEnabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdConsultHistoryEnabled As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdImmunizationEnabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdImmunizationEnabled As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdPrescriptionEnabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdPrescriptionEnabled As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdInvestigationEnabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdInvestigationEnabled As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdAppoinmentEnabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmdAppoinmentEnabled As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''divMessage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divMessage As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hidMode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnUpdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnUpdate As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''SavingMsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SavingMsg As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''updMobSettings control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents updMobSettings As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''formMobSettings control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents formMobSettings As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
