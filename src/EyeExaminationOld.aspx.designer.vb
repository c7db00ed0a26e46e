Option Strict On
Option Explicit On


Partial Public Class EMR_EyeExaminationOld

    '''<summary>
    '''Head1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''hdnkeyvalue control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnkeyvalue As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnChanged control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnChanged As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidMode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidEyeCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidEyeCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPrevEyecode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPrevEyecode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''ddlPLRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlPLRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlFCIMPRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlFCIMPRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlFCIMPValRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlFCIMPValRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlHMCFRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlHMCFRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithglassRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithglassRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithoutGlassRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithoutGlassRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithPinholeRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithPinholeRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithPresentGlassRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithPresentGlassRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlDistantVisionSpherRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlDistantVisionSpherRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtDistantVisionSpherRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDistantVisionSpherRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlDistantVisionCylinRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlDistantVisionCylinRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtDistantVisionCylinRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDistantVisionCylinRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDistantVisionAxisRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDistantVisionAxisRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlNearVisionRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlNearVisionRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtNearVisionRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNearVisionRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIntraOccupressureRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIntraOccupressureRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlAnetChamberRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlAnetChamberRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtRemarksRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRemarksRight As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''ddlTypeRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlTypeRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlGradeRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlGradeRight As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''chkMaculaRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkMaculaRight As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtMaculaRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMaculaRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chkHomorrhageRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkHomorrhageRight As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''chkRetinalDetRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkRetinalDetRight As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtcupRatioRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcupRatioRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDiscRatioRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDiscRatioRight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRetinaDiagnosisRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRetinaDiagnosisRight As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''ddlPLLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlPLLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlFCIMPLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlFCIMPLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlFCIMPValLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlFCIMPValLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlHMCFLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlHMCFLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithNewGlassLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithNewGlassLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithOutGlassLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithOutGlassLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithPinholeLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithPinholeLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWithPresentGlassLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlWithPresentGlassLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlDistantVisionSpherLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlDistantVisionSpherLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtDistantVisionSpherLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDistantVisionSpherLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlDistantVisionCylinLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlDistantVisionCylinLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtDistantVisionCylinLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDistantVisionCylinLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDistantVisionAxisLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDistantVisionAxisLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlNearVisionLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlNearVisionLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtNearVisionLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNearVisionLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIntraOccupressureLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIntraOccupressureLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlAnetChamberLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlAnetChamberLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtRemarksLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRemarksLeft As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''ddlTypeLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlTypeLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlGradeLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlGradeLeft As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''chkMaculaLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkMaculaLeft As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtMaculaLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMaculaLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chkHomorrhageLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkHomorrhageLeft As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''chkRetinalDetLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkRetinalDetLeft As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtcupRatioLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcupRatioLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDiscratioLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDiscratioLeft As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRetinaDiagnosisLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRetinaDiagnosisLeft As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''updPanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents updPanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''divPrevData control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divPrevData As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btnLoad control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnLoad As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnPrint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPrint As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''btSave control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''eyeexamination control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents eyeexamination As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
