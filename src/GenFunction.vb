Imports System.Configuration
Imports System.Globalization
Imports System.IO

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Helpers the page uses for dates, sex codes and its log file.
    ''' </summary>
    Public Class GenFunction

        Public Function GetDateString(ByVal Value As Date, ByVal Format As String) As String
            Return Value.ToString(Format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' The word for a stored sex code: M Male, F Female; any other code is given back as it is.
        ''' </summary>
        Public Function GetGender(ByVal Code As String) As String
            Select Case Code
                Case "M"
                    Return "Male"
                Case "F"
                    Return "Female"
                Case Else
                    Return Code
            End Select
        End Function

        ''' <summary>
        ''' Appends one entry to the log file that the LogFile setting names (a relative path is
        ''' taken from the application's folder).
        ''' </summary>
        Public Sub AddToLogFile(ByVal Message As String, ByVal Ex As Exception, ByVal AdditionalInfo1 As String, ByVal AdditionalInfo2 As String)
            Dim LogFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile"))
            Directory.CreateDirectory(Path.GetDirectoryName(LogFile))
            File.AppendAllText(LogFile, Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & Message & Environment.NewLine &
                               Convert.ToString(Ex) & Environment.NewLine &
                               AdditionalInfo1 & " " & AdditionalInfo2 & Environment.NewLine & Environment.NewLine)
        End Sub

    End Class

End Namespace
