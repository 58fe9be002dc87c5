Imports System.Configuration
Imports Npgsql

''' <summary>
''' Rows that a test class puts into the database and removes again. Patient A has an earlier and a
''' latest admission, each with its day's note, and a note on the day before the latest admission;
''' patient B has no ages and a later admission with no bed and no doctor, whose number is patient
''' A's number, and its day's note has only a complaint.
''' </summary>
Public Class TestPatients
    Implements IDisposable

    Public ReadOnly PatientA As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Public ReadOnly PatientB As String = PatientA & "B"
    Public ReadOnly EarlierAdmission As String = PatientA & "-1"
    Public ReadOnly LatestAdmission As String = PatientA & "-2"
    Public ReadOnly AdmissionB As String = PatientA

    Public Sub New()
        Execute("INSERT INTO Patients VALUES (@p0, 'Asha Test', 'F', 34, 5, 6), (@p1, 'Ben Test', 'M', NULL, NULL, NULL)", PatientA, PatientB)
        Execute("INSERT INTO Admissions VALUES (@p0, @p1, '2026-01-10 09:30', 'B-7', 'Dr. Early'), (@p2, @p1, '2026-03-01 14:05', 'W2-11', 'Dr. Rao'), (@p3, @p4, '2026-04-02 08:00', NULL, NULL)",
                EarlierAdmission, PatientA, LatestAdmission, AdmissionB, PatientB)
        AddNote("2026-01-10 10:00", "Earlier", 900)
        AddNote("2026-02-28 18:00", "DayBefore", 1)
        AddNote("2026-03-01 16:00", "Latest", 1500)
        Execute("INSERT INTO AdmissionNotes (Pt_No, NoteDate, Complaints) VALUES (@p0, '2026-04-02 09:00', 'Ben complaint')", PatientB)
    End Sub

    ''' <summary>A note of patient A whose text columns all start with the tag.</summary>
    Private Sub AddNote(ByVal NoteDate As String, ByVal Tag As String, ByVal Cost As Decimal)
        Execute("INSERT INTO AdmissionNotes VALUES (@p0, CAST(@p1 AS timestamp), @p2 || ' complaint', @p2 || ' follow-up', @p2 || ' history', " &
                "'18', '88', '130', '85', '99.1', '70', @p2 || ' general', @p2 || ' local', @p2 || ' diagnosis', " &
                "@p2 || ' isolation', @p2 || ' vitals', @p2 || ' diet', @p2 || ' activity', @p2 || ' plan', @p3)", PatientA, NoteDate, Tag, Cost)
    End Sub

    Private Sub Execute(ByVal Sql As String, ByVal ParamArray Values As Object())
        Using Connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("InPatient").ConnectionString),
              Command As New NpgsqlCommand(Sql, Connection)
            For i As Integer = 0 To Values.Length - 1
                Command.Parameters.AddWithValue("p" & i, Values(i))
            Next
            Connection.Open()
            Command.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Execute("DELETE FROM AdmissionNotes WHERE Pt_No IN (@p0, @p1)", PatientA, PatientB)
        Execute("DELETE FROM Admissions WHERE Pt_No IN (@p0, @p1)", PatientA, PatientB)
        Execute("DELETE FROM Patients WHERE Pt_No IN (@p0, @p1)", PatientA, PatientB)
    End Sub

End Class
