Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The print page as the start command serves it on http://127.0.0.1:8080/.
''' </summary>
Public Class PageTests
    Implements IClassFixture(Of TestPatients)

    ''' <summary>
    ''' The tests do not start the site; it must already be listening here.
    ''' </summary>
    Private Const PageUrl As String = "http://127.0.0.1:8080/NS/PhysExamTreatmentPlan.aspx"
    Private ReadOnly Rows As TestPatients

    Public Sub New(ByVal Rows As TestPatients)
        Me.Rows = Rows
    End Sub

    Private Shared Function GetPage(ByVal Query As String) As String
        ' DownloadString throws on an error status, so each test needs the page to answer
        ' normally, even for an unknown patient.
        Using Client As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Return Client.DownloadString(PageUrl & Query)
        End Using
    End Function

    Private Shared Function Div(ByVal Page As String, ByVal Id As String) As String
        ' The lazy match stops at the first closing div, so a div with nested divs is cut short;
        ' when nothing matches, the group value is empty and "" is returned.
        Return Regex.Match(Page, "<div id=""" & Id & """[^>]*>(.*?)</div>", RegexOptions.Singleline).Groups(1).Value.Trim()
    End Function

    <Fact>
    Public Sub PatientNumberAlonePrintsTheLatestAdmission()
        Dim Page As String = GetPage("?PT_NO=" & Rows.PatientA)
        ' Equal counts of opening and closing div tags are a rough check that the markup is
        ' balanced, which Div relies on.
        Assert.Equal(Regex.Matches(Page, "<div").Count, Regex.Matches(Page, "</div>").Count)
        ' divLbl_pId carries the admission number and divLbl_IpNo the patient number.
        Assert.Equal(Rows.LatestAdmission, Div(Page, "divLbl_pId"))
        Assert.Equal(Rows.PatientA, Div(Page, "divLbl_IpNo"))
        Assert.Equal("Dr. Rao", Div(Page, "div_Doctor"))
        ' The ages 34, 5 and 6 print as 34Y 5M 6D, and sex code F prints as Female.
        Assert.Equal("Asha Test,    <span>Female /34Y 5M 6D</span>", Div(Page, "divLbl_PatientName"))
        Assert.Equal("01/03/2026 02:05:00 PM", Div(Page, "divLbl_AdmitDate"))
        Assert.Equal("W2-11", Div(Page, "divLbl_BedNo"))
        Assert.Equal("Latest complaint. Latest follow-up", Div(Page, "div_prsntComplaint"))
        Assert.Equal("Latest history", Div(Page, "div_History"))
        ' Blood pressure's two columns, 130 and 85, are joined with a slash.
        Assert.Contains("<td>18</td><td>88</td><td>130/85</td><td>99.1</td><td>70</td>", Div(Page, "div_vitalSign"))
        Assert.Equal("Latest general", Div(Page, "div_GenExam"))
        Assert.Equal("Latest local", Div(Page, "div_LExm"))
        Assert.Equal("Latest diagnosis", Div(Page, "div_AssemtDiag"))
        ' The expected text copies the page's spacing exactly, including no colon after Diet and
        ' no space before 5.
        Assert.Equal("1.Isolation:Latest isolation  2.Vital Sign:Latest vitals  3.DietLatest diet  4.Activity:Latest activity5.Plan:Latest plan", Div(Page, "div_admisPtPlan"))
        ' Cost 1500 prints with two decimals between Rs. and a trailing slash.
        Assert.Equal("Rs.1500.00/", Div(Page, "div_AproxCost"))
        Assert.Equal("Dr. Rao", Div(Page, "div_docName"))
        ' The signature date is the day the page is printed, not the admission date.
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), Div(Page, "div_date"))
    End Sub

    <Fact>
    Public Sub AdmissionNumberPrintsThatAdmission()
        ' IP_NO picks this admission instead of the latest one.
        Dim Page As String = GetPage("?PT_NO=" & Rows.PatientA & "&IP_NO=" & Rows.EarlierAdmission)
        Assert.Equal(Rows.EarlierAdmission, Div(Page, "divLbl_pId"))
        Assert.Equal("Dr. Early", Div(Page, "div_Doctor"))
        Assert.Equal("10/01/2026 09:30:00 AM", Div(Page, "divLbl_AdmitDate"))
        Assert.Equal("B-7", Div(Page, "divLbl_BedNo"))
        Assert.Equal("Earlier complaint. Earlier follow-up", Div(Page, "div_prsntComplaint"))
        Assert.Equal("Rs.900.00/", Div(Page, "div_AproxCost"))
        Assert.Equal("Dr. Early", Div(Page, "div_docName"))
    End Sub

    <Fact>
    Public Sub EmptyNoteFieldsAndNoDoctorPrintBlankAndTheRestStillFills()
        Dim Page As String = GetPage("?PT_NO=" & Rows.PatientB)
        ' Patient B's note has only a complaint, yet the page still appends a period.
        Assert.Equal("Ben complaint.", Div(Page, "div_prsntComplaint"))
        For Each Id As String In {"div_History", "div_GenExam", "div_LExm", "div_AssemtDiag", "div_docName"}
            Assert.Equal("", Div(Page, Id))
        Next
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), Div(Page, "div_date"))
    End Sub

    <Fact>
    Public Sub UnknownPatientStillAnswersAndLogsTheFailure()
        ' A random number ensures that no admission row exists.
        Dim Unknown As String = "X" & Guid.NewGuid().ToString("N")
        Dim Page As String = GetPage("?PT_NO=" & Unknown)
        ' When loading fails, the fields keep their *** placeholders.
        Assert.Equal("***", Div(Page, "divLbl_pId"))
        Assert.Equal("*** , &nbsp; <span>***</span>", Div(Page, "divLbl_PatientName"))
        ' The site writes its log under its own folder, four levels above the test output, so the
        ' LogFile setting is resolved from there.
        Dim SiteRoot As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src")
        Dim Log As String = File.ReadAllText(Path.Combine(SiteRoot, ConfigurationManager.AppSettings("LogFile")))
        ' "There is no row at position 0" comes from reading Rows(0) of an empty table; the entry
        ' also records the request path and query.
        Assert.Contains("Method : LoadInPatientInfo , Exception: There is no row at position 0. Exception Path : /NS/PhysExamTreatmentPlan.aspx?PT_NO=" & Unknown, Log)
    End Sub

End Class
