' Declares the server-side fields for an ASP.NET page: a script manager, hidden inputs, display
' divs, a date text box and a button, each declared Protected WithEvents so the page framework
' binds it to the markup control with the same ID and event handlers can attach through Handles
' clauses. The page implements IRequiresSessionState, so each request gets read-write session
' access. The only method shown is an empty constructor.
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.SqlDataLayer
Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.UI


Partial Class NS_ServiceEntry
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' Public Decimal field that holds zero until some code assigns it.
    ''' </summary>
    Public decimalCount As decimal
#Region "Auto Generated Declarations"
    ''' <summary>
    ''' ASP.NET allows only one ScriptManager per page, and partial-page and AJAX features on the
    ''' page depend on it.
    ''' </summary>
    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    ''' <summary>
    ''' Hidden inputs carry string values that the browser posts back with the form, so client
    ''' script and server code can exchange them across round trips; any number stored in one must
    ''' be parsed on the server.
    ''' </summary>
    Protected WithEvents hidIpcTaxReq As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidMhcGst As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidTaxOnNet As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidGstIn As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidTaxReq As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdndecimalcount As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnActionState As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnOuCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnEntryEditType As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSetEditable As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' A server-side input button raises ServerClick on postback, and that event is how WithEvents
    ''' handlers reach it.
    ''' </summary>
    Protected WithEvents btnPermitEditable As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnAuthorMand As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCategMand As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnChangedval As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnChangedate As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnEditRights As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivNewRightCloseButton As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_pId As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_PatientName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_DoctorName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_IpNo As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnInpatNo As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divLbl_AdmitDate As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_NursingStation As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_RoomType As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Room As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divLbl_BedNo As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_ServiceId As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdn_inscode As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' The entry date arrives as raw text in Value; the control itself does no date parsing or
    ''' validation.
    ''' </summary>
    Protected WithEvents txtEntDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents div_serverDate As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnIsInsured As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents HidServiceType As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnScCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnRcCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnBedCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSerialNo As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnMH_Code As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnRate_SpecRits As System.Web.UI.HtmlControls.HtmlInputHidden
#End Region

    ''' <summary>
    ''' Control fields are still Nothing here, because the framework assigns them only when it
    ''' builds the control tree after construction.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
