Imports System.Configuration
Imports Npgsql
Imports NpgsqlTypes

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Reads inpatient room bookings from PostgreSQL through Npgsql, opening a new connection for
    ''' each call.
    ''' </summary>
    Public Class IPAdmissionBLL

        ''' <summary>The room bookings of a hospital booked from dtFrom to dtTo, both days included, in booking order;
        ''' whereclause, when not empty, is added to the conditions as it is given.</summary>
        Public Function IPSearchRoomBooking(ByVal hoCode As String, ByVal dtFrom As DateTime, ByVal dtTo As DateTime, ByVal whereclause As String) As DataTable
            ' The aliases are quoted to keep upper-case column names such as PT_NO, which the page
            ' binds by. to_char turns both dates into DD/MM/YYYY text, for example "10/03/2026".
            Dim sql As String = "SELECT IPADMISS.PT_NO AS ""PT_NO"", SAC_ALIAS AS ""SAC_ALIAS"", PTC_PTNAME AS ""PTC_PTNAME""," &
                " to_char(IPD_BOOKED, 'DD/MM/YYYY') AS ""IPD_BOOKED"", IP_NO AS ""IP_NO"", to_char(IPD_BOOKEDFOR, 'DD/MM/YYYY') AS ""IPD_BOOKEDFOR""," &
                " DOC_NAME AS ""DOC_NAME"", RTC_DESC AS ""RTC_DESC"", IPC_STATUS AS ""IPC_STATUS"", IPC_OCCUPBY AS ""IPC_OCCUPBY"", IP_SLNO AS ""IP_SLNO""" &
                " FROM IPADMISS JOIN PATIENT ON PATIENT.PT_NO = IPADMISS.PT_NO" &
                " JOIN DOCTOR ON DOCTOR.DOC_CODE = IPADMISS.DOC_CODE JOIN ROOMTYPE ON ROOMTYPE.RTC_CODE = IPADMISS.RTC_CODE" &
                " WHERE IPADMISS.HO_CODE = @hoCode AND IPD_BOOKED BETWEEN @dtFrom AND @dtTo"
            ' whereclause must not be Nothing, because .Length would throw; pass "" for no extra
            ' condition.
            If whereclause.Length > 0 Then
                sql &= " AND " & whereclause
            End If
            ' Bookings on the same day are ordered by IP_SLNO.
            sql &= " ORDER BY IPD_BOOKED, IP_SLNO"

            Dim dt As New DataTable
            ' Connection string "EMR". The Using blocks close the connection even when Fill
            ' throws.
            Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
                Using cmd As New NpgsqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("hoCode", hoCode)
                    ' Both ends are sent as PostgreSQL dates with the time of day dropped.
                    cmd.Parameters.AddWithValue("dtFrom", NpgsqlDbType.Date, dtFrom.Date)
                    cmd.Parameters.AddWithValue("dtTo", NpgsqlDbType.Date, dtTo.Date)
                    Using da As New NpgsqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            End Using
            Return dt
        End Function

    End Class
End Namespace
