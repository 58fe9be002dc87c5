Option Strict On
Option Explicit On


Partial Public Class NS_Default

    '''<summary>
    '''spTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents spTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_pId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_pId As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_IpNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_IpNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_Doctor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_Doctor As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_PatientName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_PatientName As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_AdmitDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_AdmitDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_BedNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_BedNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_prsntComplaint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_prsntComplaint As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_History control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_History As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_vitalSign control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_vitalSign As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_GenExam control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_GenExam As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_LExm control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_LExm As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_AssemtDiag control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_AssemtDiag As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_admisPtPlan control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_admisPtPlan As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_AproxCost control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_AproxCost As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_docName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_docName As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''div_date control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_date As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Div_Entry control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Entry As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''PrintAreaDiv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents PrintAreaDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''frmPrintPreview control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents frmPrintPreview As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
