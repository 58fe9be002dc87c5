Imports System.Data
Imports Cylaza.Mediware.CAS.Domain
Imports System.Globalization

Partial Class NS_Default
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the patient header from the inpatient record, reading only row 0 of each table, so an
    ''' empty result throws and is logged by the catch, leaving the labels as the markup sets them.
    ''' </summary>
    Private Sub LoadInPatientInfo()
        Try
            Dim InPatientBLL As New InPatientBLL
            Dim InPatientDataTable As New DataTable
            Dim PatientAdmission As New DataTable
            ' Request("IP_NO") looks across query string, form, cookies and server variables; when
            ' no admission number is found, the first row of the admissions list for PT_NO
            ' supplies one.
            If Request("IP_NO") Is Nothing Then
                PatientAdmission = InPatientBLL.GetPatientAdmissonsList(Request("PT_NO"))
                InPatientDataTable = InPatientBLL.GetInPatientInfo(PatientAdmission.Rows(0).Item("IP_NO").ToString)
                ' divLbl_pId shows the admission number, whichever branch supplied it.
                divLbl_pId.InnerText = PatientAdmission.Rows(0).Item("IP_NO").ToString
            Else
                InPatientDataTable = InPatientBLL.GetInPatientInfo(Request.QueryString("IP_NO").ToString)
                divLbl_pId.InnerText = Request.QueryString("IP_NO").ToString
            End If

            ' divLbl_IpNo receives the Pt_No query value.
            divLbl_IpNo.InnerText = Request.QueryString("Pt_No").ToString
            Dim objGr As New GenFunction
            ' The pattern gives day/month/year with a 12-hour clock and an AM/PM designator.
            divLbl_AdmitDate.InnerText = objGr.GetDateString(CDate(InPatientDataTable.Rows(0).Item("AdmitDate")), "dd/MM/yyyy hh:mm:ss tt")

            ' Built as markup because it is later assigned through InnerHtml, so every data value
            ' is HtmlEncoded before it is appended.
            Dim AgeString As String = "<span>"

            AgeString = AgeString & Server.HtmlEncode(objGr.GetGender(CStr(InPatientDataTable.Rows(0).Item("Sex")))) & " /"

            ' Each age part is appended only when not DBNull; with encoded gender G, YearAge 34,
            ' MonthAge 2 and DayAge null the result is "<span>G /34Y 2M </span>".
            If Not IsDBNull(InPatientDataTable.Rows(0).Item("YearAge")) Then
                AgeString = AgeString & Server.HtmlEncode(InPatientDataTable.Rows(0).Item("YearAge").ToString) & "Y "
            End If
            If Not IsDBNull(InPatientDataTable.Rows(0).Item("MonthAge")) Then
                AgeString = AgeString & Server.HtmlEncode(InPatientDataTable.Rows(0).Item("MonthAge").ToString) & "M "
            End If
            If Not IsDBNull(InPatientDataTable.Rows(0).Item("DayAge")) Then
                AgeString = AgeString & Server.HtmlEncode(InPatientDataTable.Rows(0).Item("DayAge").ToString) & "D"
            End If
            AgeString = AgeString & "</span>"

            ' The name is encoded here too, since InnerHtml would otherwise render any tags in it.
            divLbl_PatientName.InnerHtml = Server.HtmlEncode(Convert.ToString(InPatientDataTable.Rows(0).Item("PatientName"))) & ",    " & AgeString
            ' BedNo and DoctorName are skipped when DBNull, so those labels keep their markup
            ' text.
            If Not IsDBNull(InPatientDataTable.Rows(0).Item("BedNo")) Then
                divLbl_BedNo.InnerText = InPatientDataTable.Rows(0).Item("BedNo")
            End If
            If Not IsDBNull(InPatientDataTable.Rows(0).Item("DoctorName")) Then
                div_Doctor.InnerText = InPatientDataTable.Rows(0).Item("DoctorName")
            End If

        Catch ex As Exception
            ' The method name, message and raw URL are logged, and the page still renders with
            ' whatever was filled before the failure.
            Dim objGen As New GenFunction
            objGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the same admission lookup as LoadInPatientInfo, then uses that admission's Pt_No and
    ''' AdmitDate to fetch the treatment summary and fill the exam and plan sections.
    ''' </summary>
    Private Sub LoadAdminPhyExamTrtmntPlan()
        Dim InPatientBLL As New InPatientBLL
        Dim AdmiitedDoctorDetail As New DataTable
        Dim PhyExamTrtmntPlan As New DataTable
        Dim PatientAdmission As New DataTable
        Try

            If Request("IP_NO") Is Nothing Then
                PatientAdmission = InPatientBLL.GetPatientAdmissonsList(Request("PT_NO"))
                AdmiitedDoctorDetail = InPatientBLL.GetInPatientInfo(PatientAdmission.Rows(0).Item("IP_NO").ToString)
            Else
                AdmiitedDoctorDetail = InPatientBLL.GetInPatientInfo(Request.QueryString("IP_NO").ToString)
            End If

            ' Only row 0 of the summary is read; an empty table throws and is logged by the catch.
            PhyExamTrtmntPlan = InPatientBLL.GetPatient_AdmissionTreatmentSummary(CStr(AdmiitedDoctorDetail.Rows(0).Item("Pt_No")), CDate(AdmiitedDoctorDetail.Rows(0).Item("AdmitDate")), "")

            div_prsntComplaint.InnerText = PhyExamTrtmntPlan.Rows(0).Item("Complaints") & ". " & PhyExamTrtmntPlan.Rows(0).Item("Followup")
            div_History.InnerText = Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("History"))

            Dim StrVitalSigns As String
            ' Assigned through InnerHtml, so the fixed header cells are literal markup and each
            ' data cell is encoded.
            StrVitalSigns = "<table  cellpadding='3' cellspacing='1' border='0' width='40%' style='margin-bottom: 25px;margin-top: 20px; line-height: 15px;'>"

            StrVitalSigns = StrVitalSigns + "<tr  bgcolor='#e3e2e2'>"
            StrVitalSigns = StrVitalSigns + "<td>RR</td>"
            StrVitalSigns = StrVitalSigns + "<td>Pulse</td>"
            StrVitalSigns = StrVitalSigns + "<td>BP</td>"
            StrVitalSigns = StrVitalSigns + "<td>Temp</td>"
            StrVitalSigns = StrVitalSigns + "<td>Weight</td>"
            StrVitalSigns = StrVitalSigns + "</tr>"

            StrVitalSigns = StrVitalSigns + "<tr  bgcolor='white'>"
            StrVitalSigns = StrVitalSigns + "<td>" & Server.HtmlEncode(Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("OPN_RESPIRATION"))) & "</td>"
            StrVitalSigns = StrVitalSigns + "<td>" & Server.HtmlEncode(Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("OPN_PULSE"))) & "</td>"
            ' Systolic and diastolic share one cell, so OPN_SBP 120 and OPN_DBP 80 show as
            ' "120/80".
            StrVitalSigns = StrVitalSigns + "<td>" & Server.HtmlEncode(Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("OPN_SBP"))) & "/" & Server.HtmlEncode(Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("OPN_DBP"))) & "</td>"
            StrVitalSigns = StrVitalSigns + "<td>" & Server.HtmlEncode(Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("OPN_TEMPRATURE"))) & "</td>"
            StrVitalSigns = StrVitalSigns + "<td>" & Server.HtmlEncode(Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("OPN_WEIGHT"))) & "</td>"
            StrVitalSigns = StrVitalSigns + "</tr>"

            StrVitalSigns = StrVitalSigns + "</table>"

            div_vitalSign.InnerHtml = StrVitalSigns

            div_GenExam.InnerText = Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("GeneralExam"))
            div_LExm.InnerText = Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("LocalExam"))
            div_AssemtDiag.InnerText = Convert.ToString(PhyExamTrtmntPlan.Rows(0).Item("Diagnosis"))

            Dim Admstrn As String


            ' A numbered plain-text list; InnerText encodes it when rendered. Isolation "No" and
            ' vital sign "4 hourly" give "1.Isolation:No  2.Vital Sign:4 hourly" before the later
            ' items.
            Admstrn = "1.Isolation:" & PhyExamTrtmntPlan.Rows(0).Item("ADM_ISOLATION")
            Admstrn = Admstrn & "  2.Vital Sign:" & PhyExamTrtmntPlan.Rows(0).Item("ADM_VITALSIGN")
            Admstrn = Admstrn & "  3.Diet" & PhyExamTrtmntPlan.Rows(0).Item("ADM_DIET")
            Admstrn = Admstrn & "  4.Activity:" & PhyExamTrtmntPlan.Rows(0).Item("ADM_ACTIVITY")
            Admstrn = Admstrn & "5.Plan:" & PhyExamTrtmntPlan.Rows(0).Item("PLAN_TREATMENT")

            div_admisPtPlan.InnerText = Admstrn

            ' ADM_COST 5000 shows as "Rs.5000/".
            div_AproxCost.InnerText = "Rs." & PhyExamTrtmntPlan.Rows(0).Item("ADM_COST") & "/"

            div_docName.InnerText = Convert.ToString(AdmiitedDoctorDetail.Rows(0).Item("DoctorName"))
            ' Shows today's server date in invariant culture, not the admission date.
            div_date.InnerText = Date.Now.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

        Catch ex As Exception
            Dim objGen As New GenFunction
            objGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every request, postbacks included; each loader catches its own exceptions, so a
    ''' failure in the header does not stop the plan section from loading.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadInPatientInfo()
        LoadAdminPhyExamTrtmntPlan()
    End Sub

End Class
