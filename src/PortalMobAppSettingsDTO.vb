Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The mobile app's settings as the settings page posts them, one property a column of MOBILE_SETTINGS.
    ''' </summary>
    Public Class PortalMobAppSettingsDTO

        ''' <summary>
        ''' SaveMobileSettings writes each of these properties to the MOBILE_SETTINGS column named
        ''' in its dictionary entry, so a property added here is stored only once it gets an entry
        ''' there too.
        ''' </summary>
        Public Property ApploginType As String
        Public Property AppforceUpdateReq As String
        Public Property HostURL As String
        Public Property UpdateAvailable As String
        Public Property AppToken As String
        Public Property MsgURL As String
        ''' <summary>
        ''' FbSlno is held as text but goes to the MSN_FBSLNO column; the tests post the number 7
        ''' for it through txtFBSLNO.
        ''' </summary>
        Public Property FbSlno As String
        Public Property ApptCancelAvailable As String
        ''' <summary>
        ''' DateLimit is the only non-text property and goes to MSN_DATELIMIT. The tests expect an
        ''' empty field to be stored as 0, and a non-numeric field such as abc to be refused with
        ''' the conversion's message, leaving the row unchanged.
        ''' </summary>
        Public Property DateLimit As Integer
        Public Property MemberOTPReq As String
        Public Property PaymentGateWayURL As String
        Public Property MarkArrival As String
        Public Property HostipAddress As String
        Public Property Description As String
        Public Property Website As String
        Public Property TcLink As String
        Public Property PolicyLink As String
        Public Property PassProtected As String
        Public Property PassWordHint As String
        ''' <summary>
        ''' InvesResultType goes to MSC_INVESTIGATIONRESULTTYPE. It is the only property whose
        ''' column is not its own name uppercased behind a prefix.
        ''' </summary>
        Public Property InvesResultType As String
        Public Property FTPFilesPublicURL As String
        Public Property PACSenabled As String
        Public Property ShowBookingId As String
        Public Property SignupMRDMandatory As String
        Public Property CallCenterEmail As String
        Public Property EnableEmailAppointment As String
        Public Property OTPTextFormat As String
        Public Property DefaultCountryCode As String
        Public Property EnableBillsScreen As String
        Public Property EnableDoctorRating As String
        Public Property AppointmentHINT As String
        Public Property NewUserRegHINT As String
        Public Property LoginScreenLabel1 As String
        Public Property LoginScreenLabel2 As String
        Public Property NewsTabTitle As String
        Public Property TeleConsultEnabled As String
        ''' <summary>
        ''' AppID is posted from the list cmdAppId; the tests use its items 1 and 2.
        ''' </summary>
        Public Property AppID As String
        Public Property ConsultHistoryEnabled As String
        Public Property ImmunizationEnabled As String
        Public Property PrescriptionEnabled As String
        Public Property InvestigationEnabled As String
        Public Property AppoinmentEnabled As String

    End Class

End Namespace
