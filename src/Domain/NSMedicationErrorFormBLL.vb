Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>The medication error reports of the nursing station, with the medicine and frequency masters.</summary>
    Public Class NSMedicationErrorFormBLL

        ''' <summary>The stored columns, in the order of the values that SaveMedicationError passes; men_slno last.</summary>
        Private Shared ReadOnly Columns() As String = {"pt_no", "ip_no", "med_incidate", "it_code", "mec_dose", "ds_code", "mec_route",
            "mec_aewrongpat", "mec_aewrongmed", "mec_aewrongdose", "mec_aewrongtime", "mec_aewrongroute", "mec_transverror",
            "mec_teprescerror", "mec_tedispenerror", "mec_teothers", "mec_ocnearmiss", "mec_ouadvevent", "mec_ousentevent",
            "mec_routeother", "mec_descrincident", "mec_immedaction", "mec_routecasanal", "mec_prventaction", "us_code", "men_slno"}

        Private Shared ReadOnly InsertSql As String = "INSERT INTO medication_error (" & String.Join(", ", Columns) &
            ") VALUES (" & String.Join(", ", Columns.Select(Function(column, index) "@p" & index)) & ")"

        Private Shared ReadOnly UpdateSql As String = "UPDATE medication_error SET " &
            String.Join(", ", Columns.Take(Columns.Length - 1).Select(Function(column, index) column & " = @p" & index)) &
            " WHERE men_slno = @p" & (Columns.Length - 1)

        ''' <summary>The drug form's code in the words of the form's drop-down.</summary>
        Private Const RouteWords As String = "CASE m.mec_route WHEN 'I' THEN 'Injectable' WHEN 'T' THEN 'Tablet/Capsule' WHEN 'L' THEN 'Liquid' WHEN 'O' THEN 'Ointment/Cream' END AS mec_route"

        Private Const Reports As String = " FROM medication_error m LEFT JOIN medicine i ON i.it_code = m.it_code LEFT JOIN frequency f ON f.ds_code = m.ds_code"

        ''' <summary>The serial number for a new report.</summary>
        Public Function Getslno() As String
            Return Fill("SELECT COALESCE(MAX(men_slno), 0) + 1 FROM medication_error").Rows(0)(0).ToString()
        End Function

        ''' <summary>Mode S stores a new report, mode E updates the report whose serial is MEN_SLNO. True when it was stored.</summary>
        Public Function SaveMedicationError(ByVal report As MedicationErrorFormDto, ByVal mode As String) As Boolean
            Dim values() As Object = {report.PT_NO, report.IP_NO, report.MED_INCIDATE, report.IT_CODE, report.MEC_DOSE, report.DS_CODE, report.MEC_ROUTE,
                report.MEC_AEWRONGPAT, report.MEC_AEWRONGMED, report.MEC_AEWRONGDOSE, report.MEC_AEWRONGTIME, report.MEC_AEWRONGROUTE, report.MEC_TRANSVERROR,
                report.MEC_TEPRESCERROR, report.MEC_TEDISPENERROR, report.MEC_TEOTHERS, report.MEC_OCNEARMISS, report.MEC_OUADVEVENT, report.MEC_OUSENTEVENT,
                report.MEC_ROUTEOTHER, report.MEC_DESCRINCIDENT, report.MEC_IMMEDACTION, report.MEC_ROUTECASANAL, report.MEC_PRVENTACTION, report.US_CODE, report.MEN_SLNO}
            If mode = "S" Then
                Return Execute(InsertSql, values) = 1
            ElseIf mode = "E" Then
                Return Execute(UpdateSql, values) = 1
            End If
            Return False
        End Function

        ''' <summary>The patient's reports, as the previous-reports list shows them.</summary>
        Public Function Getmedicationsearch(ByVal ptNo As String) As DataTable
            Return Fill("SELECT m.med_incidate, i.itc_desc, m.pt_no, m.mec_dose, m.ip_no, f.dsc_alias, m.men_slno, " & RouteWords & ", m.mec_routeother" &
                        Reports & " WHERE m.pt_no = @p0 ORDER BY m.men_slno", ptNo)
        End Function

        ''' <summary>One report with every field of the form; the date as dd/MM/yyyy text.</summary>
        Public Function Getmedicationsearchload(ByVal slno As Integer) As DataTable
            Return Fill("SELECT to_char(m.med_incidate, 'DD/MM/YYYY') AS med_incidate, i.itc_desc, m.it_code, m.mec_dose, f.dsc_alias, m.ds_code, " & RouteWords & ", m.mec_routeother," &
                        " m.mec_aewrongpat, m.mec_aewrongmed, m.mec_aewrongdose, m.mec_aewrongtime, m.mec_aewrongroute, m.mec_transverror, m.mec_teprescerror," &
                        " m.mec_tedispenerror, m.mec_teothers, m.mec_ocnearmiss, m.mec_ouadvevent, m.mec_ousentevent," &
                        " m.mec_descrincident, m.mec_immedaction, m.mec_routecasanal, m.mec_prventaction" & Reports & " WHERE m.men_slno = @p0", slno)
        End Function

        ''' <summary>The serial of the report last saved for that admission.</summary>
        Public Function getserialno(ByVal ptNo As String, ByVal ipNo As String) As String
            Return Fill("SELECT MAX(men_slno) FROM medication_error WHERE pt_no = @p0 AND ip_no = @p1", ptNo, ipNo).Rows(0)(0).ToString()
        End Function

        ''' <summary>The medicines whose name holds the term: IT_CODE, ITC_DESC.</summary>
        Public Function Getmedicinelist(ByVal term As String) As DataTable
            Return Fill("SELECT it_code, itc_desc FROM medicine WHERE itc_desc ILIKE @p0 ORDER BY itc_desc", "%" & term & "%")
        End Function

        ''' <summary>The frequencies whose name holds the term: DS_CODE, DSC_ALIAS.</summary>
        Public Function Getfrequencylist(ByVal term As String) As DataTable
            Return Fill("SELECT ds_code, dsc_alias FROM frequency WHERE dsc_alias ILIKE @p0 ORDER BY dsc_alias", "%" & term & "%")
        End Function

    End Class

End Namespace
