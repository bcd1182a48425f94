Partial Public Class BloodBank_BloodBankParameterSetting

    '''<summary>
    '''scripmanager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents scripmanager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''hidBilCounterpresent control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidBilCounterpresent As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtpositiveExpiryDays control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtpositiveExpiryDays As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtHaemoupper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtHaemoupper As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSbpUpperlimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSbpUpperlimit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDbpUpperLimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDbpUpperLimit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTemperature control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTemperature As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMinAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMinAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMaxAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMaxAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMinWeight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMinWeight As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtNegativeExpiryDays control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNegativeExpiryDays As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtHemoLower control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtHemoLower As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSbpLowerLimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSbpLowerLimit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDbpLowerLimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDbpLowerLimit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMaleWeightAbove55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMaleWeightAbove55 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMaleWeightBetween45To55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMaleWeightBetween45To55 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFemaleWeightAbove45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFemaleWeightAbove45 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbDefaultBledType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbDefaultBledType As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbBagGenType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbBagGenType As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''spnBagFormatInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents spnBagFormatInfo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''cmbShowOnlyMarkedTech control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbShowOnlyMarkedTech As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''Span1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Span1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ddlOpCounter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlOpCounter As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Span2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Span2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''cmbDetailedTranfuseEnable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbDetailedTranfuseEnable As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''DRPnoMhBBCounter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DRPnoMhBBCounter As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''divNoMH control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divNoMH As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''MultiTransParameter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MultiTransParameter As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''DivMultiTrans control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DivMultiTrans As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''SelInfectionParameter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SelInfectionParameter As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''Div1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ddlPatientType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlPatientType As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Div2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ddlSendOtp control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlSendOtp As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''Div3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div3 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''DRPhospital control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DRPhospital As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''DRPBBCounter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DRPBBCounter As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnBBCounterAdd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnBBCounterAdd As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''rptHospitalCounters control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptHospitalCounters As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdHsptlCuntr control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdHsptlCuntr As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''divHaveMH control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divHaveMH As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''cmbIssueAsService control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbIssueAsService As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''HidBilCounter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HidBilCounter As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btSave control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''UpdParameter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdParameter As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
