Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System
Imports System.String
Imports System.Web.HttpContext
Imports Cylaza.Sysatro.CAS.Core.DTO
Imports System.Data

Partial Class NS_ServiceEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Loads the patient's saved entries twice with one DTO, equipment (Service_Equip "Y") then
    ''' multi-service ("N"). It binds them to the two listing repeaters and writes the totals into
    ''' their footers. Errors are logged and the method returns normally.
    ''' </summary>
    Public Sub setServiceTableHistory()
        Try
            Dim dtEquipServiceList As New DataTable
            Dim dtMultiServiceList As New DataTable
            Dim oServiceBLL As New ServiceEntryBLL()
            Dim oServiceDBO As New ServiceEntryDto
            Dim totalMultiServiceAmount As Double
            Dim totalEquipmentAmount As Double

            Dim totalMultiServiceTaxAmount As Double
            Dim dt_InPat As New DataTable

            ' The IpNo query value is required. If it is missing, ToString throws and the catch
            ' logs it.
            oServiceDBO.IP_No = Request.QueryString("IpNo").ToString
            oServiceDBO.OU_Code = Session("OutletCode")
            oServiceDBO.Service_Equip = "Y"
            dtEquipServiceList = oServiceBLL.ListAllServiceEntry(oServiceDBO, Request("Order"), Request("SchemeNameDisplay"), Me.hdnScCode.Value)

            ' The same DTO is reused, and only Service_Equip changes between the two calls.
            oServiceDBO.Service_Equip = "N"

            dtMultiServiceList = oServiceBLL.ListAllServiceEntry(oServiceDBO, Request("Order"), Request("SchemeNameDisplay"), Me.hdnScCode.Value)

            Dim objInPatientBLL As New InPatientBLL
            dt_InPat = objInPatientBLL.GetInPatientInfo(Request.QueryString("IpNo").ToString())

            ' HidCrLmtPntNo is later checked by SaveEntry to decide which credit-limit value goes
            ' to the insert. When the patient has no row, the field keeps its previous value.
            If dt_InPat.Rows.Count > 0 Then
                If Not IsDBNull(dt_InPat.Rows(0)("PTC_CRLIMITPTNO")) Then
                    Me.HidCrLmtPntNo.Value = dt_InPat.Rows(0)("PTC_CRLIMITPTNO")
                Else
                    Me.HidCrLmtPntNo.Value = ""
                End If
            End If

            ' DataBind must come before the footer lookups below, because binding creates the
            ' footer controls.
            Me.RptrEquipServiceListing.DataSource = dtEquipServiceList
            Me.RptrEquipServiceListing.DataBind()

            Me.RptrMultiServiceListing.DataSource = dtMultiServiceList
            Me.RptrMultiServiceListing.DataBind()

            Dim objGenfun As New GenFunction

            ' In IP mode, any saved entry of either kind switches the client to the new-entry
            ' view.
            If Request("Mod") = "IP" Then
                If dtEquipServiceList.Rows.Count > 0 Or dtMultiServiceList.Rows.Count > 0 Then
                    objGenfun.RunScript(Me, "DisplayNewEntryView(); ", True)
                End If
            End If

            If dtMultiServiceList.Rows.Count > 0 Then

                ' Appending "" turns a DBNull sum into "", which Val reads as 0. For example
                ' ServAmt values 1000.5 and 234 with decimalCount 2 show as "1234.50", with no
                ' digit grouping.
                totalMultiServiceAmount = Val(dtMultiServiceList.Compute("sum(ServAmt)", "") & "")
                totalMultiServiceTaxAmount = Val(dtMultiServiceList.Compute("sum(Tottax)", "") & "")
                ' The footer is the repeater's last child control, and its first child holds the
                ' total labels. This works only when the footer template exists.
                Dim footer As System.Web.UI.Control = RptrMultiServiceListing.Controls(RptrMultiServiceListing.Controls.Count - 1).Controls(0)
                Dim lblAmt As Label = DirectCast(footer.FindControl("lblTotalAmt"), Label)
                lblAmt.Text = FormatNumber(totalMultiServiceAmount, CInt(decimalCount), , False, False)
                Dim lblTaxAmt As Label = DirectCast(footer.FindControl("lblTotalTaxAmt"), Label)
                lblTaxAmt.Text = FormatNumber(totalMultiServiceTaxAmount, CInt(decimalCount), , False, False)
            End If

            ' The equipment footer shows only the amount total, with no tax total.
            If dtEquipServiceList.Rows.Count > 0 Then
                totalEquipmentAmount = Val(dtEquipServiceList.Compute("sum(ServAmt)", "") & "")
                Dim footer As System.Web.UI.Control = RptrEquipServiceListing.Controls(RptrEquipServiceListing.Controls.Count - 1).Controls(0)
                Dim lblAmt As Label = DirectCast(footer.FindControl("lblTotalAmt"), Label)
                lblAmt.Text = FormatNumber(totalEquipmentAmount, CInt(decimalCount), , False, False)
            End If

        Catch ex As Exception
            Dim objGenfun As New GenFunction
            objGenfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' HidServiceType 0 saves equipment rows and 1 saves multi-service rows. Each row of the entry
    ''' repeater becomes a DTO read from its hidden inputs, and rows already marked verified or
    ''' validated are skipped. The insert's "True" or "False" becomes a message, and any other text
    ''' is returned as it is. Any exception returns "Error While Save".
    ''' </summary>
    Public Function SaveEntry() As String
        Try
            Dim oServiceBLL As New ServiceEntryBLL()
            Dim objGenfun As New GenFunction
            Dim olstServiceDBO As New List(Of ServiceEntryDto)
            Dim strResult As String = ""
            Dim serviceId As String
            Dim sResValue As String

            'Saving Equipment
            If Me.HidServiceType.Value = 0 Then
                With RptrEquiptmentTable
                    For ph As Integer = 0 To RptrEquiptmentTable.Items.Count - 1
                        Dim oEquipDBO As New ServiceEntryDto


                        oEquipDBO.ScCode = Me.hdnScCode.Value

                        oEquipDBO.ServiceSlno = CType(.Items(ph).FindControl("hdnServiceSlno"), HtmlInputHidden).Value
                        oEquipDBO.ProcedureCode = CType(.Items(ph).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value
                        ' Equipment from and to dates are read as "dd/MM/yyyy H:mm", which is
                        ' 24-hour time.
                        objGenfun.ConvertToDate(CType(.Items(ph).FindControl("hidItemFromDate"), HtmlInputHidden).Value, oEquipDBO.ProcedureUsedFromDate, "dd/MM/yyyy H:mm")
                        objGenfun.ConvertToDate(CType(.Items(ph).FindControl("hidItemToDate"), HtmlInputHidden).Value, oEquipDBO.ProcedureUsedToDate, "dd/MM/yyyy H:mm")
                        oEquipDBO.ProcedureHour = CType(.Items(ph).FindControl("hidItemHrly"), HtmlInputHidden).Value

                        ' CType to Integer throws on an empty or non-numeric minimum hour, which
                        ' ends the whole save with "Error While Save".
                        oEquipDBO.ProcedureMinimumHour = CType(CType(.Items(ph).FindControl("hidItemMinHr"), HtmlInputHidden).Value, Integer)

                        oEquipDBO.DoctorCode = CType(.Items(ph).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value

                        oEquipDBO.EquipCode = CType(.Items(ph).FindControl("hdnequipslno"), HtmlInputHidden).Value
                        oEquipDBO.ServiceQty = Val(CType(.Items(ph).FindControl("hidItemQty"), HtmlInputHidden).Value)
                        oEquipDBO.ServiceRate = Convert.ToDouble(IIf(CType(.Items(ph).FindControl("hidItemRate"), HtmlInputHidden).Value = "", 0.0, CType(.Items(ph).FindControl("hidItemRate"), HtmlInputHidden).Value))
                        oEquipDBO.ServiceDiscPersnt = Convert.ToDouble(IIf(CType(.Items(ph).FindControl("hidDiscount"), HtmlInputHidden).Value = "", 0.0, CType(.Items(ph).FindControl("hidDiscount"), HtmlInputHidden).Value))


                        ' IP mode takes the date the user entered. Other modes take the server
                        ' date held in a hidden field.
                        If Request("Mod") = "IP" Then
                            objGenfun.ConvertToDate(Me.txtEntDate.Value, oEquipDBO.ServiceDate, "dd/MM/yyyy hh:mm:ss tt")
                        Else
                            objGenfun.ConvertToDate(Me.hdnServerDate.Value, oEquipDBO.ServiceDate, "dd/MM/yyyy hh:mm:ss tt")
                        End If
                        oEquipDBO.US_Code = CType(Session("UserCode"), String)
                        oEquipDBO.BD_Code = Me.hdnBedCode.Value
                        oEquipDBO.RC_Code = Me.hdnRcCode.Value
                        oEquipDBO.IP_No = Request.QueryString("IpNo").ToString
                        ' A non-blank hdnOuCode overrides the session outlet. Page_Load clears it
                        ' on the first load, and a successful multi-service save clears it too.
                        If Not String.IsNullOrEmpty(Me.hdnOuCode.Value.Trim()) Then
                            oEquipDBO.OU_Code = Me.hdnOuCode.Value
                        Else
                            oEquipDBO.OU_Code = Session("OutletCode")
                        End If
                        oEquipDBO.ServiceNo = Me.hdnSerialNo.Value
                        oEquipDBO.Service_Equip = "Y"
                        oEquipDBO.RECADDED = "NS_SERVICEENTRY"
                        ' RPC_Scheme keeps the raw flag. IsInsured is set only for "Y" and
                        ' otherwise keeps the DTO's default.
                        oEquipDBO.RPC_Scheme = CType(.Items(ph).FindControl("hidPatInsured"), HtmlInputHidden).Value
                        If CType(.Items(ph).FindControl("hidPatInsured"), HtmlInputHidden).Value = "Y" Then
                            oEquipDBO.IsInsured = True
                        End If
                        oEquipDBO.ServiceCancel = CType(.Items(ph).FindControl("hdnServCancel"), HtmlInputHidden).Value

                        oEquipDBO.MultiHospitalCode = Session("HoCode").ToString.Trim()

                        ' A non-empty package code marks the row as a package and carries its
                        ' package rate. Otherwise the package fields are "N", "" and "".
                        If Not CType(.Items(ph).FindControl("hidProPk"), HtmlInputHidden).Value = "" Then
                            oEquipDBO.svc_package = "Y"
                            oEquipDBO.svc_pkcode = CType(.Items(ph).FindControl("hidProPk"), HtmlInputHidden).Value
                            oEquipDBO.packageRate = CType(.Items(ph).FindControl("hidProPkRate"), HtmlInputHidden).Value
                        Else
                            oEquipDBO.svc_package = "N"
                            oEquipDBO.svc_pkcode = ""
                            oEquipDBO.packageRate = ""
                        End If


                        ' Rows whose hdnItemVerified is "Y" are left out, so only unverified rows
                        ' are inserted.
                        If Not CType(.Items(ph).FindControl("hdnItemVerified"), HtmlInputHidden).Value = "Y" Then
                            olstServiceDBO.Add(oEquipDBO)
                        End If


                    Next

                End With
                ' With no rows to insert, strResult stays "" and the method returns "".
                If olstServiceDBO.Count > 0 Then
                    ' The credit-limit value is passed only when the patient has one and the
                    ' credit-limit message has content. Otherwise "" is passed.
                    If Me.HidCrLmtPntNo.Value <> "" Then
                        If Me.CreditLimtMsg.InnerHtml <> "" Then
                            strResult = oServiceBLL.InsertEquipServiceEntry(olstServiceDBO, Me.HidCrLmtPntNo.Value)
                        Else
                            strResult = oServiceBLL.InsertEquipServiceEntry(olstServiceDBO, "")
                        End If
                    Else
                        strResult = oServiceBLL.InsertEquipServiceEntry(olstServiceDBO, "")
                    End If
                End If
                If strResult = "True" Then
                    sResValue = "Data Saved"
                ElseIf strResult = "False" Then
                    sResValue = "Error While Save"
                Else
                    sResValue = "" & strResult & ""
                End If
            ElseIf Me.HidServiceType.Value = 1 Then 'Saving Multi-Service
                With RptrMultiServiceTable
                    Dim taxSplit1 As Double
                    Dim taxSplit2 As Double
                    Dim taxSplitPer As Double, adjustedTax As Double, patientTax As Double
                    Dim patientTaxSplit1 As Double, patientTaxSplit2 As Double, customerTax As Double, customerTaxSplit1 As Double, customerTaxSplit2 As Double
                    For vI As Integer = 0 To RptrMultiServiceTable.Items.Count - 1

                        ' All tax working values are reset for each row. That way a row without
                        ' GST, or a failed step, never carries the previous row's split.
                        taxSplitPer = 0
                        patientTax = 0
                        patientTaxSplit1 = 0
                        patientTaxSplit2 = 0
                        customerTaxSplit1 = 0
                        customerTaxSplit2 = 0
                        taxSplit1 = 0
                        taxSplit2 = 0
                        adjustedTax = 0
                        customerTax = 0
                        Dim oServiceDBO As New ServiceEntryDto

                        oServiceDBO.ServiceSlno = CType(.Items(vI).FindControl("HidServiceSlno"), HtmlInputHidden).Value

                        oServiceDBO.ProcedureCode = CType(.Items(vI).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value

                        oServiceDBO.DoctorCode = CType(.Items(vI).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value

                        ' Unit, rate and discount have no empty-value fallback, so a blank value
                        ' throws and aborts the whole save. Concession and copay, by contrast,
                        ' default to "0".
                        oServiceDBO.ServiceQty = CType(CType(.Items(vI).FindControl("hidItemUnit"), HtmlInputHidden).Value, Double)

                        oServiceDBO.ServiceRate = Convert.ToDouble(CType(.Items(vI).FindControl("hidItemRate"), HtmlInputHidden).Value)

                        oServiceDBO.ServiceDiscPersnt = Convert.ToDouble(CType(.Items(vI).FindControl("hidItemDiscount"), HtmlInputHidden).Value)

                        oServiceDBO.ServiceConcession = Convert.ToDouble(IIf(CType(.Items(vI).FindControl("hidItemConcession"), HtmlInputHidden).Value = "", "0", CType(.Items(vI).FindControl("hidItemConcession"), HtmlInputHidden).Value))

                        oServiceDBO.IP_CoPayPercnt = Convert.ToDouble(IIf(CType(.Items(vI).FindControl("hidItemCopayPerc"), HtmlInputHidden).Value = "", "0", CType(.Items(vI).FindControl("hidItemCopayPerc"), HtmlInputHidden).Value))

                        oServiceDBO.IP_coPayamt = Convert.ToDouble(IIf(CType(.Items(vI).FindControl("hidItemCopay"), HtmlInputHidden).Value = "", "0", CType(.Items(vI).FindControl("hidItemCopay"), HtmlInputHidden).Value))

                        oServiceDBO.DA_Code = CType(.Items(vI).FindControl("hidItemAuthorityCode"), HtmlInputHidden).Value

                        oServiceDBO.DC_Code = CType(.Items(vI).FindControl("hdnItemDisCatCode"), HtmlInputHidden).Value

                        oServiceDBO.ServiceCancel = CType(.Items(vI).FindControl("hidServiceCancel"), HtmlInputHidden).Value

                        If Request("Mod") = "IP" Then
                            objGenfun.ConvertToDate(Me.txtEntDate.Value, oServiceDBO.ServiceDate, "dd/MM/yyyy hh:mm:ss tt")
                        Else
                            objGenfun.ConvertToDate(Me.hdnServerDate.Value, oServiceDBO.ServiceDate, "dd/MM/yyyy hh:mm:ss tt")
                        End If
                        oServiceDBO.US_Code = CType(Session("UserCode"), String)
                        oServiceDBO.BD_Code = Me.hdnBedCode.Value
                        oServiceDBO.RC_Code = Me.hdnRcCode.Value
                        oServiceDBO.IP_No = Request.QueryString("IpNo").ToString
                        oServiceDBO.INS_Slno = Me.hidins_slno.Value

                        If Not String.IsNullOrEmpty(Me.hdnOuCode.Value.Trim()) Then
                            oServiceDBO.OU_Code = Me.hdnOuCode.Value
                        Else
                            oServiceDBO.OU_Code = Session("OutletCode")
                        End If

                        oServiceDBO.ServiceNo = Me.hdnSerialNo.Value
                        oServiceDBO.Service_Equip = "N"
                        oServiceDBO.RECADDED = "NS_SERVICEENTRY"
                        oServiceDBO.RPC_Scheme = CType(.Items(vI).FindControl("hidProInsured"), HtmlInputHidden).Value

                        If CType(.Items(vI).FindControl("hidProInsured"), HtmlInputHidden).Value = "Y" Then
                            oServiceDBO.IsInsured = True
                        End If

                        oServiceDBO.MultiHospitalCode = Session("HoCode").ToString.Trim()

                        ' The previous amount is sent only for rows whose cancel flag is "A" and
                        ' whose serial number is not "NIL". Val turns non-numeric text into 0.
                        If (oServiceDBO.ServiceCancel) = "A" And oServiceDBO.ServiceSlno <> "NIL" Then
                            oServiceDBO.PreviousDiscAmount = CType(Val(CType(.Items(vI).FindControl("hdnPrevAmount"), HtmlInputHidden).Value), String)
                        End If

                        oServiceDBO.svn_taxcode = CType(.Items(vI).FindControl("hidTaxCode"), HtmlInputHidden).Value

                        oServiceDBO.svc_taxPer = Convert.ToDouble(CType(.Items(vI).FindControl("hidTaxPer"), HtmlInputHidden).Value)

                        oServiceDBO.svc_tot_tax = Convert.ToDouble(CType(.Items(vI).FindControl("taxPerAmount"), HtmlInputHidden).Value)

                        ' Patient and customer tax shares are kept as text here and converted to
                        ' numbers only inside the GST block.
                        oServiceDBO.tot_taxch = CType(.Items(vI).FindControl("hidPatPayTax"), HtmlInputHidden).Value

                        oServiceDBO.tot_taxcr = CType(.Items(vI).FindControl("hidCusPayTax"), HtmlInputHidden).Value

                        If Me.hidMhcGst.Value = "Y" Then
                            Dim th As Integer
                            Dim strlength As Integer
                            Dim fracValue As String
                            ' InStr gives the 1-based position of the decimal point in the tax
                            ' amount's text, and 0 when the amount has no fraction. strlength is
                            ' the number of digits after the point.
                            th = InStr(oServiceDBO.svc_tot_tax, ".")
                            strlength = oServiceDBO.svc_tot_tax.ToString.Length - oServiceDBO.svc_tot_tax.ToString.IndexOf(".") - 1

                            If th > 0 Then
                                fracValue = Mid(oServiceDBO.svc_tot_tax, th + 1)

                                ' When the fraction has two or three digits and its numeric value
                                ' is odd, one unit is added at the last place. For example 12.35
                                ' becomes 12.36 and 12.345 becomes 12.346. Amounts like 12.34,
                                ' 12.5 and those with four or more decimals stay the same.
                                If Microsoft.VisualBasic.Len(fracValue) > 1 And Val(fracValue) Mod 2 <> 0 Then
                                    If strlength = 2 Then
                                        adjustedTax = oServiceDBO.svc_tot_tax + 0.01
                                    ElseIf strlength = 3 Then
                                        adjustedTax = oServiceDBO.svc_tot_tax + 0.001
                                    Else
                                        adjustedTax = oServiceDBO.svc_tot_tax
                                    End If
                                Else
                                    adjustedTax = oServiceDBO.svc_tot_tax
                                End If
                                oServiceDBO.svc_tot_tax = adjustedTax
                            Else
                                adjustedTax = Val(oServiceDBO.svc_tot_tax)
                            End If

                            taxSplitPer = Convert.ToDouble(CType(.Items(vI).FindControl("hidTaxSplitPer"), HtmlInputHidden).Value)

                            ' taxSplitPer is the percent of the tax given to split 1, rounded to
                            ' decimalCount, and split 2 takes the remainder. For example 12.36 at
                            ' 50 percent with 2 decimals gives 6.18 and 6.18.
                            taxSplit1 = Math.Round((adjustedTax * taxSplitPer) / 100, CInt(decimalCount))

                            taxSplit2 = adjustedTax - taxSplit1

                            patientTax = Convert.ToDouble(oServiceDBO.tot_taxch)
                            customerTax = Convert.ToDouble(oServiceDBO.tot_taxcr)

                            ' The patient and customer tax shares use the same percent but are not
                            ' rounded, and are stored as plain number text.
                            patientTaxSplit1 = (patientTax * taxSplitPer) / 100

                            patientTaxSplit2 = patientTax - patientTaxSplit1

                            customerTaxSplit1 = (customerTax * taxSplitPer) / 100

                            customerTaxSplit2 = customerTax - customerTaxSplit1

                            ' These FormatNumber calls use the default digit grouping, unlike the
                            ' listing footers, which turn grouping off.
                            oServiceDBO.SVN_TAXSPLIT1 = FormatNumber(taxSplit1, CInt(decimalCount), , , )

                            oServiceDBO.SVN_TAXSPLIT2 = FormatNumber(taxSplit2, CInt(decimalCount), , , )

                            ' Stores the split's share of the tax rate. For example taxSplitPer 50
                            ' with svc_taxPer 18 gives 9.
                            oServiceDBO.SVN_TAXSPLITPER = taxSplitPer * oServiceDBO.svc_taxPer / 100

                            oServiceDBO.SVN_TAXSPLIT1CH = CType(patientTaxSplit1, String)

                            oServiceDBO.SVN_TAXSPLIT2CH = CType(patientTaxSplit2, String)

                            oServiceDBO.SVN_TAXSPLIT1CR = CType(customerTaxSplit1, String)
                            oServiceDBO.SVN_TAXSPLIT2CR = CType(customerTaxSplit2, String)
                        End If

                        ' hidTaxOnNet is refreshed from the tax settings on every page load, so
                        ' each row carries the current setting.
                        oServiceDBO.taxon_net = Me.hidTaxOnNet.Value

                        If Not CType(.Items(vI).FindControl("hidProPk"), HtmlInputHidden).Value = "" Then
                            oServiceDBO.svc_package = "Y"
                            oServiceDBO.svc_pkcode = CType(.Items(vI).FindControl("hidProPk"), HtmlInputHidden).Value
                            oServiceDBO.packageRate = CType(.Items(vI).FindControl("hidProPkRate"), HtmlInputHidden).Value
                        Else
                            oServiceDBO.svc_package = "N"
                            oServiceDBO.svc_pkcode = ""
                            oServiceDBO.packageRate = ""
                        End If
                        ' Rows whose hidItemvalidated is "Y" are not inserted.
                        If Not CType(.Items(vI).FindControl("hidItemvalidated"), HtmlInputHidden).Value = "Y" Then
                            olstServiceDBO.Add(oServiceDBO)
                        End If

                    Next
                End With
                If olstServiceDBO.Count > 0 Then
                    If Me.HidCrLmtPntNo.Value <> "" Then
                        If Me.CreditLimtMsg.InnerHtml <> "" Then
                            strResult = oServiceBLL.InsertMultiServiceEntry(olstServiceDBO, Me.HidCrLmtPntNo.Value)
                        Else
                            strResult = oServiceBLL.InsertMultiServiceEntry(olstServiceDBO, "")
                        End If
                    Else
                        strResult = oServiceBLL.InsertMultiServiceEntry(olstServiceDBO, "")
                    End If
                End If

                ' Only a successful multi-service save re-enables the button, clears the outlet
                ' override and resets the change flag. The equipment branch leaves these alone.
                If strResult = "True" Then
                    Me.btSave.Disabled = False
                    Me.hdnOuCode.Value = ""
                    Me.hdnChangedval.Value = "0"
                    sResValue = "Data Saved"
                ElseIf strResult = "False" Then
                    sResValue = "Error While Save"
                Else
                    sResValue = "" & strResult & ""
                End If
            Else
                ' For any other service type, nothing is saved. A new service number for the
                ' current financial year is pushed to the client, and "" is returned.
                Dim oSettingsBLL As New SettingsBLL

                serviceId = oServiceBLL.GetServiceId(oSettingsBLL.GetFinancialYear(Date.Now.Date))
                objGenfun.RunScript(Me, "SetServiceNo('" & serviceId & "');", False)
                objGenfun.RunScript(Me, "DisplayTableByPageState();", False)
                sResValue = strResult
            End If

            Return sResValue
        Catch ex As Exception
            Dim objGenfun As New GenFunction
            objGenfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return "Error While Save"
        End Try
    End Function
    'Show Message Popup
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sScript As String

        ' An empty message clears and hides the div. Otherwise the div shows the message and fades
        ' out after 4000 ms unless bAutoHide is False.
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide = True Then
                sScript = sScript & "$('#divMessage').delay(4000).fadeOut('slow');"
            End If
        End If
        ' The timestamp plus the next Rnd value forms the script key, so calls made within the
        ' same second still register as separate blocks.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(500)), sScript, True)
    End Sub
    Function validatePage() As Boolean
        Try
            Dim objGenfun As New GenFunction
            ' Fails only when both entry repeaters have no rows. It then warns the user, rebuilds
            ' the entry table and shows the multi-service table. An exception also returns False.
            If RptrEquiptmentTable.Items.Count <= 0 And RptrMultiServiceTable.Items.Count <= 0 Then
                objGenfun.RunScript(Me, "ShowError('Warning','Please Enter Data to save');", False)
                initializeRepeaterTable()
                RptrMultiServiceTable.Visible = True
                Return False
            End If
            Return True

        Catch ex As Exception
            Dim objGenfun As New GenFunction
            objGenfun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
End Class
