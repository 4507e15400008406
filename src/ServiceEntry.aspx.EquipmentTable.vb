Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Class NS_ServiceEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the equipment repeater's commands. The list lives only in each item's hidden fields,
    ''' so AddRow and DeleteRow first rebuild a DataTable from those fields, change it and rebind.
    ''' EditRow copies one item into the footer form and ClearTxt empties that form, and neither
    ''' rebinds. A later AddRow with the footer's hidFootItemSlno still set updates that item
    ''' instead of appending one. Any check that fails shows a warning and returns before any
    ''' rebind.
    ''' </summary>
    Protected Sub RptrEquiptmentTable_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptrEquiptmentTable.ItemCommand

        Try
            lblcopaybasedon.Visible = False
            ' Every column is added without a type, so all of them hold strings. Numbers stored
            ' later, such as a calculated Qty, are kept as text.
            Dim EquipmentTable As New DataTable
            Dim EquipDataRow As DataRow
            Dim SlNo As Integer = 0
            ' Holds the ItemSlno of the last item read while rebuilding; a new item takes this
            ' value plus one.
            Dim LastItemSlno As Integer = 0
            Dim GF As New GenFunction()
            Dim ItemHrly As String
            Dim dtBlockAfterVerify As New DataTable
            Dim objIPConsultBLL As New IPConsultBLL
            Dim DateAfterVerify As DateTime
            ' ConvertToDate leaves a date at its default, DateTime.MinValue, when the text does
            ' not fit the format, and the checks below then compare against that value.
            Dim dtFromDate, dtAdmissDate, dtToDate As DateTime
            Dim BindFromHr As String
            EquipmentTable.Columns.Add("Slno")
            EquipmentTable.Columns.Add("ServiceId")
            EquipmentTable.Columns.Add("ServiceSlno")
            EquipmentTable.Columns.Add("ItemSlno")
            EquipmentTable.Columns.Add("Procedure")
            EquipmentTable.Columns.Add("ProcedureCode")
            EquipmentTable.Columns.Add("FromDate")
            EquipmentTable.Columns.Add("ToDate")
            EquipmentTable.Columns.Add("Qty")
            EquipmentTable.Columns.Add("preQty")
            EquipmentTable.Columns.Add("Doctor")
            EquipmentTable.Columns.Add("DoctorCode")
            EquipmentTable.Columns.Add("Equipment")
            EquipmentTable.Columns.Add("Equipcode")
            EquipmentTable.Columns.Add("Hrly")
            EquipmentTable.Columns.Add("MinHr")
            EquipmentTable.Columns.Add("HrlyRate")
            EquipmentTable.Columns.Add("HrlyRateDisc")
            EquipmentTable.Columns.Add("Insured")
            EquipmentTable.Columns.Add("pk")
            EquipmentTable.Columns.Add("pkRate")
            EquipmentTable.Columns.Add("PatInsured")
            EquipmentTable.Columns.Add("Cancel")
            EquipmentTable.Columns.Add("ItemVerified")
            ' RunScript uses a fresh key on every call, so this call and the same call after the
            ' Select Case are both sent to the page.
            Call GF.RunScript(Me, "SetDatePicker();", False)
            ' Stays N unless the footer's hourly flag says otherwise. In EditRow it becomes the
            ' edited item's flag and is passed to the date-time picker script.
            BindFromHr = "N"
            ' IP mode hides the close button, and the same script is registered again after the
            ' Select Case.
            If Request("Mod") = "IP" Then
                Call GF.RunScript(Me, "$('#CloseButton').hide(); ", False)
            End If
            ' Each command name selects one branch. An unmatched name runs only the closing
            ' scripts and focus.
            Select Case e.CommandName
                Case "AddRow"

                    Dim ctlparent As Control
                    ' The repeater's last control is its footer item. FindControl, called on a
                    ' child that is not a naming container, searches the footer's naming scope, so
                    ' the footer fields are found from Controls(0).
                    ctlparent = Me.RptrEquiptmentTable.Controls(RptrEquiptmentTable.Controls.Count - 1).Controls(0)
                    ' The checks run in this order: procedure, From, To, both dates against
                    ' admission, equal dates for hourly items, doctor, equipment, and From after
                    ' To. The first failure warns, moves focus and exits without rebinding.
                    ' Procedure, doctor and equipment are checked through their hidden codes, so a
                    ' typed name that was never picked from the list counts as blank.
                    If DirectCast(ctlparent.FindControl("hdnFooterProcCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                        Call GF.RunScript(Me, "ShowError('Warning','Procedure Name cannot be blank');", False)
                        CType(ctlparent.FindControl("TxtProcedurelistEquip"), HtmlInputText).Focus()
                        Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                        Exit Sub
                    End If
                    If DirectCast(ctlparent.FindControl("TxtFromDate"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Then
                        Call GF.RunScript(Me, "ShowError('Warning','From Date cannot be blank');", False)
                        CType(ctlparent.FindControl("TxtFromDate"), HtmlInputText).Focus()
                        Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                        Exit Sub
                    End If
                    If DirectCast(ctlparent.FindControl("TxtToDate"), System.Web.UI.HtmlControls.HtmlInputText).Value = "" Then
                        Call GF.RunScript(Me, "ShowError('Warning','To Date cannot be blank');", False)
                        CType(ctlparent.FindControl("TxtToDate"), HtmlInputText).Focus()
                        ' Besides resetting the pickers, this clicks the From field by its client
                        ' ID.
                        Call GF.RunScript(Me, "SetDatePicker();" & "$('#RptrEquiptmentTable_TxtFromDate').click();", False)
                        Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                        Exit Sub
                    End If

                    ' From and To must be in dd/MM/yyyy HH:mm with two-digit hours: "05/03/2026
                    ' 09:30" fits, "05/03/2026 9:30" does not. The admission date is read from the
                    ' label's text in a 12-hour format with seconds.
                    Call GF.ConvertToDate(DirectCast(ctlparent.FindControl("TxtFromDate"), System.Web.UI.HtmlControls.HtmlInputText).Value, dtFromDate, "dd/MM/yyyy HH:mm")
                    Call GF.ConvertToDate(divLbl_AdmitDate.InnerHtml.ToString(), dtAdmissDate, "dd/MM/yyyy hh:mm:ss tt")
                    Call GF.ConvertToDate(DirectCast(ctlparent.FindControl("TxtToDate"), System.Web.UI.HtmlControls.HtmlInputText).Value, dtToDate, "dd/MM/yyyy HH:mm")

                    ' A From text that did not parse stays at MinValue and fails here. If the
                    ' admission label did not parse, it is MinValue too, and neither admission
                    ' check can fail.
                    If DateTime.Compare(dtFromDate, dtAdmissDate) < 0 Then
                        Call GF.RunScript(Me, "ShowError('Warning','From Date should not be less than Admission Date');", False)
                        CType(ctlparent.FindControl("TxtFromDate"), HtmlInputText).Focus()
                        CType(ctlparent.FindControl("TxtQty"), HtmlInputText).Value = ""
                        CType(ctlparent.FindControl("TxtToDate"), HtmlInputText).Value = ""
                        Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                        Exit Sub
                    End If
                    If DateTime.Compare(dtToDate, dtAdmissDate) < 0 Then
                        Call GF.RunScript(Me, "ShowError('Warning','To Date should not be less than Admission Date');", False)
                        CType(ctlparent.FindControl("TxtToDate"), HtmlInputText).Focus()
                        Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                        Exit Sub
                    End If

                    ' An empty hourly flag keeps the default N.
                    If DirectCast(ctlparent.FindControl("hidfootHrly"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                        BindFromHr = DirectCast(ctlparent.FindControl("hidfootHrly"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    End If
                    ' For hourly items, equal From and To give zero hours and are refused. Items
                    ' counted by day may start and end at the same moment, which counts as one day
                    ' below.
                    If BindFromHr = "Y" Then
                        If DateTime.Compare(dtFromDate, dtToDate) = 0 Then
                            Call GF.RunScript(Me, "ShowError('Warning','From Date & To Date cannot be Same');", False)
                            CType(ctlparent.FindControl("TxtToDate"), HtmlInputText).Focus()
                            Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                            Exit Sub
                        End If
                    End If
                    If DirectCast(ctlparent.FindControl("hdnDocCodeOnEquip"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                        Call GF.RunScript(Me, "ShowError('Warning','Doctor Name cannot be blank');", False)
                        CType(ctlparent.FindControl("txtDocName1"), HtmlInputText).Focus()
                        Call GF.RunScript(Me, "SetDatePicker();", False)
                        Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                        Exit Sub

                    End If

                    If DirectCast(ctlparent.FindControl("hdnselequipcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "" Then
                        Call GF.RunScript(Me, "ShowError('Warning','Select Equipment');", False)
                        CType(ctlparent.FindControl("txtequipmentname"), HtmlInputText).Focus()
                        Call GF.RunScript(Me, "SetDatePicker();", False)
                        Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)
                        Exit Sub

                    End If
                    ' Equal dates pass here; only a From later than To is refused.
                    If DateTime.Compare(dtFromDate, dtToDate) > 0 Then
                        Call GF.RunScript(Me, "ShowError('Warning','From Date should  be less than To Date');", False)
                        CType(ctlparent.FindControl("TxtToDate"), HtmlInputText).Focus()
                        Exit Sub

                    End If




                    ' Rebuilds the current list from each item's hidden fields, numbering Slno 1,
                    ' 2, 3 by position.
                    EquipmentTable.Clear()
                    For RowIndex As Integer = 0 To RptrEquiptmentTable.Items.Count - 1
                        EquipDataRow = EquipmentTable.NewRow

                        SlNo = SlNo + 1
                        EquipDataRow("Slno") = SlNo

                        EquipDataRow("ServiceId") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServiceId"), HtmlInputHidden).Value)
                        EquipDataRow("ServiceSlno") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServiceSlno"), HtmlInputHidden).Value)
                        EquipDataRow("Procedure") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemProcedureName"), HtmlInputHidden).Value)
                        EquipDataRow("ProcedureCode") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value)
                        EquipDataRow("FromDate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemFromDate"), HtmlInputHidden).Value)
                        EquipDataRow("ToDate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemToDate"), HtmlInputHidden).Value)
                        EquipDataRow("Qty") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemQty"), HtmlInputHidden).Value)
                        EquipDataRow("preQty") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnPrevQty"), HtmlInputHidden).Value)
                        EquipDataRow("Doctor") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemDoctorName"), HtmlInputHidden).Value)
                        EquipDataRow("DoctorCode") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value)
                        EquipDataRow("Equipment") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnequipment"), HtmlInputHidden).Value)
                        EquipDataRow("Equipcode") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnequipslno"), HtmlInputHidden).Value)
                        EquipDataRow("Hrly") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemHrly"), HtmlInputHidden).Value)
                        EquipDataRow("MinHr") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemMinHr"), HtmlInputHidden).Value)
                        EquipDataRow("ItemSlno") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemSlID"), HtmlInputHidden).Value)
                        EquipDataRow("HrlyRate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemRate"), HtmlInputHidden).Value)
                        EquipDataRow("HrlyRateDisc") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidDiscount"), HtmlInputHidden).Value)
                        EquipDataRow("Insured") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidInsured"), HtmlInputHidden).Value)
                        EquipDataRow("pk") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidProPk"), HtmlInputHidden).Value)
                        EquipDataRow("pkRate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidProPkRate"), HtmlInputHidden).Value)
                        EquipDataRow("PatInsured") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidPatInsured"), HtmlInputHidden).Value)
                        EquipDataRow("Cancel") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServCancel"), HtmlInputHidden).Value)

                        EquipDataRow("ItemVerified") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnItemVerified"), HtmlInputHidden).Value)
                        ' CInt throws when an item's hidden ItemSlno is empty or not a number,
                        ' which ends in the catch block. After the loop this holds the last item's
                        ' value: with items 1, 2, 3 it is 3.
                        LastItemSlno = CInt(EquipDataRow("ItemSlno"))
                        EquipmentTable.Rows.Add(EquipDataRow)

                    Next



                    Dim ctl As Control
                    ctl = Me.RptrEquiptmentTable.Controls(RptrEquiptmentTable.Controls.Count - 1).Controls(0)
                    ' hidFootItemSlno is filled by EditRow and emptied by ClearTxt. When it names
                    ' an existing row, the assignments below update that row in place; otherwise
                    ' the footer holds a new item.
                    If EquipmentTable.Select("ItemSlno='" & CType(ctl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count <> 0 Then
                        EquipDataRow = EquipmentTable.Select("ItemSlno='" & CType(ctl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                    Else
                        ' A new item may not reuse a procedure code already in the list. Cancelled
                        ' rows count too, since they stay in the table.
                        If EquipmentTable.Select("ProcedureCode='" & CType(ctl.FindControl("hdnFooterProcCode"), HtmlInputHidden).Value & "'").Count <> 0 Then
                            Call GF.RunScript(Me, "ShowError('Warning','Procedure Already added');", False)
                            CType(ctl.FindControl("TxtProcedurelistEquip"), HtmlInputText).Focus()
                            Exit Sub
                        Else
                            EquipDataRow = EquipmentTable.NewRow
                            SlNo = SlNo + 1
                            EquipDataRow("SlNo") = SlNo
                            ' With items 1, 2, 3 the new item gets ItemSlno 4; with an empty list
                            ' it gets 1. The column lookup ignores case, so "SlNo" is the Slno
                            ' column.
                            EquipDataRow("ItemSlno") = LastItemSlno + 1
                        End If
                    End If
                    ' Every footer value overwrites the row, whether it is the edited row or the
                    ' new one.
                    EquipDataRow("ServiceId") = (CType(ctl.FindControl("hidfootSericeId"), HtmlInputHidden).Value)
                    EquipDataRow("ServiceSlno") = (CType(ctl.FindControl("hidfootSericeSlno"), HtmlInputHidden).Value)
                    EquipDataRow("Procedure") = (CType(ctl.FindControl("TxtProcedurelistEquip"), HtmlInputText).Value)
                    EquipDataRow("ProcedureCode") = (CType(ctl.FindControl("hdnFooterProcCode"), HtmlInputHidden).Value)
                    EquipDataRow("FromDate") = (CType(ctl.FindControl("TxtFromDate"), HtmlInputText).Value)
                    EquipDataRow("ToDate") = (CType(ctl.FindControl("TxtToDate"), HtmlInputText).Value)
                    EquipDataRow("Doctor") = (CType(ctl.FindControl("txtDocName1"), HtmlInputText).Value)
                    EquipDataRow("DoctorCode") = (CType(ctl.FindControl("hdnDocCodeOnEquip"), HtmlInputHidden).Value)
                    EquipDataRow("Equipment") = (CType(ctl.FindControl("txtequipmentname"), HtmlInputText).Value)
                    EquipDataRow("Equipcode") = (CType(ctl.FindControl("hdnselequipcode"), HtmlInputHidden).Value)
                    EquipDataRow("Hrly") = (CType(ctl.FindControl("hidfootHrly"), HtmlInputHidden).Value)
                    EquipDataRow("Qty") = (CType(ctl.FindControl("TxtQty"), HtmlInputText).Value)
                    EquipDataRow("preQty") = (CType(ctl.FindControl("hdnFooterPrevQty"), HtmlInputHidden).Value)

                    ' Qty is derived only when the footer left it blank. The same dates are read
                    ' again with a format that accepts one- or two-digit hours.
                    If EquipDataRow("Qty") = "" Then
                        Dim CalculatedQty As Integer
                        Dim dtQtyFromDate, dtQtyToDate As DateTime
                        Call GF.ConvertToDate(EquipDataRow("FromDate"), dtQtyFromDate, "dd/MM/yyyy H:mm")
                        Call GF.ConvertToDate(EquipDataRow("ToDate"), dtQtyToDate, "dd/MM/yyyy H:mm")
                        ' Hourly items count hours; other items count TotalDays plus one. CInt
                        ' rounds to the nearest whole number and halves to the even one. For
                        ' example, 10:00 to 12:30 is 2.5 hours, giving 2. From 01/03 10:00 to
                        ' 03/03 09:00 is 1.96 days, plus 1 is 2.96, giving 3.
                        Dim tsDiff As TimeSpan = dtQtyToDate - dtQtyFromDate
                        If EquipDataRow("Hrly") = "Y" Then
                            CalculatedQty = CInt(tsDiff.TotalHours)
                        Else
                            CalculatedQty = CInt(tsDiff.TotalDays + 1)
                        End If
                        ' The Integer is stored as text in the string column.
                        EquipDataRow("Qty") = CalculatedQty
                    End If
                    EquipDataRow("MinHr") = (CType(ctl.FindControl("hidfootMinHr"), HtmlInputHidden).Value)
                    EquipDataRow("HrlyRate") = (CType(ctl.FindControl("hidfootRate"), HtmlInputHidden).Value)
                    EquipDataRow("HrlyRateDisc") = (CType(ctl.FindControl("hidfootDiscount"), HtmlInputHidden).Value)
                    EquipDataRow("Insured") = (CType(ctl.FindControl("hidfootInsured"), HtmlInputHidden).Value)
                    EquipDataRow("pk") = (CType(ctl.FindControl("hdnPK"), HtmlInputHidden).Value)
                    EquipDataRow("pkRate") = (CType(ctl.FindControl("hdnPKRate"), HtmlInputHidden).Value)
                    EquipDataRow("PatInsured") = (CType(ctl.FindControl("hidfootPatInsured"), HtmlInputHidden).Value)
                    EquipDataRow("Cancel") = (CType(ctl.FindControl("hidfootCancel"), HtmlInputHidden).Value)
                    ' Set to N for both new and edited rows.
                    EquipDataRow("ItemVerified") = "N"
                    ' A new row is added here, because the earlier check ruled out its code. An
                    ' edited row already belongs to the table and now carries this code, so it is
                    ' found and not added twice.
                    If EquipmentTable.Select("ProcedureCode='" & CType(ctl.FindControl("hdnFooterProcCode"), HtmlInputHidden).Value & "'").Count = 0 Then
                        EquipmentTable.Rows.Add(EquipDataRow)
                    End If

                    ' Rebinding recreates every item, footer included, from EquipmentTable, so the
                    ' hidden fields read on the next command come from this table.
                    EquipmentTable.AcceptChanges()
                    RptrEquiptmentTable.DataSource = EquipmentTable
                    RptrEquiptmentTable.DataBind()
                    RptrEquiptmentTable.Controls(RptrEquiptmentTable.Controls.Count - 1).Controls(0).FindControl("TxtProcedurelistEquip").Focus()
                    Call GF.RunScript(Me, "setEquipProDateTimePicker($('#RptrEquiptmentTable_hidfootHrly').val());", False)

                ' Copies the item whose hidItemSlID equals the command argument into the footer
                ' form for changing. EquipmentTable stays empty and the repeater is not rebound,
                ' so the list itself is unchanged until AddRow.
                Case "EditRow"
                    EquipmentTable.Clear()
                    For RowIndex As Integer = 0 To RptrEquiptmentTable.Items.Count - 1
                        If e.CommandArgument = CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemSlID"), HtmlInputHidden).Value Then

                            'Edit
                            Dim objNurseStationDto As New NurseStationDto
                            Dim objNurseStationBLL As New NurseStationBLL
                            ' The outlet's flag turns the verification block on. The block applies
                            ' only to an item marked verified, and only once the admission found
                            ' by the IPNo request value has a verified-upto date. Rows(0) throws
                            ' on an empty result, which ends in the catch block.
                            objNurseStationDto = objNurseStationBLL.GetNurseParam(Session("OutletCode"))
                            If objNurseStationDto.BlockBillAfterverify = True Then
                                If CType(RptrEquiptmentTable.Items.Item(RowIndex).FindControl("hdnItemVerified"), HtmlControls.HtmlInputHidden).Value = "Y" Then
                                    dtBlockAfterVerify = objIPConsultBLL.Get_IPAdmissDetails(Request("IPNo").ToString)
                                    ' When the verified-upto date is null, the block does not
                                    ' apply and the edit goes on.
                                    If Not IsDBNull(dtBlockAfterVerify.Rows(0)("IPD_VERIFIEDUPTO")) Then
                                        DateAfterVerify = CDate(dtBlockAfterVerify.Rows(0)("IPD_VERIFIEDUPTO"))
                                        ' Shows the verified-upto date as dd/MM/yyyy hh:mm:ss tt
                                        ' and leaves the footer untouched.
                                        ShowMessage("Cannot edit the entry. Bill verification done upto " & DateAfterVerify.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "", True)


                                        Exit Sub
                                    End If
                                End If
                            End If

                            Dim ctl As Control
                            ctl = Me.RptrEquiptmentTable.Controls(RptrEquiptmentTable.Controls.Count - 1).Controls(0)


                            ' Keeping the item's ItemSlno in the footer makes the next AddRow
                            ' update this item rather than append a new one.
                            CType(ctl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemSlID"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hidfootSericeId"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServiceId"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hidfootSericeSlno"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServiceSlno"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("TxtProcedurelistEquip"), HtmlInputText).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemProcedureName"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hdnFooterProcCode"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("TxtFromDate"), HtmlInputText).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemFromDate"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("TxtToDate"), HtmlInputText).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemToDate"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("TxtQty"), HtmlInputText).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemQty"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hdnFooterPrevQty"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnPrevQty"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("txtDocName1"), HtmlInputText).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemDoctorName"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hdnDocCodeOnEquip"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("txtequipmentname"), HtmlInputText).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnequipment"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hdnselequipcode"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnequipslno"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hidfootHrly"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemHrly"), HtmlInputHidden).Value)
                            ItemHrly = CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemHrly"), HtmlInputHidden).Value
                            CType(ctl.FindControl("hidfootMinHr"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemMinHr"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hidfootRate"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemRate"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hidfootDiscount"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidDiscount"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hidfootInsured"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidInsured"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hdnPK"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidProPk"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hdnPKRate"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidProPkRate"), HtmlInputHidden).Value)
                            CType(ctl.FindControl("hidfootPatInsured"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidPatInsured"), HtmlInputHidden).Value)
                            ' The insured box is ticked for "Y" and disabled for anything else.
                            ' The package box is ticked when the item has any pk value.
                            If CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidPatInsured"), HtmlInputHidden).Value = "Y" Then
                                CType(ctl.FindControl("chkbox_InPatInsured"), HtmlInputCheckBox).Checked = True
                            End If
                            If CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidProPk"), HtmlInputHidden).Value <> "" Then
                                CType(ctl.FindControl("chkbox_optpk"), HtmlInputCheckBox).Checked = True
                            End If
                            If CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidPatInsured"), HtmlInputHidden).Value <> "Y" Then
                                CType(ctl.FindControl("chkbox_InPatInsured"), HtmlInputCheckBox).Disabled = True
                            End If
                            ' The item's cancel mark moves to the footer too, so AddRow writes it
                            ' back unchanged.
                            CType(ctl.FindControl("hidfootCancel"), HtmlInputHidden).Value = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServCancel"), HtmlInputHidden).Value)
                            ' This sets the picker for hours or days, matching the edited item.
                            BindFromHr = ItemHrly
                        End If
                    Next
                    ' JavaScriptStringEncode escapes the value so that it stays one quoted string
                    ' argument. When no item matched, the default N is sent.
                    Call GF.RunScript(Me, "setEquipProDateTimePicker('" & HttpUtility.JavaScriptStringEncode(BindFromHr) & "');", False)

                ' Deleting marks the item with Cancel "C" rather than removing it, so it stays in
                ' the list. The rebuild is the same as in AddRow.
                Case "DeleteRow"
                    'Delete
                    EquipmentTable.Clear()
                    For RowIndex As Integer = 0 To RptrEquiptmentTable.Items.Count - 1
                        EquipDataRow = EquipmentTable.NewRow
                        SlNo = SlNo + 1
                        EquipDataRow("Slno") = SlNo
                        EquipDataRow("ServiceId") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServiceId"), HtmlInputHidden).Value)
                        EquipDataRow("ServiceSlno") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServiceSlno"), HtmlInputHidden).Value)
                        EquipDataRow("Procedure") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemProcedureName"), HtmlInputHidden).Value)
                        EquipDataRow("ProcedureCode") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemProcedureCode"), HtmlInputHidden).Value)
                        EquipDataRow("FromDate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemFromDate"), HtmlInputHidden).Value)
                        EquipDataRow("ToDate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemToDate"), HtmlInputHidden).Value)
                        EquipDataRow("Qty") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemQty"), HtmlInputHidden).Value)
                        EquipDataRow("preQty") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnPrevQty"), HtmlInputHidden).Value)
                        EquipDataRow("Doctor") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemDoctorName"), HtmlInputHidden).Value)
                        EquipDataRow("DoctorCode") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemDoctorCode"), HtmlInputHidden).Value)
                        EquipDataRow("Equipment") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnequipment"), HtmlInputHidden).Value)
                        EquipDataRow("Equipcode") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnequipslno"), HtmlInputHidden).Value)
                        EquipDataRow("Hrly") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemHrly"), HtmlInputHidden).Value)
                        EquipDataRow("MinHr") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemMinHr"), HtmlInputHidden).Value)
                        EquipDataRow("ItemSlno") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemSlID"), HtmlInputHidden).Value)
                        EquipDataRow("HrlyRate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidItemRate"), HtmlInputHidden).Value)
                        EquipDataRow("HrlyRateDisc") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidDiscount"), HtmlInputHidden).Value)
                        EquipDataRow("Insured") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidInsured"), HtmlInputHidden).Value)
                        EquipDataRow("pk") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidProPk"), HtmlInputHidden).Value)
                        EquipDataRow("pkRate") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidProPkRate"), HtmlInputHidden).Value)
                        EquipDataRow("PatInsured") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hidPatInsured"), HtmlInputHidden).Value)
                        EquipDataRow("Cancel") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnServCancel"), HtmlInputHidden).Value)
                        EquipDataRow("ItemVerified") = (CType(RptrEquiptmentTable.Items(RowIndex).FindControl("hdnItemVerified"), HtmlInputHidden).Value)
                        LastItemSlno = CInt(EquipDataRow("ItemSlno"))
                        EquipmentTable.Rows.Add(EquipDataRow)
                    Next
                    ' When no item has the argument as its ItemSlno, this is Nothing and the next
                    ' read throws, ending in the catch block.
                    EquipDataRow = EquipmentTable.Select("ItemSlno='" & e.CommandArgument.ToString() & "'").FirstOrDefault()

                    Dim objNurseStationDto As New NurseStationDto
                    Dim objNurseStationBLL As New NurseStationBLL
                    objNurseStationDto = objNurseStationBLL.GetNurseParam(Session("OutletCode"))
                    ' Without the outlet flag, or for an unverified item, the item is cancelled. A
                    ' verified item is refused when the admission has a verified-upto date;
                    ' otherwise it is left as it is, not cancelled.
                    If objNurseStationDto.BlockBillAfterverify = True Then
                        If EquipDataRow("ItemVerified") = "Y" Then
                            dtBlockAfterVerify = objIPConsultBLL.Get_IPAdmissDetails(Request("IPNo").ToString())
                            If Not IsDBNull(dtBlockAfterVerify.Rows(0)("IPD_VERIFIEDUPTO")) Then
                                DateAfterVerify = CDate(dtBlockAfterVerify.Rows(0)("IPD_VERIFIEDUPTO"))
                                ShowMessage("Cannot delete the entry. Bill verification done upto " & DateAfterVerify.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "", True)


                                Exit Sub
                            End If
                        Else
                            EquipDataRow("Cancel") = "C"
                        End If
                    Else
                        EquipDataRow("Cancel") = "C"
                    End If
                    ' The list is rebound even when the item was left unchanged.
                    EquipmentTable.AcceptChanges()
                    RptrEquiptmentTable.DataSource = EquipmentTable
                    RptrEquiptmentTable.DataBind()
                ' Empties the footer form for a new entry. hidFootItemSlno is cleared so that the
                ' next AddRow appends. The service serial and cancel mark get "NIL" and "I" rather
                ' than empty, and the check boxes keep their state.
                Case "ClearTxt"
                    Dim ctl As Control
                    ctl = Me.RptrEquiptmentTable.Controls(RptrEquiptmentTable.Controls.Count - 1).Controls(0)
                    CType(ctl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootSericeId"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootSericeSlno"), HtmlInputHidden).Value = "NIL"
                    CType(ctl.FindControl("TxtProcedurelistEquip"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("hdnFooterProcCode"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("TxtFromDate"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("TxtToDate"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("TxtQty"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("txtDocName1"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("hdnDocCodeOnEquip"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("txtequipmentname"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("hdnselequipcode"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootHrly"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootMinHr"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootRate"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootDiscount"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootInsured"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hdnPK"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hdnPKRate"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hdnFooterPrevQty"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("hidfootCancel"), HtmlInputHidden).Value = "I"
                Case Else
            End Select
            ' Reached after every command that did not exit early.
            Call GF.RunScript(Me, "SetDatePicker();", False)
            If Request("Mod") = "IP" Then
                Call GF.RunScript(Me, "$('#CloseButton').hide(); ", False)
            End If
            ' Focus goes to the procedure box of the current footer, which is the one recreated by
            ' the rebind after AddRow or DeleteRow.
            CType(RptrEquiptmentTable.Controls(RptrEquiptmentTable.Controls.Count - 1).Controls(0).FindControl("TxtProcedurelistEquip"), HtmlInputText).Focus()

        Catch ex As Exception
            ' Any exception, whether from a parse, a CInt, a missing row or a control cast, is
            ' only logged with the method name and the request URL. The user sees no message, and
            ' the page returns as it stands.
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
