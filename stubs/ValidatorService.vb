' Stand-in for the outside insurance eligibility service: answers from the members in App_Data/eligibility-members.csv.
Imports System.Globalization
Imports System.IO

Namespace ValidatorService
    Public Class EligibilityData
        Public Property Result As String
        Public Property Status As String
        Public Property Exception As String
        Public Property ResponseFile As String
        Public Property CardNumber As String
        Public Property Dob As String
        Public Property Gender As String
        Public Property Limit As String
        Public Property PayerLicenseNbr As String
        Public Property PhoneNumber As String
        Public Property PolicyHolder As String
        Public Property PolicyNumber As String
        Public Property BeneficiaryName As String
        Public Property ValidityFrom As String
        Public Property ValidityTo As String
    End Class

    Public Class Service
        ''' <summary>Looks the member up by card number or Emirates ID under payer licence senderId; eligible if covered today.</summary>
        Public Function EligibilityCheckV2(ByVal senderId As String, ByVal userName As String, ByVal password As String, ByVal searchType As String, ByVal cardNo As String, ByVal emiratesId As String, ByVal apiKey As String, ByVal payer As String, ByVal encounterType As String, ByVal clinicianLicense As String, ByVal facilityLicense As String, ByVal reference As String) As EligibilityData
            Dim byEmiratesId As Boolean = searchType = "EmiratesId"
            Dim key As String = If(byEmiratesId, emiratesId, cardNo).Trim()
            ' Columns: card_number, emirates_id, payer_license, beneficiary_name, dob, gender, phone, policy_number, policy_holder, limit, valid_from, valid_to
            Dim m As String() = File.ReadAllLines(System.Web.HttpContext.Current.Server.MapPath("~/App_Data/eligibility-members.csv")).Skip(1).Select(Function(l) l.Trim().Split(","c)).FirstOrDefault(Function(f) key <> "" AndAlso f(If(byEmiratesId, 1, 0)) = key AndAlso f(2) = senderId.Trim())
            Dim r As New EligibilityData With {.Result = "0", .Status = "Not Eligible"}
            If m Is Nothing Then
                r.Exception = "No member with " & searchType & " '" & key & "' for payer '" & senderId & "'"
                Return r
            End If
            If Date.Today < Date.ParseExact(m(10), "dd/MM/yyyy", CultureInfo.InvariantCulture) OrElse Date.Today > Date.ParseExact(m(11), "dd/MM/yyyy", CultureInfo.InvariantCulture) Then
                r.Exception = "Policy " & m(7) & " is valid from " & m(10) & " to " & m(11)
                Return r
            End If
            r.Status = "Eligible"
            r.CardNumber = m(0) : r.PayerLicenseNbr = m(2) : r.BeneficiaryName = m(3) : r.Dob = m(4) : r.Gender = m(5) : r.PhoneNumber = m(6)
            r.PolicyNumber = m(7) : r.PolicyHolder = m(8) : r.Limit = m(9) : r.ValidityFrom = m(10) : r.ValidityTo = m(11)
            ' The eligibility letter: a one-page PDF naming the member and the cover.
            Dim body As String = "BT /F1 11 Tf 40 550 Td (Eligible: " & String.Join(" / ", m(3), m(0), m(7), m(10) & " - " & m(11)) & ") Tj ET"
            Dim pdf As String = "%PDF-1.4" & vbLf & "1 0 obj<</Type/Catalog/Pages 2 0 R>>endobj" & vbLf & "2 0 obj<</Type/Pages/Kids[3 0 R]/Count 1>>endobj" & vbLf &
                "3 0 obj<</Type/Page/Parent 2 0 R/MediaBox[0 0 842 595]/Resources<</Font<</F1<</Type/Font/Subtype/Type1/BaseFont/Helvetica>>>>>>/Contents 4 0 R>>endobj" & vbLf &
                "4 0 obj<</Length " & body.Length & ">>stream" & vbLf & body & vbLf & "endstream endobj" & vbLf & "trailer<</Root 1 0 R>>" & vbLf & "%%EOF"
            r.ResponseFile = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(pdf))
            Return r
        End Function
    End Class
End Namespace
