Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web

Namespace Cylaza.Sysatro.CAS.Core

    Public Class GenFunction

        ''' <summary>
        ''' Sends a visitor with no signed-in user or hospital in the session to the sign-in page,
        ''' and ends the request there.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Convert.ToString(context.Session("UserCode")) = "" OrElse Convert.ToString(context.Session("HoCode")) = "" Then
                context.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        ''' <summary>
        ''' Parses the text in exactly the given format. A text that is not a date in that format
        ''' throws FormatException, so it never passes as a date.
        ''' </summary>
        Public Sub ConvertToDate(ByVal strDate As String, ByRef dtDate As DateTime, ByVal strFormat As String)
            dtDate = DateTime.ParseExact(strDate, strFormat, CultureInfo.InvariantCulture)
        End Sub

        ''' <summary>
        ''' Appends the message and the exception's details to ErrorLog.txt in the folder that the
        ''' LogFolder setting names.
        ''' </summary>
        Public Sub AddToLogFile(ByVal strMessage As String, ByVal ex As Exception, ByVal strUserCode As String, ByVal strFormName As String)
            Dim strFolder As String = HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("LogFolder"))
            Directory.CreateDirectory(strFolder)
            File.AppendAllText(Path.Combine(strFolder, "ErrorLog.txt"), Date.Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & strUserCode & " " & strFormName & " " & strMessage & vbCrLf & ex.ToString() & vbCrLf)
        End Sub

    End Class

End Namespace
