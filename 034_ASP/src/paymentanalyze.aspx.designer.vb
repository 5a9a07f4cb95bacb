Option Strict On
Option Explicit On


Partial Public Class PaymentAnalyze
    Inherits System.Web.UI.Page

    '''<summary>
    '''cmdRemoveBGC control.
    '''</summary>
    Protected WithEvents cmdRemoveBGC As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''cmdDownloadReport control.
    '''</summary>
    Protected WithEvents cmdDownloadReport As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblReportHeader control.
    '''</summary>
    Protected WithEvents lblReportHeader As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblQuickSelectBGC control.
    '''</summary>
    Protected WithEvents lblQuickSelectBGC As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbQuickSelectBGC control.
    '''</summary>
    Protected WithEvents cmbQuickSelectBGC As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblSearchBGC control.
    '''</summary>
    Protected WithEvents lblSearchBGC As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMasterFindBGC control.
    '''</summary>
    Protected WithEvents txtMasterFindBGC As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cmdMasterFindBGC control.
    '''</summary>
    Protected WithEvents cmdMasterFindBGC As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''panelFindBGC control.
    '''</summary>
    Protected WithEvents panelFindBGC As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelTBbgc control.
    '''</summary>
    Protected WithEvents panelTBbgc As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''phReport control.
    '''</summary>
    Protected WithEvents phReport As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''gridFNS control.
    '''</summary>
    Protected WithEvents gridFNS As Global.ComponentArt.Web.UI.DataGrid

    '''<summary>
    '''panelViewReportContents control.
    '''</summary>
    Protected WithEvents panelViewReportContents As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelViewReport control.
    '''</summary>
    Protected WithEvents panelViewReport As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''DropShadowExtender2 control.
    '''</summary>
    Protected WithEvents DropShadowExtender2 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''panelRequestReportBGC control.
    '''</summary>
    Protected WithEvents panelRequestReportBGC As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''DropShadowExtender1 control.
    '''</summary>
    Protected WithEvents DropShadowExtender1 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''lblReportNordeaHeader control.
    '''</summary>
    Protected WithEvents lblReportNordeaHeader As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbCompanyNordea control.
    '''</summary>
    Protected WithEvents cmbCompanyNordea As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblFileNordea control.
    '''</summary>
    Protected WithEvents lblFileNordea As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbFilesNordea control.
    '''</summary>
    Protected WithEvents cmbFilesNordea As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdRemoveNORDEA control.
    '''</summary>
    Protected WithEvents cmdRemoveNORDEA As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''cmdDownloadReportNordea control.
    '''</summary>
    Protected WithEvents cmdDownloadReportNordea As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblReportHeaderNordea control.
    '''</summary>
    Protected WithEvents lblReportHeaderNordea As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblQuickSelectNordea control.
    '''</summary>
    Protected WithEvents lblQuickSelectNordea As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbQuickSelectNORDEA control.
    '''</summary>
    Protected WithEvents cmbQuickSelectNORDEA As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblSearchNORDEA control.
    '''</summary>
    Protected WithEvents lblSearchNORDEA As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtMasterFindNORDEA control.
    '''</summary>
    Protected WithEvents txtMasterFindNORDEA As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cmdMasterFindNORDEA control.
    '''</summary>
    Protected WithEvents cmdMasterFindNORDEA As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''panelFindNORDEA control.
    '''</summary>
    Protected WithEvents panelFindNORDEA As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelTBnordea control.
    '''</summary>
    Protected WithEvents panelTBnordea As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''phReportNordea control.
    '''</summary>
    Protected WithEvents phReportNordea As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''gridFNSnordea control.
    '''</summary>
    Protected WithEvents gridFNSnordea As Global.ComponentArt.Web.UI.DataGrid

    '''<summary>
    '''panel2 control.
    '''</summary>
    Protected WithEvents panel2 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelViewReportNordea control.
    '''</summary>
    Protected WithEvents panelViewReportNordea As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''DropShadowExtender3 control.
    '''</summary>
    Protected WithEvents DropShadowExtender3 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''panelRequestReportNordea control.
    '''</summary>
    Protected WithEvents panelRequestReportNordea As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''DropShadowExtender4 control.
    '''</summary>
    Protected WithEvents DropShadowExtender4 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''lblReportSUSheader control.
    '''</summary>
    Protected WithEvents lblReportSUSheader As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbCompanySUS control.
    '''</summary>
    Protected WithEvents cmbCompanySUS As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmbFilesSUS control.
    '''</summary>
    Protected WithEvents cmbFilesSUS As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdRemoveSUS control.
    '''</summary>
    Protected WithEvents cmdRemoveSUS As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''cmdDownloadReportSUS control.
    '''</summary>
    Protected WithEvents cmdDownloadReportSUS As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblReportHeaderSUS control.
    '''</summary>
    Protected WithEvents lblReportHeaderSUS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblQuickSelectSUS control.
    '''</summary>
    Protected WithEvents lblQuickSelectSUS As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbQuickSelectSUS control.
    '''</summary>
    Protected WithEvents cmbQuickSelectSUS As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtMasterFindSUS control.
    '''</summary>
    Protected WithEvents txtMasterFindSUS As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cmdMasterFindSUS control.
    '''</summary>
    Protected WithEvents cmdMasterFindSUS As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''panelFindSUS control.
    '''</summary>
    Protected WithEvents panelFindSUS As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelTBsus control.
    '''</summary>
    Protected WithEvents panelTBsus As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''phReportSUS control.
    '''</summary>
    Protected WithEvents phReportSUS As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''panel5 control.
    '''</summary>
    Protected WithEvents panel5 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelViewReportSUS control.
    '''</summary>
    Protected WithEvents panelViewReportSUS As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''DropShadowExtender6 control.
    '''</summary>
    Protected WithEvents DropShadowExtender6 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''panelRequestReportSUS control.
    '''</summary>
    Protected WithEvents panelRequestReportSUS As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''DropShadowExtender7 control.
    '''</summary>
    Protected WithEvents DropShadowExtender7 As Global.AjaxControlToolkit.DropShadowExtender

    '''<summary>
    '''lblReportBGMAXheader control.
    '''</summary>
    Protected WithEvents lblReportBGMAXheader As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbCompanyBGMAX control.
    '''</summary>
    Protected WithEvents cmbCompanyBGMAX As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmbFilesBGMAX control.
    '''</summary>
    Protected WithEvents cmbFilesBGMAX As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cmdRemoveBGMAX control.
    '''</summary>
    Protected WithEvents cmdRemoveBGMAX As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''cmdDownloadReportBGMAX control.
    '''</summary>
    Protected WithEvents cmdDownloadReportBGMAX As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblReportHeaderBGMAX control.
    '''</summary>
    Protected WithEvents lblReportHeaderBGMAX As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblQuickSelectBGMAXname control.
    '''</summary>
    Protected WithEvents lblQuickSelectBGMAXname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cmbQuickSelectBGMAXname control.
    '''</summary>
    Protected WithEvents cmbQuickSelectBGMAXname As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtMasterFindBGMAX control.
    '''</summary>
    Protected WithEvents txtMasterFindBGMAX As Global.System.Web.UI.WebControls.TextBox

End Class
