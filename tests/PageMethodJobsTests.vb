Imports System.Text.RegularExpressions

''' <summary>Jobs over HTTP: services and procedure requisitions, tokens, visit key, discharge and edit rights
''' (seed rows of db/seed/60_page_methods.sql: OMAR HASSAN OP900001 and LINA HASSAN OP900002).</summary>
Public Class PageMethodJobsTests

    ''' <summary>Calls a page method as the page's script does; the answer with its JSON escapes undone.</summary>
    Private Shared Function Method(ByVal browser As Site, ByVal name As String, ByVal paramData As String) As String
        ' Posts a JSON body that wraps the arguments in a paramData object. paramData is a raw
        ' JSON fragment, so callers write its quotes themselves: ""ptno"":""OP900001"" becomes
        ' {"paramData":{"ptno":"OP900001"}}.
        browser.Request(Site.Page & "/" & name, "{""paramData"":{" & paramData & "}}", "application/json; charset=utf-8")
        Return Regex.Unescape(browser.Html)
    End Function

    ''' <summary>Clicks an image button of the procedure repeater (the footer's imgAdd when row is -1) with the given inputs.</summary>
    Private Shared Function Click(ByVal browser As Site, ByVal button As String, Optional ByVal row As Integer = -1, Optional ByVal name As String = "", Optional ByVal code As String = "", Optional ByVal opCopay As String = "10") As String
        ' Image buttons in the procedure repeater are named like RptProcedReq$ctl03$imgAdd. Group
        ' 1 captures the row prefix, ctl number included.
        Dim names = Regex.Matches(browser.Html, "name=""(RptProcedReq\$ctl\d+\$)" & button & """")
        ' With row -1 the last match is used. That is the footer, since a repeater renders its
        ' footer after its items. Any other row picks the item at that index, counted from 0.
        Dim prefix = names(If(row < 0, names.Count - 1, row)).Groups(1).Value
        ' An image button is known as clicked by its posted .x and .y coordinates. The empty event
        ' target below depends on this pair.
        Dim values As New Dictionary(Of String, String) From {{prefix & button & ".x", "1"}, {prefix & button & ".y", "1"}}
        ' Only the add button posts the footer inputs. The co-pay defaults to 10, so a row passes
        ' the co-pay check unless a test passes 0.
        If button = "imgAdd" Then
            values(prefix & "txtProcedurelist") = name
            values(prefix & "hidFootprocedureCode") = code
            values(prefix & "txtOpCopay") = opCopay
        End If
        Return browser.PostBack("", values)
    End Function

    Private Shared Function Procedures(ByVal browser As Site) As String()
        ' Reads the procedure labels by their generated id suffix _lblprocedure_N, in document
        ' order. The array therefore follows the row order on the page.
        Return Regex.Matches(browser.Html, "_lblprocedure_\d+"">([^<]*)<").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Public Sub ServicePatientIsLoadedAndProceduresAndPendingVisitsAreListed()
        Dim browser = Site.SignedIn()
        ' LoadService is called before any page request, searching by the service number.
        Assert.Contains("value ='OP900001'", Method(browser, "LoadService", """srvDesc"":""SV-7001"",""blCheck"":""N"""))
        browser.Request(Site.Page & "?Type=V")
        ' btnServiceLoad fills the form with the patient whose number is posted in hdServicePtno.
        browser.PostBack("btnServiceLoad", New Dictionary(Of String, String) From {{"hdServicePtno", "OP900001"}})
        Assert.Equal("OP900001", browser.Fields()("txtPatientID"))
        Assert.Equal("OMAR", browser.Fields()("txtFirstName"))
        Assert.Contains("<td class='TAL W2'>PV9002</td>", Method(browser, "GetPendingVisitDetails", """ptno"":""OP900001"""))
        browser.Request(Site.Page & "?Type=R")
        ' On a new registration, adding one procedure with the default co-pay lists exactly that
        ' one.
        Click(browser, "imgAdd", name:="COMPLETE BLOOD COUNT", code:="LAB01")
        Assert.Equal({"COMPLETE BLOOD COUNT"}, Procedures(browser))
    End Sub

    <Fact>
    Public Sub TokensVisitKeyDischargeAndEditRightsAnswer()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page)
        ' The answer holds a checkbox for token 4 for doctor 1, session 1, hospital 1 on that day.
        Assert.Contains("chktoken_4'", Method(browser, "GetPriorityTokenList", """doCode"":""1"",""csCode"":""1"",""hoCode"":""1"",""vsdDate"":""10/04/2024"""))
        ' A successful answer carries the key as a string of digits together with success True.
        Assert.Matches("""vscSlnouniq"":""\d+"",""success"":""True""", Method(browser, "VisitkeyGeneration", """doCode"":""2"",""ptNo"":""OP900002"",""csCode"":""1"""))
        Assert.Contains("<td class='TAL W2'>IP9002</td>", Method(browser, "GetDischargeDetails", """ptno"":""OP900001"""))
        ' The edit flags come back as JSON; for the signed-in user, registration amount and
        ' advance booking are N and the others Y.
        Assert.Contains("{""consult"":""Y"",""Regamnt"":""N"",""advbook"":""N"",""spclfee"":""Y"",""token"":""Y""}", Method(browser, "Enableediting", ""))
    End Sub

    <Fact>
    Public Sub ServiceSearchMatchesNumberPrefixAndNamesOnlyWhenAsked()
        Dim browser = Site.SignedIn()
        ' SV-70 is a prefix of both seeded service numbers, so both patients are listed.
        Dim both = Method(browser, "LoadService", """srvDesc"":""SV-70"",""blCheck"":""N""")
        Assert.True(both.Contains("OMAR HASSAN") AndAlso both.Contains("LINA HASSAN"))
        Dim one = Method(browser, "LoadService", """srvDesc"":""sv-7002"",""blCheck"":""N""")
        ' Lower-case sv-7002 still finds its patient, so the match ignores case. It also matches
        ' the full number alone, without the other patient.
        Assert.True(one.Contains("Ms. LINA HASSAN") AndAlso Not one.Contains("OMAR"))
        Assert.Contains("Patient not found", Method(browser, "LoadService", """srvDesc"":""HASSAN"",""blCheck"":""N"""))
        ' A name matches only when blCheck is Y. With N, the same text gives Patient not found.
        Assert.Contains("OMAR HASSAN", Method(browser, "LoadService", """srvDesc"":""HASSAN"",""blCheck"":""Y"""))
    End Sub

    <Fact>
    Public Sub ProcedureRowNeedsANameAndACoPayOrExclusion()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        Assert.Contains("ShowError('Warning','Procedure name cannot be blank');", Click(browser, "imgAdd"))
        ' A co-pay of 0 with no exclude box posted is refused. The empty list below shows that
        ' neither attempt added a row.
        Assert.Contains("ShowError('Warning','Either check exclude credit limit or enter co-pay%');", Click(browser, "imgAdd", name:="X-RAY", code:="XR1", opCopay:="0"))
        Assert.Empty(Procedures(browser))
    End Sub

    <Fact>
    Public Sub ProcedureRowsStayUniqueAndInPlaceAfterARemoval()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        For Each code In {"A", "B", "C"}
            Click(browser, "imgAdd", name:="PROC " & code, code:=code)
        Next
        Assert.Contains("ShowError('Warning','Procedure already added');", Click(browser, "imgAdd", name:="PROC A", code:="A"))
        ' Removing row index 1 (PROC B) leaves A and C in their order.
        Click(browser, "imgDelete", row:=1)
        Assert.Equal({"PROC A", "PROC C"}, Procedures(browser))
        ' A is still listed, so adding it is still refused after the removal.
        Assert.Contains("ShowError('Warning','Procedure already added');", Click(browser, "imgAdd", name:="PROC A", code:="A"))
        ' After ImageButton1 on row 1 (PROC C), the next added procedure, E, takes row 1. B,
        ' removed earlier, can be added again and goes at the end.
        Click(browser, "ImageButton1", row:=1)
        Click(browser, "imgAdd", name:="PROC E", code:="E")
        Click(browser, "imgAdd", name:="PROC B", code:="B")
        Assert.Equal({"PROC A", "PROC E", "PROC B"}, Procedures(browser))
    End Sub

    <Fact>
    Public Sub PendingVisitsArePastVisitsNeitherClosedNorCancelled()
        Dim browser = Site.SignedIn()
        Dim visits = Method(browser, "GetPendingVisitDetails", """ptno"":""OP900001""")
        ' The answer names exactly one visit number for this patient.
        Assert.Equal({"PV9002"}, Regex.Matches(visits, "PV\d+").Cast(Of Match)().Select(Function(m) m.Value).ToArray())
        Assert.Contains("<td class='TAL W2'>10/04/2024</td>", visits)
        Assert.Contains("<td class='TAL W2'>275.00</td>", visits)
        Assert.Contains("No pending visit details found..", Method(browser, "GetPendingVisitDetails", """ptno"":""OP900002"""))
    End Sub

    <Fact>
    Public Sub PriorityTokensAreThoseBelowTheSessionsStartWithLiveVisitsTaken()
        Dim browser = Site.SignedIn()
        Dim tokens = Method(browser, "GetPriorityTokenList", """doCode"":""1"",""csCode"":""1"",""hoCode"":""1"",""vsdDate"":""10/04/2024""")
        Assert.Equal({"1", "2", "3", "4"}, Regex.Matches(tokens, "<tr><td>(\d+)</td>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray())
        ' Of tokens 1 to 4, only token 2 comes back pre-checked, matched by the quote and checked
        ' attribute after its id.
        Assert.Equal({"2"}, Regex.Matches(tokens, "chktoken_(\d+)' checked").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray())
        ' On another day the same doctor and session give no checked token.
        Assert.DoesNotContain("checked", Method(browser, "GetPriorityTokenList", """doCode"":""1"",""csCode"":""1"",""hoCode"":""1"",""vsdDate"":""12/04/2024"""))
        ' Doctor 2 in that session and day gives an empty Detail.
        Assert.Contains("""Detail"":""""", Method(browser, "GetPriorityTokenList", """doCode"":""2"",""csCode"":""1"",""hoCode"":""1"",""vsdDate"":""10/04/2024"""))
    End Sub

    <Fact>
    Public Sub VisitKeyIsKeptForThePatientDoctorAndSessionOfTheDay()
        Dim browser = Site.SignedIn()
        ' Extracts the visit key for doctor 1 and patient OP900002 in the given session code. It
        ' is empty when the answer has no vscSlnouniq.
        Dim key = Function(session As String) Regex.Match(Method(browser, "VisitkeyGeneration", """doCode"":""1"",""ptNo"":""OP900002"",""csCode"":""" & session & """"), """vscSlnouniq"":""(\d+)""").Groups(1).Value
        Dim morning = key("1")
        Assert.NotEqual("", morning)
        ' A second call for the same session returns the same key, not a new one.
        Assert.Equal(morning, key("1"))
        ' A different session gets a different key.
        Assert.NotEqual(morning, key("2"))
    End Sub

    <Fact>
    Public Sub DischargeShownIsThePatientsLastOneNotCancelled()
        Dim browser = Site.SignedIn()
        Dim discharge = Method(browser, "GetDischargeDetails", """ptno"":""OP900001""")
        Assert.Equal({"IP9002"}, Regex.Matches(discharge, "IP\d+").Cast(Of Match)().Select(Function(m) m.Value).ToArray())
        ' The discharge time is shown with seconds and AM/PM.
        Assert.Contains("<td class='TAL W2'>03/02/2024 04:30:00 PM</td>", discharge)
        Assert.Contains("No discharge details found..", Method(browser, "GetDischargeDetails", """ptno"":""OP900002"""))
    End Sub

End Class
