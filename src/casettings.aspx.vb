Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class Casualty_CASettings
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Edits the casualty settings stored for the counter code held in the session: saved values
    ''' are loaded into visible text boxes (descriptions) and hidden fields (codes), and a repeater
    ''' lists pharmacies to pick as defaults. Page_Load fills the controls only on the first
    ''' request, then shows or hides tabs on every request according to the user name. btSave_Click
    ''' checks each description-and-code pair in a fixed order, and only when all are present does
    ''' SaveCAParam build a CASettingsDto from the hidden codes and check boxes.
    ''' btnSaveDefaultPharm_Click saves the checked repeater rows and reloads the settings. All
    ''' feedback reaches the browser as jQuery script queued through RunScript.
    ''' </summary>
    Private Sub LoadCAPAram()
        Dim LoadParamBLL As New CASettingsBLL
        Dim dtParam As New DataTable
        Dim dtPharmacy As New DataTable
        Dim CASPharmacy As String = ""
        ' Only the first returned row is read; with no rows every control keeps its markup
        ' default. Each column is guarded with IsDBNull because converting DBNull to a string
        ' value would throw.
        dtParam = LoadParamBLL.LoadParameters(Session("CACounterCode"))
        If (dtParam.Rows.Count > 0) Then
            If Not IsDBNull(dtParam.Rows(0)("PHC_NAME")) Then
                ' Columns come in pairs: the description goes to a text box for the user, and the
                ' matching code goes to a hidden field that SaveCAParam later sends back.
                txtPharm.Value = dtParam.Rows(0)("PHC_NAME")
            End If
            If Not IsDBNull(dtParam.Rows(0)("ph_code")) Then
                hdnphcode.Value = dtParam.Rows(0)("ph_code")
            End If
            If Not IsDBNull(dtParam.Rows(0)("CAC_PHCODE")) Then
                hdnphoucode.Value = dtParam.Rows(0)("CAC_PHCODE")
            End If
            If Not IsDBNull(dtParam.Rows(0)("PCC_DESC")) Then
                txtPhCn.Value = dtParam.Rows(0)("PCC_DESC")
            End If
            If Not IsDBNull(dtParam.Rows(0)("CAC_PHCNTR")) Then
                hdnPhcncode.Value = dtParam.Rows(0)("CAC_PHCNTR")
            End If
            If Not IsDBNull(dtParam.Rows(0)("nsc_desc")) Then
                txtNS.Value = dtParam.Rows(0)("nsc_desc")
            End If
            If Not IsDBNull(dtParam.Rows(0)("NS_CODE")) Then
                hdnNscode.Value = dtParam.Rows(0)("NS_CODE")
            End If
            If Not IsDBNull(dtParam.Rows(0)("ouc_desc")) Then
                txtOU.Value = dtParam.Rows(0)("ouc_desc")
            End If
            If Not IsDBNull(dtParam.Rows(0)("ou_code")) Then
                hdnOuCode.Value = dtParam.Rows(0)("ou_code")
            End If


            If Not IsDBNull(dtParam.Rows(0)("cac_billcncode")) Then
                hdnBCCode.Value = dtParam.Rows(0)("cac_billcncode")
            End If
            If Not IsDBNull(dtParam.Rows(0)("CNC_DESC")) Then
                txtBC.Value = dtParam.Rows(0)("CNC_DESC")
            End If
            If Not IsDBNull(dtParam.Rows(0)("boucdesc")) Then
                txtBO.Value = dtParam.Rows(0)("boucdesc")
            End If
            If Not IsDBNull(dtParam.Rows(0)("cac_billoucode")) Then
                hdnBOCode.Value = dtParam.Rows(0)("cac_billoucode")
            End If
            If Not IsDBNull(dtParam.Rows(0)("aoucdesc")) Then
                txtAO.Value = dtParam.Rows(0)("aoucdesc")
            End If
            If Not IsDBNull(dtParam.Rows(0)("CAC_ADMOUCODE")) Then
                hdnAoucode.Value = dtParam.Rows(0)("CAC_ADMOUCODE")
            End If
            If Not IsDBNull(dtParam.Rows(0)("CSN_PENDPROCDGRACEMINTS")) Then
                ' The grace minutes are shown as text, and SaveCAParam turns them back into a
                ' number with Val.
                txtpgm.Value = dtParam.Rows(0)("CSN_PENDPROCDGRACEMINTS")
            End If

            If Not IsDBNull(dtParam.Rows(0)("CAC_DEFLTREQTOPHARM")) Then
                hdnMedReqToOuCode.Value = dtParam.Rows(0)("CAC_DEFLTREQTOPHARM")
            End If
            ' A stored "Y" ticks the box, mirrors it in hdnEnableMedReqtoPharm and shows the
            ' default pharmacy tab; any other non-null value clears and hides them. A null value
            ' leaves the current state as it is, which matters when this runs again after
            ' btnSaveDefaultPharm_Click.
            If Not IsDBNull(dtParam.Rows(0)("CAC_REQUIREDMULTIPHARMREQ")) Then
                If dtParam.Rows(0)("CAC_REQUIREDMULTIPHARMREQ") = "Y" Then
                    chkmultiplepharm.Checked = True
                    hdnEnableMedReqtoPharm.Value = "Y"
                    tabDefaultPharmacy.Style("display") = "inline"
                Else
                    chkmultiplepharm.Checked = False
                    hdnEnableMedReqtoPharm.Value = "N"
                    tabDefaultPharmacy.Style("display") = "none"
                End If
            End If

            ' With multiple pharmacies enabled, the saved name is shown only if its code is among
            ' the pharmacies returned for the "Y" filter, and otherwise the box is cleared; if
            ' that list is empty the box is left unchanged.
            If chkmultiplepharm.Checked Then

                dtPharmacy = LoadParamBLL.LoadPharmacy("", "Y")
                If dtPharmacy.Rows.Count > 0 Then
                    If Not IsDBNull(dtParam.Rows(0)("MedReqPharmCode")) Then
                        CASPharmacy = dtParam.Rows(0)("MedReqPharmCode")
                    End If

                    ' Single quotes are doubled for the DataTable.Select filter, so a code O'B
                    ' becomes PH_CODE='O''B'. A null MedReqPharmCode leaves CASPharmacy empty, and
                    ' the filter then looks for PH_CODE=''.
                    Dim dr() = dtPharmacy.Select("PH_CODE='" & CASPharmacy.Replace("'", "''") & "'")
                    If dr.Length > 0 Then
                        If Not IsDBNull(dtParam.Rows(0)("MedReqPhName")) Then
                            txtMedicineRqstoPharmacy.Value = dtParam.Rows(0)("MedReqPhName")
                        Else
                            txtMedicineRqstoPharmacy.Value = ""
                        End If
                    Else
                        txtMedicineRqstoPharmacy.Value = ""
                    End If
                End If
            Else
                ' Without multiple pharmacies the saved name is shown as stored, with no check
                ' against the pharmacy list.
                If Not IsDBNull(dtParam.Rows(0)("MedReqPhName")) Then
                    txtMedicineRqstoPharmacy.Value = dtParam.Rows(0)("MedReqPhName")
                End If
            End If


            ' The remaining flags follow the same rule: "Y" ticks the box, any other value clears
            ' it, and null leaves it alone.
            If Not IsDBNull(dtParam.Rows(0)("CAC_QUCKRSLTAUTOVERIFICATION")) Then
                If dtParam.Rows(0)("CAC_QUCKRSLTAUTOVERIFICATION") = "Y" Then
                    chkAutoVerification.Checked = True
                Else
                    chkAutoVerification.Checked = False
                End If
            End If
            If Not IsDBNull(dtParam.Rows(0)("CAC_SHOWPROCEDURERATE")) Then
                If dtParam.Rows(0)("CAC_SHOWPROCEDURERATE") = "Y" Then
                    chkSowProRate.Checked = True
                Else
                    chkSowProRate.Checked = False
                End If
            End If
            If Not IsDBNull(dtParam.Rows(0)("CAC_HIDECOLASSESSMENT")) Then
                If dtParam.Rows(0)("CAC_HIDECOLASSESSMENT") = "Y" Then
                    ChkhideColumn.Checked = True
                Else
                    ChkhideColumn.Checked = False
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Binds every pharmacy (both filter arguments empty) to the repeater, whose rows carry the
    ''' check box and the hidden code read by btnSaveDefaultPharm_Click. On failure the error is
    ''' logged, the user is told, and the repeater stays unbound.
    ''' </summary>
    Private Sub LoadPharmacy()
        Dim LoadParamBLL As New CASettingsBLL
        Dim objGenFunction As New GenFunction
        Dim dtPharmacy As New DataTable

        Try
            dtPharmacy = LoadParamBLL.LoadPharmacy("", "")

            rptPharmacy.DataSource = dtPharmacy
            rptPharmacy.DataBind()


        Catch ex As Exception

            objGenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load pharmacies');", True)

        End Try


    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Filling only on the first request stops a postback from overwriting the values the user
        ' has just posted.
        If Not IsPostBack Then
            LoadCAPAram()
            LoadPharmacy()
        End If
        ' Runs on every request, postbacks included. Only the user names SYSADMIN and SUPERVISOR,
        ' in any case, see all tabs.
        If Session("UserName").ToString.ToUpper = "SYSADMIN" Or Session("UserName").ToString.ToUpper = "SUPERVISOR" Then
            tab1.Style("display") = "block"
            tab2.Style("display") = "block"

            tab4.Style("display") = "block"
            tab5.Style("display") = "block"
            tabGeneral.Style("display") = "inline"
            tabDocMarking.Style("display") = "inline"
            tabVitals.Style("display") = "inline"
        Else
            ' Visible = False keeps tab1 out of the page entirely. The other tabs are only hidden
            ' on the client, and the doctor tab is clicked so that a visible tab is active.
            tab1.Visible = False
            RunScript("$('#tabGeneral,#tabDocMarking,#tabVitals,#tabDefaultPharmacy').hide();$('#tabDoctor a').click();", True)
        End If
    End Sub

    Private Sub SaveCAParam()
        Dim objParamDto As New CASettingsDto
        Dim objSaveParamBll As New CASettingsBLL
        Try

            ' Codes are taken from the hidden fields, not the text boxes; btSave_Click has already
            ' made sure each one is non-empty.
            objParamDto.PhOuCode = hdnphoucode.Value
            objParamDto.PhCnCode = hdnPhcncode.Value
            objParamDto.NsCode = hdnNscode.Value
            objParamDto.OuCode = hdnOuCode.Value
            objParamDto.BCnCode = hdnBCCode.Value
            objParamDto.BOuCode = hdnBOCode.Value
            objParamDto.AOuCode = hdnAoucode.Value
            ' Val reads the leading number and gives 0 for empty or non-numeric text, so "15abc"
            ' saves 15 and "" saves 0.
            objParamDto.ProcPendMin = Val(txtpgm.Value)
            objParamDto.MedReqToPhOuCode = hdnMedReqToOuCode.Value
            ' Check boxes are stored as "Y"/"N", the same form LoadCAPAram reads back.
            objParamDto.QUCKRSLTAUTOVERIFCATION = IIf(chkAutoVerification.Checked = True, "Y", "N")
            objParamDto.SHOWPROCEDURERATE = IIf(chkSowProRate.Checked = True, "Y", "N")
            objParamDto.RequiredMultiPharmReq = IIf(chkmultiplepharm.Checked = True, "Y", "N")
            objParamDto.HideColumsInAssesment = IIf(ChkhideColumn.Checked = True, "Y", "N")
            ' A False result from SaveParameters is reported just like an exception, but nothing
            ' is logged.
            If objSaveParamBll.SaveParameters(objParamDto, Session("CACounterCode")) Then
                RunScript("ShowSuccess('Data updated successfully');", True)
            Else
                RunScript("ShowError('Error','Failed to save settings');", True)
            End If

        Catch ex As Exception
            Dim objGenFunc As New GenFunction
            objGenFunc.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save settings');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Wrapping the script in document ready makes it run only after the page elements and the
    ''' ShowError/ShowSuccess functions are available.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' The key is the current second plus a value from Rnd, so that several blocks registered
        ' in one request get different keys; ScriptManager does not register a second block under
        ' a key it already holds.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        ' Checks stop at the first failure, so each click shows one message and focuses one field.
        ' Empty text asks for the value. Text with an empty hidden code asks for a valid selection
        ' and also selects the text so it can be retyped.
        If txtNS.Value.Trim = "" Then
            RunScript("ShowError('Info','Nursing station should be entered');", True)
            RunScript("$('#txtNS').focus();", True)
        ElseIf txtNS.Value.Trim = "" Then
            RunScript("ShowError('Info','Nursing station should be entered');", True)
            RunScript("$('#txtNS').focus();", True)
        ElseIf hdnNscode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Nursing station');", True)
            RunScript("$('#txtNS').focus();", True)
            RunScript("$('#txtNS').select();", True)

        ElseIf txtAO.Value.Trim = "" Then
            RunScript("ShowError('Info','Admission Outlet should be entered');", True)
            RunScript("$('#txtAO').focus();", True)
        ElseIf hdnAoucode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Admission Outlet');", True)
            RunScript("$('#txtAO').focus();", True)
            RunScript("$('#txtAO').select();", True)

        ElseIf txtPharm.Value.Trim = "" Then
            RunScript("ShowError('Info','Billing Pharmacy should be entered');", True)
            RunScript("$('#txtPharm').focus();", True)
        ElseIf hdnphoucode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Billing Pharmacy');", True)
            RunScript("$('#txtPharm').focus();", True)
            RunScript("$('#txtPharm').select();", True)

        ElseIf txtPhCn.Value.Trim = "" Then
            RunScript("ShowError('Info','Billing Pharmacy counter should be entered');", True)
            RunScript("$('#txtPhCn').focus();", True)
        ElseIf hdnPhcncode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Billing Pharmacy counter');", True)
            RunScript("$('#txtPhCn').focus();", True)
            RunScript("$('#txtPhCn').select();", True)
        ElseIf txtOU.Value.Trim = "" Then
            RunScript("ShowError('Info','Medicine Request from outlet should be entered');", True)
            RunScript("$('#txtOU').focus();", True)

        ElseIf hdnOuCode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Medicine Request from outlet');", True)
            RunScript("$('#txtOU').focus();", True)
            RunScript("$('#txtOU').select();", True)

        ElseIf txtMedicineRqstoPharmacy.Value.Trim = "" Then
            RunScript("ShowError('Info','Medicine Request to pharmacy should be entered');", True)
            RunScript("$('#txtMedicineRqstoPharmacy').focus();", True)

        ElseIf hdnMedReqToOuCode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Medicine Request to pharmacy');", True)
            RunScript("$('#txtMedicineRqstoPharmacy').focus();", True)
            RunScript("$('#txtMedicineRqstoPharmacy').select();", True)


        ElseIf txtBO.Value.Trim = "" Then
            RunScript("ShowError('Info','Billing Outlet should be entered');", True)
            RunScript("$('#txtBO').focus();", True)
        ElseIf hdnBOCode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Billing Outlet');", True)
            RunScript("$('#txtBO').focus();", True)
            RunScript("$('#txtBO').select();", True)

        ElseIf txtBC.Value.Trim = "" Then
            RunScript("ShowError('Info','Billing Counter should be entered');", True)
            RunScript("$('#txtBC').focus();", True)
        ElseIf hdnBCCode.Value.Trim = "" Then
            RunScript("ShowError('Info','Select valid Billing Counter');", True)
            RunScript("$('#txtBC').focus();", True)
            RunScript("$('#txtBC').select();", True)
        Else
            ' SaveCAParam is reached only when every text box and its hidden code are non-empty.
            SaveCAParam()
        End If
    End Sub

    Protected Sub btnSaveDefaultPharm_Click(sender As Object, e As EventArgs) Handles btnSaveDefaultPharm.Click
        Dim objSaveParamBll As New CASettingsBLL
        Dim lstParamDto As New List(Of CASettingsDto)
        Dim iRow As Integer = 0
        Dim chkSelectPharmacy As HtmlInputCheckBox
        ' Header and footer items are skipped by the item-type test, so only data rows add
        ' entries.
        For Each rptItem As Object In rptPharmacy.Items
            chkSelectPharmacy = rptItem.FindControl("chkSelelectPharmcy")
            If rptItem.ItemType = ListItemType.AlternatingItem Or rptItem.ItemType = ListItemType.Item Then
                Dim objInputDto As New CASettingsDto
                ' Each checked row adds a CASettingsDto with only PharmacyCode set, and iRow
                ' records that at least one row was checked.
                If chkSelectPharmacy.Checked Then
                    iRow = 1
                    objInputDto.PharmacyCode = CType(rptItem.FindControl("hdnphcode"), HtmlInputHidden).Value
                    lstParamDto.Add(objInputDto)
                End If
            End If
        Next
        ' With nothing checked, nothing is saved: the user gets a message and is sent back to the
        ' default pharmacy tab, and hdnDummy is set to "Y" here and "N" otherwise.
        If iRow = 0 Then
            RunScript("$('#tabDefaultPharmacy').click();", True)
            RunScript("ShowError('Info','Please Select atleast one pharmacy');$('#tabDefaultPharmacy').click();", True)
            hdnDummy.Value = "Y"
        Else
            hdnDummy.Value = "N"
            If objSaveParamBll.SaveDefaultPharmacy(lstParamDto) Then
                RunScript("ShowSuccess('Data updated successfully');", True)
                ' Reloading after a successful save makes the page show the values now stored,
                ' including the medicine request pharmacy name.
                LoadCAPAram()
            Else
                RunScript("ShowError('Error','Failed to save settings');", True)
            End If
        End If
    End Sub

End Class
