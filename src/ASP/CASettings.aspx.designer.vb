Option Strict On
Option Explicit On

Namespace ASP
Partial Public Class casualty_casettings_aspx

    '''<summary>
    '''Head1 control.
    '''</summary>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''updateProgress1 control.
    '''</summary>
    Protected WithEvents updateProgress1 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''tabGeneral control.
    '''</summary>
    Protected WithEvents tabGeneral As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabDocMarking control.
    '''</summary>
    Protected WithEvents tabDocMarking As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabVitals control.
    '''</summary>
    Protected WithEvents tabVitals As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabDefaultPharmacy control.
    '''</summary>
    Protected WithEvents tabDefaultPharmacy As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''chkAutoVerification control.
    '''</summary>
    Protected WithEvents chkAutoVerification As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''chkSowProRate control.
    '''</summary>
    Protected WithEvents chkSowProRate As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''chkmultiplepharm control.
    '''</summary>
    Protected WithEvents chkmultiplepharm As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''hdnEnableMedReqtoPharm control.
    '''</summary>
    Protected WithEvents hdnEnableMedReqtoPharm As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnDummy control.
    '''</summary>
    Protected WithEvents hdnDummy As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''ChkhideColumn control.
    '''</summary>
    Protected WithEvents ChkhideColumn As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblNS control.
    '''</summary>
    Protected WithEvents lblNS As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtNS control.
    '''</summary>
    Protected WithEvents txtNS As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnNscode control.
    '''</summary>
    Protected WithEvents hdnNscode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lbladmissionoutlet control.
    '''</summary>
    Protected WithEvents lbladmissionoutlet As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtAO control.
    '''</summary>
    Protected WithEvents txtAO As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnAoucode control.
    '''</summary>
    Protected WithEvents hdnAoucode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblpgm control.
    '''</summary>
    Protected WithEvents lblpgm As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtpgm control.
    '''</summary>
    Protected WithEvents txtpgm As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lblPharm control.
    '''</summary>
    Protected WithEvents lblPharm As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtPharm control.
    '''</summary>
    Protected WithEvents txtPharm As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnphcode control.
    '''</summary>
    Protected WithEvents hdnphcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnphoucode control.
    '''</summary>
    Protected WithEvents hdnphoucode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblPhCn control.
    '''</summary>
    Protected WithEvents lblPhCn As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtPhCn control.
    '''</summary>
    Protected WithEvents txtPhCn As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnPhcncode control.
    '''</summary>
    Protected WithEvents hdnPhcncode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblOutlet control.
    '''</summary>
    Protected WithEvents lblOutlet As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtOU control.
    '''</summary>
    Protected WithEvents txtOU As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnOuCode control.
    '''</summary>
    Protected WithEvents hdnOuCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Label1 control.
    '''</summary>
    Protected WithEvents Label1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtMedicineRqstoPharmacy control.
    '''</summary>
    Protected WithEvents txtMedicineRqstoPharmacy As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnMedReqToPhCode control.
    '''</summary>
    Protected WithEvents hdnMedReqToPhCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnMedReqToOuCode control.
    '''</summary>
    Protected WithEvents hdnMedReqToOuCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblBilloutlet control.
    '''</summary>
    Protected WithEvents lblBilloutlet As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtBO control.
    '''</summary>
    Protected WithEvents txtBO As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnBOCode control.
    '''</summary>
    Protected WithEvents hdnBOCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblBillCounter control.
    '''</summary>
    Protected WithEvents lblBillCounter As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtBC control.
    '''</summary>
    Protected WithEvents txtBC As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnBCCode control.
    '''</summary>
    Protected WithEvents hdnBCCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''tab11 control.
    '''</summary>
    Protected WithEvents tab11 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tab1 control.
    '''</summary>
    Protected WithEvents tab1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel2 control.
    '''</summary>
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab2 control.
    '''</summary>
    Protected WithEvents tab2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel3 control.
    '''</summary>
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab4 control.
    '''</summary>
    Protected WithEvents tab4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''rptPharmacy control.
    '''</summary>
    Protected WithEvents rptPharmacy As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdatePanel4 control.
    '''</summary>
    Protected WithEvents UpdatePanel4 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab5 control.
    '''</summary>
    Protected WithEvents tab5 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btSave control.
    '''</summary>
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btClose control.
    '''</summary>
    Protected WithEvents btClose As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnSaveDefaultPharm control.
    '''</summary>
    Protected WithEvents btnSaveDefaultPharm As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnCloseDefaultpharm control.
    '''</summary>
    Protected WithEvents btnCloseDefaultpharm As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
End Namespace
