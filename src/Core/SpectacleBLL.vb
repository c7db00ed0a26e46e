Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Eye examinations, in the EYE_EXAMINATION table.
    ''' </summary>
    Public Class SpectacleBLL

        ''' <summary>The EyeExamination members stored in a column of another name.</summary>
        Private Shared ReadOnly ColumnOf As New Dictionary(Of String, String) From {
            {"PtNo", "PT_NO"}, {"DoCode", "DO_CODE"}, {"UserCode", "USER_CODE"}, {"VSC_Slno", "VSC_SLNO"}, {"ipno", "IP_NO"}}

        ''' <summary>The members that tell whose examination it is: an update leaves them as stored.</summary>
        Private Shared ReadOnly IdentityMembers As String() = {"PAT_TYPE", "PtNo", "DoCode", "VSC_Slno", "ipno"}

        ''' <summary>
        ''' The examinations that Filter selects (given SQL, as the page builds it), with MAK_RIGHT
        ''' and MAK_LEFT 'Y' or 'N' after MACULARIGHT and MACULALEFT.
        ''' </summary>
        Public Function GetEyeExamination(ByVal Filter As String, ByVal OrderBy As String) As DataTable
            Return Fill("SELECT *, CASE MACULARIGHT WHEN 1 THEN 'Y' ELSE 'N' END AS MAK_RIGHT, " &
                        "CASE MACULALEFT WHEN 1 THEN 'Y' ELSE 'N' END AS MAK_LEFT FROM EYE_EXAMINATION WHERE " & Filter &
                        If(OrderBy = "", "", " ORDER BY " & OrderBy))
        End Function

        ''' <summary>
        ''' Stores a new examination under its consultation: OpConsult's for PAT_TYPE 'O',
        ''' IpConsult's for 'I'. A consultation that is not stored yet (OpnKey 0) is stored first.
        ''' The page passes "eye" and "" as ExamType and Remarks.
        ''' </summary>
        Public Function SaveEyeExam(ByVal Exam As EyeExamination, ByVal OpConsult As OpConsultDto, ByVal ExamType As String,
                                    ByVal Remarks As String, ByVal IpConsult As IPConsultDto) As Boolean
            Dim consultation As OpConsultDto = If(Exam.PAT_TYPE = "I", IpConsult, OpConsult)
            Using connection = Open(), transaction = connection.BeginTransaction()
                If consultation.OpnKey = 0 Then OpConsultBLL.Insert(connection, consultation)
                Dim values = ExamValues(Exam, True)
                values("OPN_KEY") = consultation.OpnKey
                values("ENTRY_DATE") = Date.Now
                Dim cmd = Command(connection, "INSERT INTO EYE_EXAMINATION (" & String.Join(", ", values.Keys) & ") VALUES (@" &
                                  String.Join(", @", values.Keys) & ")")
                AddParameters(cmd, values)
                cmd.ExecuteNonQuery()
                transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>Updates the stored examination whose key is Exam.eye_code.</summary>
        Public Function UpdateEyeExamination(ByVal Exam As EyeExamination, ByVal OpConsult As OpConsultDto, ByVal ExamType As String,
                                             ByVal Remarks As String) As Boolean
            Dim values = ExamValues(Exam, False)
            Using connection = Open()
                Dim cmd = Command(connection, "UPDATE EYE_EXAMINATION SET " &
                                  String.Join(", ", values.Keys.Select(Function(column) column & " = @" & column)) &
                                  " WHERE EYE_CODE = @EYE_CODE", "@EYE_CODE", Exam.eye_code)
                AddParameters(cmd, values)
                Return cmd.ExecuteNonQuery() = 1
            End Using
        End Function

        ''' <summary>
        ''' The examinations of the patient's admission IPNo, oldest first: VisitDate (when each was
        ''' stored), DOC_NAME and EYE_CODE.
        ''' </summary>
        Public Function GetVisitDates(ByVal PtNo As String, ByVal DoCode As String, ByVal IPNo As String) As DataTable
            Return Fill("SELECT E.ENTRY_DATE AS VisitDate, D.DOC_NAME, E.EYE_CODE FROM EYE_EXAMINATION E " &
                        "LEFT JOIN DOCTOR_MASTER D ON D.DO_CODE = E.DO_CODE " &
                        "WHERE E.PAT_TYPE = 'I' AND E.PT_NO = @PtNo AND E.IP_NO = @IPNo ORDER BY E.ENTRY_DATE, E.EYE_CODE",
                        "@PtNo", PtNo, "@IPNo", IPNo)
        End Function

        ''' <summary>
        ''' The columns and values of an examination, each member but eye_code; withIdentity False
        ''' leaves out the IdentityMembers.
        ''' </summary>
        Private Shared Function ExamValues(exam As EyeExamination, withIdentity As Boolean) As Dictionary(Of String, Object)
            Dim values As New Dictionary(Of String, Object)
            For Each member In GetType(EyeExamination).GetProperties()
                If member.Name = "eye_code" OrElse Not withIdentity AndAlso IdentityMembers.Contains(member.Name) Then Continue For
                values(If(ColumnOf.ContainsKey(member.Name), ColumnOf(member.Name), member.Name)) = member.GetValue(exam)
            Next
            Return values
        End Function

        Private Shared Sub AddParameters(cmd As SqliteCommand, values As Dictionary(Of String, Object))
            For Each value In values
                AddParameter(cmd, "@" & value.Key, value.Value)
            Next
        End Sub

    End Class

End Namespace
