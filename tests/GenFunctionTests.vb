Imports System.Configuration
Imports System.IO
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

Public Class GenFunctionTests

    Private ReadOnly objGen As New GenFunction

    <Fact>
    Public Sub DateStringFollowsThePatternWithAmPm()
        ' The invariant culture keeps "/" literal and "tt" as AM or PM on any test machine, and hh
        ' is the 12-hour clock, so hour 14 prints as 02 with PM.
        Assert.Equal("01/03/2026 02:05:09 PM", objGen.GetDateString(New Date(2026, 3, 1, 14, 5, 9), "dd/MM/yyyy hh:mm:ss tt"))
        Assert.Equal("10/01/2026 09:30:00 AM", objGen.GetDateString(New Date(2026, 1, 10, 9, 30, 0), "dd/MM/yyyy hh:mm:ss tt"))
    End Sub

    <Fact>
    Public Sub GenderWordsForTheSexCodes()
        Assert.Equal("Male", objGen.GetGender("M"))
        Assert.Equal("Female", objGen.GetGender("F"))
    End Sub

    <Fact>
    Public Sub LogEntryLandsInTheLogFile()
        ' The path is built the same way AddToLogFile builds it, so the test reads the very file
        ' the method appends to.
        Dim LogFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile"))
        ' A new GUID marks this entry, so older entries in the growing file cannot satisfy the
        ' checks.
        Dim Marker As String = Guid.NewGuid().ToString()
        objGen.AddToLogFile("Method : Test " & Marker, New InvalidOperationException("broken " & Marker), "first", "second")
        Dim Text As String = File.ReadAllText(LogFile)
        Assert.Contains("Method : Test " & Marker, Text)
        ' Convert.ToString of an exception gives its full type name, a colon and the message.
        Assert.Contains("System.InvalidOperationException: broken " & Marker, Text)
        Assert.Contains("first second", Text)
    End Sub

End Class
