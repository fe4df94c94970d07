Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain

Partial Public Class IP_IPBookingSearch
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the most recent search result, which each call to roomBookingSearch replaces.
    ''' </summary>
    Dim dt As New DataTable
    Dim _ipAdmissionBLL As New IPAdmissionBLL()


    ''' <summary>
    ''' Builds a filter from the patient ID and name fields and passes it, with the date range and
    ''' the session's HoCode, to IPSearchRoomBooking. It then binds the rows to the repeater.
    ''' </summary>
    Private Sub roomBookingSearch()
        Dim whereclause As String = ""
        Dim gen As New GenFunction()

        Dim dtfrom As DateTime
        gen.ConvertToDate(txtfrom.Value, dtfrom, "dd/MM/yyyy")
        Dim dtto As DateTime
        gen.ConvertToDate(txtto.Value, dtto, "dd/MM/yyyy")

        'Patient ID
        If (txtPatientID.Value.Trim.Length > 0) Then
            Dim oPatientBLL As New PatientBLL

            ' The converted patient number replaces the field's value. The next line also sets it
            ' in the browser, so the page shows the converted number.
            txtPatientID.Value = oPatientBLL.PatientNumberConvert(txtPatientID.Value.Trim())
            RunScript("$('#txtPatientID').val('" & System.Web.HttpUtility.JavaScriptStringEncode(txtPatientID.Value) & "')")

            ' Doubling single quotes keeps the typed value inside the SQL string literal.
            whereclause = "  IPADMISS.PT_NO= '" & txtPatientID.Value.Trim.Replace("'", "''") & "'  AND "

        End If

        'Patient Name
        If (txtPatientName.Value.Trim.Length > 0) Then
            whereclause = whereclause & " upper(PTC_PTNAME) LIKE '%" & txtPatientName.Value.Trim.ToUpper.Replace("'", "''") & "%' AND "
        End If

        ' Every filter ends in " AND ", so after Trim the text ends in " AND". For example,
        ' "IPADMISS.PT_NO= '5'  AND" loses its last four characters. With no filters the clause
        ' stays empty.
        whereclause = whereclause.Trim
        If (Right(whereclause.ToUpper(), 4) = " AND") Then
            whereclause = whereclause.Substring(0, whereclause.Length - 4)

        ElseIf (Right(whereclause.ToUpper(), 3) = " OR") Then
            whereclause = whereclause.Substring(0, whereclause.Length - 3)
        End If

        ' Session("HoCode") must be set, since calling ToString on Nothing throws.
        dt = _ipAdmissionBLL.IPSearchRoomBooking(Session("HoCode").ToString(), dtfrom, dtto, whereclause)

        rptIpRomBook.DataSource = dt
        rptIpRomBook.DataBind()

    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Registered on every request, postbacks included, so dateload runs after each round trip.
        RunScript("dateload();", False)


        ' On the first load, both dates default to today and the search runs.
        If IsPostBack = False Then
            txtfrom.Value = DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtto.Value = DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            roomBookingSearch()
        End If
    End Sub

    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If (addScriptTag) Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' The timestamp plus Rnd makes a fresh key. ScriptManager registers a repeated key and
        ' type only once.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, Date.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    Protected Sub BtnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnShow.Click
        roomBookingSearch()
    End Sub

    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.ServerClick
        Try
            txtPatientName.Value = ""
            txtPatientID.Value = ""
            RunScript("dateload();", False)
            txtfrom.Value = DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtto.Value = DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            roomBookingSearch()
        Catch ex As Exception
            Dim gen As New GenFunction
            ' Logs the method name, message and raw URL, then rethrows the original exception.
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & _
                   " , Exception: " & ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Throw
        End Try

    End Sub

End Class
