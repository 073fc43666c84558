Namespace Cylaza.Mediware.CAS.Domain

    Public Class InPatientBLL

        ''' <summary>The admission's row: AdmitDate, Sex, the age parts, PatientName, NursingStation, the room and bed, DoctorName.</summary>
        Public Function GetInPatientInfo(ByVal ipNo As String) As DataTable
            Return Fill("SELECT * FROM inpatient WHERE ip_no = @p0", ipNo)
        End Function

    End Class

End Namespace
