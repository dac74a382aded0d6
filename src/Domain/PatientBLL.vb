Imports System.Text.RegularExpressions
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL

        ''' <summary>
        ''' Inserts the patient, or updates the one with its number. A field left unset (Nothing) keeps the stored value;
        ''' the registration and renewal dates and the entering user are kept from the first save. The patient's
        ''' documents are replaced by the DTO's list. A new patient (newPatientPrefix given: the department short code, ""
        ''' for the hospital's prefix) takes the next patient number in the same transaction and gets it in PtNo.
        ''' </summary>
        Public Sub SavePatientRegistration(ByVal patient As PatientDto, Optional ByVal newPatientPrefix As String = Nothing)
            Dim d = Function(value As Date) If(value = Date.MinValue, Nothing, CObj(value))
            Dim p As PatientDto = patient
            Dim columns() As String = {"pt_no", "ptd_date", "ptd_renw", "ptc_ent", "mh_code", "salutationcode", "firstname", "ptmiddlename",
                "ptlastname", "ptc_ptname", "ptc_sex", "ptd_dob", "ptn_yearage", "ptn_monthage", "ptn_dayage", "ptc_mobile", "ptc_email",
                "ptc_lophone", "fax", "ptc_loadd1", "ptc_loadd2", "ptc_loadd3", "ptc_loadd4", "ptc_lopin", "regioncode", "tk_code", "ptc_dtcode",
                "st_code", "ptc_pradd1", "ptc_pradd2", "ptc_pradd3", "ptc_pradd4", "ptc_pradd5", "ptc_prrgcode", "ptc_prtkcode", "ptc_prdtcode",
                "ptc_prstcode", "prpin", "prphone", "ptc_civilcardno", "ptc_nationality", "nationalcode", "ptc_language", "sourceinfocode",
                "religioncode", "nextofkin", "relationcode", "ptc_kincontactno", "occupationcode", "maritalcode", "blgroup", "bloodgroupcode",
                "pt_code", "ptc_type", "ptc_pttype", "sc_code", "cu_code", "organisationcode", "ag_code", "ptc_servno", "ptc_insurance",
                "ptc_insurancecompany", "foreigner", "ptc_patient", "ptc_mlc", "ptn_regfee", "ptn_total", "ptc_compulsoryvisit", "do_code",
                "ptc_docname", "reffrom", "ptc_patientimagepath", "patientphoto", "ptc_fathername", "ptc_mothername", "ptn_relage", "ptc_relsex",
                "ptn_annincome", "ptc_guardian", "ptc_guard_recode", "ptc_spouse", "ptc_retired", "employeeid", "srm_ed_vc_relation",
                "ptdesignation", "ptc_offphone", "ptc_spouseoccode", "ptc_spousebgcode", "ptc_rhstatus", "ptc_spouserhstatus", "ptn_marriageage",
                "ptn_spousemarriageage", "ptc_qualification", "ptc_spousequalifiation", "ptc_custapprovalno", "ptd_custapprovaldt", "ptc_offempid",
                "ptc_cncode", "vt_code"}
            ' The layouts put the emirate in PtAddress4 or Emirates, its code in Ptc_Dtcode or DistEmiratesCode; no photo is kept as null.
            Dim values() As Object = {p.PtNo, d(p.PtDate), d(p.PtDate), p.UserCode, If(p.mhcode, p.HospitalCode), p.SalutationCode, p.PtFirstName,
                p.PtMiddleName, p.PtLastName, p.PtFullName, p.PtGender, d(p.PtDOB), p.YearAge, p.MonthAge, p.DayAge, p.PtMobile, p.PtEmail,
                p.PtHomePhone, p.PtFax, p.PtAddress1, p.PtAddress2, p.PtAddress3, If(p.PtAddress4, p.Emirates), p.PtPinCode, p.PtRegionCode,
                p.Tk_Code, If(p.Ptc_Dtcode, p.DistEmiratesCode), p.st_code, p.PrAdd1, p.PrAdd2, p.PrAdd3, p.Ptc_PrAdd4, p.Ptc_PrAdd5,
                p.Ptc_Prrgcode, p.Ptc_Prtkcode, p.Ptc_Prdtcode, p.Ptc_Prstcode, p.Ptc_Prpin, p.PrPhone, If(p.PtCivilCardNo, p.EmiratesId),
                p.PtNationality, p.PtNationalityCode, p.PtLanguage, p.SourceInfoCode, p.PtReligionCode, p.NextOfKin, p.KinRelation,
                p.Ptc_Kincontactno, p.OccupationCode, p.MartalStatus, p.BloodGorup, p.BloodGorupCode, If(p.ptCode, p.PatientType), p.Ptc_Type,
                p.ptType, p.SchemeCode, p.Cu_Code, p.Organisation, p.Ag_Code, p.PtServiceNo, p.PtcInsurance, If(p.IN_CODE, p.PtcInsuranceCompany),
                p.Foreigner, p.Ptc_Patient, p.ptmlc, p.ptnRegFee, p.ptnTotal, p.Compulsoryvisit, p.DO_CODE, p.PTC_DOCNAME, p.PTC_HOSNAME,
                p.PTC_PATIENTIMAGEPATH, If(p.PTC_PATIENTIMAGENAME <> "", p.PTC_PATIENTIMAGENAME, Nothing), p.Ptc_FatherName, p.Ptc_MotherName, p.ptRelAge, p.ptRelSex, p.ptAnnInCome,
                p.Ptc_Guardian, p.Ptc_Guard_Recode, p.Ptc_Spouse, p.Ptc_Retired, p.Ptc_Empid, p.Srm_Ed_Vc_Relation, p.Ptc_Desig, p.Ptc_Offphone,
                p.Ptc_Spouseoccode, p.Ptc_Spousebgcode, p.Ptc_Rhstatus, p.Ptc_Spouserhstatus, p.Ptn_Marriageage, p.Ptn_Spousemarriageage,
                p.Ptc_Qualification, p.Ptc_Spousequalifiation, p.Ptc_Custapprovalno, d(p.Ptd_Custapprovaldt), p.Ptc_Offempid, p.ptc_cncode,
                p.vt_code}
            Dim db As New ClassDbFunctions
            db.InTransaction(Sub()
                                 If newPatientPrefix IsNot Nothing Then
                                     p.PtNo = New RegistrationBLL().GeneratePatientNo(db, newPatientPrefix)
                                     values(0) = p.PtNo
                                 End If
                                 Upsert(db, "patient", columns, values, 4)
                                 db.ExecuteNonQuery("DELETE FROM patientidproof WHERE pt_no = @p0", p.PtNo)
                                 For Each document As docuupload In p.docuuploadlist.Where(Function(x) x.ID_CODE <> "")
                                     db.ExecuteNonQuery("INSERT INTO patientidproof (pt_no, id_code, ptc_idnumber, ptc_filename) VALUES (@p0, @p1, @p2, @p3)",
                                                        p.PtNo, document.ID_CODE, document.PTC_IDNUMBER, document.PTC_FILENAME)
                                 Next
                             End Sub)
        End Sub

        ''' <summary>Saves the patient's passport and visa document (foreigner row), inserting or updating it.</summary>
        Public Sub SaveForeigner(ByVal patient As PatientDto)
            Dim d = Function(value As Date) If(value = Date.MinValue, Nothing, CObj(value))
            Upsert(New ClassDbFunctions, "foreigner", {"pt_no", "nationality", "nc_code", "passno", "issueplace", "issueddate", "passportexpiry",
                "docno", "docissue", "docdate", "docexpiry", "remarks"}, {patient.PtNo, patient.FNationality, patient.FNationalityCode,
                patient.PassportNo, patient.IssuePlace, d(patient.PassIssueDate), d(patient.PassExpiryDate), patient.DocNo, patient.IssuesDetails,
                d(patient.DocIssuedDate), d(patient.DocExpiryDate), patient.PassRemarks}, 1)
        End Sub

        ''' <summary>Inserts a row keyed by its first column, or updates it: the first keptColumns columns stay, unset (Nothing) values too.</summary>
        Private Shared Sub Upsert(ByVal db As ClassDbFunctions, ByVal table As String, ByVal columns() As String, ByVal values() As Object, ByVal keptColumns As Integer)
            db.ExecuteNonQuery("INSERT INTO " & table & " (" & String.Join(", ", columns) & ") VALUES (" &
                String.Join(", ", columns.Select(Function(c, i) "@p" & i)) & ") ON CONFLICT (" & columns(0) & ") DO UPDATE SET " &
                String.Join(", ", columns.Skip(keptColumns).Select(Function(c) c & " = COALESCE(EXCLUDED." & c & ", " & table & "." & c & ")")), values)
        End Sub

        ''' <summary>The patient's insurances (of a policy, of an insurance company when given), dates as dd/MM/yyyy.</summary>
        Public Function LoadInsuranceDetails(ByVal patientNo As String, ByVal policyCode As String, ByVal insuranceCode As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT v.ins_slno, v.tpaname, v.tp_code AS tpcode, v.tpa_id, v.policyname, v.ins_policyno, " &
                "o.ogc_name AS inscompany, v.inc_memberid, v.schemename, v.sc_code AS schemecode, v.poc_type, to_char(v.ind_pfdate, 'DD/MM/YYYY') AS ind_pfdate, " &
                "to_char(v.ind_pto, 'DD/MM/YYYY') AS ind_pto, v.ind_maxlimit, v.op_maxceiling, v.op_concopaymentper, v.op_copaymentper, v.opn_deductper, " &
                "v.opn_prodeductper, v.op_deductamt, v.opn_prodeductamt, v.in_code, v.po_code, v.or_code FROM patinsurancedetails v " &
                "LEFT JOIN organisation o ON o.og_code = v.or_code WHERE v.pt_no = @p0 AND (COALESCE(@p1, '') = '' OR v.po_code = @p1) " &
                "AND (COALESCE(@p2, '') = '' OR v.in_code = @p2) ORDER BY v.ind_pto DESC", patientNo, policyCode, insuranceCode)
        End Function

        ''' <summary>The patient's passport and visa document (NATIONALITY, PASSNO, ISSUEPLACE, ISSUEDDATE, PASSPORTEXPIRY, DOCNO, ...).</summary>
        Public Function LoadPassportDetails(ByVal patientNo As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT * FROM foreigner WHERE pt_no = @p0", patientNo)
        End Function

        ''' <summary>
        ''' A typed patient number in the stored form: upper case, its letters (the hospital's prefix when none are typed)
        ''' and its digits zero-padded to the hospital's width, e.g. "op12" or "12" -> "OP000012". Other text is only trimmed.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal number As String) As String
            Dim typed As String = If(number, "").Trim().ToUpperInvariant()
            Dim parts As Match = Regex.Match(typed, "^([A-Z]*)0*(\d+)$")
            If Not parts.Success Then Return typed
            Dim settings As DataRow = New ClassDbFunctions().GetDataTable("SELECT hsc_ptnoprefix, hsn_ptnodigits FROM hospitalsettings ORDER BY mh_code LIMIT 1").Rows(0)
            Return If(parts.Groups(1).Value = "", settings("hsc_ptnoprefix").ToString(), parts.Groups(1).Value) &
                parts.Groups(2).Value.PadLeft(CInt(settings("hsn_ptnodigits")), "0"c)
        End Function
    End Class
End Namespace
