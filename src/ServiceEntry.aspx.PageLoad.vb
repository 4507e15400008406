Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.SqlDataLayer


Partial Public Class NS_ServiceEntry
Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Returns True straight away when the Mod request value is "IP", with no menu lookup.
    ''' Otherwise it loads the user's "NS" menu rows and returns True only if one has CMENU_UNIQUEID
    ''' 'NONOUTLETSERVEDITABLE'. No menu rows, no match, or any exception all give False.
    ''' </summary>
    Private Function NonPresentOutletEntryEditable() As Boolean
        Dim objMenuBo As New MenuBLL()
        Dim dtMenuDetail As New DataTable()
        Try
            If Request("Mod") = "IP" Then
                Return (True)
            End If
            dtMenuDetail = objMenuBo.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "NS", "S", "")
            If dtMenuDetail.Rows.Count > 0 Then
                ' DataTable.Select returns an array of the matching rows, so a length above zero
                ' means the user holds that menu entry.
                Dim drMenus() As DataRow = dtMenuDetail.Select("CMENU_UNIQUEID='NONOUTLETSERVEDITABLE'", "")
                If drMenus.Length > 0 Then
                    Return (True)
                Else
                    Return (False)
                End If
            Else
                Return (False)
            End If
        Catch ex As Exception
            Dim objGen As New GenFunction
            objGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The exception is logged and the method answers False, so a failed lookup leaves the
            ' entry non-editable.
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Some steps run on every request: the close-button and date-box scripts, the decimal count,
    ''' the insurance grid and the tax settings. The IsPostBack block fills the page only on the
    ''' first load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGen As New GenFunction
        Dim objNursestationBO As New NurseStationBLL()
        Dim objHospdto As New Cylaza.Sysatro.CAS.Core.HospitalDto()
        Dim objHospitalBo As New HospitalBLL
        Dim objCriteria As New Criteria()
        Dim dtTaxSettings As New DataTable()

        ' CheckSession is called outside the Try, so anything it throws is not caught by the
        ' logging block below.
        objGen.CheckSession()
        Try

            ' In IP mode only the close button is hidden. In other modes the entry-date box stays
            ' hidden unless hdnChangedate is "Y", and the right-side close div is hidden.
            If Request("Mod") = "IP" Then
                objGen.RunScript(Me, "$('#CloseButton').hide(); ", True)
            Else
                If hdnChangedate.Value <> "Y" Then
                    objGen.RunScript(Me, "$('#txtEntDate').hide(); ", True)
                End If
                DivNewRightCloseButton.Style.Add("display", "none")
            End If
            ' Only the first hospital row is used. An empty result throws here, and the catch logs
            ' it, so the rest of the load is skipped.
            objHospdto = objHospitalBo.Retrieve(objCriteria)(0)
            ' decimalCount sets the digits used by FormatNumber for the listing totals and by
            ' Math.Round for the GST tax split when saving.
            decimalCount = Convert.ToDecimal(objHospdto.HospitalDecimal)
            hdndecimalcount.Value = decimalCount
            ' This runs on every request, so on the first load the insurance scheme is loaded
            ' twice, here and inside the IsPostBack block.
            GetInsuranceScheme() ' to load insrurannceGrid condition not added always load

            'gst from
            dtTaxSettings = objHospitalBo.GetTaxSettings(Session("HoCode").ToString().Trim())
            If dtTaxSettings.Rows.Count > 0 Then
                ' DBNull becomes "" so each hidden field always holds a string. SaveEntry runs the
                ' GST split only when hidMhcGst is "Y", and copies hidTaxOnNet into every
                ' multi-service row.
                hidMhcGst.Value = IIf(IsDBNull(dtTaxSettings.Rows(0).Item("MHC_GST")), "", dtTaxSettings.Rows(0).Item("MHC_GST"))
                hidTaxOnNet.Value = IIf(IsDBNull(dtTaxSettings.Rows(0).Item("MHC_TAXONNET")), "", dtTaxSettings.Rows(0).Item("MHC_TAXONNET"))
                hidGstIn.Value = IIf(IsDBNull(dtTaxSettings.Rows(0).Item("MHC_GSTIN")), "", dtTaxSettings.Rows(0).Item("MHC_GSTIN"))

            End If

            If Page.IsPostBack = False Then

                Dim objParamBo As New ParameterSettingsBLL()
                Dim dtParamData As New DataTable
                dtParamData = objParamBo.RetrieveparamData(Session("HoCode"))
                If dtParamData.Rows.Count > 0 Then
                    ' hdnChangedate is kept in a hidden field, so the srv_dateedit setting keeps
                    ' the date box visible on postbacks through the check at the top of this
                    ' method.
                    If dtParamData.Rows(0).Item("srv_dateedit").ToString() = "Y" Then
                        hdnChangedate.Value = "Y"
                        objGen.RunScript(Me, "$('#txtEntDate').show(); ", True)
                    End If

                End If
                hdnMH_Code.Value = Session("HoCode").ToString().Trim()
                GetInsuranceScheme()
                ' The table set-up, patient info, service history and service info are loaded in
                ' this order on the first load only.
                initializeRepeaterTable() 'Initializes a table for each row of service 
                LoadInPatientInfo()
                setServiceTableHistory()
                LoadServiceInfo()
                ' These lines reset the edit state. btnPermitEditable reads hdnEntryEditType, and
                ' SaveEntry uses the session outlet whenever hdnOuCode is blank.
                Session("val") = 0
                hdnSetEditable.Value = False
                hdnEntryEditType.Value = ""
                hdnOuCode.Value = ""

                objGen.RunScript(Me, "optionServiceDdListEvent();", False)

                Dim discdetl As New DataTable
                discdetl = objNursestationBO.GetDiscDetls()
                If discdetl.Rows.Count > 0 Then
                    ' Only the first discount-detail row sets whether authority and category are
                    ' mandatory.
                    hdnAuthorMand.Value = discdetl.Rows(0).Item("AuthorityMand").ToString
                    hdnCategMand.Value = discdetl.Rows(0).Item("CategoryMand").ToString

                End If

            Else
                ' Every postback sets hdnChangedval to "1". A successful multi-service save sets
                ' it back to "0".
                hdnChangedval.Value = "1"
            End If

            objGen.RunScript(Me, "keyCodeEnterFocusNext();", False)

            ' EditDelRights("") runs last, so its btSave visibility, based on the Add right,
            ' overrides any earlier setting.
            LoadSpecificRights()
            EditDelRights("")

        Catch ex As Exception
            objGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub


End Class
