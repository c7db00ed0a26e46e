Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' An inpatient consultation: VisitSlNo holds the IP number and VisitDate the admit date;
    ''' CVSlno and TRSlno tell the consultation and transfer of the admission apart.
    ''' </summary>
    Public Class IPConsultDto
        Inherits OpConsultDto
        Public Property CVSlno As String
        Public Property TRSlno As String
    End Class

End Namespace
