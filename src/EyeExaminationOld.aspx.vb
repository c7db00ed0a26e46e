Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI

Partial Class EMR_EyeExaminationOld
    Inherits System.Web.UI.Page
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Runs the initial fill only on the first request. In VB, `=` binds tighter than `Not`, so the
    ''' condition reads `Not (IsPostBack = True)`. On that first request hdnChanged ends as "N";
    ''' every postback sets it to "1" before any event handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack = True Then

            Dim objUser As New GenFunction()
            ' The session check runs before LoadData or loadPrevdata read any Request or Session
            ' values.
            objUser.CheckSession()

            LoadData()
            ' The table of earlier examinations is built only on the first load, and only when
            ' OPIP is "IP".
            If Request("OPIP") = "IP" Then
                loadPrevdata()
            End If
            ' Marks the freshly filled form as unchanged. LoadData also sets "N" when it finds a
            ' row, so this line covers the case where no row was found.
            hdnChanged.Value = "N"
        Else
            hdnChanged.Value = "1"
        End If
    End Sub
    ''' <summary>
    ''' Picks at most one stored examination and copies its first row into the form. When OPIP is
    ''' "OP", the filter is the key of the current visit's consultation. Otherwise, a number in
    ''' hdnPrevEyecode selects that exact examination for the IPno. If neither applies, the current
    ''' admission's consultation key is used. A DBNull column leaves its control untouched. Numeric
    ''' zeros are shown as blank boxes. Any exception is logged and swallowed, so the form can be
    ''' left partly filled.
    ''' </summary>
    Private Sub LoadData()
        Dim objOP As New SpectacleBLL
        Dim objOPCons As New OpConsultDto
        Dim ObjOPBLL As New OpConsultBLL
        Dim dt As New DataTable
        Dim objIPCons As New IPConsultDto
        Dim objIPBLL As New IPConsultBLL
        Dim objGen As New GenFunction
        Dim AdmitDate As Date
        Try

            ' GetEyeExamination receives a filter written as condition text. OpnKey is
            ' concatenated as a bare number, and PAT_TYPE 'O' or 'I' matches the value Save
            ' writes.
            If Request("OPIP") = "OP" Then
                objOPCons = ObjOPBLL.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
                dt = objOP.GetEyeExamination("OPN_KEY=" & objOPCons.OpnKey & " and PAT_TYPE='O'", "")
            ElseIf Val(hdnPrevEyecode.Value) > 0 Then
                ' Single quotes in IPno are doubled before it is placed inside the quoted literal.
                ' For example, A'1 becomes 'A''1'.
                dt = objOP.GetEyeExamination("EYE_CODE=" & Val(hdnPrevEyecode.Value) & " and PAT_TYPE='I' and IP_NO='" & Replace(Request("IPno"), "'", "''") & "'", "")
                ' Clearing the hidden field makes the choice one-shot. A later btnLoad click with
                ' no new code goes back to the admission-based branch.
                hdnPrevEyecode.Value = ""
            Else
                ' The admit date must parse as dd/MM/yyyy. Otherwise the thrown exception goes to
                ' the Catch below, and nothing is loaded.
                If Not objGen.ConvertToDate(Request("Admitdate"), AdmitDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid Admit Date")
                End If
                objIPCons = objIPBLL.GetIPConsultation(Request("IPno"), Request("pt_no"), Request("DoCode"), AdmitDate, Request("CvSlno"), Request("TrSlno"), Nothing)
                dt = objOP.GetEyeExamination("OPN_KEY=" & objIPCons.OpnKey & " and PAT_TYPE='I' and IP_NO='" & Replace(Request("IPno"), "'", "''") & "'", "")
            End If

            ' Only row 0 is used. With no row, hidMode keeps its current value (empty on a first
            ' load), so Save inserts. With a row, "E" switches Save to UpdateEyeExamination.
            If dt.Rows.Count > 0 Then
                hidMode.Value = "E"
                btnPrint.Disabled = False

                If Not IsDBNull(dt.Rows(0)("eye_code")) Then
                    ' hidEyeCode carries the record key that Save copies into eye_code when it
                    ' updates.
                    hidEyeCode.Value = dt.Rows(0)("eye_code")
                End If
                If Not IsDBNull(dt.Rows(0)("PL_RIGHT")) Then
                    ' Stored codes are assigned straight to SelectedValue. If a value is not among
                    ' the list items, the DropDownList throws, and the Catch then stops filling
                    ' every later field.
                    ddlPLRight.SelectedValue = dt.Rows(0)("PL_RIGHT")
                End If
                If Not IsDBNull(dt.Rows(0)("FCIMP_RIGHT")) Then
                    ddlFCIMPRight.SelectedValue = dt.Rows(0)("FCIMP_RIGHT")
                End If
                If Not IsDBNull(dt.Rows(0)("FCIMP_VALUE_RIGHT")) Then
                    ddlFCIMPValRight.SelectedValue = dt.Rows(0)("FCIMP_VALUE_RIGHT")
                End If

                If Not IsDBNull(dt.Rows(0)("HMCF_RIGHT")) Then
                    ddlHMCFRight.SelectedValue = dt.Rows(0)("HMCF_RIGHT")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_RIGHT_WG")) Then
                    ddlWithglassRight.SelectedValue = dt.Rows(0)("VA_RIGHT_WG")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_RIGHT_WOG")) Then
                    ddlWithoutGlassRight.SelectedValue = dt.Rows(0)("VA_RIGHT_WOG")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_RIGHT_WPH")) Then
                    ddlWithPinholeRight.SelectedValue = dt.Rows(0)("VA_RIGHT_WPH")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_RIGHT_WPG")) Then
                    ddlWithPresentGlassRight.SelectedValue = dt.Rows(0)("VA_RIGHT_WPG")
                End If
                If Not IsDBNull(dt.Rows(0)("SPHRIGHT_PLUS")) Then
                    ' The sign column is trimmed before matching, so surrounding spaces in the
                    ' stored text do not prevent a match with the list values.
                    ddlDistantVisionSpherRight.SelectedValue = dt.Rows(0)("SPHRIGHT_PLUS").ToString.Trim
                End If
                If Not IsDBNull(dt.Rows(0)("SP_RIGHT_VAL")) Then
                    ' Zero counts as "not entered" and leaves the box empty, which mirrors Save
                    ' storing 0 for a blank box. For example, 0 stays blank and -1.25 shows as
                    ' -1.25.
                    If Val(dt.Rows(0)("SP_RIGHT_VAL")) <> 0 Then
                        txtDistantVisionSpherRight.Value = dt.Rows(0)("SP_RIGHT_VAL")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("CYLRIGHT_PLUS")) Then
                    ddlDistantVisionCylinRight.SelectedValue = dt.Rows(0)("CYLRIGHT_PLUS").ToString.Trim
                End If
                If Not IsDBNull(dt.Rows(0)("CYL_RIGHT_VAL")) Then
                    If Val(dt.Rows(0)("CYL_RIGHT_VAL")) <> 0 Then
                        txtDistantVisionCylinRight.Value = dt.Rows(0)("CYL_RIGHT_VAL")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("CYL_RIGHT_AXIS")) Then
                    If Val(dt.Rows(0)("CYL_RIGHT_AXIS")) <> 0 Then
                        txtDistantVisionAxisRight.Value = dt.Rows(0)("CYL_RIGHT_AXIS")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("NEAR_RIGHT_PLUS")) Then
                    ddlNearVisionRight.SelectedValue = dt.Rows(0)("NEAR_RIGHT_PLUS").ToString.Trim
                End If
                If Not IsDBNull(dt.Rows(0)("RIGHT_NEAR")) Then
                    If Val(dt.Rows(0)("RIGHT_NEAR")) <> 0 Then
                        txtNearVisionRight.Value = dt.Rows(0)("RIGHT_NEAR")
                    End If


                End If
                If Not IsDBNull(dt.Rows(0)("IOP_RIGHT")) Then
                    If Val(dt.Rows(0)("IOP_RIGHT")) <> 0 Then
                        ' Unlike the left eye, this value goes through Val, so it is shown as a
                        ' Double. For example, a stored 12.50 appears as 12.5.
                        txtIntraOccupressureRight.Value = Val(dt.Rows(0)("IOP_RIGHT"))
                    End If
                End If
                If Not IsDBNull(dt.Rows(0)("ANT_RIGHT_STATUS")) Then
                    ddlAnetChamberRight.SelectedValue = dt.Rows(0)("ANT_RIGHT_STATUS")
                End If

                If Not IsDBNull(dt.Rows(0)("ANT_RIGHT_REMARK")) Then
                    ' The remark is shown and unlocked only when the status is "N". ToString turns
                    ' a DBNull status into "", so no remark is shown in that case either.
                    If dt.Rows(0)("ANT_RIGHT_STATUS").ToString = "N" Then
                        txtRemarksRight.Value = dt.Rows(0)("ANT_RIGHT_REMARK")
                        txtRemarksRight.Disabled = False
                    End If
                End If
                If Not IsDBNull(dt.Rows(0)("RTYPE")) Then
                    ddlTypeRight.SelectedValue = dt.Rows(0)("RTYPE")
                    ' Only these two types have grade lists. BindGradeRight must rebuild the items
                    ' before RTYPE_SUB is selected, because a value can only be selected once it
                    ' exists in the list.
                    If dt.Rows(0)("RTYPE") = "NPDR" Or dt.Rows(0)("RTYPE") = "Hypertensive Rectinopathy" Then
                        Call BindGradeRight(dt.Rows(0)("RTYPE"))
                        ddlGradeRight.SelectedValue = dt.Rows(0)("RTYPE_SUB").ToString()
                    End If
                Else
                    ' A null type disables the grade list. A non-null type other than the two
                    ' leaves the grade list as it already is.
                    ddlGradeRight.Enabled = False
                End If


                ' Only a stored "Y" ticks the flag; any other value, or DBNull, unticks it.
                If Not IsDBNull(dt.Rows(0)("MAK_RIGHT")) AndAlso dt.Rows(0)("MAK_RIGHT") = "Y" Then
                    chkMaculaRight.Checked = True
                Else
                    chkMaculaRight.Checked = False
                End If
                ' A stored macula diagnosis overrides the flag: the checkbox is forced on and the
                ' text is unlocked even if MAK_RIGHT was not "Y". Without a diagnosis, the text
                ' box is editable only when the flag is ticked.
                If Not IsDBNull(dt.Rows(0)("MACULA_DIAG_RIGHT")) Then
                    chkMaculaRight.Checked = True
                    txtMaculaRight.Value = dt.Rows(0)("MACULA_DIAG_RIGHT")
                    txtMaculaRight.Disabled = False
                Else
                    txtMaculaRight.Value = ""
                    txtMaculaRight.Disabled = Not chkMaculaRight.Checked
                End If

                ' The detachment and haemorrhage boxes are only ever ticked by this method, never
                ' unticked.
                If Not IsDBNull(dt.Rows(0)("RET_DETACHEMENT_RIGHT")) AndAlso dt.Rows(0)("RET_DETACHEMENT_RIGHT") = "Y" Then
                    chkRetinalDetRight.Checked = True
                End If

                If Not IsDBNull(dt.Rows(0)("VIT_HEMMORAGE_RIGHT")) AndAlso dt.Rows(0)("VIT_HEMMORAGE_RIGHT") = "Y" Then
                    chkHomorrhageRight.Checked = True
                End If

                If Not IsDBNull(dt.Rows(0)("CUP_RIGHT")) Then
                    ' Cup and disc ratios follow the same rule as the other numbers: zero leaves
                    ' the box blank.
                    If Val(dt.Rows(0)("CUP_RIGHT")) <> 0 Then
                        txtcupRatioRight.Value = dt.Rows(0)("CUP_RIGHT")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("DISC_RIGHT")) Then
                    If Val(dt.Rows(0)("DISC_RIGHT")) <> 0 Then
                        txtDiscRatioRight.Value = dt.Rows(0)("DISC_RIGHT")
                    End If

                End If

                ' Free-text diagnoses are copied as stored, including empty strings.
                If Not IsDBNull(dt.Rows(0)("RETINA_DIAG_RIGHT")) Then
                    txtRetinaDiagnosisRight.Value = dt.Rows(0)("RETINA_DIAG_RIGHT")
                End If

                ' The left-eye block follows the same rules as the right. Note the control names
                ' differ, for example VA_LEFT_WG fills ddlWithNewGlassLeft.
                If Not IsDBNull(dt.Rows(0)("PL_LEFT")) Then
                    ddlPLLeft.SelectedValue = dt.Rows(0)("PL_LEFT")
                End If
                If Not IsDBNull(dt.Rows(0)("FCIMP_LEFT")) Then
                    ddlFCIMPLeft.SelectedValue = dt.Rows(0)("FCIMP_LEFT")
                End If
                If Not IsDBNull(dt.Rows(0)("FCIMP_VALUE_LEFT")) Then
                    ddlFCIMPValLeft.SelectedValue = dt.Rows(0)("FCIMP_VALUE_LEFT")
                End If
                If Not IsDBNull(dt.Rows(0)("HMCF_LEFT")) Then
                    ddlHMCFLeft.SelectedValue = dt.Rows(0)("HMCF_LEFT")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_LEFT_WG")) Then
                    ddlWithNewGlassLeft.SelectedValue = dt.Rows(0)("VA_LEFT_WG")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_LEFT_WOG")) Then
                    ddlWithOutGlassLeft.SelectedValue = dt.Rows(0)("VA_LEFT_WOG")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_LEFT_WPH")) Then
                    ddlWithPinholeLeft.SelectedValue = dt.Rows(0)("VA_LEFT_WPH")
                End If
                If Not IsDBNull(dt.Rows(0)("VA_LEFT_WPG")) Then
                    ddlWithPresentGlassLeft.SelectedValue = dt.Rows(0)("VA_LEFT_WPG")
                End If
                If Not IsDBNull(dt.Rows(0)("SPHLEFT_PLUS")) Then
                    ddlDistantVisionSpherLeft.SelectedValue = dt.Rows(0)("SPHLEFT_PLUS").ToString.Trim
                End If
                If Not IsDBNull(dt.Rows(0)("SP_LEFT_VAL")) Then
                    If Val(dt.Rows(0)("SP_LEFT_VAL")) <> 0 Then
                        txtDistantVisionSpherLeft.Value = dt.Rows(0)("SP_LEFT_VAL")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("CYLLEFT_PLUS")) Then
                    ddlDistantVisionCylinLeft.SelectedValue = dt.Rows(0)("CYLLEFT_PLUS").ToString.Trim
                End If
                If Not IsDBNull(dt.Rows(0)("CYL_LEFT_VAL")) Then
                    If Val(dt.Rows(0)("CYL_LEFT_VAL")) <> 0 Then
                        txtDistantVisionCylinLeft.Value = dt.Rows(0)("CYL_LEFT_VAL")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("CYL_LEFT_AXIS")) Then
                    If Val(dt.Rows(0)("CYL_LEFT_AXIS")) <> 0 Then
                        txtDistantVisionAxisLeft.Value = dt.Rows(0)("CYL_LEFT_AXIS")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("NEAR_LEFT_PLUS")) Then
                    ddlNearVisionLeft.SelectedValue = dt.Rows(0)("NEAR_LEFT_PLUS").ToString.Trim
                End If
                If Not IsDBNull(dt.Rows(0)("LEFT_NEAR")) Then
                    If Val(dt.Rows(0)("LEFT_NEAR")) <> 0 Then
                        txtNearVisionLeft.Value = dt.Rows(0)("LEFT_NEAR")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("IOP_LEFT")) Then
                    If Val(dt.Rows(0)("IOP_LEFT")) <> 0 Then
                        txtIntraOccupressureLeft.Value = dt.Rows(0)("IOP_LEFT")
                    End If
                End If
                If Not IsDBNull(dt.Rows(0)("ANT_LEFT_STATUS")) Then
                    ddlAnetChamberLeft.SelectedValue = dt.Rows(0)("ANT_LEFT_STATUS")
                End If
                If Not IsDBNull(dt.Rows(0)("ANT_LEFT_REMARK")) Then
                    If dt.Rows(0)("ANT_LEFT_STATUS").ToString = "N" Then
                        txtRemarksLeft.Value = dt.Rows(0)("ANT_LEFT_REMARK")
                        txtRemarksLeft.Disabled = False
                    End If
                End If
                If Not IsDBNull(dt.Rows(0)("LTYPE")) Then
                    ddlTypeLeft.SelectedValue = dt.Rows(0)("LTYPE")
                    If dt.Rows(0)("LTYPE") = "NPDR" Or dt.Rows(0)("LTYPE") = "Hypertensive Rectinopathy" Then
                        ' The grade list is enabled explicitly here, and BindGradeLeft also
                        ' enables it for both of these types.
                        ddlGradeLeft.Enabled = True
                        Call BindGradeLeft(dt.Rows(0)("LTYPE"))
                        ddlGradeLeft.SelectedValue = dt.Rows(0)("LTYPE_SUB").ToString()
                    End If

                Else
                    ddlGradeLeft.Enabled = False
                End If
                ' Same flag rule as the right eye: only "Y" ticks the box.
                If Not IsDBNull(dt.Rows(0)("MAK_LEFT")) AndAlso dt.Rows(0)("MAK_LEFT") = "Y" Then
                    chkMaculaLeft.Checked = True
                Else
                    chkMaculaLeft.Checked = False
                End If
                ' A stored diagnosis again forces the macula checkbox on, regardless of MAK_LEFT.
                If Not IsDBNull(dt.Rows(0)("MACULA_DIAG_LEFT")) Then
                    chkMaculaLeft.Checked = True
                    txtMaculaLeft.Value = dt.Rows(0)("MACULA_DIAG_LEFT")
                    txtMaculaLeft.Disabled = False
                Else
                    txtMaculaLeft.Value = ""
                    txtMaculaLeft.Disabled = Not chkMaculaLeft.Checked
                End If
                If Not IsDBNull(dt.Rows(0)("VIT_HEMMORAGE_LEFT")) AndAlso dt.Rows(0)("VIT_HEMMORAGE_LEFT") = "Y" Then
                    chkHomorrhageLeft.Checked = True
                End If
                If Not IsDBNull(dt.Rows(0)("CUP_LEFT")) Then
                    If Val(dt.Rows(0)("CUP_LEFT")) <> 0 Then
                        txtcupRatioLeft.Value = dt.Rows(0)("CUP_LEFT")
                    End If

                End If
                If Not IsDBNull(dt.Rows(0)("DISC_LEFT")) Then
                    If Val(dt.Rows(0)("DISC_LEFT")) <> 0 Then
                        txtDiscratioLeft.Value = dt.Rows(0)("DISC_LEFT")
                    End If

                End If

                If Not IsDBNull(dt.Rows(0)("RETINA_DIAG_LEFT")) Then
                    txtRetinaDiagnosisLeft.Value = dt.Rows(0)("RETINA_DIAG_LEFT")
                End If
                If Not IsDBNull(dt.Rows(0)("RET_DETACHEMENT_LEFT")) AndAlso dt.Rows(0)("RET_DETACHEMENT_LEFT") = "Y" Then
                    chkRetinalDetLeft.Checked = True
                End If

                ' Reset after filling so the loaded values count as unchanged.
                hdnChanged.Value = "N"
            End If
        Catch ex As Exception
            ' Logs the method name, message and raw URL. Failures such as a bad date, a missing
            ' column or a value not in a list end here, and the controls keep whatever was already
            ' filled.
            objGen.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Registers script that runs on the client after this response, through ScriptManager so it
    ''' works for partial postbacks too. The key combines a timestamp with Rnd's next random number,
    ''' so several calls in one request get different keys. Save issues two such calls, and a
    ''' repeated key would have its second block ignored.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
    ''' <summary>
    ''' Save's Boolean result is discarded here; the outcome reaches the user only through the
    ''' scripts Save registers.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        Save()
    End Sub

    ''' <summary>
    ''' Builds an EyeExamination from the request context and every control, plus a consultation DTO
    ''' for "OP" or for "IP". It inserts when hidMode is empty and updates otherwise. It returns
    ''' True only when the business call reports success. Validation or conversion failures are
    ''' logged, shown as an error script and return False. The Finally block re-enables btSave on
    ''' the client on every path.
    ''' </summary>
    Private Function Save() As Boolean
        Dim objOP As New SpectacleBLL
        Dim objOPCons As New OpConsultDto
        Dim ObjOPBLL As New OpConsultBLL
        Dim VisitDate As Date
        Dim AdmitDate As Date
        Dim EyeExam As New EyeExamination
        Dim objGen As New GenFunction
        Dim objIPCons As New IPConsultDto
        Dim objIPBLL As New IPConsultBLL
        Try
            With EyeExam

                ' The consultation is fetched first so its data travels with the examination.
                ' PAT_TYPE "O" or "I" is the same value LoadData filters on.
                If Request("OPIP") = "OP" Then
                    objOPCons = ObjOPBLL.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
                    .PAT_TYPE = "O"
                Else
                    If Not objGen.ConvertToDate(Request("Admitdate"), AdmitDate, "dd/MM/yyyy") Then
                        Throw New Exception("Invalid Admit Date")
                    End If
                    objIPCons = objIPBLL.GetIPConsultation(Request("IPno"), Request("pt_no"), Request("DoCode"), AdmitDate, Request("CvSlno"), Request("TrSlno"), Nothing)
                    .PAT_TYPE = "I"

                End If
                ' Request lookups are case-insensitive, so "PT_NO" and "pt_no" read the same
                ' parameter. ToString here fails if the parameter is absent, and the Catch handles
                ' that failure.
                .PtNo = Request("PT_NO").ToString.Trim
                .DoCode = Request("DoCode")
                .UserCode = Session("UserCode")
                .VSC_Slno = Request("VisitNo")
                .ipno = Request("IPno")
                If Request("OPIP") = "OP" Then
                    ' The fetched DTO's visit date, doctor, serial, patient and user are
                    ' overwritten with request values. A visit date that is not dd/MM/yyyy aborts
                    ' the save.
                    If Not objGen.ConvertToDate(Request("VisitDate"), VisitDate, "dd/MM/yyyy") Then
                        Throw New Exception("Invalid Visit Date")
                    End If
                    objOPCons.VisitDate = VisitDate
                    objOPCons.DoctorCode = Request("DoCode")
                    objOPCons.VisitSlNo = Request("VisitNo")
                    objOPCons.PatientNo = Request("pt_no")
                    objOPCons.UserCode = Session("UserCode")
                Else
                    ' The admit date is parsed again from the same input, so it yields the same
                    ' result as the check above.
                    If Not objGen.ConvertToDate(Request("Admitdate"), AdmitDate, "dd/MM/yyyy") Then
                        Throw New Exception("Invalid Admit Date")
                    End If
                    objIPCons.VisitDate = AdmitDate
                    objIPCons.DoctorCode = Request("DoCode")
                    objIPCons.VisitSlNo = Request("IPno")
                    objIPCons.PatientNo = Request("pt_no")
                    objIPCons.UserCode = Session("UserCode")
                    objIPCons.CVSlno = Request("CvSlno")
                    objIPCons.TRSlno = Request("TrSlno")

                End If

                ' Each list follows one rule: an item with blank text is stored as "", otherwise
                ' its Value is stored. For example, a leading ("", "0") item saves "" rather than
                ' "0".
                .PL_RIGHT = IIf(ddlPLRight.SelectedItem.Text = "", "", ddlPLRight.SelectedItem.Value)
                .FCIMP_RIGHT = IIf(ddlFCIMPRight.SelectedItem.Text = "", "", ddlFCIMPRight.SelectedItem.Value)
                .FCIMP_VALUE_RIGHT = IIf(ddlFCIMPValRight.SelectedItem.Text = "", "", ddlFCIMPValRight.SelectedItem.Value)
                .HMCF_RIGHT = IIf(ddlHMCFRight.SelectedItem.Text = "", "", ddlHMCFRight.SelectedItem.Value)
                .VA_RIGHT_WG = IIf(ddlWithglassRight.SelectedItem.Text = "", "", ddlWithglassRight.SelectedItem.Value)
                .VA_RIGHT_WOG = IIf(ddlWithoutGlassRight.SelectedItem.Text = "", "", ddlWithoutGlassRight.SelectedItem.Value)
                .VA_RIGHT_WPH = IIf(ddlWithPinholeRight.SelectedItem.Text = "", "", ddlWithPinholeRight.SelectedItem.Value)
                .VA_RIGHT_WPG = IIf(ddlWithPresentGlassRight.SelectedItem.Text = "", "", ddlWithPresentGlassRight.SelectedItem.Value)
                .SPHRIGHT_PLUS = IIf(ddlDistantVisionSpherRight.SelectedItem.Text = "", "", ddlDistantVisionSpherRight.SelectedItem.Value)

                ' A blank box is stored as 0, which LoadData shows as blank again. Otherwise
                ' Convert.ToDecimal parses with the current culture: "-1.25" gives -1.25, while
                ' "abc" throws, and nothing is saved.
                If txtDistantVisionSpherRight.Value <> "" Then
                    .SP_RIGHT_VAL = Convert.ToDecimal(txtDistantVisionSpherRight.Value)
                Else
                    .SP_RIGHT_VAL = 0
                End If
                .CYLRIGHT_PLUS = IIf(ddlDistantVisionCylinRight.SelectedItem.Text = "", "", ddlDistantVisionCylinRight.SelectedItem.Value)
                If txtDistantVisionCylinRight.Value <> "" Then
                    .CYL_RIGHT_VAL = Convert.ToDecimal(txtDistantVisionCylinRight.Value)
                Else
                    .CYL_RIGHT_VAL = 0
                End If
                If txtDistantVisionAxisRight.Value <> "" Then
                    .CYL_RIGHT_AXIS = Convert.ToDecimal(txtDistantVisionAxisRight.Value)
                Else
                    .CYL_RIGHT_AXIS = 0
                End If
                .NEAR_RIGHT_PLUS = IIf(ddlNearVisionRight.SelectedItem.Text = "", "", ddlNearVisionRight.SelectedItem.Value)
                If txtNearVisionRight.Value <> "" Then
                    .RIGHT_NEAR = Convert.ToDecimal(txtNearVisionRight.Value)
                Else
                    .RIGHT_NEAR = 0
                End If
                If txtIntraOccupressureRight.Value <> "" Then
                    .IOP_RIGHT = Convert.ToDecimal(txtIntraOccupressureRight.Value)
                Else
                    .IOP_RIGHT = 0
                End If
                ' The status uses a Value of "0", not blank text, as its "nothing chosen" marker.
                .ANT_RIGHT_STATUS = IIf(ddlAnetChamberRight.SelectedItem.Value = "0", "", ddlAnetChamberRight.SelectedItem.Value)
                ' The remark is saved whatever the status is. Choosing a non-"N" status clears it
                ' through the change handler below.
                .ANT_RIGHT_REMARK = txtRemarksRight.Value
                .RTYPE = IIf(ddlTypeRight.SelectedItem.Text = "", "", ddlTypeRight.SelectedItem.Value)
                ' The grade is kept only for the two graded types. For any other type it is
                ' blanked so a grade left over from an earlier type is not stored.
                If .RTYPE = "NPDR" Or .RTYPE = "Hypertensive Rectinopathy" Then
                    .RTYPE_SUB = IIf(ddlGradeRight.SelectedItem.Text = "", "", ddlGradeRight.SelectedItem.Value)
                Else
                    .RTYPE_SUB = ""
                End If
                ' The macula flag is passed as the checkbox's Boolean, whereas the haemorrhage and
                ' detachment flags below are passed as "Y" or "N".
                .MACULARIGHT = chkMaculaRight.Checked
                .MACULA_DIAG_RIGHT = txtMaculaRight.Value
                .VIT_HEMMORAGE_RIGHT = IIf(chkHomorrhageRight.Checked, "Y", "N")
                .RET_DETACHEMENT_RIGHT = IIf(chkRetinalDetRight.Checked, "Y", "N")
                ' Cup and disc use Val rather than Convert, so bad text never fails. Val reads the
                ' leading number, for example "0.3x" gives 0.3 and "x" gives 0.
                .CUP_RIGHT = Val(txtcupRatioRight.Value)
                .DISC_RIGHT = Val(txtDiscRatioRight.Value)
                .RETINA_DIAG_RIGHT = txtRetinaDiagnosisRight.Value
                .PL_LEFT = IIf(ddlPLLeft.SelectedItem.Text = "", "", ddlPLLeft.SelectedItem.Value)
                .FCIMP_LEFT = IIf(ddlFCIMPLeft.SelectedItem.Text = "", "", ddlFCIMPLeft.SelectedItem.Value)
                .FCIMP_VALUE_LEFT = IIf(ddlFCIMPValLeft.SelectedItem.Text = "", "", ddlFCIMPValLeft.SelectedItem.Value)
                .HMCF_LEFT = IIf(ddlHMCFLeft.SelectedItem.Text = "", "", ddlHMCFLeft.SelectedItem.Value)
                .VA_LEFT_WG = IIf(ddlWithNewGlassLeft.SelectedItem.Text = "", "", ddlWithNewGlassLeft.SelectedItem.Value)
                .VA_LEFT_WOG = IIf(ddlWithOutGlassLeft.SelectedItem.Text = "", "", ddlWithOutGlassLeft.SelectedItem.Value)
                .VA_LEFT_WPH = IIf(ddlWithPinholeLeft.SelectedItem.Text = "", "", ddlWithPinholeLeft.SelectedItem.Value)
                .VA_LEFT_WPG = IIf(ddlWithPresentGlassLeft.SelectedItem.Text = "", "", ddlWithPresentGlassLeft.SelectedItem.Value)

                .SPHLEFT_PLUS = IIf(ddlDistantVisionSpherLeft.SelectedItem.Text = "", "", ddlDistantVisionSpherLeft.SelectedItem.Value)

                If txtDistantVisionSpherLeft.Value <> "" Then
                    .SP_LEFT_VAL = Convert.ToDecimal(txtDistantVisionSpherLeft.Value)
                Else
                    .SP_LEFT_VAL = 0
                End If
                .CYLLEFT_PLUS = IIf(ddlDistantVisionCylinLeft.SelectedItem.Text = "", "", ddlDistantVisionCylinLeft.SelectedItem.Value)

                If txtDistantVisionCylinLeft.Value <> "" Then
                    .CYL_LEFT_VAL = Convert.ToDecimal(txtDistantVisionCylinLeft.Value)
                Else
                    .CYL_LEFT_VAL = 0
                End If
                If txtDistantVisionAxisLeft.Value <> "" Then
                    .CYL_LEFT_AXIS = Convert.ToDecimal(txtDistantVisionAxisLeft.Value)
                Else
                    .CYL_LEFT_AXIS = 0
                End If
                .NEAR_LEFT_PLUS = IIf(ddlNearVisionLeft.SelectedItem.Text = "", "", ddlNearVisionLeft.SelectedItem.Value)
                If txtNearVisionLeft.Value <> "" Then
                    .LEFT_NEAR = Convert.ToDecimal(txtNearVisionLeft.Value)
                Else
                    .LEFT_NEAR = 0
                End If
                If txtIntraOccupressureLeft.Value <> "" Then
                    .IOP_LEFT = Convert.ToDecimal(txtIntraOccupressureLeft.Value)
                Else
                    .IOP_LEFT = 0
                End If
                .ANT_LEFT_STATUS = IIf(ddlAnetChamberLeft.SelectedItem.Value = "0", "", ddlAnetChamberLeft.SelectedItem.Value)
                .ANT_LEFT_REMARK = txtRemarksLeft.Value
                .LTYPE = IIf(ddlTypeLeft.SelectedItem.Text = "", "", ddlTypeLeft.SelectedItem.Value)
                If .LTYPE = "NPDR" Or .LTYPE = "Hypertensive Rectinopathy" Then
                    ' The left grade takes the item's Text. BindGradeLeft gives each grade the
                    ' same text and value, and the blank item's text "" maps to "".
                    .LTYPE_SUB = IIf(ddlGradeLeft.SelectedItem.Text = "", "", ddlGradeLeft.SelectedItem.Text)
                Else
                    .LTYPE_SUB = ""
                End If
                .MACULALEFT = chkMaculaLeft.Checked
                .MACULA_DIAG_LEFT = txtMaculaLeft.Value
                .VIT_HEMMORAGE_LEFT = IIf(chkHomorrhageLeft.Checked, "Y", "N")
                .RET_DETACHEMENT_LEFT = IIf(chkRetinalDetLeft.Checked, "Y", "N")
                .CUP_LEFT = Val(txtcupRatioLeft.Value)
                .DISC_LEFT = Val(txtDiscratioLeft.Value)
                .RETINA_DIAG_LEFT = txtRetinaDiagnosisLeft.Value
                ' In edit mode the key from hidEyeCode is set so the update targets the loaded
                ' record. An insert leaves eye_code unset.
                If hidMode.Value = "" Then

                Else
                    .eye_code = hidEyeCode.Value.Trim
                End If
            End With

            ' Insert path. On success hidMode becomes "E", so any later save in this page goes to
            ' UpdateEyeExamination.
            If hidMode.Value = "" Then
                If objOP.SaveEyeExam(EyeExam, objOPCons, "eye", "", objIPCons) Then
                    hdnChanged.Value = "N"
                    hidMode.Value = "E"
                    ' With captures the original objOPCons once. After the reassignment below, the
                    ' dotted members still refer to the old instance, so the values passed to
                    ' GetOpConsultation are the request values set just above.
                    With objOPCons
                        .DoctorCode = Request("DoCode")
                        .VisitSlNo = Request("VisitNo")
                        .PatientNo = Request("pt_no")
                        .UserCode = Session("UserCode")
                        If Request("OPIP") = "OP" Then
                            objOPCons = ObjOPBLL.GetOpConsultation(.VisitSlNo, .PatientNo, .DoctorCode, "N")
                            ' An OpnKey of 0 means no consultation exists for this visit. In that
                            ' case one is created from the visit date, doctor, serial, patient and
                            ' user. When OPIP is "IP", this step is skipped.
                            If objOPCons.OpnKey = 0 Then
                                If Not objGen.ConvertToDate(Request("VisitDate"), VisitDate, "dd/MM/yyyy") Then
                                    Throw New Exception("Invalid Visit Date")
                                End If
                                objOPCons.VisitDate = VisitDate
                                objOPCons.DoctorCode = Request("DoCode")
                                objOPCons.VisitSlNo = Request("VisitNo")
                                objOPCons.PatientNo = Request("pt_no")
                                objOPCons.UserCode = Session("UserCode")
                                ObjOPBLL.Save(objOPCons)
                            End If
                        End If
                    End With
                    hdnChanged.Value = "N"
                    ' Runs client-side ShowSuccess and then NextPage.
                    RunScript("ShowSuccess();NextPage();")
                    btnPrint.Disabled = False
                    Return True
                End If
            Else
                ' Update path. It passes the OP consultation DTO but not objIPCons.
                If objOP.UpdateEyeExamination(EyeExam, objOPCons, "", "") Then
                    hdnChanged.Value = "N"
                    RunScript("ShowSuccess();NextPage();")
                    btnPrint.Disabled = False
                    Return True
                End If
            End If

            ' Reached only when the insert or update call returns False.
            RunScript("ShowError('Error','Failed to Save Eye Examination.');")
            Return False
        Catch ex As Exception
            ' Logs in the same format as LoadData, then shows the same error message as the False
            ' path.
            objGen.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Save Eye Examination.');")
            Return False
        Finally
            ' Finally also runs after each Return, so the save button is re-enabled on success,
            ' failure and exception alike.
            RunScript("$('#btSave').removeAttr('disabled');")
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the right grade list for the given type. Each list starts with a blank item whose
    ''' value is "0", and Save maps that item to "" through its Text check. Any other type empties
    ''' and disables the list. Rebuilding discards any earlier selection, so callers must select a
    ''' grade afterwards.
    ''' </summary>
    Public Sub BindGradeRight(ByVal TypeRight As String)

        If TypeRight = "NPDR" Then
            ddlGradeRight.Enabled = True
            ddlGradeRight.ClearSelection()
            ddlGradeRight.Items.Clear()
            Dim li As ListItem
            li = New ListItem("", "0")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Mild", "Mild")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Moderate", "Moderate")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Severe", "Severe")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Very Severe", "Very Severe")
            ddlGradeRight.Items.Add(li)
        ElseIf TypeRight = "Hypertensive Rectinopathy" Then
            ddlGradeRight.Enabled = True
            ddlGradeRight.ClearSelection()
            ddlGradeRight.Items.Clear()
            Dim li As ListItem
            li = New ListItem("", "0")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Grade I", "Grade I")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Grade II", "Grade II")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Grade III", "Grade III")
            ddlGradeRight.Items.Add(li)
            li = New ListItem("Grade IV", "Grade IV")
            ddlGradeRight.Items.Add(li)
        Else
            ddlGradeRight.Enabled = False
            ddlGradeRight.Items.Clear()
            ddlGradeRight.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' Same rebuild for the left grade list, with identical items and the same rules.
    ''' </summary>
    Public Sub BindGradeLeft(ByVal TypeLeft As String)

        If TypeLeft = "NPDR" Then
            ddlGradeLeft.Enabled = True
            ddlGradeLeft.ClearSelection()
            ddlGradeLeft.Items.Clear()
            Dim li As ListItem
            li = New ListItem("", "0")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Mild", "Mild")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Moderate", "Moderate")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Severe", "Severe")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Very Severe", "Very Severe")
            ddlGradeLeft.Items.Add(li)
        ElseIf TypeLeft = "Hypertensive Rectinopathy" Then
            ddlGradeLeft.Enabled = True
            ddlGradeLeft.ClearSelection()
            ddlGradeLeft.Items.Clear()
            Dim li As ListItem
            li = New ListItem("", "0")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Grade I", "Grade I")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Grade II", "Grade II")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Grade III", "Grade III")
            ddlGradeLeft.Items.Add(li)
            li = New ListItem("Grade IV", "Grade IV")
            ddlGradeLeft.Items.Add(li)
        Else
            ddlGradeLeft.Enabled = False
            ddlGradeLeft.Items.Clear()
            ddlGradeLeft.ClearSelection()
        End If
    End Sub
    Protected Sub ddlTypeRight_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlTypeRight.SelectedIndexChanged
        ' Changing the right type rebuilds the grade list, so any grade chosen earlier is lost.
        Call BindGradeRight(ddlTypeRight.SelectedItem.Value)
    End Sub
    Protected Sub ddlTypeLeft_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlTypeLeft.SelectedIndexChanged
        ' Changing the left type rebuilds the grade list, so any grade chosen earlier is lost.
        Call BindGradeLeft(ddlTypeLeft.SelectedItem.Value)
    End Sub

    Protected Sub ddlAnetChamberLeft_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlAnetChamberLeft.SelectedIndexChanged
        ' Remarks are editable only for status "N"; any other choice empties and locks the box.
        ' This matches LoadData, which shows remarks only for "N".
        If ddlAnetChamberLeft.SelectedItem.Value = "N" Then
            txtRemarksLeft.Disabled = False
        Else
            txtRemarksLeft.Value = String.Empty
            txtRemarksLeft.Disabled = True
        End If
    End Sub

    Protected Sub ddlAnetChamberRight_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlAnetChamberRight.SelectedIndexChanged
        ' Same rule for the right eye: only "N" unlocks the remark box.
        If ddlAnetChamberRight.SelectedItem.Value = "N" Then
            txtRemarksRight.Disabled = False
        Else
            txtRemarksRight.Disabled = True
            txtRemarksRight.Value = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Lists earlier examinations for the patient, doctor and IPno as an HTML table, numbered from
    ''' 1. Each row's edit image carries the record's EYE_CODE in data-eyecode. LoadData loads a
    ''' specific record when hdnPrevEyecode holds such a code, and btnLoad reruns LoadData.
    ''' </summary>
    Public Sub loadPrevdata()
        Dim objsp1 As New SpectacleBLL
        Dim dt1 As New DataTable
        Dim toHTML As New Text.StringBuilder
        Try
            dt1 = objsp1.GetVisitDates(Request("pt_no"), Request("DoCode"), Request("IPno"))
            If dt1.Rows.Count > 0 Then

                toHTML.AppendLine("<table class='CommonTable' style='width:100%;'>")
                toHTML.AppendLine("<tr>")
                toHTML.AppendLine("<th>Sl#</th>")
                toHTML.AppendLine("<th>Date</th>")
                toHTML.AppendLine("<th>Doctor</th>")
                toHTML.AppendLine("<th></th>")

                toHTML.AppendLine("</tr>")
                Dim i As Integer = 0
                For Each row As DataRow In dt1.Rows
                    i = i + 1
                    toHTML.AppendLine("<tr>")
                    toHTML.AppendLine("<td>" & i & "</td>")
                    ' Dates are formatted dd/MM/yyyy, the same format the request dates are parsed
                    ' with.
                    toHTML.AppendLine("<td>" & _genFun.GetDateString(row("VisitDate"), "dd/MM/yyyy") & "</td>")
                    toHTML.AppendLine("<td>" & row("DOC_NAME") & "</td>")
                    ' The clsEditData class and the data-eyecode attribute are what the page
                    ' script works with for this row.
                    toHTML.AppendLine("<td><img src='../img/edit.png' class='NewButton clsEditData' data-eyecode='" & row("EYE_CODE") & "' /></td>")
                    toHTML.AppendLine("</tr>")
                Next
                toHTML.AppendLine("</table>")
                ' The whole table replaces the container's content in one assignment.
                divPrevData.InnerHtml = toHTML.ToString
            Else
                ' An empty result shows a plain message instead of an empty table.
                divPrevData.InnerHtml = "Data Not Found"
            End If
        Catch ex As Exception
            ' On failure the error is logged and divPrevData keeps its previous content.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub btnLoad_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.ServerClick
        ' Reloads the form; hdnPrevEyecode decides whether a listed record or the current one is
        ' loaded.
        LoadData()
    End Sub
End Class
