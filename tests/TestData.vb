Imports System.Configuration
Imports Npgsql

''' <summary>Base of the test classes: gives each test a doctor, a room type and patients 09990001 to 09990004
''' in the site's database, and removes them with the bookings the test made.</summary>
Public MustInherit Class TestData
    Implements IDisposable

    Protected Sub New()
        Execute("INSERT INTO DOCTOR VALUES ('TDOC', 'Test Doctor');" &
                " INSERT INTO ROOMTYPE VALUES ('TROOM', 'Test Room');" &
                " INSERT INTO PATIENT VALUES ('09990001', 'Mr', 'Alan Testwood'), ('09990002', 'Mrs', 'Beth Marsh')," &
                " ('09990003', 'Ms', 'Cara Lane'), ('09990004', 'Mr', 'Dan Hill')")
    End Sub

    ''' <summary>
    ''' Both booking dates get the same value, with the time cut off, so 14:30 on a day books that
    ''' day at midnight; status defaults to B and occupant to P.
    ''' </summary>
    Protected Shared Sub Booking(ByVal hoCode As String, ByVal ptNo As String, ByVal booked As DateTime, Optional ByVal status As String = "B", Optional ByVal occupiedBy As String = "P")
        Execute("INSERT INTO IPADMISS (HO_CODE, PT_NO, IPD_BOOKED, IPD_BOOKEDFOR, DOC_CODE, RTC_CODE, IPC_STATUS, IPC_OCCUPBY)" &
                " VALUES (@p0, @p1, @p2, @p2, 'TDOC', 'TROOM', @p3, @p4)", hoCode, ptNo, booked.Date, status, occupiedBy)
    End Sub

    Protected Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        ' Each call opens its own connection from the EMR connection string, so calls share no
        ' transaction.
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Bookings made by the test doctor go first, ahead of the patient, doctor and room type
        ' rows they name; every patient number starting 0999 is removed, not just the four
        ' inserted.
        Execute("DELETE FROM IPADMISS WHERE DOC_CODE = 'TDOC'; DELETE FROM PATIENT WHERE PT_NO LIKE '0999%';" &
                " DELETE FROM DOCTOR WHERE DOC_CODE = 'TDOC'; DELETE FROM ROOMTYPE WHERE RTC_CODE = 'TROOM'")
    End Sub
End Class
