Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class NS_ServiceEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the commands of the editable multi-service table. The repeater keeps no data source
    ''' between postbacks, so AddRow and DeleteRow rebuild a string-column DataTable from each
    ''' item's hidden fields, change it and rebind. EditRow copies one item into the footer's
    ''' inputs, and ClearTxt resets the footer. The footer, reached as the repeater's last control,
    ''' is the only entry form; its hidFootItemSlno decides whether AddRow updates an existing row
    ''' or appends one. Deleted rows stay marked 'C', and their amounts accumulate in Session("val")
    ''' until a save resets it.
    ''' </summary>
    Protected Sub RptrMultiServiceTable_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptrMultiServiceTable.ItemCommand
        Dim dtFinal As DataTable
        Dim drow As DataRow
        Dim dbtotal As Double = 0
        Dim dbamount As Double = 0
        Dim dbpat_tax_amount As Double = 0
        Dim dbcus_tax_amount As Double = 0
        Dim dbtot_tax_amount As Double = 0
        Dim dbcopay As Double = 0
        Dim dbline_tax_amount As Double = 0
        Dim dbcopay_percent As Double = 0
        Dim dblAmt As Double = 0
        Dim introw As Integer = 0
        Dim dbSlno As Integer = 0

        Try

            ' The counters are zeroed again inside the Try. dtFinal starts empty on every postback
            ' and is only filled by the AddRow and DeleteRow branches.
            dblAmt = 0
            dbtotal = 0
            dbline_tax_amount = 0
            dbcopay = 0
            dbpat_tax_amount = 0
            dbcus_tax_amount = 0
            dbtot_tax_amount = 0
            dtFinal = New DataTable
            introw = 0
            dbSlno = 0
            Dim objgen As GenFunction = New GenFunction
            ' The admission lookup object is used only when EditRow or DeleteRow meets a row
            ' marked verified while blocking after verification is on.
            Dim objIP As Cylaza.Sysatro.CAS.Domain.IPConsultBLL = New Cylaza.Sysatro.CAS.Domain.IPConsultBLL
            Dim dtAdmission As DataTable = New DataTable


            ' These columns must match the set built when the listing loads an entry. Co% and
            ' Copay sit in a different order there, which does not matter because rows are filled
            ' and bound by name. Each rebuild loop below copies every column from one hidden field
            ' per item, so a new column needs its own hidden field and a copy line in both loops.
            dtFinal.Columns.Add("Slno")
            dtFinal.Columns.Add("ItemSlno")
            dtFinal.Columns.Add("ServiceNo")
            dtFinal.Columns.Add("ServiceSlno")
            dtFinal.Columns.Add("Procedure")
            dtFinal.Columns.Add("ProcedureCode")
            dtFinal.Columns.Add("Doctor")
            dtFinal.Columns.Add("DoctorCode")
            dtFinal.Columns.Add("Unit")
            dtFinal.Columns.Add("preQty")
            dtFinal.Columns.Add("Rate")
            dtFinal.Columns.Add("Discount")
            dtFinal.Columns.Add("Concession")
            dtFinal.Columns.Add("Amount")
            dtFinal.Columns.Add("Insured")
            dtFinal.Columns.Add("pk")
            dtFinal.Columns.Add("pkRate")
            dtFinal.Columns.Add("Co%")
            dtFinal.Columns.Add("Copay")
            dtFinal.Columns.Add("authority")
            dtFinal.Columns.Add("authorityCode")
            dtFinal.Columns.Add("category")
            dtFinal.Columns.Add("categCode")
            dtFinal.Columns.Add("ServiceCancel")
            dtFinal.Columns.Add("ItemValidated")
            dtFinal.Columns.Add("PrevDiscAmount")
            dtFinal.Columns.Add("ProcRateEdit")

            dtFinal.Columns.Add("TaxDesc")
            dtFinal.Columns.Add("TaxPerValue")
            dtFinal.Columns.Add("TaxPerAmount")
            dtFinal.Columns.Add("PatPayTax")
            dtFinal.Columns.Add("CusPayTax")
            dtFinal.Columns.Add("TaxCode")
            dtFinal.Columns.Add("TaxSplit")
            dtFinal.Columns.Add("Svc_Restaurantserialno")
            ' These scripts are registered before the command runs. Many validation branches leave
            ' through Exit Sub and never reach the matching calls after the Select.
            objgen.RunScript(Me, "SetDatePicker();")
            objgen.RunScript(Me, "DisplayTableByPageState();", False)
            ' The footer rate box starts disabled on each command. Below, only the blank-rate
            ' warning, and EditRow for a rate-editable item with the rate right, enable it again.
            RunScript("$('#RptrMultiServiceTable_txtRate').attr('disabled','true');", True)
            If Request("Mod") = "IP" Then
                objgen.RunScript(Me, "$('#CloseButton').hide(); ")
            End If


            ' Command names not listed here fall through, running only the scripts registered
            ' before and after the Select.
            Select Case e.CommandName

                Case "AddRow"

                    ' The footer item is the repeater's last child control, and its first child is
                    ' the container FindControl searches. This lookup requires the footer template
                    ' to be rendered.
                    Dim footerValidated As Control = RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0)
                    ' A blank procedure code means no procedure was picked from the list, and the
                    ' warning exits before any row work. If a positive discount was typed, the
                    ' authority and category boxes are re-enabled and marked mandatory per
                    ' hdnAuthorMand and hdnCategMand, so the footer still matches the discount
                    ' after the postback.
                    If CType(footerValidated.FindControl("hdnFooterMultiProcCode"), HtmlInputHidden).Value = "" Then
                        objgen.RunScript(Me, "ShowError('Warning','Procedure Name cannot be blank');")
                        CType(footerValidated.FindControl("txtMultiprocedureList"), HtmlInputText).Focus()

                        If Not CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim = "" Then ' check whether the discount amount is 0 or not
                            ' The trimmed text converts implicitly to Double, so a non-numeric
                            ' discount raises and is logged by the Catch.
                            Dim DisPer As Double = CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim
                            If DisPer > 0 Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');", True)
                                If hdnAuthorMand.Value = "Y" Then
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');", True)
                                End If
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');", True)
                                If hdnCategMand.Value = "Y" Then
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');")
                                End If
                            End If
                        End If

                        Exit Sub
                    Else
                        ' A procedure that passed the check sets the scheme checkbox from the
                        ' footer's insured flag: checked for 'Y', otherwise unchecked and
                        ' disabled.
                        If CType(footerValidated.FindControl("hdnInsured"), HtmlInputHidden).Value = "Y" Then
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_chkbox_optscheme').attr('checked', true);")
                        Else
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_chkbox_optscheme').attr('disabled', 'disabled');")
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_chkbox_optscheme').attr('checked', false);")
                        End If
                    End If

                    ' A doctor must also be picked from the list. The same restoration of the
                    ' discount fields is repeated before the exit.
                    If CType(footerValidated.FindControl("hdnDocCodeOnMulti"), HtmlInputHidden).Value = "" Then
                        objgen.RunScript(Me, "ShowError('Warning','Doctor Name cannot be blank');")
                        CType(footerValidated.FindControl("txtDocName2"), HtmlInputText).Focus()

                        If Not CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim = "" Then
                            ' Same implicit numeric conversion of the discount text as in the
                            ' procedure check.
                            Dim DisPer As Double = CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim
                            If DisPer > 0 Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');", True)
                                If hdnAuthorMand.Value = "Y" Then
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');", True)
                                End If
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');", True)
                                If hdnCategMand.Value = "Y" Then
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');")
                                End If
                            End If
                        End If

                        Exit Sub
                    End If


                    ' With no authority text, a positive discount needs an authority only when
                    ' hdnAuthorMand is 'Y', and a blank discount passes. The comparison with 0
                    ' converts the text to a number, so non-numeric text raises.
                    If CType(footerValidated.FindControl("txtDiscountAuth"), HtmlInputText).Value.Trim <> "" Then
                    Else
                        If CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim = "" Then

                        ElseIf CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim > 0 And hdnAuthorMand.Value = "Y" Then
                            objgen.RunScript(Me, "ShowError('Warning','Discount authority cannot be blank');")

                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');")
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');", True)
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');", True)
                            If hdnCategMand.Value = "Y" Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');")
                            End If
                            CType(footerValidated.FindControl("txtDiscountAuth"), HtmlInputText).Focus()

                            Exit Sub
                        End If

                    End If

                    ' Text typed in the authority box with no code in hdnDiscAuthCode was not
                    ' chosen from the list. It is rejected whether or not the authority is
                    ' mandatory.
                    If CType(footerValidated.FindControl("hdnDiscAuthCode"), HtmlInputHidden).Value = "" Then
                        If CType(footerValidated.FindControl("txtDiscountAuth"), HtmlInputText).Value.Trim <> "" Then
                            objgen.RunScript(Me, "ShowError('Warning','Select valid discount authority');")
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');")
                            If hdnAuthorMand.Value = "Y" Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');")
                            End If
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');", True)
                            If hdnCategMand.Value = "Y" Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');")
                            End If
                            CType(footerValidated.FindControl("txtDiscountAuth"), HtmlInputText).Focus()

                            Exit Sub
                        End If

                    End If

                    ' The discount category follows the same rule, governed by hdnCategMand
                    ' instead of hdnAuthorMand.
                    If CType(footerValidated.FindControl("txtDisCategory"), HtmlInputText).Value.Trim <> "" Then
                    Else
                        If CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim = "" Then

                        ElseIf CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value.Trim > 0 And hdnCategMand.Value = "Y" Then

                            objgen.RunScript(Me, "ShowError('Warning','Discount category cannot be blank');")
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');")
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');")
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');")
                            If hdnAuthorMand.Value = "Y" Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');")
                            End If

                            CType(footerValidated.FindControl("txtDisCategory"), HtmlInputText).Focus()

                            Exit Sub
                        End If

                    End If


                    ' A category typed without a matching code in hdnDisCategCode is rejected,
                    ' like the authority check above, regardless of the mandatory flag.
                    If CType(footerValidated.FindControl("hdnDisCategCode"), HtmlInputHidden).Value = "" Then
                        If CType(footerValidated.FindControl("txtDisCategory"), HtmlInputText).Value.Trim <> "" Then
                            objgen.RunScript(Me, "ShowError('Warning','Select valid discount category');")
                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');")
                            If hdnCategMand.Value = "Y" Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');")
                            End If

                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');")
                            If hdnAuthorMand.Value = "Y" Then
                                objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');")
                            End If

                            CType(footerValidated.FindControl("txtDisCategory"), HtmlInputText).Focus()

                            Exit Sub
                        End If


                    End If

                    If String.IsNullOrEmpty(CType(footerValidated.FindControl("txtUnit"), HtmlInputText).Value) Then
                        objgen.RunScript(Me, "ShowError('Warning','Invalid Unit Entry');")
                        CType(footerValidated.FindControl("txtUnit"), HtmlInputText).Focus()
                        Exit Sub
                    Else
                        If Convert.ToDouble(CType(footerValidated.FindControl("txtUnit"), HtmlInputText).Value) = 0 Then
                            objgen.RunScript(Me, "ShowError('Warning','Invalid Unit Entry');")
                            CType(footerValidated.FindControl("txtUnit"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End If
                    ' Val reads leading digits only, so blank or non-numeric rate text counts as 0
                    ' and is rejected. The rate box is re-enabled so the user can correct it
                    ' despite the disable script registered earlier.
                    If CType(footerValidated.FindControl("txtRate"), HtmlInputText).Value.Trim = "" Or Val(CType(footerValidated.FindControl("txtRate"), HtmlInputText).Value.Trim) = 0 Then
                        objgen.RunScript(Me, "ShowError('Warning','Rate must be greater than zero');")
                        CType(footerValidated.FindControl("txtRate"), HtmlInputText).Focus()
                        RunScript("$('#RptrMultiServiceTable_txtRate').removeAttr('disabled');", True)
                        Exit Sub
                    End If

                    If CType(footerValidated.FindControl("txtCoPay"), HtmlInputText).Value.Trim.Length = 0 Then
                        CType(footerValidated.FindControl("txtCoPay"), HtmlInputText).Value = 0
                    End If

                    If Convert.ToDouble(CType(footerValidated.FindControl("txtCoPay"), HtmlInputText).Value) < 0 Then
                        objgen.RunScript(Me, "ShowError('Warning','CoPay cannot be less than Zero');")
                        CType(footerValidated.FindControl("txtCoPay"), HtmlInputText).Focus()

                        Exit Sub
                    End If

                    ' Discount is a percentage capped at 100. Val makes a blank discount 0, so it
                    ' passes.
                    If Val(CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Value) > 100 Then
                        objgen.RunScript(Me, "ShowError('Warning','Discount % should not exceed 100');")
                        CType(footerValidated.FindControl("txtDiscount"), HtmlInputText).Focus()

                        Exit Sub
                    End If

                    If Convert.ToDouble(CType(footerValidated.FindControl("txtAmount"), HtmlInputText).Value) < 0 Then
                        objgen.RunScript(Me, "ShowError('Warning','Amount cannot be less than Zero ');")
                        Exit Sub
                    End If

                    With RptrMultiServiceTable

                        ' Rebuilds every current item into dtFinal from its hidden fields. Slno is
                        ' renumbered 1..n while ItemSlno keeps the stored value. dbSlno ends up
                        ' holding the last item's ItemSlno, from which a new row's ItemSlno is
                        ' derived.
                        dtFinal.Clear()
                        For intItem As Integer = 0 To (RptrMultiServiceTable.Items.Count - 1)

                            drow = dtFinal.NewRow
                            introw += 1
                            drow("Slno") = introw
                            drow("ItemSlno") = CType(.Items(intItem).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            drow("ServiceNo") = CType(.Items(intItem).FindControl("HidServiceNo"), HtmlInputHidden).Value
                            drow("ServiceSlno") = CType(.Items(intItem).FindControl("hidServiceSlno"), HtmlInputHidden).Value
                            drow("Procedure") = CType(.Items(intItem).FindControl("hidItemProcedureName"), HtmlInputHidden).Value
                            drow("ProcedureCode") = CType(.Items(intItem).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value
                            drow("Doctor") = CType(.Items(intItem).FindControl("hidItemDoctorName"), HtmlInputHidden).Value
                            drow("DoctorCode") = CType(.Items(intItem).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value
                            drow("Unit") = CType(.Items(intItem).FindControl("hidItemUnit"), HtmlInputHidden).Value
                            ' preQty and PrevDiscAmount carry forward the item's hidden previous
                            ' quantity and previous discount amount unchanged. The listing load
                            ' sets them from the stored line.
                            drow("preQty") = CType(.Items(intItem).FindControl("hdnPrevQty"), HtmlInputHidden).Value
                            drow("Rate") = CType(.Items(intItem).FindControl("hidItemRate"), HtmlInputHidden).Value
                            drow("Discount") = CType(.Items(intItem).FindControl("hidItemDiscount"), HtmlInputHidden).Value
                            drow("Concession") = CType(.Items(intItem).FindControl("hidItemConcession"), HtmlInputHidden).Value
                            drow("PrevDiscAmount") = CType(.Items(intItem).FindControl("hdnPrevAmount"), HtmlInputHidden).Value
                            ' Amount and Co% are re-formatted to decimalCount places without
                            ' grouping. The other numeric columns are copied as the hidden fields
                            ' hold them.
                            drow("Amount") = FormatNumber(CType(.Items(intItem).FindControl("hidItemAmount"), HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            drow("Co%") = FormatNumber(CType(.Items(intItem).FindControl("hidCoPerc"), HtmlInputHidden).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                            drow("Copay") = CType(.Items(intItem).FindControl("hidItemCopay"), HtmlInputHidden).Value
                            ' Authority and category survive only for items whose discount is
                            ' positive; otherwise they are blanked in the rebuilt row.
                            If Val(CType(.Items(intItem).FindControl("hidItemDiscount"), HtmlInputHidden).Value) > 0 Then
                                drow("authority") = CType(.Items(intItem).FindControl("hidItemAuthority"), HtmlInputHidden).Value
                                drow("authorityCode") = CType(.Items(intItem).FindControl("hidItemAuthorityCode"), HtmlInputHidden).Value
                                drow("categCode") = CType(.Items(intItem).FindControl("hdnItemDisCatCode"), HtmlInputHidden).Value
                                drow("category") = CType(.Items(intItem).FindControl("hdnItemDisCategory"), HtmlInputHidden).Value
                            Else
                                drow("authority") = ""
                                drow("authorityCode") = ""
                                drow("categCode") = ""
                                drow("category") = ""
                            End If
                            drow("Insured") = CType(.Items(intItem).FindControl("hidProInsured"), HtmlInputHidden).Value
                            drow("pk") = CType(.Items(intItem).FindControl("hidProPk"), HtmlInputHidden).Value
                            drow("pkRate") = CType(.Items(intItem).FindControl("hidProPkRate"), HtmlInputHidden).Value
                            drow("ServiceCancel") = CType(.Items(intItem).FindControl("hidServiceCancel"), HtmlInputHidden).Value
                            ' ItemValidated is carried over as stored, so a verified row stays
                            ' protected after another row is added.
                            drow("ItemValidated") = CType(.Items(intItem).FindControl("hidItemvalidated"), HtmlInputHidden).Value
                            drow("ProcRateEdit") = CType(.Items(intItem).FindControl("hdnItmRateEdit"), HtmlInputHidden).Value
                            drow("TaxDesc") = CType(.Items(intItem).FindControl("hdnTaxDesc"), HtmlInputHidden).Value
                            drow("TaxPerValue") = CType(.Items(intItem).FindControl("hdnTaxPer"), HtmlInputHidden).Value
                            drow("TaxPerAmount") = CType(.Items(intItem).FindControl("hdnTaxAmount"), HtmlInputHidden).Value
                            drow("PatPayTax") = CType(.Items(intItem).FindControl("hidPatPayTax"), HtmlInputHidden).Value
                            drow("CusPayTax") = CType(.Items(intItem).FindControl("hidCusPayTax"), HtmlInputHidden).Value
                            drow("TaxCode") = CType(.Items(intItem).FindControl("hidTaxCode"), HtmlInputHidden).Value
                            drow("TaxSplit") = CType(.Items(intItem).FindControl("hidTaxSplitPer"), HtmlInputHidden).Value
                            drow("Svc_Restaurantserialno") = CType(.Items(intItem).FindControl("hidResSerialno"), HtmlInputHidden).Value

                            ' The ItemSlno text converts implicitly to Integer. With items
                            ' numbered 1, 2 and 3, dbSlno ends at 3, and an appended row becomes
                            ' ItemSlno 4.
                            dbSlno = drow("ItemSlno")
                            dtFinal.Rows.Add(drow)
                        Next
                        Dim footerControl As Control = RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0)

                        ' A footer ItemSlno that matches a rebuilt row, as set by EditRow, selects
                        ' that row to be overwritten in place. Otherwise a new row is made, unless
                        ' a row not marked 'C' already has the same procedure code. Rows cancelled
                        ' by DeleteRow do not count, so a deleted procedure can be added again.
                        If dtFinal.Select("ItemSlno='" & CType(footerControl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count <> 0 Then
                            drow = dtFinal.Select("ItemSlno='" & CType(footerControl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                        Else
                            If dtFinal.Select("ProcedureCode='" & CType(footerControl.FindControl("hdnFooterMultiProcCode"), HtmlInputHidden).Value & "' And ServiceCancel<>'C'").Count = 0 Then ' to avoid duplicate entry
                                drow = dtFinal.NewRow
                                introw += 1
                                drow("SlNo") = introw
                                drow("ItemSlno") = dbSlno + 1
                            Else
                                ' A duplicate procedure warns, restores the discount fields,
                                ' focuses the procedure box and exits without rebinding, so the
                                ' table keeps its current items.
                                objgen.RunScript(Me, "ShowError('Warning','Procedure Already added');")
                                If Not CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value.Trim = "" Then
                                    ' Same implicit numeric conversion of the discount text as in
                                    ' the earlier checks.
                                    Dim DisPer As Double = CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value.Trim
                                    If DisPer > 0 Then
                                        objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');", True)
                                        If hdnAuthorMand.Value = "Y" Then
                                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');", True)
                                        End If
                                        objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');", True)
                                        If hdnCategMand.Value = "Y" Then
                                            objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');")
                                        End If
                                    End If
                                End If
                                CType(footerControl.FindControl("txtMultiprocedureList"), HtmlInputText).Focus()
                                Exit Sub
                            End If

                        End If

                        ' Footer values overwrite the chosen row, whether it was just created or
                        ' is an existing row being edited.
                        drow("ServiceNo") = CType(footerControl.FindControl("hidFooterServiceNo"), HtmlInputHidden).Value
                        drow("ServiceSlno") = CType(footerControl.FindControl("hdnFooterServiceSlno"), HtmlInputHidden).Value
                        drow("Procedure") = CType(footerControl.FindControl("txtMultiprocedureList"), HtmlInputText).Value
                        drow("ProcedureCode") = CType(footerControl.FindControl("hdnFooterMultiProcCode"), HtmlInputHidden).Value
                        drow("Doctor") = CType(footerControl.FindControl("txtDocName2"), HtmlInputText).Value
                        drow("DoctorCode") = CType(footerControl.FindControl("hdnDocCodeOnMulti"), HtmlInputHidden).Value
                        drow("Unit") = CType(footerControl.FindControl("txtUnit"), HtmlInputText).Value
                        ' Previous quantity, tax code and tax split come from the footer's hidden
                        ' fields, which EditRow fills from the item being edited.
                        drow("preQty") = CType(footerControl.FindControl("hdnFooterPrevQty"), HtmlInputHidden).Value
                        drow("TaxCode") = CType(footerControl.FindControl("hidTaxCode"), HtmlInputHidden).Value
                        drow("TaxSplit") = CType(footerControl.FindControl("hidTaxSplitPer"), HtmlInputHidden).Value
                        ' The restaurant serial is blanked for each row written from the footer,
                        ' edited rows included.
                        drow("Svc_Restaurantserialno") = ""

                        ' Rate and concession are formatted from the footer text, so a blank
                        ' concession raises. The discount goes through Val, so a blank discount
                        ' becomes 0.00.
                        drow("Rate") = FormatNumber(CType(footerControl.FindControl("txtRate"), HtmlInputText).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                        drow("Discount") = FormatNumber(Val(CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value), Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                        drow("Concession") = FormatNumber(CType(footerControl.FindControl("txtConcession"), HtmlInputText).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)

                        ' Line tax comes from the hidden tax amount, not the visible box. ClearTxt
                        ' sets it to 0.00, and EditRow copies it from the item.
                        dbline_tax_amount = Convert.ToDouble(CType(footerControl.FindControl("hdntaxAmount"), HtmlInputHidden).Value)

                        ' When hidMhcGst is 'Y', a tax amount whose decimal digits form an odd
                        ' number more than one digit long is raised by one unit of its last digit.
                        ' So 12.35 becomes 12.36 and 12.345 becomes 12.346. A single decimal digit
                        ' is left alone (12.5 stays), and four or more digits get 0.1 added. The
                        ' digits come from the Double's string form in the current culture.
                        If hidMhcGst.Value = "Y" Then

                            Dim Inst As Integer = InStr(dbline_tax_amount, ".")
                            Dim Count As Integer = dbline_tax_amount.ToString.Length - dbline_tax_amount.ToString.IndexOf(".") - 1

                            If Inst > 0 Then

                                Dim strdivvalue As String = Mid(dbline_tax_amount, Inst + 1)
                                If (Len(strdivvalue) > 1) And Val(strdivvalue) Mod 2 <> 0 Then


                                    If Count = 2 Then
                                        dbline_tax_amount = dbline_tax_amount + 0.01
                                    ElseIf Count = 3 Then
                                        dbline_tax_amount = dbline_tax_amount + 0.001
                                    Else
                                        dbline_tax_amount = dbline_tax_amount + 0.1
                                    End If

                                End If

                            End If


                        End If

                        ' Copay percent is read from the visible box; a blank value raises here.
                        dbcopay_percent = Convert.ToDouble(CType(footerControl.FindControl("txtCoPerc"), HtmlInputText).Value)
                        Dim str_insured As String = CType(footerControl.FindControl("hdnInsured"), HtmlInputHidden).Value

                        ' Insured lines split the tax by copay percent. The patient share is tax
                        ' times percent over 100, rounded to decimalCount places through Decimal
                        ' with Math.Round's default to-even rule at a midpoint. Uninsured lines
                        ' put the whole tax on the patient. With a tax of 18.00 and a copay of 10,
                        ' the patient pays 1.80.
                        If str_insured = "Y" Then
                            dbtotal = (dbline_tax_amount * dbcopay_percent) / 100
                            dbpat_tax_amount = Convert.ToDouble(System.Math.Round(Convert.ToDecimal(dbtotal), Convert.ToInt32(decimalCount)))
                        Else

                            dbpat_tax_amount = dbline_tax_amount
                        End If


                        ' The customer share is whatever tax the patient share leaves: with 18.00
                        ' tax and a 1.80 patient share it is 16.20.
                        dbcus_tax_amount = dbline_tax_amount - dbpat_tax_amount
                        drow("Amount") = FormatNumber(CType(footerControl.FindControl("txtAmount"), HtmlInputText).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                        drow("Copay") = FormatNumber(CType(footerControl.FindControl("txtCoPay"), HtmlInputText).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                        drow("Co%") = FormatNumber(CType(footerControl.FindControl("txtCoPerc"), HtmlInputText).Value, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)

                        ' Authority and category are kept only when their text is filled in and
                        ' the discount is positive. And evaluates both sides, so the discount text
                        ' is converted even when the first test fails.
                        If CType(footerControl.FindControl("txtDiscountAuth"), HtmlInputText).Value <> "" And Val(CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value) > 0 Then
                            drow("authority") = CType(footerControl.FindControl("txtDiscountAuth"), HtmlInputText).Value
                            drow("authorityCode") = CType(footerControl.FindControl("hdnDiscAuthCode"), HtmlInputHidden).Value
                        Else
                            drow("authority") = ""
                            drow("authorityCode") = ""
                        End If
                        If CType(footerControl.FindControl("txtDisCategory"), HtmlInputText).Value <> "" And Val(CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value) > 0 Then
                            drow("category") = CType(footerControl.FindControl("txtDisCategory"), HtmlInputText).Value
                            drow("categCode") = CType(footerControl.FindControl("hdnDisCategCode"), HtmlInputHidden).Value
                        Else
                            drow("category") = ""
                            drow("categCode") = ""
                        End If

                        ' The cancel flag comes from the footer: EditRow copies the item's flag,
                        ' and ClearTxt sets 'I'.
                        drow("ServiceCancel") = CType(footerControl.FindControl("hdnFooterCancel"), HtmlInputHidden).Value
                        drow("Insured") = CType(footerControl.FindControl("hdnInsured"), HtmlInputHidden).Value
                        drow("pk") = CType(footerControl.FindControl("hdnPK"), HtmlInputHidden).Value
                        drow("pkRate") = CType(footerControl.FindControl("hdnPKRate"), HtmlInputHidden).Value
                        ' Rows written from the footer are stored as not validated. EditRow and
                        ' DeleteRow therefore do not block them until ItemValidated is computed
                        ' again on a later load of the entry.
                        drow("ItemValidated") = "N"
                        drow("ProcRateEdit") = CType(footerControl.FindControl("hdnRateEdit"), HtmlInputHidden).Value

                        drow("TaxDesc") = CType(footerControl.FindControl("hdnTaxVal"), HtmlInputHidden).Value
                        drow("TaxPerValue") = CType(footerControl.FindControl("hdnTaxAmntVal"), HtmlInputHidden).Value
                        drow("TaxPerAmount") = CType(footerControl.FindControl("hdntaxAmount"), HtmlInputHidden).Value
                        ' The patient and customer tax shares computed above are stored as
                        ' unformatted Double text.
                        drow("PatPayTax") = dbpat_tax_amount
                        drow("CusPayTax") = dbcus_tax_amount

                        ' A new row's procedure code was checked at the start of the branch, so it
                        ' is added. An edited row already sits in dtFinal with the footer's code
                        ' just written to it. Unless it is marked 'C', the filter finds it and the
                        ' add is skipped; its changes are already in place.
                        If dtFinal.Select("ProcedureCode='" & CType(footerControl.FindControl("hdnFooterMultiProcCode"), HtmlInputHidden).Value & "' And ServiceCancel<>'C'").Count = 0 Then ' to avoid duplicate entry
                            dtFinal.Rows.Add(drow)

                        End If
                        ' Binding recreates every item and the footer, so the footer boxes come
                        ' back from the template rather than keeping the values just typed.
                        dtFinal.AcceptChanges()

                        .DataSource = dtFinal
                        .DataBind()

                        RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0).FindControl("txtMultiprocedureList").Focus()
                        For intItem As Integer = 0 To (RptrMultiServiceTable.Items.Count - 1)
                            dblAmt += Convert.ToDouble(CType(.Items(intItem).FindControl("hdnProAmount"), HtmlInputHidden).Value)
                            dbcopay += Convert.ToDouble(CType(.Items(intItem).FindControl("hdnCopayAmt"), HtmlInputHidden).Value)
                            dbtot_tax_amount += Convert.ToDouble(CType(.Items(intItem).FindControl("taxPerAmount"), HtmlInputHidden).Value)
                        Next

                    End With

                    Dim footerControl1 As Control = RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0)
                    ' Totals go into the new footer created by the rebind, formatted to
                    ' decimalCount places without grouping.
                    CType(footerControl1.FindControl("txtTotalAmount"), HtmlInputText).Value = FormatNumber(dblAmt, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(footerControl1.FindControl("txtCopayTotalAmt"), HtmlInputText).Value = FormatNumber(dbcopay, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)
                    CType(footerControl1.FindControl("txtTaxTotalAmount"), HtmlInputText).Value = FormatNumber(dbtot_tax_amount, Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False)

                    ' hdnServEdit is set to '1' only by EditRow; AddRow, DeleteRow and ClearTxt
                    ' reset it to '0'.
                    objgen.RunScript(Me, "$('#hdnServEdit').val('0');")
                    ' DateInitialize receives the admission date text shown on the page.
                    RunScript("DateInitialize('" + divLbl_AdmitDate.InnerText + "');", False)

                ' EditRow does not rebuild or rebind the table. dtFinal is cleared and left empty,
                ' and only the footer is filled from the item whose hidItemSlno equals the
                ' CommandArgument.
                Case "EditRow"
                    With RptrMultiServiceTable

                        dtFinal.Clear()
                        For intItem As Integer = 0 To (RptrMultiServiceTable.Items.Count - 1)
                            If e.CommandArgument = CType(.Items(intItem).FindControl("hidItemSlno"), HtmlInputHidden).Value Then

                                Dim objNurseParam As New NurseStationDto()
                                Dim objNurseStationBLL As New NurseStationBLL
                                objNurseParam = objNurseStationBLL.GetNurseParam(Session("OutletCode"))
                                ' With blocking after verification on, an item marked 'Y' cannot
                                ' be edited, and the message shows the verified-upto time in
                                ' invariant culture. If the admission has no such date, the method
                                ' still exits, without a message. The lookup reads Rows(0), so the
                                ' admission query must return at least one row.
                                If objNurseParam.BlockBillAfterverify = True Then
                                    If CType(RptrMultiServiceTable.Items(intItem).FindControl("hidItemvalidated"), HtmlInputHidden).Value = "Y" Then
                                        Dim verifiedUpTo As Date
                                        dtAdmission = objIP.Get_IPAdmissDetails(Request("IPNo").ToString)
                                        If IsDBNull(dtAdmission.Rows(0)("IPD_VERIFIEDUPTO")) = False Then
                                            verifiedUpTo = CDate(dtAdmission.Rows(0)("IPD_VERIFIEDUPTO"))
                                            ShowMessage("Cannot edit the entry. Bill verification done upto " + verifiedUpTo.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) + "", True)
                                        End If
                                        Exit Sub
                                    End If
                                End If

                                Dim footerControl As Control = RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0)

                                ' Copying the item's ItemSlno into hidFootItemSlno is what makes
                                ' the next AddRow overwrite this row instead of appending a new
                                ' one.
                                CType(footerControl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidFooterServiceNo"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("HidServiceNo"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnFooterServiceSlno"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("HidServiceSlno"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtMultiprocedureList"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemProcedureName"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnFooterMultiProcCode"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtDocName2"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemDoctorName"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnDocCodeOnMulti"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value
                                ' A missing doctor only warns here; the rest of the item is still
                                ' loaded, and AddRow enforces the rule on saving the row.
                                If CType(footerControl.FindControl("hdnDocCodeOnMulti"), HtmlInputHidden).Value = "" Then
                                    objgen.RunScript(Me, "ShowError('Warning','Doctor Name cannot be blank');")
                                    CType(footerControl.FindControl("txtDocName2"), HtmlInputText).Focus()
                                End If
                                CType(footerControl.FindControl("txtUnit"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemUnit"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnFooterPrevQty"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hdnPrevQty"), HtmlInputHidden).Value
                                ' Tax values go into both the visible boxes and the hidden fields,
                                ' because AddRow reads the hidden ones: hdnTaxVal, hdnTaxAmntVal
                                ' and hdntaxAmount.
                                CType(footerControl.FindControl("txtTaxVal"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hdnTaxDesc"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnTaxVal"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hdnTaxDesc"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("taxAmountVal"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hdnTaxPer"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnTaxAmntVal"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hdnTaxPer"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("taxAmount"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hdnTaxAmount"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdntaxAmount"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hdnTaxAmount"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidTaxCode"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidTaxCode"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidTaxSplitPer"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidTaxSplitPer"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnPK"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidProPk"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnPKRate"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidProPkRate"), HtmlInputHidden).Value

                                ' A package item shows its package rate in the rate box, and a
                                ' non-package item shows its own rate. hdnFooterMultiRate gets the
                                ' same value.
                                If CType(footerControl.FindControl("hdnPK"), HtmlInputHidden).Value = "" Then
                                    CType(footerControl.FindControl("txtRate"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemRate"), HtmlInputHidden).Value
                                    CType(footerControl.FindControl("hdnFooterMultiRate"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidItemRate"), HtmlInputHidden).Value
                                Else
                                    CType(footerControl.FindControl("txtRate"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidProPkRate"), HtmlInputHidden).Value
                                    CType(footerControl.FindControl("hdnFooterMultiRate"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidProPkRate"), HtmlInputHidden).Value
                                End If

                                CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemDiscount"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnFooterMultiDiscount"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidItemDiscount"), HtmlInputHidden).Value

                                ' A positive discount restores the authority and category values
                                ' and enables their boxes, marked mandatory per the flags. A zero
                                ' or blank discount clears them and disables the boxes. The
                                ' comparison with 0 converts the text to a number.
                                If CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value <> "" AndAlso CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value > 0 Then
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeAttr('disabled', 'disabled');", True)
                                    If hdnAuthorMand.Value = "Y" Then
                                        objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').addClass('Mandatory');", True)
                                    End If
                                    CType(footerControl.FindControl("txtDiscountAuth"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemAuthority"), HtmlInputHidden).Value
                                    CType(footerControl.FindControl("hdnDiscAuthCode"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidItemAuthorityCode"), HtmlInputHidden).Value

                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeAttr('disabled', 'disabled');", True)
                                    If hdnCategMand.Value = "Y" Then
                                        objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').addClass('Mandatory');", True)
                                    End If
                                    CType(footerControl.FindControl("txtDisCategory"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hdnItemDisCategory"), HtmlInputHidden).Value
                                    CType(footerControl.FindControl("hdnDisCategCode"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hdnItemDisCatCode"), HtmlInputHidden).Value
                                Else
                                    CType(footerControl.FindControl("txtDiscountAuth"), HtmlInputText).Value = ""
                                    CType(footerControl.FindControl("hdnDiscAuthCode"), HtmlInputHidden).Value = ""
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').attr('disabled', 'disabled');", True)
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDiscountAuth').removeClass('Mandatory');", True)


                                    CType(footerControl.FindControl("txtDisCategory"), HtmlInputText).Value = ""
                                    CType(footerControl.FindControl("hdnDisCategCode"), HtmlInputHidden).Value = ""
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').attr('disabled', 'disabled');", True)
                                    objgen.RunScript(Me, "$('#RptrMultiServiceTable_txtDisCategory').removeClass('Mandatory');", True)
                                End If
                                CType(footerControl.FindControl("txtConcession"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemConcession"), HtmlInputHidden).Value
                                ' Val turns a blank amount into 0 before it lands in the box.
                                CType(footerControl.FindControl("txtAmount"), HtmlInputText).Value = Val(CType(.Items(intItem).FindControl("hidItemAmount"), HtmlInputHidden).Value)
                                CType(footerControl.FindControl("txtCoPay"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidItemCopay"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtCoPerc"), HtmlInputText).Value = CType(.Items(intItem).FindControl("hidCoPerc"), HtmlInputHidden).Value

                                CType(footerControl.FindControl("hdnInsured"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidProInsured"), HtmlInputHidden).Value

                                ' Insured items tick the scheme box, while others untick and
                                ' disable it. The package box mirrors whether the item has a
                                ' package code.
                                If CType(.Items(intItem).FindControl("hidProInsured"), HtmlInputHidden).Value = "Y" Then
                                    CType(footerControl.FindControl("chkbox_optscheme"), HtmlInputCheckBox).Checked = True
                                Else
                                    CType(footerControl.FindControl("chkbox_optscheme"), HtmlInputCheckBox).Disabled = True
                                    CType(footerControl.FindControl("chkbox_optscheme"), HtmlInputCheckBox).Checked = False
                                End If

                                If CType(.Items(intItem).FindControl("hidProPk"), HtmlInputHidden).Value <> "" Then
                                    CType(footerControl.FindControl("chkbox_optpk"), HtmlInputCheckBox).Checked = True
                                Else
                                    CType(footerControl.FindControl("chkbox_optpk"), HtmlInputCheckBox).Checked = False
                                End If

                                ' Whatever the insured flag, a copay equal to zero formatted to
                                ' decimalCount places ('0.00' with two places) runs CoPayDisable.
                                ' The test compares strings, so an unformatted '0' does not match.
                                If CType(.Items(intItem).FindControl("hidProInsured"), HtmlInputHidden).Value <> "Y" Then ' for the change in patient Tax restrict Pos to Co-pay disable
                                    If CType(.Items(intItem).FindControl("hidItemCopay"), HtmlInputHidden).Value = FormatNumber("0", Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False) Then
                                        objgen.RunScript(Me, "CoPayDisable();")
                                    End If
                                Else
                                    If CType(.Items(intItem).FindControl("hidItemCopay"), HtmlInputHidden).Value = FormatNumber("0", Convert.ToInt32(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.False) Then
                                        objgen.RunScript(Me, "CoPayDisable();")
                                    End If

                                End If

                                CType(footerControl.FindControl("hdnFooterCancel"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hidServiceCancel"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hdnRateEdit"), HtmlInputHidden).Value = CType(.Items(intItem).FindControl("hdnItmRateEdit"), HtmlInputHidden).Value
                                ' The rate box is enabled only when the item allows rate editing
                                ' and hdnRate_SpecRits is 'Y'; otherwise it stays disabled.
                                If CType(.Items(intItem).FindControl("hdnItmRateEdit"), HtmlInputHidden).Value = "Y" Then
                                    If hdnRate_SpecRits.Value = "Y" Then

                                        RunScript("$('#RptrMultiServiceTable_txtRate').removeAttr('disabled');", True)

                                    Else
                                        RunScript("$('#RptrMultiServiceTable_txtRate').attr('disabled',true);", True)
                                    End If
                                Else
                                    RunScript("$('#RptrMultiServiceTable_txtRate').attr('disabled',true);", True)

                                End If

                                ' The copay amount and percent boxes follow hdnCopaySpecRight
                                ' alone, whatever the item's insured flag.
                                If hdnCopaySpecRight.Value = "Y" Then
                                    RunScript("$('#RptrMultiServiceTable_txtCoPay').removeAttr('disabled');", True)

                                    RunScript("$('#RptrMultiServiceTable_txtCoPerc').removeAttr('disabled');", True)
                                Else
                                    RunScript("$('#RptrMultiServiceTable_txtCoPay').attr('disabled', 'disabled');", True)

                                    RunScript("$('#RptrMultiServiceTable_txtCoPerc').attr('disabled', 'disabled');", True)
                                End If

                            End If

                        Next
                    End With
                    objgen.RunScript(Me, "$('#hdnServEdit').val('1');")
                ' Rebuilds dtFinal from every item as AddRow does, but copies Amount and Co% as
                ' stored and keeps authority and category whatever the discount.
                Case "DeleteRow"
                    RunScript("DateInitialize('" + divLbl_AdmitDate.InnerText + "');", False)

                    With RptrMultiServiceTable
                        dtFinal.Clear()
                        For intItem As Integer = 0 To (RptrMultiServiceTable.Items.Count - 1)

                            drow = dtFinal.NewRow
                            introw += 1
                            drow("Slno") = introw
                            drow("ItemSlno") = CType(.Items(intItem).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            drow("ServiceNo") = CType(.Items(intItem).FindControl("HidServiceNo"), HtmlInputHidden).Value
                            drow("ServiceSlno") = CType(.Items(intItem).FindControl("HidServiceSlno"), HtmlInputHidden).Value
                            drow("Procedure") = CType(.Items(intItem).FindControl("hidItemProcedureName"), HtmlInputHidden).Value
                            drow("ProcedureCode") = CType(.Items(intItem).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value
                            drow("Doctor") = CType(.Items(intItem).FindControl("hidItemDoctorName"), HtmlInputHidden).Value
                            drow("DoctorCode") = CType(.Items(intItem).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value
                            drow("Unit") = CType(.Items(intItem).FindControl("hidItemUnit"), HtmlInputHidden).Value
                            drow("preQty") = CType(.Items(intItem).FindControl("hdnPrevQty"), HtmlInputHidden).Value
                            drow("Rate") = CType(.Items(intItem).FindControl("hidItemRate"), HtmlInputHidden).Value
                            drow("Discount") = CType(.Items(intItem).FindControl("hidItemDiscount"), HtmlInputHidden).Value
                            drow("Concession") = CType(.Items(intItem).FindControl("hidItemConcession"), HtmlInputHidden).Value
                            drow("PrevDiscAmount") = CType(.Items(intItem).FindControl("hdnPrevAmount"), HtmlInputHidden).Value
                            drow("Amount") = CType(.Items(intItem).FindControl("hidItemAmount"), HtmlInputHidden).Value
                            drow("Copay") = CType(.Items(intItem).FindControl("hidItemCopay"), HtmlInputHidden).Value
                            drow("authority") = CType(.Items(intItem).FindControl("hidItemAuthority"), HtmlInputHidden).Value
                            drow("authorityCode") = CType(.Items(intItem).FindControl("hidItemAuthorityCode"), HtmlInputHidden).Value
                            drow("category") = CType(.Items(intItem).FindControl("hdnItemDisCategory"), HtmlInputHidden).Value
                            drow("categCode") = CType(.Items(intItem).FindControl("hdnItemDisCatCode"), HtmlInputHidden).Value
                            drow("Co%") = CType(.Items(intItem).FindControl("hidCoPerc"), HtmlInputHidden).Value
                            drow("Insured") = CType(.Items(intItem).FindControl("hidProInsured"), HtmlInputHidden).Value
                            drow("pk") = CType(.Items(intItem).FindControl("hidProPk"), HtmlInputHidden).Value
                            drow("pkRate") = CType(.Items(intItem).FindControl("hidProPkRate"), HtmlInputHidden).Value
                            drow("ServiceCancel") = CType(.Items(intItem).FindControl("hidServiceCancel"), HtmlInputHidden).Value
                            drow("ItemValidated") = CType(.Items(intItem).FindControl("hidItemvalidated"), HtmlInputHidden).Value
                            drow("ProcRateEdit") = CType(.Items(intItem).FindControl("hdnItmRateEdit"), HtmlInputHidden).Value
                            drow("TaxDesc") = CType(.Items(intItem).FindControl("hdnTaxDesc"), HtmlInputHidden).Value
                            drow("TaxPerValue") = CType(.Items(intItem).FindControl("hdnTaxPer"), HtmlInputHidden).Value
                            drow("TaxPerAmount") = CType(.Items(intItem).FindControl("hdnTaxAmount"), HtmlInputHidden).Value
                            drow("PatPayTax") = CType(.Items(intItem).FindControl("hidPatPayTax"), HtmlInputHidden).Value
                            drow("CusPayTax") = CType(.Items(intItem).FindControl("hidCusPayTax"), HtmlInputHidden).Value
                            drow("TaxCode") = CType(.Items(intItem).FindControl("hidTaxCode"), HtmlInputHidden).Value
                            drow("TaxSplit") = CType(.Items(intItem).FindControl("hidTaxSplitPer"), HtmlInputHidden).Value
                            drow("Svc_Restaurantserialno") = CType(.Items(intItem).FindControl("hidResSerialno"), HtmlInputHidden).Value

                            dbSlno = drow("ItemSlno")
                            dtFinal.Rows.Add(drow)
                        Next

                        ' The row to delete is found by ItemSlno. If none matches, drow is Nothing
                        ' and the next access raises into the Catch.
                        drow = dtFinal.Select("ItemSlno='" & e.CommandArgument.ToString & "'").FirstOrDefault

                        Dim objNurseParam As New NurseStationDto()
                        Dim objNurseStationBLL As New NurseStationBLL
                        objNurseParam = objNurseStationBLL.GetNurseParam(Session("OutletCode"))
                        ' Deletion is soft: the row stays in dtFinal marked 'C', with Amount,
                        ' Copay and TaxPerAmount set to 0. With blocking after verification on, a
                        ' row marked 'Y' is refused instead, with the verified-upto time.
                        If objNurseParam.BlockBillAfterverify = True Then
                            If drow("ItemValidated") = "Y" Then
                                Dim verifiedUpTo As Date
                                dtAdmission = objIP.Get_IPAdmissDetails(Request("IPNo").ToString)
                                If IsDBNull(dtAdmission.Rows(0)("IPD_VERIFIEDUPTO")) = False Then
                                    verifiedUpTo = CDate(dtAdmission.Rows(0)("IPD_VERIFIEDUPTO"))
                                    ShowMessage("Cannot delete the entry. Bill verification done upto " + verifiedUpTo.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) + "", True)
                                End If
                                Exit Sub
                            Else
                                drow("ServiceCancel") = "C"
                                drow("Amount") = "0"
                                drow("Copay") = "0"
                                drow("TaxPerAmount") = "0"
                            End If
                        Else
                            drow("ServiceCancel") = "C"
                            drow("Amount") = "0"
                            drow("Copay") = "0"
                            drow("TaxPerAmount") = "0"
                        End If

                        ' Binding now shows the zeroed row. The block below then reads that row's
                        ' bound item to work out the deleted amount.
                        dtFinal.AcceptChanges()
                        .DataSource = dtFinal

                        .DataBind()
                        Dim totalAfterDelete As Double = 0
                        With RptrMultiServiceTable
                            ' The row is fetched again and its ServiceCancel is set to 'C' just
                            ' before the test, so the test passes. Its Amount is replaced by
                            ' hidItemAmount of the bound item at index ItemSlno - 1. That relies
                            ' on ItemSlno equalling position plus one, as the 1..n numbering from
                            ' the listing load and AddRow keeps it.
                            drow = dtFinal.Select("ItemSlno='" & e.CommandArgument.ToString & "'").FirstOrDefault
                            drow("ServiceCancel") = "C"
                            If drow("ServiceCancel") = "C" Then
                                Dim slno1 As Integer = drow("ItemSlno")
                                drow("Amount") = CType(.Items(slno1 - 1).FindControl("hidItemAmount"), HtmlInputHidden).Value
                            End If
                            dbamount += drow("Amount")
                            ' The amount is added to Session("val"), which keeps growing across
                            ' deletes until a successful save resets it to 0.
                            Session("val") += dbamount

                            For intItem As Integer = 0 To (RptrMultiServiceTable.Items.Count - 1)
                                dblAmt += Convert.ToDouble(CType(.Items(intItem).FindControl("hdnProAmount"), HtmlInputHidden).Value)
                                dbcopay += Convert.ToDouble(CType(.Items(intItem).FindControl("hdnCopayAmt"), HtmlInputHidden).Value)
                                dbtot_tax_amount += Convert.ToDouble(CType(.Items(intItem).FindControl("taxPerAmount"), HtmlInputHidden).Value)
                            Next
                            ' The footer total is the sum of bound amounts minus the whole
                            ' Session("val") value. With items summing to 500.00 and 120.00
                            ' accumulated from deletes so far, the footer shows 380.00.
                            totalAfterDelete = dblAmt - Session("val")

                            Dim footerControl1 As Control = RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0)
                            ' The delete branch formats totals with a fixed '0.00' pattern rather
                            ' than decimalCount.
                            CType(footerControl1.FindControl("txtTotalAmount"), HtmlInputText).Value = Format(totalAfterDelete, "0.00")
                            CType(footerControl1.FindControl("txtCopayTotalAmt"), HtmlInputText).Value = Format(dbcopay, "0.00")
                            CType(footerControl1.FindControl("txtTaxTotalAmount"), HtmlInputText).Value = Format(dbtot_tax_amount, "0.00")

                        End With

                    End With
                    ' Both the start and the end of the delete branch initialize the date control.
                    objgen.RunScript(Me, "$('#hdnServEdit').val('0');")
                    RunScript("DateInitialize('" + divLbl_AdmitDate.InnerText + "');", False)


                ' ClearTxt resets the footer form: text and codes blank, unit 1, money fields
                ' '0.00', service serial 'NIL' and cancel flag 'I'. Clearing hidFootItemSlno means
                ' the next AddRow appends a new row.
                Case "ClearTxt"
                    RunScript("DateInitialize('" + divLbl_AdmitDate.InnerText + "');", False)

                    Dim footerControl As Control = RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0)
                    CType(footerControl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("hidFooterServiceNo"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("hdnFooterServiceSlno"), HtmlInputHidden).Value = "NIL"
                    CType(footerControl.FindControl("txtMultiprocedureList"), HtmlInputText).Value = ""
                    CType(footerControl.FindControl("hdnFooterMultiProcCode"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("txtDocName2"), HtmlInputText).Value = ""
                    CType(footerControl.FindControl("hdnDocCodeOnMulti"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("txtUnit"), HtmlInputText).Value = "1"
                    CType(footerControl.FindControl("txtRate"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("txtTaxVal"), HtmlInputText).Value = ""
                    CType(footerControl.FindControl("taxAmountVal"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("taxAmount"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("hdnTaxAmntVal"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("hdntaxAmount"), HtmlInputHidden).Value = "0.00"
                    CType(footerControl.FindControl("hidTaxCode"), HtmlInputHidden).Value = "0.00"
                    CType(footerControl.FindControl("hdnTaxVal"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("hdnFooterMultiRate"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("txtDiscount"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("hdnFooterMultiDiscount"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("txtConcession"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("txtAmount"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("txtCoPerc"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("txtCoPay"), HtmlInputText).Value = "0.00"
                    CType(footerControl.FindControl("txtDiscountAuth"), HtmlInputText).Value = ""
                    CType(footerControl.FindControl("hdnDiscAuthCode"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("txtDisCategory"), HtmlInputText).Value = ""
                    CType(footerControl.FindControl("hdnDisCategCode"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("hdnInsured"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("hdnPK"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("hdnPKRate"), HtmlInputHidden).Value = ""
                    CType(footerControl.FindControl("chkbox_optscheme"), HtmlInputCheckBox).Checked = False
                    CType(footerControl.FindControl("hdnFooterCancel"), HtmlInputHidden).Value = "I"
                    CType(footerControl.FindControl("hdnRateEdit"), HtmlInputHidden).Value = ""
                    objgen.RunScript(Me, "$('#hdnServEdit').val('0');")
                    RunScript("DateInitialize('" + divLbl_AdmitDate.InnerText + "');", False)


            End Select
            ' Runs after any command that finished without Exit Sub; the early exits rely on the
            ' copies registered before the Select.
            objgen.RunScript(Me, "SetDatePicker();")
            objgen.RunScript(Me, "DisplayTableByPageState();", False)

            If Request("Mod") = "IP" Then
                objgen.RunScript(Me, "$('#CloseButton').hide(); ")
            End If

            ' Focus returns to the footer procedure box, in whichever footer exists after any
            ' rebind.
            DirectCast(RptrMultiServiceTable.Controls.Item(RptrMultiServiceTable.Controls.Count - 1).Controls(0).FindControl("txtMultiprocedureList"), HtmlInputText).Focus()

        Catch ex As Exception
            Dim objException As GenFunction = New GenFunction
            ' Failures are only logged; no message reaches the user from this handler.
            objException.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
End Class
