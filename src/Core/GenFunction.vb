Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Helpers shared by the back end's pages: the log file, dates, sex codes and page scripts.</summary>
    Public Class GenFunction

        ''' <summary>
        ''' Appends the message and the exception to the log file that the LogFile setting of web.config
        ''' names; a relative path is taken from the application's folder.
        ''' </summary>
        Public Sub AddToLogFile(ByVal strMessage As String, ByVal ex As Exception, ByVal strUser As String, ByVal strPage As String)
            Dim strPath As String = Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("LogFile"))
            Directory.CreateDirectory(Path.GetDirectoryName(strPath))
            File.AppendAllText(strPath, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & strUser & " " & strPage & " " & strMessage & vbLf & If(ex Is Nothing, "", ex.ToString() & vbLf))
        End Sub

        Public Function GetDateString(ByVal dtDate As DateTime, ByVal strFormat As String) As String
            Return dtDate.ToString(strFormat, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Names the sex codes the page uses: M, F and T.</summary>
        Public Function GetGender(ByVal strCode As String) As String
            Select Case strCode
                Case "M"
                    Return "Male"
                Case "F"
                    Return "Female"
                Case "T"
                    Return "Transgender"
                Case Else
                    Return strCode
            End Select
        End Function

        ''' <summary>Registers a script that runs in the browser after full and asynchronous postbacks alike.</summary>
        Public Sub RunScript(ByVal objPage As Page, ByVal strScript As String, ByVal blnAddScriptTags As Boolean)
            ScriptManager.RegisterStartupScript(objPage, objPage.GetType(), Guid.NewGuid().ToString(), strScript, blnAddScriptTags)
        End Sub

        ''' <summary>Reads strDate in strFormat; leaves dtDate as it was and returns False where it does not fit.</summary>
        Public Function ConvertToDate(ByVal strDate As String, ByRef dtDate As DateTime, ByVal strFormat As String) As Boolean
            Dim dtResult As DateTime
            If DateTime.TryParseExact(strDate, strFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dtResult) Then
                dtDate = dtResult
                Return True
            End If
            Return False
        End Function
    End Class
End Namespace
