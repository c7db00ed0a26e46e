Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Inpatient consultations, in the CONSULTATION table with PAT_TYPE 'I'.
    ''' </summary>
    Public Class IPConsultBLL

        ''' <summary>
        ''' The consultation of that admission, patient, doctor and consultation and transfer
        ''' numbers, or an empty one with OpnKey 0 when there is none. The page passes Nothing
        ''' as the last argument.
        ''' </summary>
        Public Function GetIPConsultation(ByVal IPNo As String, ByVal PtNo As String, ByVal DoCode As String, ByVal AdmitDate As Date,
                                          ByVal CvSlno As String, ByVal TrSlno As String, ByVal Options As Object) As IPConsultDto
            Dim dto As New IPConsultDto
            Dim table As DataTable = Fill("SELECT * FROM CONSULTATION WHERE PAT_TYPE = 'I' AND VISIT_SLNO = @IPNo AND PT_NO = @PtNo AND DO_CODE = @DoCode " &
                                          "AND VISIT_DATE = @AdmitDate AND CV_SLNO IS @CvSlno AND TR_SLNO IS @TrSlno",
                                          "@IPNo", IPNo, "@PtNo", PtNo, "@DoCode", DoCode, "@AdmitDate", AdmitDate,
                                          "@CvSlno", CvSlno, "@TrSlno", TrSlno)
            If table.Rows.Count > 0 Then
                OpConsultBLL.Read(dto, table.Rows(0))
                dto.CVSlno = table.Rows(0)("CV_SLNO").ToString()
                dto.TRSlno = table.Rows(0)("TR_SLNO").ToString()
            End If
            Return dto
        End Function

    End Class

End Namespace
