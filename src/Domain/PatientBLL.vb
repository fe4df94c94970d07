Imports System.Text.RegularExpressions

Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL

        ''' <summary>How many digits PATIENT.PT_NO holds: numbers are stored padded with leading zeros to this width.</summary>
        Public Const PatientNumberLength As Integer = 8

        ''' <summary>The patient number as PT_NO stores it: trimmed, upper-case, and digits padded with leading zeros.</summary>
        Public Function PatientNumberConvert(ByVal patientNumber As String) As String
            patientNumber = patientNumber.Trim().ToUpper()
            If Regex.IsMatch(patientNumber, "^[0-9]+$") Then
                patientNumber = patientNumber.PadLeft(PatientNumberLength, "0"c)
            End If
            Return patientNumber
        End Function

    End Class
End Namespace
