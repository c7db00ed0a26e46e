Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One eye examination, both eyes. The page fills every member from its controls; eye_code is
    ''' the stored examination's key, set when an existing one is updated.
    ''' </summary>
    Public Class EyeExamination
        ''' <summary>
        ''' Each property here becomes a column of EYE_EXAMINATION through SpectacleBLL.ExamValues,
        ''' which reads them by reflection: the property name is the column name unless ColumnOf
        ''' maps it, so a new property needs a column of that name. PAT_TYPE also picks the
        ''' consultation on save: 'I' takes the inpatient one, any other value the outpatient one.
        ''' </summary>
        Public Property PAT_TYPE As String
        ''' <summary>
        ''' PtNo, DoCode, UserCode, VSC_Slno and ipno are stored as PT_NO, DO_CODE, USER_CODE,
        ''' VSC_SLNO and IP_NO; PtNo, DoCode, VSC_Slno and ipno, with PAT_TYPE, are left out of an
        ''' update and keep the values of the first save.
        ''' </summary>
        Public Property PtNo As String
        Public Property DoCode As String
        Public Property UserCode As String
        Public Property VSC_Slno As String
        ''' <summary>
        ''' GetVisitDates finds an admission's examinations by this IP_NO together with PAT_TYPE
        ''' 'I'.
        ''' </summary>
        Public Property ipno As String
        Public Property PL_RIGHT As String
        Public Property FCIMP_RIGHT As String
        Public Property FCIMP_VALUE_RIGHT As String
        Public Property HMCF_RIGHT As String
        Public Property VA_RIGHT_WG As String
        Public Property VA_RIGHT_WOG As String
        Public Property VA_RIGHT_WPH As String
        Public Property VA_RIGHT_WPG As String
        Public Property SPHRIGHT_PLUS As String
        ''' <summary>
        ''' Numeric members are never Nothing, so they are stored as their value, 0 by default,
        ''' never NULL; only a string member that is Nothing or empty becomes NULL.
        ''' </summary>
        Public Property SP_RIGHT_VAL As Decimal
        Public Property CYLRIGHT_PLUS As String
        Public Property CYL_RIGHT_VAL As Decimal
        Public Property CYL_RIGHT_AXIS As Decimal
        Public Property NEAR_RIGHT_PLUS As String
        Public Property RIGHT_NEAR As Decimal
        Public Property IOP_RIGHT As Decimal
        Public Property ANT_RIGHT_STATUS As String
        Public Property ANT_RIGHT_REMARK As String
        Public Property RTYPE As String
        Public Property RTYPE_SUB As String
        ''' <summary>
        ''' GetEyeExamination's CASE compares the stored value with 1 to report MAK_RIGHT 'Y',
        ''' anything else 'N'.
        ''' </summary>
        Public Property MACULARIGHT As Boolean
        Public Property MACULA_DIAG_RIGHT As String
        Public Property VIT_HEMMORAGE_RIGHT As String
        Public Property RET_DETACHEMENT_RIGHT As String
        Public Property CUP_RIGHT As Double
        Public Property DISC_RIGHT As Double
        Public Property RETINA_DIAG_RIGHT As String
        Public Property PL_LEFT As String
        Public Property FCIMP_LEFT As String
        Public Property FCIMP_VALUE_LEFT As String
        Public Property HMCF_LEFT As String
        Public Property VA_LEFT_WG As String
        Public Property VA_LEFT_WOG As String
        Public Property VA_LEFT_WPH As String
        Public Property VA_LEFT_WPG As String
        Public Property SPHLEFT_PLUS As String
        Public Property SP_LEFT_VAL As Decimal
        Public Property CYLLEFT_PLUS As String
        Public Property CYL_LEFT_VAL As Decimal
        Public Property CYL_LEFT_AXIS As Decimal
        Public Property NEAR_LEFT_PLUS As String
        Public Property LEFT_NEAR As Decimal
        Public Property IOP_LEFT As Decimal
        Public Property ANT_LEFT_STATUS As String
        Public Property ANT_LEFT_REMARK As String
        Public Property LTYPE As String
        Public Property LTYPE_SUB As String
        Public Property MACULALEFT As Boolean
        Public Property MACULA_DIAG_LEFT As String
        Public Property VIT_HEMMORAGE_LEFT As String
        Public Property RET_DETACHEMENT_LEFT As String
        Public Property CUP_LEFT As Double
        Public Property DISC_LEFT As Double
        Public Property RETINA_DIAG_LEFT As String
        ''' <summary>
        ''' The WHERE key of UpdateEyeExamination and never written as a column; 0 on a new
        ''' examination.
        ''' </summary>
        Public Property eye_code As Long
    End Class

End Namespace
