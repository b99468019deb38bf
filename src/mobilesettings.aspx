<%@ Page AutoEventWireup="false" Inherits="PP_MobileSettings" %>
<!DOCTYPE html>
<html>
<head>
    <title>Mobile App Settings</title>
    <script src="node_modules/jquery/dist/jquery.min.js"></script>
    <script>
        function ShowMessage() { $('#divMessage').show(); }
    </script>
</head>
<body>
    <form id="formMobSettings" runat="server">
        <asp:ScriptManager ID="Scriptmanager1" runat="server" />
        <asp:UpdatePanel ID="updMobSettings" runat="server">
            <ContentTemplate>
            <h2>Mobile App Settings</h2>
            <div id="DivMainMsg" runat="server" style="display:none"></div>
            <div id="DivMain">
                <div><label for="cmbAppLoginType">App login type</label> <asp:DropDownList ID="cmbAppLoginType" runat="server"><asp:ListItem>PASSWORD</asp:ListItem><asp:ListItem>OTP</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmbAppForceUpdateReq">Force update required</label> <asp:DropDownList ID="cmbAppForceUpdateReq" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtHosturl">Host URL</label> <input type="text" id="txtHosturl" runat="server" /></div>
                <div><label for="cmbUpdateAvailable">Update available</label> <asp:DropDownList ID="cmbUpdateAvailable" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtApptoken">App token</label> <input type="text" id="txtApptoken" runat="server" /></div>
                <div><label for="txtMsgUrl">Message URL</label> <input type="text" id="txtMsgUrl" runat="server" /></div>
                <div><label for="txtFBSLNO">Feedback serial no.</label> <input type="text" id="txtFBSLNO" runat="server" /></div>
                <div><label for="cmbApptCancelAvailable">Appointment cancel available</label> <asp:DropDownList ID="cmbApptCancelAvailable" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtDateLimit">Date limit (days)</label> <input type="text" id="txtDateLimit" runat="server" /></div>
                <div><label for="cmbMemberOtpReq">Member OTP required</label> <asp:DropDownList ID="cmbMemberOtpReq" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtPaymentGateWayUrl">Payment gateway URL</label> <input type="text" id="txtPaymentGateWayUrl" runat="server" /></div>
                <div><label for="cmbMarkarrival">Mark arrival</label> <asp:DropDownList ID="cmbMarkarrival" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtHostipAddress">Host IP address</label> <input type="text" id="txtHostipAddress" runat="server" /></div>
                <div><label for="txtDescription">Description</label> <input type="text" id="txtDescription" runat="server" /></div>
                <div><label for="txtWebsite">Website</label> <input type="text" id="txtWebsite" runat="server" /></div>
                <div><label for="txtTcLink">Terms and conditions link</label> <input type="text" id="txtTcLink" runat="server" /></div>
                <div><label for="txtPolicyLink">Policy link</label> <input type="text" id="txtPolicyLink" runat="server" /></div>
                <div><label for="cmdPassprotected">Password protected</label> <asp:DropDownList ID="cmdPassprotected" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtPasswordHint">Password hint</label> <input type="text" id="txtPasswordHint" runat="server" /></div>
                <div><label for="txtInvResultType">Investigation result type</label> <input type="text" id="txtInvResultType" runat="server" /></div>
                <div><label for="txtFTPFilesPublicURL">FTP files public URL</label> <input type="text" id="txtFTPFilesPublicURL" runat="server" /></div>
                <div><label for="cmdPacsEnabled">PACS enabled</label> <asp:DropDownList ID="cmdPacsEnabled" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdshowBookingId">Show booking ID</label> <asp:DropDownList ID="cmdshowBookingId" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdSignupMrdMandatory">MRD mandatory at sign-up</label> <asp:DropDownList ID="cmdSignupMrdMandatory" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdCallCenterEmail">Call center email</label> <asp:DropDownList ID="cmdCallCenterEmail" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdEnableEmailAppointment">Email appointment</label> <asp:DropDownList ID="cmdEnableEmailAppointment" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtOtpTextFormat">OTP text format</label> <input type="text" id="txtOtpTextFormat" runat="server" /></div>
                <div><label for="txtDefCountryCode">Default country code</label> <input type="text" id="txtDefCountryCode" runat="server" /></div>
                <div><label for="cmdEnableBillsScreen">Bills screen</label> <asp:DropDownList ID="cmdEnableBillsScreen" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdEnableDoctorRating">Doctor rating</label> <asp:DropDownList ID="cmdEnableDoctorRating" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="txtAppointmentHint">Appointment hint</label> <input type="text" id="txtAppointmentHint" runat="server" /></div>
                <div><label for="txtNewUserRegHint">New user registration hint</label> <input type="text" id="txtNewUserRegHint" runat="server" /></div>
                <div><label for="txtLoginScreenEnLabel1">Login screen label 1</label> <input type="text" id="txtLoginScreenEnLabel1" runat="server" /></div>
                <div><label for="txtLoginScreenEnLabel2">Login screen label 2</label> <input type="text" id="txtLoginScreenEnLabel2" runat="server" /></div>
                <div><label for="txtNewsTabTitle">News tab title</label> <input type="text" id="txtNewsTabTitle" runat="server" /></div>
                <div><label for="cmdTeleConsultEnabled">Teleconsultation</label> <asp:DropDownList ID="cmdTeleConsultEnabled" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdAppId">App ID</label> <asp:DropDownList ID="cmdAppId" runat="server"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdConsultHistoryEnabled">Consultation history</label> <asp:DropDownList ID="cmdConsultHistoryEnabled" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdImmunizationEnabled">Immunization</label> <asp:DropDownList ID="cmdImmunizationEnabled" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdPrescriptionEnabled">Prescription</label> <asp:DropDownList ID="cmdPrescriptionEnabled" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdInvestigationEnabled">Investigation</label> <asp:DropDownList ID="cmdInvestigationEnabled" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
                <div><label for="cmdAppoinmentEnabled">Appointment</label> <asp:DropDownList ID="cmdAppoinmentEnabled" runat="server"><asp:ListItem Value="Y">Yes</asp:ListItem><asp:ListItem Value="N">No</asp:ListItem></asp:DropDownList></div>
            </div>
            <div id="divMessage" runat="server" style="display:none;"></div>
            <input type="hidden" id="hidMode" runat="server" />
            <input type="button" id="btnUpdate" runat="server" value="Update" />
            <span id="SavingMsg" runat="server"></span>
            </ContentTemplate>
        </asp:UpdatePanel>
    </form>
</body>
</html>
