Imports System.IO
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Exercises the domain classes against rows that Booking sets up. Parallelization is off for the
''' assembly, so tests that share those tables run one at a time.
''' </summary>
Public Class DomainTests
    Inherits TestData

    Private ReadOnly dtFrom As DateTime = New DateTime(2026, 3, 10)
    Private ReadOnly dtTo As DateTime = New DateTime(2026, 3, 12)

    <Fact>
    Public Sub SearchKeepsOtherHospitalsAndDaysOutsideTheRangeOutAndIncludesBothEnds()
        Booking("T9", "09990001", dtFrom.AddDays(-1))
        Booking("T9", "09990002", dtTo)
        Booking("T9", "09990003", dtFrom)
        Booking("T9", "09990004", dtTo.AddDays(1))
        ' Same patient number but hospital T8, so the T9 search must leave it out.
        Booking("T8", "09990004", dtFrom)

        Dim dt As DataTable = New IPAdmissionBLL().IPSearchRoomBooking("T9", dtFrom, dtTo, "")

        ' 10/03 to 12/03 keeps 09990003 (10/03) and 09990002 (12/03) and drops the 09/03 and 13/03
        ' bookings. The result comes back in booking order.
        Assert.Equal({"09990003", "09990002"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("PT_NO").ToString()))
        Assert.Equal("10/03/2026", dt.Rows(0)("IPD_BOOKED"))
        Assert.Equal("12/03/2026", dt.Rows(1)("IPD_BOOKEDFOR"))
    End Sub

    <Fact>
    Public Sub SearchAppliesTheWhereClause()
        Booking("T9", "09990001", dtFrom)
        Booking("T9", "09990002", dtFrom)

        ' The extra condition narrows the two bookings on the same day to one.
        Dim dt As DataTable = New IPAdmissionBLL().IPSearchRoomBooking("T9", dtFrom, dtTo, "IPADMISS.PT_NO= '09990002'")

        Assert.Equal("Mrs", Assert.Single(dt.Rows.Cast(Of DataRow))("SAC_ALIAS"))
    End Sub

    <Fact>
    Public Sub PatientNumberPadsDigitsAndUpperCasesLetters()
        Dim oPatientBLL As New PatientBLL
        ' " 42 " trims to "42", which is all digits, so it pads to the 8-digit "00000042". " ab42"
        ' contains letters, so it is only upper-cased.
        Assert.Equal("00000042", oPatientBLL.PatientNumberConvert(" 42 "))
        Assert.Equal("AB42", oPatientBLL.PatientNumberConvert(" ab42"))
    End Sub

    <Fact>
    Public Sub DateThatDoesNotParseLeavesTheValue()
        Dim value As DateTime = dtFrom
        ' "2026-03-12" does not fit dd/MM/yyyy, so ConvertToDate returns False and value keeps
        ' dtFrom.
        Assert.False(New GenFunction().ConvertToDate("2026-03-12", value, "dd/MM/yyyy"))
        Assert.Equal(dtFrom, value)
    End Sub

    <Fact>
    Public Sub LogFileGetsADatedLine()
        Dim logFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data", "ErrorLog.txt")
        ' Deleting first makes the file hold only this test's line.
        File.Delete(logFile)

        Dim gen As New GenFunction
        gen.AddToLogFile("Method : Test", New InvalidOperationException("broken"), "a", "b")

        ' TrimEnd drops the trailing newline so the anchored pattern covers the whole line.
        Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d \| Method : Test \| System.InvalidOperationException: broken \| a \| b$", File.ReadAllText(logFile).TrimEnd())
    End Sub
End Class
