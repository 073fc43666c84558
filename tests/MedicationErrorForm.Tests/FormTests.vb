Imports System.IO
Imports System.Web.Script.Serialization
Imports Xunit

''' <summary>The form's jobs, through the started site as the browser uses it.</summary>
Public Class FormTests
    ''' <summary>
    ''' Query names and admission as the page reads them; most tests save against PT5002 / IP1002.
    ''' </summary>
    Private Const Form As String = "/NS/MedicationErrorForm.aspx?Pt_No=PT5002&IpNo=IP1002"

    ''' <summary>A user code of this test run alone, so that its reports can be found.</summary>
    Private Shared Function NewUser() As String
        ' "T" plus 10 hex digits of a new GUID, so the reports saved under it belong to this test
        ' alone.
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    Private Shared Function Reports(ByVal userCode As String) As DataTable
        ' Rows saved under that user code; this is how each test finds its own rows in the shared
        ' database.
        Return FormClient.Query("SELECT * FROM medication_error WHERE us_code = @p0", userCode)
    End Function

    Private Shared Function NewReport(ByVal client As FormClient, ParamArray changes() As String) As FormClient
        ' The base report has the date as dd/MM/yyyy, the medicine and frequency codes in hidden
        ' fields beside their shown names, drug form L, and three boxes ticked.
        Dim report As New List(Of String) From {"txt_Date", "11/12/2026", "hdnitcode", "IT004", "txtmedication", "Salbutamol Syrup 2 mg/5 ml",
            "txtdosage", "5", "hdnfreq", "TDS", "txtfrequency", "Three times daily", "DRPrequirementType", "L", "txtothers", "with milk",
            "Chkwrongdose", "on", "Chkdispensingerror", "on", "Chkadverseevent", "on",
            "txtincident", "Gave 10 ml", "txtimmediateaction", "Observed", "txtrouteanalysis", "Unclear label", "txtpreventiveaction", "Relabel"}
        ' The changes come after the base pairs, so Post applies them last: they override base
        ' values, and Nothing drops one.
        report.AddRange(changes)
        Return client.Post("btnsave", report.ToArray())
    End Function

    <Fact>
    Public Sub OpenForm_ShowsTheAdmissionInNewReportMode()
        Dim html As String = New FormClient().Open("/NS/MedicationErrorForm.aspx?Pt_No=PT5001&IpNo=IP1001").Html
        ' Expected admission details; the age shows as years and months, here 45Y 3M.
        For Each shown As String In {">PT5001<", "Mary Thomas,    <span>Female /45Y 3M </span>", "Dr. Anil Kumar", ">IP1001<", "10/12/2026 09:30:00 AM",
                                     "NS 2 - General Ward", ">General<", "Room 204", "B-12"}
            Assert.Contains(shown, html)
        Next
        ' A fresh form starts in mode S, and Preview stays disabled until a stored report is
        ' loaded.
        Assert.Contains("id=""hdnmode"" type=""hidden"" value=""S""", html)
        Assert.Matches("name=""btnPreview""[^>]*disabled", html)

        ' A name with markup characters is shown as written.
        FormClient.Query("INSERT INTO inpatient (ip_no, pt_no, admitdate, sex, yearage, patientname, roomtype) VALUES ('IP1003', 'PT5003', @p0, 'F', 30, @p1, 'General') ON CONFLICT DO NOTHING",
                         New Date(2026, 12, 14, 10, 0, 0), "Rani <Twin 2>")
        ' The name must come back HTML-encoded. With only yearage set, the age shows as 30Y with
        ' no months part.
        Assert.Contains("Rani &lt;Twin 2&gt;,    <span>Female /30Y </span>", New FormClient().Open("/NS/MedicationErrorForm.aspx?Pt_No=PT5003&IpNo=IP1003").Html)
    End Sub

    <Fact>
    Public Sub OpenForm_WithoutOrWithAnUnknownAdmission_HidesThePanelOrLogs()
        ' Without IpNo the patient panel is hidden.
        Assert.Matches("id=""div_patInfo"" style=""[^""]*Display:none", New FormClient().Open("/NS/MedicationErrorForm.aspx?Pt_No=PT5001").Html)
        ' A unique IpNo lets LogText pick out this run's log line.
        Dim unknown As String = "NOADM" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim html As String = New FormClient().Open("/NS/MedicationErrorForm.aspx?Pt_No=PT5001&IpNo=" & unknown).Html
        ' Even with an unknown admission, the form still renders.
        Assert.Contains("id=""txt_Date""", html)
        Assert.Contains("Method : loadPatientInfo", LogText(unknown))
    End Sub

    <Fact>
    Public Sub Save_StoresTheReportUnderTheSignedInUserAndClearsTheForm()
        Dim user As String = NewUser()
        Dim client As New FormClient()
        client.SignIn(user)
        Dim html As String = NewReport(client.Open(Form)).Html
        Assert.Contains("Saved successfully. Do you want to print?", html)
        ' After the save the form is cleared: dosage is empty and the ticked box is no longer
        ' checked, so Read leaves it out.
        Assert.Equal("", client.Fields("txtdosage"))
        Assert.False(client.Fields.ContainsKey("Chkwrongdose"))
        Dim stored As DataRow = Reports(user).Rows.Cast(Of DataRow).Single()
        ' The cleared form keeps the new report's serial in hidmenslno.
        Assert.Equal(stored("men_slno").ToString(), client.Fields("hidmenslno"))
        Assert.Equal({"PT5002", "IP1002", "2026-12-11", "IT004", "5", "TDS", "L", "with milk"},
                     {stored("pt_no"), stored("ip_no"), CDate(stored("med_incidate")).ToString("yyyy-MM-dd"), stored("it_code"), stored("mec_dose"), stored("ds_code"), stored("mec_route"), stored("mec_routeother")})
        ' The flags follow this column order. Wrong dose (3rd), dispensing error (8th) and adverse
        ' event (11th) are ticked, which gives NNYNNNNYNNYN.
        Assert.Equal("NNYNNNNYNNYN", String.Concat({"mec_aewrongpat", "mec_aewrongmed", "mec_aewrongdose", "mec_aewrongtime", "mec_aewrongroute", "mec_transverror",
                     "mec_teprescerror", "mec_tedispenerror", "mec_teothers", "mec_ocnearmiss", "mec_ouadvevent", "mec_ousentevent"}.Select(Function(c) stored(c))))
        Assert.Equal({"Gave 10 ml", "Observed", "Unclear label", "Relabel"},
                     {stored("mec_descrincident"), stored("mec_immedaction"), stored("mec_routecasanal"), stored("mec_prventaction")})

        ' A second report, after No to the print question, with the medicine and frequency left empty stores neither code.
        client.Post("btnsave", "hdnmode", "S", "hidmenslno", "", "txt_Date", "12/12/2026", "txtdosage", "2")
        ' Single with a filter proves that exactly one more row was stored.
        Dim second As DataRow = Reports(user).Rows.Cast(Of DataRow).Single(Function(r) r("men_slno").ToString() <> stored("men_slno").ToString())
        ' The codes are stored as empty strings, not NULL.
        Assert.Equal({"", ""}, {second("it_code"), second("ds_code")})
    End Sub

    <Fact>
    Public Sub Save_IsRefusedWithoutDateDosageOrSignIn()
        Dim user As String = NewUser()
        Dim client As New FormClient()
        client.SignIn(user)
        client.Open(Form)
        Assert.Contains("ShowError('Info','Please enter Date')", NewReport(client, "txt_Date", "").Html)
        ' Reopens the form first, so the refused post before it does not carry over.
        Assert.Contains("ShowError('Info','Select the Dosage')", NewReport(client.Open(Form), "txtdosage", "").Html)
        ' Neither refused post may have stored a row.
        Assert.Equal(0, Reports(user).Rows.Count)

        ' The marker in the query string lets LogText find this request's log line.
        Dim marker As String = "NoSignIn" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim count As String = "SELECT count(*) FROM medication_error"
        ' A save without sign-in has no user code to filter by, so the whole table is counted.
        Dim before As Object = FormClient.Query(count).Rows(0)(0)
        Dim html As String = NewReport(New FormClient().Open(Form & "&Marker=" & marker)).Html
        Assert.Contains("ShowError('Info','Failed to Save')", html)
        Assert.Contains("Method : SaveMedication", LogText(marker))
        Assert.Equal(before, FormClient.Query(count).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ViewPrevious_Reopen_Update_ChangesThatReportOnly()
        Dim user As String = NewUser()
        Dim client As New FormClient()
        client.SignIn(user)
        ' Drug form S, not one of I, T, L or O, with wrong dose left unticked.
        NewReport(client.Open(Form), "DRPrequirementType", "S", "Chkwrongdose", Nothing)
        Dim slno As String = Reports(user).Rows(0)("men_slno").ToString()
        Assert.True(IsDBNull(Reports(user).Rows(0)("mec_route")))

        Dim list As String = client.Post("btSearch").Html
        Assert.Contains("$('#divOverlaymsg').show();", list)
        ' The row's cells in order: date, medicine with a hidden PT5002, dose, frequency with a
        ' hidden serial, an empty drug-form cell for S, and the others text.
        Assert.Matches("11/12/2026\s*</td>\s*<td style="""">\s*Salbutamol Syrup 2 mg/5 ml\s*<input[^>]*value=""PT5002""[^>]*>\s*</td>\s*<td style="""" >\s*5\s*<input[^>]*>\s*</td>" &
                       "\s*<td style="""">\s*Three times daily\s*<input[^>]*hdnmenslno[^>]*value=""" & slno & """[^>]*>\s*</td>\s*<td style="""">\s*</td>\s*<td style="""">\s*with milk", list)

        ' Drug form Liquid left on the form does not stay on a reopened report that has none.
        client.Post("SearchLoad", "hidmenslno", slno, "DRPrequirementType", "L")
        ' Loading the report puts the form in mode E. DRPrequirementType shows the stored S, not
        ' the L that was posted.
        Assert.Equal({"11/12/2026", "Salbutamol Syrup 2 mg/5 ml", "IT004", "5", "Three times daily", "TDS", "S", "with milk", "on", "on", "E", "Gave 10 ml", "Relabel"},
                     {"txt_Date", "txtmedication", "hdnitcode", "txtdosage", "txtfrequency", "hdnfreq", "DRPrequirementType", "txtothers",
                      "Chkdispensingerror", "Chkadverseevent", "hdnmode", "txtincident", "txtpreventiveaction"}.Select(Function(f) client.Fields(f)).ToArray())
        Assert.False(client.Fields.ContainsKey("Chkwrongdose"))
        ' With a stored report loaded, Preview is enabled.
        Assert.DoesNotMatch("name=""btnPreview""[^>]*disabled", client.Html)

        ' This save is an update because the form is in mode E: dose 8, drug form O, wrong time
        ' ticked.
        Assert.Contains("Updated successfully. Do you want to print?", client.Post("btnsave", "txtdosage", "8", "DRPrequirementType", "O", "Chkwrongtime", "on").Html)
        ' Single shows the update added no row.
        Dim stored As DataRow = Reports(user).Rows.Cast(Of DataRow).Single()
        ' Dispensing error stays Y from the first save, and wrong dose stays N.
        Assert.Equal({slno, "8", "O", "Y", "Y", "N"}, {stored("men_slno").ToString(), stored("mec_dose"), stored("mec_route"), stored("mec_aewrongtime"), stored("mec_tedispenerror"), stored("mec_aewrongdose")})
        ' RouteWords turns the stored O into Ointment/Cream in the list.
        Assert.Contains("Ointment/Cream", client.Post("btSearch").Html)

        ' A new report on the form cleared after the update, the print question closed unanswered, is stored beside it.
        client.Post("btnsave", "txt_Date", "13/12/2026", "txtdosage", "3")
        ' Doses are compared as sorted strings; two rows show the new report was inserted beside
        ' the updated one.
        Assert.Equal({"3", "8"}, Reports(user).Rows.Cast(Of DataRow).Select(Function(r) r("mec_dose").ToString()).OrderBy(Function(d) d).ToArray())
    End Sub

    <Fact>
    Public Sub Lookup_AnswersTheMatchingMastersWithTheirCodes()
        Dim client As New FormClient()
        Dim json As New JavaScriptSerializer()
        ' ILIKE makes the match case-blind, so "inject" finds both names that contain "Injection".
        Dim medicines = json.Deserialize(Of List(Of Dictionary(Of String, String)))(client.GetText("/NS/MedicationLookup.ashx?list=medicine&term=inject"))
        Assert.Equal({"IT003:Ceftriaxone 1 g Injection", "IT006:Pantoprazole 40 mg Injection"}, medicines.Select(Function(m) m("code") & ":" & m("value")))
        ' Upper-case TWICE still matches "Twice daily".
        Dim frequencies = json.Deserialize(Of List(Of Dictionary(Of String, String)))(client.GetText("/NS/MedicationLookup.ashx?list=frequency&term=TWICE"))
        Assert.Equal({"BD:Twice daily"}, frequencies.Select(Function(m) m("code") & ":" & m("value")))
        ' No match gives an empty JSON array.
        Assert.Equal("[]", client.GetText("/NS/MedicationLookup.ashx?list=medicine&term=zzunknown"))
    End Sub

    ''' <summary>The site's log lines that name the marker.</summary>
    Private Shared Function LogText(ByVal marker As String) As String
        ' Reads every file in App_Data/logs and joins the lines that contain the marker with LF.
        Return String.Join(vbLf, Directory.GetFiles(Path.Combine(FormClient.SourceFolder, "App_Data", "logs")).SelectMany(Function(f) File.ReadAllLines(f)).Where(Function(l) l.Contains(marker)))
    End Function
End Class
