Option Explicit On

Partial Class NS_MedicationErrorForm
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Helper object the page calls to register client script, parse and format dates, turn the Sex
    ''' column into display text and log caught exceptions.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Business-layer object the page uses to issue serial numbers, save or update medication error
    ''' records, list a patient's records and load one record back.
    ''' </summary>
    Private _NSMedicationbll As New Cylaza.Mediware.CAS.Domain.NSMedicationErrorFormBLL


    ''' <summary>
    ''' Registers AdjustResolution on every request, including postbacks. Only the first GET fills
    ''' the patient header and puts the page into save mode with preview disabled, because no record
    ''' exists yet.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        _genFun.RunScript(Me, "AdjustResolution();", False)

        If Not IsPostBack Then
            loadPatientInfo()
            ' hdnmode is a hidden field, so its value survives postbacks; btnsave_Click reads it
            ' to choose between inserting ("S") and updating ("E").
            hdnmode.Value = "S"
            btnPreview.Enabled = False
        End If
        ' Runs after the first-load block, so dateload is registered on postbacks as well as on
        ' the initial load.
        _genFun.RunScript(Me, "dateload();", True)

    End Sub

    ''' <summary>
    ''' Fills the patient header from row 0 of the inpatient table for the IpNo in the query string.
    ''' Any exception is logged and swallowed, so the page still renders with whatever fields were
    ''' set before the failure. This includes an empty table, where Rows(0) throws.
    ''' </summary>
    Private Sub loadPatientInfo()

        Try

            Dim _InPatientBLL As New Cylaza.Mediware.CAS.Domain.InPatientBLL
            Dim _IPinfo As DataTable

            ' With no IpNo supplied, nothing is fetched and the whole patient block is hidden
            ' instead.
            If Not (Request("IpNo") Is Nothing) Then
                _IPinfo = _InPatientBLL.GetInPatientInfo(Request.QueryString("IpNo").ToString)
                divLbl_pId.InnerText = Request.QueryString("Pt_No").ToString
                divLbl_IpNo.InnerText = Request.QueryString("IpNo").ToString
                divLbl_AdmitDate.InnerText = _genFun.GetDateString(_IPinfo.Rows(0)("AdmitDate"), "dd/MM/yyyy hh:mm:ss tt")
                ' Builds the gender and age text from the columns that are present. For example,
                ' with YearAge 30, MonthAge 4, DayAge null and gender text G, it becomes "<span>G
                ' /30Y 4M </span>".
                Dim span As String = "<span>"
                span = span & _genFun.GetGender(_IPinfo.Rows(0)("Sex")) & " /"
                If Not IsDBNull(_IPinfo.Rows(0)("YearAge")) Then
                    span = span & _IPinfo.Rows(0)("YearAge").ToString() & "Y "
                End If
                If Not IsDBNull(_IPinfo.Rows(0)("MonthAge")) Then
                    span = span & _IPinfo.Rows(0)("MonthAge").ToString() & "M "
                End If
                If Not IsDBNull(_IPinfo.Rows(0)("DayAge")) Then
                    span = span & _IPinfo.Rows(0)("DayAge").ToString() & "D"
                End If
                span = span & "</span>"
                ' The patient name is HTML-encoded because it is written through InnerHtml. The
                ' span is appended unencoded so that its tags render as markup.
                divLbl_PatientName.InnerHtml = Server.HtmlEncode(_IPinfo.Rows(0)("PatientName")) & ",    " & span
                If Not IsDBNull(_IPinfo.Rows(0)("NursingStation")) Then
                    divLbl_NursingStation.InnerText = _IPinfo.Rows(0)("NursingStation")
                End If
                If Not IsDBNull(_IPinfo.Rows(0)("BedNo")) Then
                    divLbl_BedNo.InnerText = _IPinfo.Rows(0)("BedNo")
                End If
                ' RoomType is read without a DBNull check. A null here fails the conversion to
                ' String and jumps to the catch, so the bed code, room and doctor fields after it
                ' stay unset.
                divLbl_RoomType.InnerText = _IPinfo.Rows(0)("RoomType")
                If Not IsDBNull(_IPinfo.Rows(0)("BedCode")) Then
                    hdnBedCode.Value = _IPinfo.Rows(0)("BedCode")
                End If
                ' The room description is explicitly blanked when null rather than left at the
                ' markup's default.
                If Not IsDBNull(_IPinfo.Rows(0)("RMC_DESC")) Then
                    Div_Room.InnerText = _IPinfo.Rows(0)("RMC_DESC")
                Else
                    Div_Room.InnerText = ""
                End If
                If Not IsDBNull(_IPinfo.Rows(0)("DoctorName")) Then
                    div_Doctor.InnerText = "Dr. " + _IPinfo.Rows(0)("DoctorName")
                End If
            Else
                div_patInfo.Style.Add("Display", "none")
            End If

        Catch ex As Exception
            ' Logs the method name, message and raw URL. The exception is not rethrown.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Copies every form control into a new DTO under a freshly issued serial number and asks the
    ''' business layer to insert it. If anything throws, the error is logged and the function falls
    ''' through, returning False. btnsave_Click then shows "Failed to Save".
    ''' </summary>
    Private Function SaveMedication() As Boolean
        Try
            Dim _report As New Cylaza.Mediware.CAS.Core.MedicationErrorFormDto
            Dim _incidentDate As Date
            ' A new serial is requested on every save, so each call to this function creates a
            ' separate record.
            _report.MEN_SLNO = _NSMedicationbll.Getslno()
            _report.PT_NO = Request.QueryString("Pt_No").ToString
            _report.IP_NO = Request.QueryString("IpNo").ToString
            ' The date box text is parsed with the same dd/MM/yyyy pattern the page uses for
            ' display. _incidentDate starts at the Date default and is handed to ConvertToDate to
            ' receive the parsed value.
            _genFun.ConvertToDate(txt_Date.Value.Trim, _incidentDate, "dd/MM/yyyy")
            _report.MED_INCIDATE = _incidentDate
            _report.IT_CODE = hdnitcode.Value.Trim
            _report.MEC_DOSE = txtdosage.Value
            _report.DS_CODE = hdnfreq.Value
            ' "S" is the dropdown's unselected choice. When it is selected, MEC_ROUTE is left at
            ' whatever the new DTO holds.
            If Not DRPrequirementType.SelectedValue = "S" Then
                _report.MEC_ROUTE = DRPrequirementType.SelectedValue
            End If
            ' Each checkbox is stored as a "Y"/"N" flag. SearchLoad_Click treats only "Y" as
            ' checked, so any other stored value reloads as unchecked.
            If chkwrongpatient.Checked Then
                _report.MEC_AEWRONGPAT = "Y"
            Else
                _report.MEC_AEWRONGPAT = "N"
            End If
            If Chkwrongmedication.Checked Then
                _report.MEC_AEWRONGMED = "Y"
            Else
                _report.MEC_AEWRONGMED = "N"
            End If
            If Chkwrongdose.Checked Then
                _report.MEC_AEWRONGDOSE = "Y"
            Else
                _report.MEC_AEWRONGDOSE = "N"
            End If
            If Chkwrongtime.Checked Then
                _report.MEC_AEWRONGTIME = "Y"
            Else
                _report.MEC_AEWRONGTIME = "N"
            End If
            If Chkwrongroute.Checked Then
                _report.MEC_AEWRONGROUTE = "Y"
            Else
                _report.MEC_AEWRONGROUTE = "N"
            End If
            If Chktransactionerror.Checked Then
                _report.MEC_TRANSVERROR = "Y"
            Else
                _report.MEC_TRANSVERROR = "N"
            End If
            If Chkprescribingerror.Checked Then
                _report.MEC_TEPRESCERROR = "Y"
            Else
                _report.MEC_TEPRESCERROR = "N"
            End If
            If Chkdispensingerror.Checked Then
                _report.MEC_TEDISPENERROR = "Y"
            Else
                _report.MEC_TEDISPENERROR = "N"
            End If
            If Chkothers.Checked Then
                _report.MEC_TEOTHERS = "Y"
            Else
                _report.MEC_TEOTHERS = "N"
            End If
            If Chknearmess.Checked Then
                _report.MEC_OCNEARMISS = "Y"
            Else
                _report.MEC_OCNEARMISS = "N"
            End If
            If Chkadverseevent.Checked Then
                _report.MEC_OUADVEVENT = "Y"
            Else
                _report.MEC_OUADVEVENT = "N"
            End If
            If Chksentinelevent.Checked Then
                _report.MEC_OUSENTEVENT = "Y"
            Else
                _report.MEC_OUSENTEVENT = "N"
            End If

            _report.MEC_ROUTEOTHER = txtothers.Value.Trim
            _report.MEC_DESCRINCIDENT = txtincident.Value.Trim
            _report.MEC_IMMEDACTION = txtimmediateaction.Value.Trim
            _report.MEC_ROUTECASANAL = txtrouteanalysis.Value.Trim
            _report.MEC_PRVENTACTION = txtpreventiveaction.Value.Trim
            ' If the session has no UserCode, ToString on Nothing throws. The save is then logged
            ' and reported as failed.
            _report.US_CODE = Session("UserCode").ToString
            hdnmode.Value = "S"
            ' The same business-layer call serves inserts and updates; the mode string passed with
            ' the DTO distinguishes them.
            Return _NSMedicationbll.SaveMedicationError(_report, hdnmode.Value)


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Function

    ''' <summary>
    ''' Same field mapping as SaveMedication, but it keeps the serial already held in hidmenslno and
    ''' passes mode "E", so the existing record is updated instead of a new one being created. On an
    ''' exception it also returns False.
    ''' </summary>
    Private Function UpdateMedication() As Boolean
        Try
            Dim _report As New Cylaza.Mediware.CAS.Core.MedicationErrorFormDto
            Dim _incidentDate As Date
            ' hidmenslno holds the serial of the record being edited. It is set by btnsave_Click
            ' after a successful insert; SearchLoad_Click loads the record whose serial it holds.
            _report.MEN_SLNO = hidmenslno.Value
            _report.PT_NO = Request.QueryString("Pt_No").ToString
            _report.IP_NO = Request.QueryString("IpNo").ToString
            _genFun.ConvertToDate(txt_Date.Value.Trim, _incidentDate, "dd/MM/yyyy")
            _report.MED_INCIDATE = _incidentDate
            _report.IT_CODE = hdnitcode.Value.Trim
            _report.MEC_DOSE = txtdosage.Value
            _report.DS_CODE = hdnfreq.Value
            If Not DRPrequirementType.SelectedValue = "S" Then
                _report.MEC_ROUTE = DRPrequirementType.SelectedValue
            End If

            If chkwrongpatient.Checked Then
                _report.MEC_AEWRONGPAT = "Y"
            Else
                _report.MEC_AEWRONGPAT = "N"
            End If
            If Chkwrongmedication.Checked Then
                _report.MEC_AEWRONGMED = "Y"
            Else
                _report.MEC_AEWRONGMED = "N"
            End If
            If Chkwrongdose.Checked Then
                _report.MEC_AEWRONGDOSE = "Y"
            Else
                _report.MEC_AEWRONGDOSE = "N"
            End If
            If Chkwrongtime.Checked Then
                _report.MEC_AEWRONGTIME = "Y"
            Else
                _report.MEC_AEWRONGTIME = "N"
            End If
            If Chkwrongroute.Checked Then
                _report.MEC_AEWRONGROUTE = "Y"
            Else
                _report.MEC_AEWRONGROUTE = "N"
            End If
            If Chktransactionerror.Checked Then
                _report.MEC_TRANSVERROR = "Y"
            Else
                _report.MEC_TRANSVERROR = "N"
            End If
            If Chkprescribingerror.Checked Then
                _report.MEC_TEPRESCERROR = "Y"
            Else
                _report.MEC_TEPRESCERROR = "N"
            End If
            If Chkdispensingerror.Checked Then
                _report.MEC_TEDISPENERROR = "Y"
            Else
                _report.MEC_TEDISPENERROR = "N"
            End If
            If Chkothers.Checked Then
                _report.MEC_TEOTHERS = "Y"
            Else
                _report.MEC_TEOTHERS = "N"
            End If
            If Chknearmess.Checked Then
                _report.MEC_OCNEARMISS = "Y"
            Else
                _report.MEC_OCNEARMISS = "N"
            End If
            If Chkadverseevent.Checked Then
                _report.MEC_OUADVEVENT = "Y"
            Else
                _report.MEC_OUADVEVENT = "N"
            End If
            If Chksentinelevent.Checked Then
                _report.MEC_OUSENTEVENT = "Y"
            Else
                _report.MEC_OUSENTEVENT = "N"
            End If

            _report.MEC_ROUTEOTHER = txtothers.Value.Trim
            _report.MEC_DESCRINCIDENT = txtincident.Value.Trim
            _report.MEC_IMMEDACTION = txtimmediateaction.Value.Trim
            _report.MEC_ROUTECASANAL = txtrouteanalysis.Value.Trim
            _report.MEC_PRVENTACTION = txtpreventiveaction.Value.Trim
            _report.US_CODE = Session("UserCode").ToString
            hdnmode.Value = "E"
            Return _NSMedicationbll.SaveMedicationError(_report, hdnmode.Value)


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Function
    ''' <summary>
    ''' Registers a script block through ScriptManager so it also runs after partial postbacks. The
    ''' key joins the current time to the second with a Rnd value. That way, two blocks registered
    ''' in the same request get different keys, and neither is dropped as a duplicate of the other.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)

        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)

    End Sub

    ''' <summary>
    ''' Resets the entry controls to their blank state and puts the page back into save mode, so the
    ''' next save inserts a new record. The date box and hidmenslno are not touched here.
    ''' </summary>
    Public Sub cleardata()
        txtmedication.Value = ""
        hdnitcode.Value = ""
        txtdosage.Value = ""
        txtfrequency.Value = ""
        hdnfreq.Value = ""
        DRPrequirementType.SelectedValue = "S"
        txtothers.Value = ""
        chkwrongpatient.Checked = False
        Chkwrongmedication.Checked = False
        Chkwrongdose.Checked = False
        Chkwrongtime.Checked = False
        Chkwrongroute.Checked = False
        Chktransactionerror.Checked = False
        Chkprescribingerror.Checked = False
        Chkdispensingerror.Checked = False
        Chkothers.Checked = False
        Chknearmess.Checked = False
        Chkadverseevent.Checked = False
        Chksentinelevent.Checked = False
        txtincident.Value = ""
        txtimmediateaction.Value = ""
        txtrouteanalysis.Value = ""
        txtpreventiveaction.Value = ""
        hdnmode.Value = "S"
    End Sub

    ''' <summary>
    ''' Fetches all records for the patient number in the query string, shows the overlay and the
    ''' search panel on the client, and binds the results to the repeater.
    ''' </summary>
    Protected Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Dim _searchload As DataTable = _NSMedicationbll.Getmedicationsearch(Request.QueryString("Pt_No").ToString)
        RunScript("$('#divOverlaymsg').show();")
        RunScript(" window.$('#SearchDivRPT').fadeIn(500);")
        RptSearch.DataSource = _searchload
        RptSearch.DataBind()
        ' Re-registered because this postback replaces the layout that AdjustResolution sized.
        _genFun.RunScript(Me, "AdjustResolution();", False)
    End Sub

    ''' <summary>
    ''' Loads the record whose serial is in hidmenslno and fills every control from row 0. Mode is
    ''' switched to "E" and preview is enabled before row 0 is read, so if the table is empty those
    ''' two changes stay while the fields remain unchanged and the error is logged.
    ''' </summary>
    Protected Sub SearchLoad_Click(sender As Object, e As EventArgs) Handles SearchLoad.Click
        Try
            Dim dt As DataTable = _NSMedicationbll.Getmedicationsearchload(hidmenslno.Value)
            hdnmode.Value = "E"
            btnPreview.Enabled = True
            txt_Date.Value = dt.Rows(0)("MED_INCIDATE").ToString
            txtmedication.Value = dt.Rows(0)("itc_desc").ToString
            hdnitcode.Value = dt.Rows(0)("IT_CODE").ToString
            txtdosage.Value = dt.Rows(0)("MEC_DOSE").ToString
            txtfrequency.Value = dt.Rows(0)("DSC_ALIAS").ToString
            hdnfreq.Value = dt.Rows(0)("DS_CODE").ToString
            ' Maps the stored route text back to the dropdown codes. For example, "Liquid" selects
            ' "L". Any other text, including empty, falls back to the unselected "S".
            If dt.Rows(0)("MEC_ROUTE").ToString = "Injectable" Then
                DRPrequirementType.SelectedValue = "I"
            ElseIf dt.Rows(0)("MEC_ROUTE").ToString = "Tablet/Capsule" Then
                DRPrequirementType.SelectedValue = "T"
            ElseIf dt.Rows(0)("MEC_ROUTE").ToString = "Liquid" Then
                DRPrequirementType.SelectedValue = "L"
            ElseIf dt.Rows(0)("MEC_ROUTE").ToString = "Ointment/Cream" Then
                DRPrequirementType.SelectedValue = "O"
            Else
                DRPrequirementType.SelectedValue = "S"
            End If
            txtothers.Value = dt.Rows(0)("MEC_ROUTEOTHER").ToString
            ' Only an exact "Y" checks a box. "N", empty or null values all leave it unchecked.
            If dt.Rows(0)("MEC_AEWRONGPAT").ToString = "Y" Then
                chkwrongpatient.Checked = True
            Else
                chkwrongpatient.Checked = False
            End If
            If dt.Rows(0)("MEC_AEWRONGMED").ToString = "Y" Then
                Chkwrongmedication.Checked = True
            Else
                Chkwrongmedication.Checked = False
            End If
            If dt.Rows(0)("MEC_AEWRONGDOSE").ToString = "Y" Then
                Chkwrongdose.Checked = True
            Else
                Chkwrongdose.Checked = False
            End If
            If dt.Rows(0)("MEC_AEWRONGTIME").ToString = "Y" Then
                Chkwrongtime.Checked = True
            Else
                Chkwrongtime.Checked = False
            End If
            If dt.Rows(0)("MEC_AEWRONGROUTE").ToString = "Y" Then
                Chkwrongroute.Checked = True
            Else
                Chkwrongroute.Checked = False
            End If
            If dt.Rows(0)("MEC_TRANSVERROR").ToString = "Y" Then
                Chktransactionerror.Checked = True
            Else
                Chktransactionerror.Checked = False
            End If
            If dt.Rows(0)("MEC_TEPRESCERROR").ToString = "Y" Then
                Chkprescribingerror.Checked = True
            Else
                Chkprescribingerror.Checked = False
            End If
            If dt.Rows(0)("MEC_TEDISPENERROR").ToString = "Y" Then
                Chkdispensingerror.Checked = True
            Else
                Chkdispensingerror.Checked = False
            End If
            If dt.Rows(0)("MEC_TEOTHERS").ToString = "Y" Then
                Chkothers.Checked = True
            Else
                Chkothers.Checked = False
            End If
            If dt.Rows(0)("MEC_OCNEARMISS").ToString = "Y" Then
                Chknearmess.Checked = True
            Else
                Chknearmess.Checked = False
            End If
            If dt.Rows(0)("MEC_OUADVEVENT").ToString = "Y" Then
                Chkadverseevent.Checked = True
            Else
                Chkadverseevent.Checked = False
            End If
            If dt.Rows(0)("MEC_OUSENTEVENT").ToString = "Y" Then
                Chksentinelevent.Checked = True
            Else
                Chksentinelevent.Checked = False
            End If
            txtincident.Value = dt.Rows(0)("MEC_DESCRINCIDENT").ToString
            txtimmediateaction.Value = dt.Rows(0)("MEC_IMMEDACTION").ToString
            txtrouteanalysis.Value = dt.Rows(0)("MEC_ROUTECASANAL").ToString
            txtpreventiveaction.Value = dt.Rows(0)("MEC_PRVENTACTION").ToString
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub

    ''' <summary>
    ''' Checks that date and dosage are filled in, then inserts or updates according to hdnmode. The
    ''' result is reported through a client-side message.
    ''' </summary>
    Protected Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click

        Try

            ' Only an empty value is rejected. A value of spaces passes here, and the save methods
            ' then trim it.
            If txt_Date.Value = "" Then
                _genFun.RunScript(Me, "ShowError('Info','Please enter Date')", False)
                txt_Date.Focus()
                ' Exit Sub leaves before the reset after End Try, so a validation failure keeps
                ' everything the user entered.
                Exit Sub
            End If
            If txtdosage.Value = "" Then
                _genFun.RunScript(Me, "ShowError('Info','Select the Dosage')", False)
                txtdosage.Focus()
                Exit Sub
            End If
            ' A mode other than "S" or "E" skips both branches, yet the form is still cleared
            ' below.
            If hdnmode.Value = "S" Then
                If SaveMedication() Then
                    btnPreview.Enabled = True
                    RunScript(" $('#divconfirmation').text('Saved successfully. Do you want to print?'); ShowPrintDialog();")
                    ' Stores the serial the business layer returns for this patient and IP number.
                    ' A later switch to "E" mode then updates that record.
                    hidmenslno.Value = _NSMedicationbll.getserialno(Request.QueryString("Pt_No").ToString(), Request.QueryString("IpNo").ToString())
                Else
                    RunScript("ShowError('Info','Failed to Save')")
                End If
            ElseIf hdnmode.Value = "E" Then
                If UpdateMedication() Then
                    btnPreview.Enabled = True
                    RunScript(" $('#divconfirmation').text('Updated successfully. Do you want to print?'); ShowPrintDialog();")
                Else
                    RunScript("ShowError('Info','Failed to Update')")
                End If
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        ' Runs after every save or update attempt and after a caught exception. It clears the
        ' form, resets mode to "S", and disables preview, overriding the Enabled = True set in the
        ' branches above. hidmenslno keeps its serial.
        cleardata()
        btnPreview.Enabled = False
    End Sub

End Class
