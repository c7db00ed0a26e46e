Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' An outpatient consultation: one visit of a patient to a doctor. OpnKey is 0 until the
    ''' consultation is stored.
    ''' </summary>
    Public Class OpConsultDto
        Public Property OpnKey As Long
        Public Property VisitDate As Date
        Public Property DoctorCode As String
        Public Property VisitSlNo As String
        Public Property PatientNo As String
        Public Property UserCode As String
    End Class

End Namespace
