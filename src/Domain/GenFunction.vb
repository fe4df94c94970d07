Imports System.Globalization
Imports System.IO

Namespace Cylaza.Mediware.CAS.Domain
    Public Class GenFunction

        ''' <summary>Parses text in exactly the given format into value; a text that doesn't parse leaves value as it was.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As DateTime, ByVal format As String) As Boolean
            Dim parsed As DateTime
            If Not DateTime.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                Return False
            End If
            value = parsed
            Return True
        End Function

        ''' <summary>Appends one dated line to App_Data\ErrorLog.txt under the site's root.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal value1 As String, ByVal value2 As String)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"),
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " | " & message & " | " &
                ex.GetType().FullName & ": " & ex.Message & " | " & value1 & " | " & value2 & Environment.NewLine)
        End Sub

    End Class
End Namespace
