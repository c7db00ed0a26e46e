Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Outpatient consultations, in the CONSULTATION table with PAT_TYPE 'O'.
    ''' </summary>
    Public Class OpConsultBLL

        ''' <summary>
        ''' The consultation of that visit, patient and doctor, or an empty one with OpnKey 0 when
        ''' there is none. The page always passes "N" as Status.
        ''' </summary>
        Public Function GetOpConsultation(ByVal VisitNo As String, ByVal PtNo As String, ByVal DoCode As String, ByVal Status As String) As OpConsultDto
            Dim dto As New OpConsultDto
            Dim table As DataTable = Fill("SELECT * FROM CONSULTATION WHERE PAT_TYPE = 'O' AND VISIT_SLNO = @VisitNo AND PT_NO = @PtNo AND DO_CODE = @DoCode",
                                          "@VisitNo", VisitNo, "@PtNo", PtNo, "@DoCode", DoCode)
            If table.Rows.Count > 0 Then Read(dto, table.Rows(0))
            Return dto
        End Function

        Public Sub Save(ByVal Consultation As OpConsultDto)
            Using connection = Open()
                Insert(connection, Consultation)
            End Using
        End Sub

        ''' <summary>
        ''' Stores a new consultation, outpatient or, for an IPConsultDto, inpatient, and sets its
        ''' OpnKey.
        ''' </summary>
        Friend Shared Sub Insert(connection As SqliteConnection, consultation As OpConsultDto)
            Dim inpatient = TryCast(consultation, IPConsultDto)
            With consultation
                Command(connection, "INSERT INTO CONSULTATION (PAT_TYPE, VISIT_SLNO, PT_NO, DO_CODE, VISIT_DATE, CV_SLNO, TR_SLNO, USER_CODE) " &
                        "VALUES (@PatType, @VisitSlNo, @PtNo, @DoCode, @VisitDate, @CvSlno, @TrSlno, @UserCode)",
                        "@PatType", If(inpatient Is Nothing, "O", "I"), "@VisitSlNo", .VisitSlNo, "@PtNo", .PatientNo,
                        "@DoCode", .DoctorCode, "@VisitDate", .VisitDate, "@CvSlno", inpatient?.CVSlno,
                        "@TrSlno", inpatient?.TRSlno, "@UserCode", .UserCode).ExecuteNonQuery()
                .OpnKey = CLng(Command(connection, "SELECT last_insert_rowid()").ExecuteScalar())
            End With
        End Sub

        Friend Shared Sub Read(consultation As OpConsultDto, row As DataRow)
            With consultation
                .OpnKey = CLng(row("OPN_KEY"))
                .VisitDate = CDate(row("VISIT_DATE"))
                .DoctorCode = row("DO_CODE").ToString()
                .VisitSlNo = row("VISIT_SLNO").ToString()
                .PatientNo = row("PT_NO").ToString()
                .UserCode = row("USER_CODE").ToString()
            End With
        End Sub

    End Class

End Namespace
