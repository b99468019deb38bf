Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Reads and writes the portal's settings in the SQLite database that Web.config's PortalDB names.
    ''' </summary>
    Public Class PortalUserBLL

        ''' <summary>
        ''' Each call opens a new connection of its own, and each caller closes it through a Using,
        ''' so no connection is shared between calls or requests.
        ''' </summary>
        Private Function OpenConnection() As SqliteConnection
            Dim con As New SqliteConnection(ConfigurationManager.ConnectionStrings("PortalDB").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' The stored mobile app settings: the rows of MOBILE_SETTINGS, none when nothing was saved yet.
        ''' </summary>
        Public Function GetMobAppSettings() As DataTable
            Dim DTMobSettings As New DataTable
            ' The Using disposes both the adapter and the already open connection once Fill has
            ' copied the rows into the table.
            Using con As SqliteConnection = OpenConnection(), adapter As New SqliteDataAdapter("SELECT * FROM MOBILE_SETTINGS", con)
                adapter.Fill(DTMobSettings)
            End Using
            Return DTMobSettings
        End Function

        ''' <summary>
        ''' Writes the settings into the one row of MOBILE_SETTINGS: updates it, or inserts it when the
        ''' table is empty. True when the row was written; a database error reaches the caller.
        ''' </summary>
        Public Function SaveMobileSettings(ByVal settings As Domain.PortalMobAppSettingsDTO) As Boolean
            ' Each key serves as both a column name and its parameter name, so this one dictionary
            ' builds the SET list of the UPDATE and the column and value lists of the INSERT. Only
            ' these fixed keys are joined into the SQL text; the settings themselves travel only
            ' as parameters.
            Dim values As New Dictionary(Of String, Object) From {
                {"MSC_APPLOGINTYPE", settings.ApploginType},
                {"MSC_APPFORCEUPDATEREQ", settings.AppforceUpdateReq},
                {"MSC_HOSTURL", settings.HostURL},
                {"MSC_UPDATEAVAILABLE", settings.UpdateAvailable},
                {"MSC_APPTOKEN", settings.AppToken},
                {"MSC_MSGURL", settings.MsgURL},
                {"MSN_FBSLNO", settings.FbSlno},
                {"MSC_APPTCANCELAVAILABLE", settings.ApptCancelAvailable},
                {"MSN_DATELIMIT", settings.DateLimit},
                {"MSC_MEMBEROTPREQ", settings.MemberOTPReq},
                {"MSC_PAYMENTGATEWAYURL", settings.PaymentGateWayURL},
                {"MSC_MARKARRIVAL", settings.MarkArrival},
                {"MSC_HOSTIPADDRESS", settings.HostipAddress},
                {"MSC_DESCRIPTION", settings.Description},
                {"MSC_WEBSITE", settings.Website},
                {"MSC_TCLINK", settings.TcLink},
                {"MSC_POLICYLINK", settings.PolicyLink},
                {"MSC_PASSPROTECTED", settings.PassProtected},
                {"MSC_PASSWORDHINT", settings.PassWordHint},
                {"MSC_INVESTIGATIONRESULTTYPE", settings.InvesResultType},
                {"MSC_FTPFILESPUBLICURL", settings.FTPFilesPublicURL},
                {"MSC_PACSENABLED", settings.PACSenabled},
                {"MSC_SHOWBOOKINGID", settings.ShowBookingId},
                {"MSC_SIGNUPMRDMANDATORY", settings.SignupMRDMandatory},
                {"MSC_CALLCENTEREMAIL", settings.CallCenterEmail},
                {"MSC_ENABLEEMAILAPPOINTMENT", settings.EnableEmailAppointment},
                {"MSC_OTPTEXTFORMAT", settings.OTPTextFormat},
                {"MSC_DEFAULTCOUNTRYCODE", settings.DefaultCountryCode},
                {"MSC_ENABLEBILLSSCREEN", settings.EnableBillsScreen},
                {"MSC_ENABLEDOCTORRATING", settings.EnableDoctorRating},
                {"MSC_APPOINTMENTHINT", settings.AppointmentHINT},
                {"MSC_NEWUSERREGHINT", settings.NewUserRegHINT},
                {"MSC_LOGINSCREENLABEL1", settings.LoginScreenLabel1},
                {"MSC_LOGINSCREENLABEL2", settings.LoginScreenLabel2},
                {"MSC_NEWSTABTITLE", settings.NewsTabTitle},
                {"MSC_TELECONSULTENABLED", settings.TeleConsultEnabled},
                {"MSC_APPID", settings.AppID},
                {"MSC_CONSULTHISTORYENABLED", settings.ConsultHistoryEnabled},
                {"MSC_IMMUNIZATIONENABLED", settings.ImmunizationEnabled},
                {"MSC_PRESCRIPTIONENABLED", settings.PrescriptionEnabled},
                {"MSC_INVESTIGATIONENABLED", settings.InvestigationEnabled},
                {"MSC_APPOINMENTENABLED", settings.AppoinmentEnabled}
            }
            ' The UPDATE and the possible INSERT run in one transaction and commit together. If
            ' either statement throws, the Using disposes the uncommitted transaction, which rolls
            ' it back, and the exception reaches the caller.
            Using con As SqliteConnection = OpenConnection(), tran As SqliteTransaction = con.BeginTransaction(), cmd As SqliteCommand = con.CreateCommand()
                ' The parameters are added once and serve both statements, since both statements
                ' name the same @column set.
                For Each column As String In values.Keys
                    cmd.Parameters.AddWithValue("@" & column, values(column))
                Next
                ' The UPDATE has no WHERE clause, so it rewrites every row. With one stored row it
                ' reports 1 and the INSERT is skipped; with an empty table it reports 0.
                cmd.CommandText = "UPDATE MOBILE_SETTINGS SET " & String.Join(", ", values.Keys.Select(Function(column) column & " = @" & column))
                Dim rows As Integer = cmd.ExecuteNonQuery()
                ' Zero updated rows means the table was empty, so the same command and parameters
                ' insert the single row. The tests check that COUNT(*) is still 1 after two saves.
                If rows = 0 Then
                    cmd.CommandText = "INSERT INTO MOBILE_SETTINGS (" & String.Join(", ", values.Keys) & ") VALUES (@" & String.Join(", @", values.Keys) & ")"
                    rows = cmd.ExecuteNonQuery()
                End If
                tran.Commit()
                ' The result is False only when the INSERT also reported no rows. If the table
                ' holds several rows, the update count is above 1 and still counts as success.
                Return rows > 0
            End Using
        End Function

    End Class

End Namespace
