Imports System.Data
Imports System.Data.SqlClient
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Globalization
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web

Partial Class NS_ServiceEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the patient header for the inpatient number in the query string: admission date, a
    ''' sex/age text, ward, room, bed, doctor, scheme and rate codes, and package status. Codes are
    ''' also copied into hidden fields for client script and later postbacks. Only the first
    ''' returned row is read; with no rows, only the query-string ids and the server date are set.
    ''' Any exception is logged and swallowed, so the page still renders with whatever fields were
    ''' set before the failure.
    ''' </summary>
    Private Sub LoadInPatientInfo()
        Dim sexDesc As String
        Try
            Dim objBLL As New InPatientBLL()
            Dim dt As New DataTable()
            ' An invariant-culture format keeps the dd/MM/yyyy hh:mm:ss tt layout the same
            ' whatever the server locale, so client script reading this field always sees one
            ' pattern.
            hdnServerDate.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)

            ' Nothing is done here when Mod is IP. Otherwise the visible server date is refreshed
            ' only while hdnChangedate is not "Y", so a date the user has changed is not
            ' overwritten on postback.
            If Request("Mod") = "IP" Then
            ElseIf hdnChangedate.Value <> "Y" Then
                div_serverDate.InnerHtml = DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
            End If
            ' IpNo and Pt_No must be in the query string; if either is absent, ToString on Nothing
            ' throws and control goes straight to the catch block.
            dt = objBLL.GetInPatientInfo(Request.QueryString("IpNo").ToString())

            divLbl_pId.InnerText = Request.QueryString("Pt_No").ToString()
            divLbl_IpNo.InnerText = Request.QueryString("IpNo").ToString()
            hdnInpatNo.Value = Request.QueryString("IpNo").ToString()
            If dt.Rows.Count > 0 Then

                ' An empty value here means the patient has no credit-limit patient number;
                ' GetInsuranceScheme tests for that empty value before looking up a discount
                ' balance.
                If IsDBNull(dt.Rows(0)("PTC_CRLIMITPTNO")) = False Then
                    HidCrLmtPntNo.Value = dt.Rows(0)("PTC_CRLIMITPTNO")
                Else
                    HidCrLmtPntNo.Value = ""
                End If

                Dim gn As New GenFunction
                divLbl_AdmitDate.InnerText = gn.GetDateString(dt.Rows(0)("AdmitDate"), "dd/MM/yyyy hh:mm:ss tt")

                Dim sexAgeDesc As String = "<span>"

                ' M, F, T and O map to words; any other code, including an unexpected one, falls
                ' into "Other".
                Select Case dt.Rows(0)("Sex")
                    Case "M"
                        sexDesc = "Male"
                    Case "F"
                        sexDesc = "Female"
                    Case "T"
                        sexDesc = "Transgender"
                    Case "O"
                        sexDesc = "Other"
                    Case Else
                        sexDesc = "Other"
                End Select
                sexAgeDesc = sexDesc & "/"

                ' Each age part is appended only when it is non-null and above zero. For example,
                ' 2 years, 0 months and 5 days gives "Male/2Y 5D" before the closing tag.
                If Not IsDBNull(dt.Rows(0)("YearAge")) AndAlso dt.Rows(0)("YearAge") > 0 Then
                    sexAgeDesc += dt.Rows(0)("YearAge").ToString() + "Y "
                End If

                If Not IsDBNull(dt.Rows(0)("MonthAge")) AndAlso dt.Rows(0)("MonthAge") > 0 Then
                    sexAgeDesc += dt.Rows(0)("MonthAge").ToString() + "M "
                End If

                If Not IsDBNull(dt.Rows(0)("DayAge")) AndAlso dt.Rows(0)("DayAge") > 0 Then
                    sexAgeDesc += dt.Rows(0)("DayAge").ToString() + "D"
                End If

                sexAgeDesc += "</span>"

                If Not IsDBNull(dt.Rows(0)("PatientName")) Then
                    ' The name is HTML-encoded because it is written as InnerHtml next to markup;
                    ' the sex/age text is built only from fixed words and numbers.
                    divLbl_PatientName.InnerHtml = HttpUtility.HtmlEncode(dt.Rows(0)("PatientName").ToString()) & ",    " & sexAgeDesc
                Else
                    divLbl_PatientName.InnerHtml = ""
                End If

                divLbl_PatientName.InnerHtml = HttpUtility.HtmlEncode(dt.Rows(0)("PatientName").ToString()) & ",    " & sexAgeDesc
                divLbl_NursingStation.InnerText = dt.Rows(0)("NursingStation")
                divLbl_RoomType.InnerText = dt.Rows(0)("RoomType")
                ' The same tax flag goes into two hidden fields; hidTaxReq is read later by
                ' LoadSpecificRights to decide whether the tax value box may be enabled.
                hidTaxReq.Value = IIf(IsDBNull(dt.Rows(0)("IPC_TAXREQ")) = True, "", dt.Rows(0)("IPC_TAXREQ"))
                hidIpcTaxReq.Value = IIf(IsDBNull(dt.Rows(0)("IPC_TAXREQ")) = True, "", dt.Rows(0)("IPC_TAXREQ"))
                If Not IsDBNull(dt.Rows(0)("RMC_DESC")) Then
                    Dim roomDesc As String = dt.Rows(0)("RMC_DESC")
                    Div_Room.InnerText = roomDesc
                Else
                    Div_Room.InnerText = ""
                End If
                divLbl_BedNo.InnerText = dt.Rows(0)("BedNo")
                If Not IsDBNull(dt.Rows(0)("BedCode")) Then
                    hdnBedCode.Value = dt.Rows(0)("BedCode")
                Else
                    hdnBedCode.Value = ""
                End If


                div_DoctorName.InnerText = "Dr. " + dt.Rows(0)("DoctorName")

                ' The default entry date comes from SystemDate in the data row, not from the web
                ' server clock used for hdnServerDate.
                Dim servd As Date = dt.Rows(0)("SystemDate")
                txtEntDate.Value = servd.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)

                If Not IsDBNull(dt.Rows(0)("ScCode")) Then
                    hdnScCode.Value = dt.Rows(0)("ScCode").ToString()
                Else
                    hdnScCode.Value = ""
                End If
                If Not IsDBNull(dt.Rows(0)("RcCode")) Then
                    hdnRcCode.Value = dt.Rows(0)("RcCode").ToString()
                Else
                    hdnRcCode.Value = ""
                End If

                ' The package banner is shown only when Pkc_Status is "Y". A null status leaves
                ' PackageMsg and hdnPkCode as they were. The package code is stored only when the
                ' package description is non-null.
                If Not IsDBNull(dt.Rows(0)("Pkc_Status")) Then
                    If dt.Rows(0)("Pkc_Status") = "Y" Then
                        PackageMsg.Visible = True

                        If Not IsDBNull(dt.Rows(0)("PKC_DESC")) Then
                            divLbl_PackageName.InnerText = dt.Rows(0)("PKC_DESC")
                            hdnPkCode.Value = dt.Rows(0)("PK_CODE")
                        End If
                    Else
                        hdnPkCode.Value = ""
                        PackageMsg.Visible = False
                    End If
                End If
            End If


        Catch ex As Exception
            Dim gn As New GenFunction
            gn.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Sets the insurance display in three stages: scheme and insurer name from the scheme lookup,
    ''' then copay mode, identifiers and credit-limit figures from the insurance details lookup,
    ''' then the credit-limit or discount message. It reads HidCrLmtPntNo, so LoadInPatientInfo must
    ''' run first. Visibility is set both through server Visible properties and through registered
    ''' client scripts, so the two stay in step after partial updates.
    ''' </summary>
    Private Sub GetInsuranceScheme()
        Try
            Dim inBLL As New InPatientBLL()
            Dim dt As New DataTable()
            Dim gn As New GenFunction()
            ' chkinsu becomes 0 only when a scheme row exists but its InsurSlno is null; with no
            ' scheme rows it stays 1, and the Rows.Count = 0 test further down covers that case.
            Dim chkinsu As Integer = 1
            Dim insDto As New InsuranceDto()
            Dim insuranceBLL As New InsuranceBLL
            dt = inBLL.InsuranceScheme(Request.QueryString("IpNo").ToString(), "")

            ' A scheme row marks the patient insured and clears any credit-limit message, both on
            ' the server control and in the browser.
            If dt.Rows.Count <> 0 Then

                CreditLimtMsg.InnerHtml = ""
                CreditLimtMsg.Visible = False
                hdnIsInsured.Value = "Y"
                gn.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                If Not IsDBNull(dt.Rows(0)("SchemeDesc")) Then
                    divLbl_SchemeName.InnerText = "Scheme : " + dt.Rows(0)("SchemeDesc").ToString() + "   "
                End If

                If Not IsDBNull(dt.Rows(0)("InsurSlno")) Then
                    hdn_inscode.Value = dt.Rows(0)("InsurSlno").ToString()
                End If

                If Not IsDBNull(dt.Rows(0)("InsurSlno")) Then
                    hdn_inscode.Value = dt.Rows(0)("InsurSlno").ToString()
                    ' The insurer name is fetched by its serial number and HTML-encoded because it
                    ' is written as InnerHtml.
                    insDto = insuranceBLL.GetInsurancesByInsSlNo(dt.Rows(0)("InsurSlno").ToString())
                    If Not IsNothing(insDto.InsuranceName) Then
                        divLbl_InsuranceName.InnerHtml = "  Insurance : " + HttpUtility.HtmlEncode(insDto.InsuranceName.ToString())
                    End If
                End If
                If IsDBNull(dt.Rows(0)("InsurSlno")) Then
                    chkinsu = 0
                Else
                    chkinsu = 1
                End If
            Else
                hdnIsInsured.Value = "N"
            End If


            ' Copay values

            Dim objpatient As New IPIssuetoPatientsBLL()
            Dim dtpatient As DataTable

            dtpatient = objpatient.GetIsuranceDataDetails(Request.QueryString("IpNo").ToString())
            ' Rows(0) is read directly, so the details lookup is expected to return a row whenever
            ' it returns a table.
            If dtpatient IsNot Nothing Then

                ' A copay panel is chosen only when an insurance serial or scheme code is present.
                ' "N" shows the net block, "G" the gross block and "D" the discount-after-copay
                ' block, and each branch hides the other two. Any other flag leaves all three as
                ' rendered. Trim lets a padded " N" still match.
                If dtpatient.Rows(0)("INS_SLNO").ToString() <> "" Or dtpatient.Rows(0)("SC_CODE").ToString() <> "" Then
                    Dim CopayFlag As String = dtpatient.Rows(0)("IP_COPERBASEDON").ToString()
                    hidcopaybasedon.Value = dtpatient.Rows(0)("IP_COPERBASEDON").ToString()

                    If CopayFlag.Trim() = "N" Then
                        gn.RunScript(Me, "$('#DivCopayNet').show(); $('#DivCopayGross').hide();$('#DivDiscountAftCopay').hide();", True)
                    ElseIf CopayFlag.Trim() = "G" Then
                        gn.RunScript(Me, "$('#DivCopayGross').show(); $('#DivCopayNet').hide();$('#DivDiscountAftCopay').hide();", True)
                    ElseIf CopayFlag.Trim() = "D" Then
                        gn.RunScript(Me, "$('#DivDiscountAftCopay').show(); $('#DivCopayNet').hide();$('#DivCopayGross').hide();", True)
                    End If
                End If

                ' These hidden fields are refreshed whenever a details table exists, even when
                ' both INS_SLNO and SC_CODE are empty.
                hidCuCode.Value = dtpatient.Rows(0)("CU_CODE").ToString()
                hidScCode.Value = dtpatient.Rows(0)("SC_CODE").ToString()
                hidcopaybasedon.Value = dtpatient.Rows(0)("IP_COPERBASEDON").ToString()
                hidins_slno.Value = dtpatient.Rows(0)("INS_SLNO").ToString()
                hidCoparPer.Value = dtpatient.Rows(0)("PHIP_COPAYMENTPER").ToString()
                ''''''''''' Credit limit ''''''''''''

                Dim InBLLMsg As New NSPatientSearchBLL
                Dim dtMsg As New DataTable
                ' The limit is looked up by inpatient number together with the customer code
                ' stored just above, so hidCuCode must be set before this call.
                dtMsg = InBLLMsg.GetPatientCreditLimt(Request.QueryString("IpNo").ToString(), hidCuCode.Value)
                If dtMsg.Rows.Count > 0 Then

                    ' For example, a limit of 50000 with 12000 given shows "Insurance Maximum
                    ' Limit: 50000" and "Remaining: 38000". When nothing has been given yet, the
                    ' remaining label is left unchanged.
                    If dtMsg.Rows(0)("CREDIT_LIMIT") > 0 Then
                        lblCreditLimt.InnerText = "Insurance Maximum Limit: " & dtMsg.Rows(0)("CREDIT_LIMIT") & ""
                        If dtMsg.Rows(0)("CREDIT_GIVEN") > 0 Then
                            Dim RemainingCredit As Double
                            RemainingCredit = Convert.ToDouble(dtMsg.Rows(0)("CREDIT_LIMIT")) - Convert.ToDouble(dtMsg.Rows(0)("CREDIT_GIVEN"))
                            lblCreditLimtBal.InnerText = "Remaining: " & RemainingCredit & ""
                        End If
                    End If

                End If
                ' This call is reached only when a details table exists, after the hidden
                ' customer, scheme and copay fields above have been filled.
                CheckIPCreditLimit("")

            Else
                hidCuCode.Value = ""
                hidScCode.Value = ""
                hidcopaybasedon.Value = ""
                hidins_slno.Value = ""
                hidCoparPer.Value = ""
            End If
            ' No scheme row, or a scheme row without an insurer serial, is treated as uninsured
            ' for display. The scheme message is hidden and, when the patient has a credit-limit
            ' patient number, the available discount balance is shown instead.
            If dt.Rows.Count = 0 Or chkinsu = 0 Then
                SchemeMsg.Visible = False
                If HidCrLmtPntNo.Value <> "" Then

                    Dim InBLLMsg As New NSPatientSearchBLL
                    Dim discountBalance As String = ""
                    CreditLimtMsg.InnerHtml = ""
                    CreditLimtMsg.Visible = False
                    gn.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                    discountBalance = InBLLMsg.GetAvailableDIscountBalance(HidCrLmtPntNo.Value)
                    ' In VB a string compared with Nothing is treated as empty, so a Nothing,
                    ' empty or "0" balance hides the message. Any other text is written both to
                    ' the server control and, through script, to the browser element.
                    If discountBalance <> Nothing AndAlso discountBalance <> "0" Then
                        CreditLimtMsg.Visible = True
                        CreditLimtMsg.InnerHtml = ""
                        CreditLimtMsg.InnerHtml = discountBalance
                        gn.RunScript(Me, "$('#CreditLimtMsg').html('" + discountBalance + "');", False)
                    Else
                        CreditLimtMsg.InnerHtml = ""
                        CreditLimtMsg.Visible = False
                        gn.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                    End If
                End If
            Else
                ' When the patient is insured with an insurer serial, the credit-limit message is
                ' always cleared.
                CreditLimtMsg.InnerHtml = ""
                CreditLimtMsg.Visible = False
                gn.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
            End If
        Catch ex As Exception
            Dim gn As New GenFunction()
            gn.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Gets the financial year for today's date and asks ServiceEntryBLL for the service id within
    ''' that year. The id is shown on the page, kept in hdnSerialNo and passed to the client
    ''' function SetServiceNo. If either lookup fails, the error is logged and the id fields keep
    ''' their earlier values.
    ''' </summary>
    Sub LoadServiceInfo()

        Dim gn As New GenFunction

        Dim finYear As String = ""
        Dim serviceId As String

        Try
            Dim objBLL As New ServiceEntryBLL()
            Dim objBllcon As New SettingsBLL()

            finYear = objBllcon.GetFinancialYear(Date.Now.Date)
            serviceId = objBLL.GetServiceId(finYear)


            div_ServiceId.InnerText = serviceId
            hdnSerialNo.Value = serviceId
            gn.RunScript(Me, "SetServiceNo('" + serviceId + "');", False)
        Catch ex As Exception
            gn.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Binds both repeaters to empty tables whose column names match what the repeater templates
    ''' read, so the grids render with no rows. Columns added by name only are of type String.
    ''' SetDatePicker is registered after binding, so it runs against the freshly rendered markup.
    ''' </summary>
    Public Sub initializeRepeaterTable()
        Dim gn As New GenFunction()
        Try
            Dim equiptmentServiceTable As New DataTable
            Dim multiServiceTable As New DataTable
            equiptmentServiceTable.Columns.Add("Slno")
            equiptmentServiceTable.Columns.Add("ItemSlno")
            equiptmentServiceTable.Columns.Add("ServiceId")
            equiptmentServiceTable.Columns.Add("ServiceSlno")
            equiptmentServiceTable.Columns.Add("ProcedureCode")
            equiptmentServiceTable.Columns.Add("FromDate")
            equiptmentServiceTable.Columns.Add("ToDate")
            equiptmentServiceTable.Columns.Add("Qty")
            equiptmentServiceTable.Columns.Add("Doctor")
            equiptmentServiceTable.Columns.Add("DoctorCode")
            equiptmentServiceTable.Columns.Add("Equipment")
            equiptmentServiceTable.Columns.Add("Equipcode")
            equiptmentServiceTable.Columns.Add("Hrly")
            equiptmentServiceTable.Columns.Add("MinHr")
            equiptmentServiceTable.Columns.Add("HrlyRate")
            equiptmentServiceTable.Columns.Add("HrlyRateDisc")
            equiptmentServiceTable.Columns.Add("Insured")
            equiptmentServiceTable.Columns.Add("Cancel")
            equiptmentServiceTable.Columns.Add("ItemVerified")

            multiServiceTable.Columns.Add("Slno")
            multiServiceTable.Columns.Add("ItemSlno")
            multiServiceTable.Columns.Add("ServiceSlno")
            multiServiceTable.Columns.Add("Procedure")
            multiServiceTable.Columns.Add("ProcedureCode")
            multiServiceTable.Columns.Add("Doctor")
            multiServiceTable.Columns.Add("DoctorCode")

            multiServiceTable.Columns.Add("Unit")
            multiServiceTable.Columns.Add("Rate")
            multiServiceTable.Columns.Add("Discount")
            multiServiceTable.Columns.Add("Concession")
            multiServiceTable.Columns.Add("Amount")
            multiServiceTable.Columns.Add("Co%")
            multiServiceTable.Columns.Add("Copay")
            multiServiceTable.Columns.Add("authority")
            multiServiceTable.Columns.Add("authorityCode")
            multiServiceTable.Columns.Add("Insured")
            multiServiceTable.Columns.Add("pk")
            multiServiceTable.Columns.Add("ServiceCancel")
            multiServiceTable.Columns.Add("ItemValidated")


            RptrEquiptmentTable.DataSource = equiptmentServiceTable
            RptrEquiptmentTable.DataBind()

            RptrMultiServiceTable.DataSource = multiServiceTable
            RptrMultiServiceTable.DataBind()


            gn.RunScript(Me, "SetDatePicker();", False)
        Catch ex As Exception
            gn.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' First disables every rate, discount, concession, copay, copay percent, scheme checkbox and
    ''' tax input and sets the three rights flags to "N". It then re-enables each group whose unique
    ''' id appears in the user's menu data. The disabling script is registered first and each script
    ''' is wrapped in a document-ready handler, so the enabling scripts run after it. Returns True
    ''' on success and False after logging a failure.
    ''' </summary>
    Private Function LoadSpecificRights() As Boolean
        Dim objBLL As New MenuBLL
        Dim dtflg As New DataTable
        Try

            RunScript("$('#RptrMultiServiceTable_txtTaxVal,#RptrMultiServiceTable_txtRate,#RptrMultiServiceTable_txtDiscount,#RptrMultiServiceTable_txtConcession,#RptrMultiServiceTable_txtCoPay,#RptrMultiServiceTable_txtCoPerc,#RptrMultiServiceTable_chkbox_optscheme').attr('disabled', 'disabled');", True)
            hdnRate_SpecRits.Value = "N"
            hdnDiscSpecRight.Value = "N"
            hdnCopaySpecRight.Value = "N"
            ' Menu rights are looked up by the session's HoCode, UserCode and UserName for module
            ' "NS"; the server-side flags set here let postback code enforce the same rights as
            ' the disabled boxes.
            dtflg = objBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "NS", "S", "")
            If dtflg.Rows.Count > 0 Then


                For Each drr As DataRow In dtflg.Select()
                    If Not IsDBNull(drr("CMENU_UNIQUEID")) Then
                        If drr("CMENU_UNIQUEID") = "SERVICERATE" Then

                            RunScript("$('#RptrMultiServiceTable_txtRate').removeAttr('disabled');", True)
                            hdnRate_SpecRits.Value = "Y"
                        ElseIf drr("CMENU_UNIQUEID") = "SERVICEDISC" Then
                            RunScript("$('#RptrMultiServiceTable_txtDiscount,#RptrMultiServiceTable_txtConcession').removeAttr('disabled');", True)
                            hdnDiscSpecRight.Value = "Y"
                        ElseIf drr("CMENU_UNIQUEID") = "SERVICECOPAY" Then
                            RunScript("$('#RptrMultiServiceTable_txtCoPay').removeAttr('disabled');", True)
                            RunScript("$('#RptrMultiServiceTable_txtCoPerc').removeAttr('disabled');", True)
                            RunScript("$('#RptrMultiServiceTable_chkbox_optscheme').removeAttr('disabled');", True)
                            hdnCopaySpecRight.Value = "Y"
                        End If
                        ' TAXCHANGE is tested apart from the ElseIf chain above. The tax box is
                        ' enabled only when hidTaxReq is "Y" (set by LoadInPatientInfo) and
                        ' hidMhcGst is "Y" or "V".
                        If drr("CMENU_UNIQUEID") = "TAXCHANGE" Then
                            If hidTaxReq.Value = "Y" AndAlso (hidMhcGst.Value = "Y" Or hidMhcGst.Value = "V") Then
                                RunScript("$('#RptrMultiServiceTable_txtTaxVal').removeAttr('disabled');", True)
                            End If
                        End If
                    End If
                Next

            End If
            Return True
        Catch ex As Exception
            Dim gn As New GenFunction()
            gn.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' With addScriptTag the script is wrapped in a jQuery document-ready handler. The key joins a
    ''' second-resolution timestamp with a random number, so calls within the same second get
    ''' different keys unless the random values coincide; ScriptManager ignores a second block
    ''' registered with the same type and key. The final True makes ScriptManager add the script
    ''' tags itself.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag = True Then Script = "$(document).ready(function() {   " & Script & "});"
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

End Class
