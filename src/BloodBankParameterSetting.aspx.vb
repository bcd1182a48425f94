' Loads the blood bank parameter settings for the hospital code in Session("HoCode") into the
' form, lets the user edit and save them, and keeps a list of hospital-to-counter mappings. On the
' first request, FillCombo binds the lookup lists, FormParameter puts the stored values into them,
' loadCounters binds the hospital and counter lists and the mapping repeater, and
' ShowBagFormatInfo describes the chosen bag number format. The CentralHospital flag from the
' hospital settings is read on load, save and refill. It decides whether a single default counter
' or the repeater's checked mappings are shown and saved. btSave_Click checks the ranges, saves a
' filled DTO and then reloads the page data. btnBBCounterAdd_ServerClick rebuilds the repeater
' from its posted rows plus one new row.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware

Partial Class BloodBank_BloodBankParameterSetting
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper used for every client script call and every log entry on this page.
    ''' </summary>
    Dim _genFn As New GenFunction
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Binding runs only on the first request; postbacks keep control state. ShowBagFormatInfo
        ' reads cmbBagGenType, which FormParameter sets, so it must run after FormParameter.
        If Not Page.IsPostBack Then
            FillCombo()
            FormParameter()
            loadCounters()
            ShowBagFormatInfo()
            Dim oclsSettings As New CAS.Domain.SettingsBLL
            ' A central hospital shows the mapping panel (divHaveMH), and any other hospital shows
            ' the single counter panel (divNoMH). Save and refill branch on the same flag.
            If oclsSettings.GetHospitalSettings.CentralHospital Then
                divHaveMH.Visible = True
                divNoMH.Visible = False
            Else
                divNoMH.Visible = True
                divHaveMH.Visible = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Each of the three lists gets a "--Select--" item with value "0" at index 0. btSave_Click
    ''' treats index 0, or the value "0", as no choice.
    ''' </summary>
    Private Sub FillCombo()
        Dim oclsBloodBankBLL As New CAS.Domain.BloodBankBLL
        Dim dtTemp As DataTable
        dtTemp = oclsBloodBankBLL.GetBleedingTypes("", "")
        cmbDefaultBledType.DataSource = dtTemp
        cmbDefaultBledType.DataTextField = "TypeName"
        cmbDefaultBledType.DataValueField = "TypeCode"
        cmbDefaultBledType.DataBind()
        cmbDefaultBledType.Items.Insert(0, (New ListItem("--Select--", "0")))


        'CAS-8617-Y3J7G2 
        Dim clsOPAdv As New CAS.Domain.OPAdvanceBLL
        ' The items were already copied into cmbDefaultBledType by DataBind, so clearing this
        ' table does not empty that list. The variable is then pointed at a new table.
        dtTemp.Clear()
        dtTemp = clsOPAdv.GetCounter(Session("HoCode"))
        ddlOpCounter.DataSource = dtTemp
        ddlOpCounter.DataTextField = "Cnc_Desc"
        ddlOpCounter.DataValueField = "Cn_Code"
        ddlOpCounter.DataBind()
        ddlOpCounter.Items.Insert(0, (New ListItem("--Select--", "0")))

        'CAS-11081-R4J7C2 get  patienttype in paramter settings
        Dim settings As New CAS.Domain.SettingsBLL
        dtTemp.Clear()
        dtTemp = settings.Getpatienttype("", "")
        ddlPatientType.DataSource = dtTemp
        ddlPatientType.DataTextField = "Ptc_Desc"
        ddlPatientType.DataValueField = "Pt_Code"
        ddlPatientType.DataBind()
        ddlPatientType.Items.Insert(0, (New ListItem("--Select--", "0")))
    End Sub
    ''' <summary>
    ''' Each range check stops the save with a warning before anything is stored. Only the lower
    ''' field of the failing pair is cleared and focused.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Try
            Dim oClsBloodBankBLL As New CAS.Domain.BloodBankBLL
            Dim oClsBloodBankParamSetingDTO As New CAS.Core.BloodBankParamSetingDTO
            Dim lstHsptlOutlt As New List(Of CAS.Core.HsptlOutltDto)
            With oClsBloodBankParamSetingDTO
                ' TryParse leaves 0 when the text is blank or not numeric. Two blank SBP fields
                ' give 0 >= 0 and are rejected. Lower 90 and upper 140 pass, while 140 and 90 stop
                ' here.
                Decimal.TryParse(txtSbpLowerLimit.Value.Trim, .SBPLowerLimit)
                Decimal.TryParse(txtSbpUpperlimit.Value.Trim, .SBPUpperLimit)
                If .SBPLowerLimit >= .SBPUpperLimit Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid SBP Range,Lower Limit  Must be Less Than Upper Limit ');", False)
                    txtSbpLowerLimit.Value = ""
                    txtSbpLowerLimit.Focus()
                    Exit Sub
                End If
                Decimal.TryParse(txtDbpLowerLimit.Value.Trim, .DBPLowerLimit)
                Decimal.TryParse(txtDbpUpperLimit.Value.Trim, .DBPUpperLimit)
                If .DBPLowerLimit >= .DBPUpperLimit Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid DBP Range,Lower Limit  Must be Less Than Upper Limit ');", False)
                    txtDbpLowerLimit.Value = ""
                    txtDbpLowerLimit.Focus()
                    Exit Sub
                End If
                ' The expiry days, temperature and weight fields are parsed with no range check.
                ' Bad text is stored as 0.
                Decimal.TryParse(txtpositiveExpiryDays.Value.Trim, .PositveExpiryDays)
                Decimal.TryParse(txtNegativeExpiryDays.Value.Trim, .NegativeExpiryDays)
                Decimal.TryParse(txtTemperature.Value.Trim, .Temprature)
                Decimal.TryParse(txtHemoLower.Value.Trim, .HaemoLower)
                Decimal.TryParse(txtHaemoupper.Value.Trim, .HaemoUpper)
                If .HaemoLower >= .HaemoUpper Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid Hemoglobin Range,Lower Limit  Must be Less Than Upper Limit ');", False)
                    txtHemoLower.Value = ""
                    txtHemoLower.Focus()
                    Exit Sub
                End If
                Decimal.TryParse(txtMaleWeightAbove55.Value.Trim, .MaleWeigthAbove55)
                Decimal.TryParse(txtMaleWeightBetween45To55.Value.Trim, .MaleWeigthBetwee45and55)
                Decimal.TryParse(txtFemaleWeightAbove45.Value.Trim, .FemaleWeigthAbove45)
                ' Index 0 is the placeholder, so DefaultBledType keeps the DTO's default when
                ' nothing is chosen.
                If cmbDefaultBledType.SelectedIndex > 0 Then
                    .DefaultBledType = cmbDefaultBledType.Value.Trim()
                End If
                .ComponentIssueAsService = cmbIssueAsService.Value.Trim()
                .DetailedTranfuseEnable = cmbDetailedTranfuseEnable.Value.Trim()
                .ShowOnluMarkedTechi = cmbShowOnlyMarkedTech.Value.Trim()
                ' These values come straight from the selects and hidden fields as strings, with
                ' no parsing.
                .MultiTransEnable = MultiTransParameter.Value.Trim()
                .Infectionstypes = SelInfectionParameter.Value.Trim()
                Dim oclsSettings As New CAS.Domain.SettingsBLL
                If Not oclsSettings.GetHospitalSettings.CentralHospital Then
                    ' A non-central hospital saves one counter, none with the placeholder chosen,
                    ' and no mapping list. The central branch does the reverse.
                    If DRPnoMhBBCounter.SelectedIndex > 0 Then .DefaultBBCounter = DRPnoMhBBCounter.SelectedValue
                    .HsptlOutlts = Nothing
                Else
                    .DefaultBBCounter = Nothing
                    Dim rpt As Repeater = Me.rptHospitalCounters
                    ' Only checked rows become mappings. An unchecked row is left out of the list
                    ' passed to SaveParameter.
                    For ri As Integer = 0 To rpt.Items.Count - 1
                        If CType(rpt.Items(ri).FindControl("chkDMaking"), HtmlInputCheckBox).Checked = True Then
                            Dim rec As New CAS.Core.HsptlOutltDto
                            ' The codes come from the hidden fields bound into each repeater row,
                            ' not from the visible labels.
                            rec.MHCODE = CType(rpt.Items(ri).FindControl("hidHospital"), HtmlInputHidden).Value
                            rec.OUCODE = CType(rpt.Items(ri).FindControl("hidCounter"), HtmlInputHidden).Value
                            lstHsptlOutlt.Add(rec)
                        End If
                    Next
                    .HsptlOutlts = lstHsptlOutlt
                End If

                ' The age check runs after the counter data is built but still before
                ' SaveParameter, so a bad age range saves nothing.
                Decimal.TryParse(txtMinAge.Value.Trim, .MinAge)
                Decimal.TryParse(txtMaxAge.Value.Trim, .MaxAge)
                If .MinAge >= .MaxAge Then
                    _genFn.RunScript(Me, "ShowError('Warning','Invalid Age Range,Lower Limit  Must be Less Than Upper Limit ');", False)
                    txtMinAge.Value = ""
                    txtMinAge.Focus()
                    Exit Sub
                End If
                Decimal.TryParse(txtMinWeight.Value.Trim, .MinWeight)
                .BagGenerationType = cmbBagGenType.Value
                ' A placeholder choice ("0") is sent as the literal string "Null". FormParameter
                ' later sets SelectedValue back from this stored value.
                .Opcncode = IIf(ddlOpCounter.SelectedValue <> "0", ddlOpCounter.SelectedValue, "Null") 'CAS-8617-Y3J7G2 
                .Ptcode = IIf(ddlPatientType.SelectedValue <> "0", ddlPatientType.SelectedValue, "Null") 'CAS-11081-R4J7C2 type in paramter settings
                .Otpindonorreg = IIf(ddlSendOtp.Value <> "0", ddlSendOtp.Value, "Null") 'CAS-10436-R8S2R1
            End With
            ' On success, counters, fields and the bag format note are reloaded from the store so
            ' the page shows what was saved. If this returns False, no message is shown.
            If oClsBloodBankBLL.SaveParameter(oClsBloodBankParamSetingDTO, Trim(Session("HoCode"))) Then
                loadCounters()

                FormParameter()
                ShowBagFormatInfo()
                ' Tells the parent window to refresh before the success message is shown.
                _genFn.RunScript(Me, "parent.updatetheHome();", True)
                _genFn.RunScript(Me, "ShowError('Info','Parameter Saved Successfully ');", True)
            End If
        Catch ex As Exception
            ' Any exception, including one from the repeater casts, is logged with this method's
            ' label and shown as a generic error.
            _genFn.AddToLogFile("BloodBankParameter > btSave_Click()", ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Something Wrong Happens');", True)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the stored settings for the session hospital and fills every editable field. A numeric
    ''' value of 0 is shown as an empty box, so saving that box again stores 0.
    ''' </summary>
    Private Sub FormParameter()
        Try
            Dim oClsBloodBankBLL As New CAS.Domain.BloodBankBLL
            Dim oClsBloodBankParamSetingDTO As CAS.Core.BloodBankParamSetingDTO
            oClsBloodBankParamSetingDTO = oClsBloodBankBLL.GetBloodBankParaMeterSettings(Trim(Session("HoCode")))
            With oClsBloodBankParamSetingDTO
                txtpositiveExpiryDays.Value = IIf(.PositveExpiryDays = 0, "", .PositveExpiryDays)
                txtNegativeExpiryDays.Value = IIf(.NegativeExpiryDays = 0, "", .NegativeExpiryDays)
                txtSbpUpperlimit.Value = IIf(.SBPUpperLimit = 0, "", .SBPUpperLimit)
                txtSbpLowerLimit.Value = IIf(.SBPLowerLimit = 0, "", .SBPLowerLimit)
                txtDbpLowerLimit.Value = IIf(.DBPLowerLimit = 0, "", .DBPLowerLimit)
                txtDbpUpperLimit.Value = IIf(.DBPUpperLimit = 0, "", .DBPUpperLimit)
                txtHaemoupper.Value = IIf(.HaemoUpper = 0, "", .HaemoUpper)
                txtHemoLower.Value = IIf(.HaemoLower = 0, "", .HaemoLower)
                txtTemperature.Value = IIf(.Temprature = 0, "", .Temprature)
                txtMaleWeightAbove55.Value = IIf(.MaleWeigthAbove55 = 0, "", .MaleWeigthAbove55)
                txtFemaleWeightAbove45.Value = IIf(.FemaleWeigthAbove45 = 0, "", .FemaleWeigthAbove45)
                txtMaleWeightBetween45To55.Value = IIf(.MaleWeigthBetwee45and55 = 0, "", .MaleWeigthBetwee45and55)
                ' The stored bleed type is applied only when the list has items and the code is
                ' not blank. Otherwise the placeholder stays selected.
                If cmbDefaultBledType.Items.Count > 0 Then
                    If .DefaultBledType.Trim.Length > 0 Then
                        cmbDefaultBledType.Value = .DefaultBledType.Trim()
                    End If
                End If

                cmbIssueAsService.Value = .ComponentIssueAsService
                cmbDetailedTranfuseEnable.Value = .DetailedTranfuseEnable
                ' Raises the client change handler so any client behaviour tied to this select
                ' follows the loaded value.
                _genFn.RunScript(Me, "$('#cmbDetailedTranfuseEnable').change()", True)
                MultiTransParameter.Value = .MultiTransEnable
                SelInfectionParameter.Value = .Infectionstypes
                Dim oclsSettings As New CAS.Domain.SettingsBLL
                ' Only a non-central hospital uses the single default counter. Central mappings
                ' come from the repeater in loadCounters.
                If Not oclsSettings.GetHospitalSettings.CentralHospital Then
                    DRPnoMhBBCounter.SelectedValue = .DefaultBBCounter
                End If
                txtMinAge.Value = IIf(.MinAge = 0, "", .MinAge)
                txtMaxAge.Value = IIf(.MaxAge = 0, "", .MaxAge)
                txtMinWeight.Value = IIf(.MinWeight = 0, "", .MinWeight)
                cmbBagGenType.Value = .BagGenerationType
                cmbShowOnlyMarkedTech.Value = .ShowOnluMarkedTechi
                ' SelectedValue must match an item bound by FillCombo. Otherwise an exception goes
                ' to the Catch below and the fields after it are left unset.
                ddlOpCounter.SelectedValue = .Opcncode 'CAS-8617-Y3J7G2
                ddlPatientType.SelectedValue = .Ptcode 'CAS-11081-R4J7C2 ptcode in paramter settings
                ddlSendOtp.Value = .Otpindonorreg 'CAS-10436-R8S2R1
            End With
        Catch ex As Exception
            _genFn.AddToLogFile("BloodBankParameter > FormParameter()", ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Something Wrong Happens');", True)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the hospital list, both counter lists, the default counter and the mapping repeater.
    ''' It runs on first load and after each successful save.
    ''' </summary>
    Sub loadCounters()
        Try
            Dim oclBloodBankBLL As New CAS.Domain.BloodBankBLL
            Dim dv As DataView
            Dim dtTemp As DataTable
            dtTemp = oclBloodBankBLL.GetHospitals()
            DRPhospital.Items.Clear()
            DRPhospital.DataSource = dtTemp
            DRPhospital.DataTextField = "MHC_DESC"
            DRPhospital.DataValueField = "MH_CODE"
            DRPhospital.DataBind()
            ' This Insert overload uses "--Select--" as both text and value. setDefaultOutLet and
            ' the add handler test the index, not the value.
            DRPhospital.Items.Insert(0, "--Select--")
            ' Selects the session hospital. setDefaultOutLet reads this selection to find the
            ' default outlet.
            DRPhospital.SelectedValue = Trim(Session("HoCode"))

            dtTemp = oclBloodBankBLL.GetAllOutLets("", Trim(Session("HoCode")))
            'CAS - 5251 - Sort OUC_Desc asc order
            dv = dtTemp.DefaultView
            ' The same sorted view feeds both counter lists, so they show identical items in
            ' description order.
            dv.Sort = "OUC_DESC ASC"
            DRPBBCounter.Items.Clear()
            DRPBBCounter.DataSource = dv
            DRPBBCounter.DataTextField = "OUC_DESC"
            DRPBBCounter.DataValueField = "OU_CODE"
            DRPBBCounter.DataBind()
            DRPBBCounter.Items.Insert(0, "--Select--")
            DRPnoMhBBCounter.Items.Clear()
            DRPnoMhBBCounter.DataSource = dv
            DRPnoMhBBCounter.DataTextField = "OUC_DESC"
            DRPnoMhBBCounter.DataValueField = "OU_CODE"
            DRPnoMhBBCounter.DataBind()
            DRPnoMhBBCounter.Items.Insert(0, "--Select--")
            ' Must run after both counter lists are bound, because it selects an item in one of
            ' them.
            setDefaultOutLet()
            ' Passes an empty filter to get the mapping rows. With no rows, the repeater is bound
            ' to Nothing and shows no items.
            dtTemp = oclBloodBankBLL.GetHospitalBillcounterMappingInfo("")
            If dtTemp.Rows.Count > 0 Then
                rptHospitalCounters.DataSource = dtTemp
                rptHospitalCounters.DataBind()
            Else
                rptHospitalCounters.DataSource = Nothing
                rptHospitalCounters.DataBind()
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("BloodBankParameter > loadCounters()", ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Something Wrong Happens');", True)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the default outlet for the selected hospital and selects it in the counter list of
    ''' the active mode. A null or blank result falls back to the placeholder at index 0.
    ''' </summary>
    Sub setDefaultOutLet()
        Try
            Dim oBLL As New CAS.Domain.BloodBankBLL
            Dim result As Object
            result = oBLL.DefaultOutLet(Trim(DRPhospital.SelectedValue))
            Dim oclsSettings As New CAS.Domain.SettingsBLL
            If oclsSettings.GetHospitalSettings.CentralHospital Then
                If Not IsNothing(result) AndAlso Len(result.ToString.Trim) > 0 Then
                    ' The returned code must exist in the bound list. A code not in the list goes
                    ' to the Catch, which logs it and shows the generic error.
                    DRPBBCounter.SelectedValue = Trim(result.ToString)
                Else
                    DRPBBCounter.SelectedIndex = 0
                End If
            Else
                If Not IsNothing(result) AndAlso Len(result.ToString.Trim) > 0 Then
                    DRPnoMhBBCounter.SelectedValue = Trim(result.ToString)
                Else
                    DRPnoMhBBCounter.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            _genFn.AddToLogFile("BloodBankParameter > setDefaultOutLet()", ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Something Wrong Happens');", True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the format note from the bag generation type. Any value other than the four listed
    ''' leaves the note unchanged.
    ''' </summary>
    Sub ShowBagFormatInfo()
        If cmbBagGenType.Value = "AUTO" Then
            spnBagFormatInfo.InnerHtml = "(Blood Component bag Number format :<br/>Component&nbsp;Alias&nbsp;Name-DonorID-BleedID-MonthYear)"
        ElseIf cmbBagGenType.Value = "TYPE1" Then
            spnBagFormatInfo.InnerHtml = "(Blood Component bag Number format :<br/>Component&nbsp;Alias&nbsp;Name-Whole&nbsp;Blood&nbsp;Bag&nbsp;Number-SeperationSerial)"
        ElseIf cmbBagGenType.Value = "TYPE2" Then
            spnBagFormatInfo.InnerHtml = "(Blood Component bag Number format :<br/>Component&nbsp;Alias&nbsp;Name-Whole&nbsp;Blood&nbsp;Bag&nbsp;Number)"
        ElseIf cmbBagGenType.Value = "TYPE3" Then
            spnBagFormatInfo.InnerHtml = "(Blood Component bag Number format :<br/>Whole&nbsp;Blood&nbsp;Bag&nbsp;Number)"
        End If
    End Sub
    ' CAS-16131-Y2V5D8-Duplication Checking
    Protected Sub btnBBCounterAdd_ServerClick(sender As Object, e As EventArgs) Handles btnBBCounterAdd.ServerClick
        ' The repeater has no stored data source across postbacks, so its current rows, check
        ' states included, are copied into a new table that is then rebound.
        Try
            Dim dt1 As New DataTable
            Dim r1 As DataRow
            dt1.Columns.Add("MH_CODE")
            dt1.Columns.Add("MHC_DESC")
            dt1.Columns.Add("OU_CODE")
            dt1.Columns.Add("BCC_DESC")
            dt1.Columns.Add("Checked")
            ' Reset at the start and set to "Y" only after a row is added, so it marks whether
            ' this request added one.
            ViewState("Added") = ""
            ' Index 0 is the placeholder in both lists, so either left unselected stops the add.
            If DRPhospital.SelectedIndex = 0 Or DRPBBCounter.SelectedIndex = 0 Then
                _genFn.RunScript(Me, "ShowError('Warning','Invalid selection');", True)
                Exit Sub
            End If
            Dim rpt As Repeater = Me.rptHospitalCounters
            dt1.Clear()
            For r As Integer = 0 To rpt.Items.Count - 1
                r1 = dt1.NewRow
                r1.Item("MH_CODE") = CType(rpt.Items(r).FindControl("hidHospital"), HtmlInputHidden).Value
                r1.Item("MHC_DESC") = CType(rpt.Items(r).FindControl("lblHospital"), Label).Text
                r1.Item("OU_CODE") = CType(rpt.Items(r).FindControl("hidCounter"), HtmlInputHidden).Value
                r1.Item("BCC_DESC") = CType(rpt.Items(r).FindControl("lblCounter"), Label).Text
                If CType(rpt.Items(r).FindControl("chkDMaking"), HtmlInputCheckBox).Checked = True Then
                    r1.Item("Checked") = True
                Else
                    r1.Item("Checked") = False
                End If
                dt1.Rows.Add(r1)
            Next
            ' Single quotes are doubled so the code is valid inside the Select filter. Each
            ' hospital may appear only once. If H1 is already listed, adding H1 again with any
            ' counter shows the warning and changes nothing.
            If (dt1.Select("MH_CODE='" & DRPhospital.SelectedValue.Replace("'", "''") & "'")).Count = 0 Then
                r1 = dt1.NewRow()
            Else
                ' CAS-16131-Y2V5D8-alert shows in a second screen like other screens, after alert close page should top,that time focus set to checkbox,Duplicate checking for Main hospital and Counter
                _genFn.RunScript(Me, "ShowError('Warning','Counter for selected hospital already in list');", True)
                ' Moves the page back to the add button after the warning.
                _genFn.RunScript(Me, "location.hash = 'btnBBCounterAdd';", True)
                Exit Sub
            End If
            r1.Item("MH_CODE") = DRPhospital.SelectedValue
            r1.Item("MHC_DESC") = DRPhospital.SelectedItem.Text
            r1.Item("OU_CODE") = DRPBBCounter.SelectedValue
            r1.Item("BCC_DESC") = DRPBBCounter.SelectedItem.Text
            ' A new mapping starts checked, so the next save includes it unless the user unchecks
            ' it.
            r1.Item("Checked") = True

            If (dt1.Select("MH_CODE='" & DRPhospital.SelectedValue.Replace("'", "''") & "'")).Count = 0 Then
                dt1.Rows.Add(r1)
            End If
            ' Marks the rows as unchanged before the table is bound as the repeater's new source.
            dt1.AcceptChanges()
            rptHospitalCounters.DataSource = dt1
            rptHospitalCounters.DataBind()
            ViewState("Added") = "Y"
            ' CAS-16131-Y2V5D8-After addding,set focus to checkbox
            _genFn.RunScript(Me, "MainHosCntrScroll();", True)
        Catch ex As Exception
            ' Logs the method name found by reflection, the message and the request URL. The user
            ' sees only a short failure message.
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error', 'Failed to add counter');", False)
        End Try
    End Sub
End Class
