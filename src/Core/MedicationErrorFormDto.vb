Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>One medication error report as the form stores it; the flags hold Y or N.</summary>
    Public Class MedicationErrorFormDto
        ''' <summary>
        ''' Passed last among the values SaveMedicationError sends. An insert stores it as men_slno,
        ''' while an update uses it only in the WHERE clause, so a serial that matches no row
        ''' changes nothing and the save returns False.
        ''' </summary>
        Public Property MEN_SLNO As Integer
        Public Property PT_NO As String
        Public Property IP_NO As String
        Public Property MED_INCIDATE As Date
        Public Property IT_CODE As String
        Public Property MEC_DOSE As String
        Public Property DS_CODE As String
        ''' <summary>
        ''' Read back through RouteWords, which names only I, T, L and O; any other code shows as
        ''' NULL in the report lists.
        ''' </summary>
        Public Property MEC_ROUTE As String
        Public Property MEC_AEWRONGPAT As String
        Public Property MEC_AEWRONGMED As String
        Public Property MEC_AEWRONGDOSE As String
        Public Property MEC_AEWRONGTIME As String
        Public Property MEC_AEWRONGROUTE As String
        Public Property MEC_TRANSVERROR As String
        Public Property MEC_TEPRESCERROR As String
        Public Property MEC_TEDISPENERROR As String
        Public Property MEC_TEOTHERS As String
        Public Property MEC_OCNEARMISS As String
        Public Property MEC_OUADVEVENT As String
        Public Property MEC_OUSENTEVENT As String
        ''' <summary>
        ''' The test client posts the txtothers field and finds its text ("with milk") stored here.
        ''' </summary>
        Public Property MEC_ROUTEOTHER As String
        Public Property MEC_DESCRINCIDENT As String
        Public Property MEC_IMMEDACTION As String
        Public Property MEC_ROUTECASANAL As String
        Public Property MEC_PRVENTACTION As String
        ''' <summary>
        ''' The test helpers find each run's reports by this code, which holds the signed-in user's
        ''' code.
        ''' </summary>
        Public Property US_CODE As String
    End Class

End Namespace
