Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

Public Class InPatientBLLTests
    Implements IClassFixture(Of TestPatients)

    Private ReadOnly Rows As TestPatients
    Private ReadOnly InPatientBLL As New InPatientBLL

    Public Sub New(ByVal Rows As TestPatients)
        Me.Rows = Rows
    End Sub

    <Fact>
    Public Sub AdmissionsOfThePatientNumberOnlyLatestFirst()
        Dim ByPatient As DataTable = InPatientBLL.GetPatientAdmissonsList(Rows.PatientA)
        ' Patient B's admission number equals patient A's number, but the query matches Pt_No, so
        ' only A's two admissions come back, newest first.
        Assert.Equal({Rows.LatestAdmission, Rows.EarlierAdmission}, ByPatient.Rows.Cast(Of DataRow).Select(Function(r) r.Item("IP_NO").ToString))
        Assert.Equal("Dr. Rao", ByPatient.Rows(0).Item("DoctorName"))
    End Sub

    <Fact>
    Public Sub InPatientInfoGivesMissingAgesBedAndDoctorAsDBNull()
        ' AdmissionB is patient A's number, so finding patient B here shows the lookup goes by
        ' IP_NO.
        Dim Info As DataRow = InPatientBLL.GetInPatientInfo(Rows.AdmissionB).Rows(0)
        Assert.Equal("Ben Test", Info.Item("PatientName"))
        Assert.Equal(Rows.PatientB, Info.Item("Pt_No"))
        For Each Column As String In {"YearAge", "MonthAge", "DayAge", "BedNo", "DoctorName"}
            ' NULL columns come back from Fill as DBNull, not Nothing.
            Assert.IsType(Of DBNull)(Info.Item(Column))
        Next
    End Sub

    <Fact>
    Public Sub TreatmentSummaryIsTheNoteOfTheAdmissionDay()
        ' Both sides are cast to date, so the later note on the same day matches and the note of
        ' the day before does not.
        Dim Notes As DataTable = InPatientBLL.GetPatient_AdmissionTreatmentSummary(Rows.PatientA, New Date(2026, 3, 1, 14, 5, 0), "")
        Assert.Equal(1, Notes.Rows.Count)
        Assert.Equal("Latest complaint", Notes.Rows(0).Item("Complaints"))
    End Sub

End Class
