Imports System.IO
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The page's jobs through HTTP against the site that ./start runs; web.config gives each session hospital H1.</summary>
Public Class PageTests
    Inherits TestData

    Private Const PageAddress As String = "http://127.0.0.1:8087/IP/IPBookingSearch.aspx"
    Private ReadOnly client As New HttpClient()
    ''' <summary>
    ''' The date text the page shows in and reads from txtfrom and txtto.
    ''' </summary>
    Private ReadOnly today As String = DateTime.Today.ToString("dd/MM/yyyy")

    Private Function Open() As String
        Return client.GetStringAsync(PageAddress).Result
    End Function

    ''' <summary>Posts the page back as the browser does: its hidden fields, the four boxes and what was clicked.</summary>
    Private Function PostBack(ByVal page As String, ByVal patientId As String, ByVal patientName As String, ByVal dtFrom As String, ByVal dtTo As String, ByVal clicked As String) As String
        Dim fields As New Dictionary(Of String, String) From {
            {"txtPatientID", patientId}, {"txtPatientName", patientName}, {"txtfrom", dtFrom}, {"txtto", dtTo}}
        ' Copies every hidden field named with two leading underscores, such as the view state, so
        ' the server accepts the postback. The pattern depends on the name, id and value
        ' attributes appearing in that order.
        For Each hidden As Match In Regex.Matches(page, "name=""(__\w+)"" id=""__\w+"" value=""([^""]*)""")
            fields(hidden.Groups(1).Value) = hidden.Groups(2).Value
        Next
        ' A submit button raises its click when its name and caption are posted. btnClear is
        ' raised through __EVENTTARGET.
        If clicked = "BtnShow" Then fields("BtnShow") = " Search[Alt+R] " Else fields("__EVENTTARGET") = clicked
        Dim response As HttpResponseMessage = client.PostAsync(PageAddress, New FormUrlEncodedContent(fields)).Result
        ' An error page fails here; ClearLogsAnExceptionAndFails expects exactly this failure.
        Assert.True(response.IsSuccessStatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>The results row of a patient, or Nothing.</summary>
    Private Shared Function RowOf(ByVal page As String, ByVal ptNo As String) As String
        ' (?:(?!</tr>).)* keeps the match inside a single row, and value='ptNo' matches that row's
        ' hidden hdnPtNo.
        Dim row As Match = Regex.Match(page, "<tr>(?:(?!</tr>).)*value='" & ptNo & "'(?:(?!</tr>).)*</tr>", RegexOptions.Singleline)
        Return If(row.Success, row.Value, Nothing)
    End Function

    <Fact>
    Public Sub OpenListsTodaysBookingsOfThisHospital()
        Booking("H1", "09990001", DateTime.Today)
        ' Status C and occupied-by B, which the row should show as red Cancelled and Bystander.
        Booking("H1", "09990002", DateTime.Today, "C", "B")
        Booking("H2", "09990003", DateTime.Today)
        Booking("H1", "09990004", DateTime.Today.AddDays(-1))

        Dim page As String = Open()

        Assert.Contains("value=""" & today & """", page)
        Assert.Matches("(?s)Mr.Alan Testwood.*Dr. Test Doctor.*Test Room.*Booked.*Patient", RowOf(page, "09990001"))
        Assert.Matches("(?s)style='color:Red;font-weight:bold;'[^>]*>\s*Cancelled.*Bystander", RowOf(page, "09990002"))
        Assert.Null(RowOf(page, "09990003"))
        Assert.Null(RowOf(page, "09990004"))
    End Sub

    <Fact>
    Public Sub SearchFindsANumberTypedWithoutItsZerosAndWritesItBack()
        Booking("H1", "09990001", DateTime.Today)
        Booking("H1", "09990002", DateTime.Today)

        ' " 9990001" trims to seven digits and pads to "09990001", the same result
        ' PatientNumberConvert gives, and only that booking may be listed.
        Dim page As String = PostBack(Open(), " 9990001", "", today, today, "BtnShow")

        Assert.Contains("value=""09990001""", page)
        Assert.NotNull(RowOf(page, "09990001"))
        Assert.Null(RowOf(page, "09990002"))
    End Sub

    <Fact>
    Public Sub SearchFindsPartOfANameInAnyCase()
        Booking("H1", "09990001", DateTime.Today)
        Booking("H1", "09990002", DateTime.Today)

        ' Lower-case "testwo" is expected to match part of "Testwood".
        Dim page As String = PostBack(Open(), "", "testwo", today, today, "BtnShow")

        Assert.NotNull(RowOf(page, "09990001"))
        Assert.Null(RowOf(page, "09990002"))
    End Sub

    <Fact>
    Public Sub SearchListsTheDateRange()
        Booking("H1", "09990001", DateTime.Today.AddDays(-5))
        Booking("H1", "09990002", DateTime.Today.AddDays(-1))

        ' The range from six to two days back includes the booking five days back and excludes
        ' yesterday's.
        Dim page As String = PostBack(Open(), "", "", DateTime.Today.AddDays(-6).ToString("dd/MM/yyyy"), DateTime.Today.AddDays(-2).ToString("dd/MM/yyyy"), "BtnShow")

        Assert.NotNull(RowOf(page, "09990001"))
        Assert.Null(RowOf(page, "09990002"))
    End Sub

    <Fact>
    Public Sub ClearResetsTheFieldsAndListsToday()
        Booking("H1", "09990001", DateTime.Today)
        Booking("H1", "09990002", DateTime.Today.AddDays(-5))
        Dim lastWeek As String = DateTime.Today.AddDays(-7).ToString("dd/MM/yyyy")

        Dim page As String = PostBack(Open(), "9990002", "marsh", lastWeek, lastWeek, "btnClear")

        ' Neither patient box may come back with a non-empty value.
        Assert.DoesNotMatch("id=""txtPatient(ID|Name)""[^>]*value=""[^""]", page)
        Assert.Matches("(?s)id=""txtfrom""[^>]*value=""" & today & """.*id=""txtto""[^>]*value=""" & today & """", page)
        Assert.NotNull(RowOf(page, "09990001"))
        Assert.Null(RowOf(page, "09990002"))
    End Sub

    <Fact>
    Public Sub ClearLogsAnExceptionAndFails()
        ' Climbs four folders from the test output folder to the site's own App_Data under src.
        Dim logFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "App_Data", "ErrorLog.txt")
        File.Delete(logFile)
        Dim page As String = Open()
        ' Renaming ROOMTYPE makes the JOIN in IPSearchRoomBooking fail. The Finally block restores
        ' the table even when an assertion fails, so later tests still find it.
        Execute("ALTER TABLE ROOMTYPE RENAME TO ROOMTYPE_OFF")
        Try
            ' PostBack's check of the status fails: the page answers with an error, not with the old results
            Assert.Throws(Of Xunit.Sdk.TrueException)(Function() PostBack(page, "", "", today, today, "btnClear"))
        Finally
            Execute("ALTER TABLE ROOMTYPE_OFF RENAME TO ROOMTYPE")
        End Try

        ' 42P01 is PostgreSQL's code for a missing table, and the unquoted ROOMTYPE appears folded
        ' to lower case.
        Assert.Contains("Method : btnClear_ServerClick , Exception: 42P01: relation ""roomtype"" does not exist", File.ReadAllText(logFile))
    End Sub
End Class
