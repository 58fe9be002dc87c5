Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Reads the in-patient admissions, their patients and their admission notes from the
    ''' database that the InPatient connection string names.
    ''' </summary>
    Public Class InPatientBLL

        ''' <summary>
        ''' The admissions of the patient whose number is given, latest first.
        ''' </summary>
        Public Function GetPatientAdmissonsList(ByVal Number As String) As DataTable
            Return GetDataTable("SELECT IP_NO, Pt_No, AdmitDate, DoctorName FROM Admissions " &
                                "WHERE Pt_No = @Number ORDER BY AdmitDate DESC",
                                New NpgsqlParameter("Number", Number))
        End Function

        ''' <summary>
        ''' The admission with its patient's number, name, sex and age.
        ''' </summary>
        Public Function GetInPatientInfo(ByVal IpNo As String) As DataTable
            Return GetDataTable("SELECT a.Pt_No, a.AdmitDate, p.PatientName, p.Sex, p.YearAge, p.MonthAge, p.DayAge, a.BedNo, a.DoctorName " &
                                "FROM Admissions a JOIN Patients p ON p.Pt_No = a.Pt_No WHERE a.IP_NO = @IpNo",
                                New NpgsqlParameter("IpNo", IpNo))
        End Function

        ''' <summary>
        ''' The patient's admission note taken on the day of the admission date. The page passes an
        ''' empty third argument; nothing tells what it would select, so it is not used.
        ''' </summary>
        Public Function GetPatient_AdmissionTreatmentSummary(ByVal PtNo As String, ByVal AdmitDate As Date, ByVal UnusedArgument As String) As DataTable
            Return GetDataTable("SELECT * FROM AdmissionNotes WHERE Pt_No = @PtNo AND CAST(NoteDate AS date) = CAST(@AdmitDate AS date) ORDER BY NoteDate",
                                New NpgsqlParameter("PtNo", PtNo), New NpgsqlParameter("AdmitDate", AdmitDate))
        End Function

        Private Function GetDataTable(ByVal Sql As String, ByVal ParamArray Parameters As NpgsqlParameter()) As DataTable
            Dim Table As New DataTable
            Using Connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("InPatient").ConnectionString),
                  Adapter As New NpgsqlDataAdapter(Sql, Connection)
                Adapter.SelectCommand.Parameters.AddRange(Parameters)
                Adapter.Fill(Table)
            End Using
            Return Table
        End Function

    End Class

End Namespace
