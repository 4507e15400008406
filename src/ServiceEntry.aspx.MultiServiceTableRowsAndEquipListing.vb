' Handles two repeater events on the service entry page. When the multi-service table binds, it
' hides cancelled rows and the edit, delete and add buttons according to edit rights and IP mode.
' When a row in the equipment service listing is clicked, it first checks whether that entry
' belongs to a non-present outlet and whether it may be edited. It may park the event in session
' and ask the user to confirm. It then loads the whole service in two lookups, builds a
' row-numbered table with a verification flag, and binds it to RptrEquiptmentTable. Hidden fields
' (hdnEditRights, hdnSetEditable, hdnEntryEditType, hdnOuCode) carry state between these steps and
' the client script.
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Math
Imports System.Linq
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Reflection


Partial Class NS_ServiceEntry
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub RptrMultiServiceTable_ItemDataBound(sender As Object, e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptrMultiServiceTable.ItemDataBound
        Try

            ' A hidden cancel flag of "C" hides the bound row without removing it from the
            ' repeater's item collection.
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                Dim hdnCancelService As HtmlInputHidden = DirectCast(e.Item.FindControl("hidServiceCancel"), HtmlInputHidden)
                If hdnCancelService.Value = "C" Then
                    e.Item.Visible = False
                End If
                '--Disable edit in IP Servicing option and Disable Edit for Non Edit Entry
                If hdnEditRights.Value = "N" Or Not (DirectCast(e.Item.FindControl("hidResSerialno"), HtmlInputHidden)).Value = "" And Request("Mod") = "IP" Then
                    Dim imgEdit As Image = DirectCast(e.Item.FindControl("imgEdit"), Image)
                    Dim imgDel As Image = DirectCast(e.Item.FindControl("ImageButton2"), Image)
                    imgEdit.Visible = False
                    imgDel.Visible = False
                End If
            End If

            'Enables or disable Add service option in Repeater footer.
            If e.Item.ItemType = ListItemType.Footer Then
                ' In the footer, only the edit-rights flag matters; IP mode alone leaves the add
                ' and delete buttons visible.
                If hdnEditRights.Value = "N" Then
                    Dim imgadd As ImageButton = DirectCast(e.Item.FindControl("btn_addMultiEntry"), ImageButton)
                    Dim imgDel As ImageButton = DirectCast(e.Item.FindControl("ImageButton4"), ImageButton)
                    imgadd.Visible = False
                    imgDel.Visible = False
                End If
            End If

            Dim objGen As New GenFunction

            ' This runs for every item type, including header and footer, so the script call
            ' repeats once per bound item.
            objGen.RunScript(Me, "DisplayTableByPageState();", False)

            If Request("Mod") = "IP" Then
                objGen.RunScript(Me, "$('#CloseButton').hide(); ", False)
            End If
        Catch ex As Exception
            ' Exceptions are logged with the method name and raw URL and then swallowed, so
            ' binding continues with the remaining items.
            Dim objGenFunction As New GenFunction
            Dim strFunctionName As String = MethodBase.GetCurrentMethod().Name
            Dim strPageName As String = HttpContext.Current.Request.RawUrl
            objGenFunction.AddToLogFile("Method : " & strFunctionName & " , Exception: " & ex.Message & " Exception Path : " & strPageName, ex, "", "")
        End Try

    End Sub

    Protected Sub RptrEquipServiceListing_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptrEquipServiceListing.ItemCommand
        Try
            Dim objdto As New ServiceEntryDto
            Dim genfn As New GenFunction
            ' The command argument is the clicked row's service line number; the loop below
            ' matches it against each row's hdnServcSlno.
            objdto.ServiceSlno = e.CommandArgument
            Dim dtAdmissions As New DataTable
            If Request("Mod") = "IP" Then

                genfn.RunScript(Me, "$('#CloseButton').hide(); ", False)

            End If

            EditDelRights("E")

            For i As Integer = 0 To RptrEquipServiceListing.Items.Count - 1

                ' Only rows whose outlet flag is "N" go through the outlet permission check; other
                ' rows fall straight through to the load below.
                If DirectCast(RptrEquipServiceListing.Items(i).FindControl("hdnPtPresentOutlet"), HtmlInputHidden).Value = "N" Then
                    If e.CommandArgument = DirectCast(RptrEquipServiceListing.Items(i).FindControl("hdnServcSlno"), HtmlInputHidden).Value Then
                        CheckIPCreditLimit("E")
                        If NonPresentOutletEntryEditable() Then
                            genfn.RunScript(Me, "$('.NonPreOutletEditable,#btSave').removeAttr('disabled')", False)
                            ' The hidden field's string is converted to Boolean here. When it is
                            ' already true, or in IP mode, it is reset to False and loading
                            ' continues, with hdnOuCode set from the clicked row.
                            If hdnSetEditable.Value Or Request("Mod") = "IP" Then
                                hdnSetEditable.Value = False
                                hdnEntryEditType.Value = ""
                                hdnOuCode.Value = DirectCast(RptrEquipServiceListing.Items(i).FindControl("hdnOuCode"), HtmlInputHidden).Value
                                Exit For
                            Else

                                ' Otherwise the event source and arguments are kept in session,
                                ' the edit type is marked "E", the confirmation script is
                                ' requested, and the handler returns before any data is loaded.
                                Session("EveSource") = source
                                Session("EveArg") = e
                                hdnEntryEditType.Value = "E"
                                If Request("Mod") = "IP" Then

                                Else
                                    genfn.RunScript(Me, "ConfirmNonPresentOutletEditable()", False)
                                End If
                                setServiceTableHistory()
                                Exit Sub
                            End If

                        Else
                            ' Without permission the loop ends, but the entry is still loaded
                            ' below, with save and the outlet-editable controls disabled on the
                            ' client.
                            genfn.RunScript(Me, "ShowError('Info','You do not have permission to edit this entry')", False)
                            genfn.RunScript(Me, "$('.NonPreOutletEditable,#btSave').attr('disabled','disabled')", False)
                            Exit For
                        End If

                    End If
                End If
            Next

            Dim serviceBLL As New ServiceEntryBLL
            Dim ipmasterBLL As New IPConsultBLL

            ' A missing IPNo query value makes ToString throw, which the Catch logs, so nothing is
            ' bound.
            dtAdmissions = ipmasterBLL.Get_IPAdmissDetails(Request("IPNo").ToString())

            ' The first lookup uses only the clicked line number, to learn the service number, IP
            ' number and financial year; an empty result makes Rows(0) throw into the Catch.
            Dim dt As DataTable = serviceBLL.GetInfoOnEquipServiceEntry(objdto, "N", "")

            objdto.ServiceNo = IIf(Not IsDBNull(dt.Rows(0).Item("ServiceNo")), dt.Rows(0).Item("ServiceNo"), "")
            genfn.RunScript(Me, "SetServiceNo('" & objdto.ServiceNo & "');", False)
            ' ServiceSlno is cleared, so the second query carries the service number, IP number
            ' and financial year but no line number.
            objdto.ServiceSlno = ""
            objdto.IP_No = dt.Rows(0).Item("IpNo")
            objdto.Service_FinYear = dt.Rows(0).Item("FinYear")

            dt.Dispose()

            ' The second lookup adds the scheme name from the query string and the scheme code
            ' from the hidden field.
            dt = serviceBLL.GetInfoOnEquipServiceEntry(objdto, Request("SchemeNameDisplay"), hdnScCode.Value)

            If dt.Rows.Count > 0 Then

                genfn.RunScript(Me, "", False)

                Dim dtTemp As DataTable
                dtTemp = New DataTable


                ' Columns added by name alone are String-typed, so every copied value is stored as
                ' text, or as DBNull when the source is null.
                dtTemp.Columns.Add("Slno")
                dtTemp.Columns.Add("ServiceId")
                dtTemp.Columns.Add("ServiceSlno")
                dtTemp.Columns.Add("ItemSlno")
                dtTemp.Columns.Add("Procedure")
                dtTemp.Columns.Add("ProcedureCode")
                dtTemp.Columns.Add("FromDate")
                dtTemp.Columns.Add("ToDate")
                dtTemp.Columns.Add("Qty")
                dtTemp.Columns.Add("preQty")
                dtTemp.Columns.Add("Doctor")
                dtTemp.Columns.Add("DoctorCode")
                dtTemp.Columns.Add("Equipment")
                dtTemp.Columns.Add("Equipcode")
                dtTemp.Columns.Add("Hrly")
                dtTemp.Columns.Add("MinHr")
                dtTemp.Columns.Add("HrlyRate")
                dtTemp.Columns.Add("HrlyRateDisc")
                dtTemp.Columns.Add("Insured")
                dtTemp.Columns.Add("pk")
                dtTemp.Columns.Add("pkRate")
                dtTemp.Columns.Add("PatInsured")
                dtTemp.Columns.Add("Cancel")
                dtTemp.Columns.Add("ItemVerified")

                Dim reader As DataTableReader = dt.CreateDataReader()
                Dim rowNo As Integer = 1
                Dim drow As DataRow

                While reader.Read()
                    drow = dtTemp.NewRow()
                    ' Slno and ItemSlno both take the 1-based reader position; the third row read
                    ' gets 3 in each.
                    drow("Slno") = rowNo
                    drow("ServiceId") = reader.Item("ServiceNo")
                    drow("ServiceSlno") = reader.Item("ServiceSlno")
                    drow("ItemSlno") = rowNo
                    drow("Procedure") = reader.Item("ProcedureDesc")
                    drow("ProcedureCode") = reader.Item("ProcedureCode")
                    drow("FromDate") = reader.Item("FromDate")
                    drow("ToDate") = reader.Item("ToDate")
                    drow("Qty") = reader.Item("Qty")
                    drow("Doctor") = reader.Item("DoctorName")
                    drow("DoctorCode") = reader.Item("DoctorCode")
                    drow("Equipment") = reader.Item("Equipment")
                    drow("Equipcode") = reader.Item("Equipcode")
                    drow("Hrly") = reader.Item("Hrly")
                    drow("MinHr") = reader.Item("MinHr")
                    drow("HrlyRate") = reader.Item("HrlyRate")
                    drow("HrlyRateDisc") = reader.Item("HrlyRateDisc")
                    drow("Insured") = reader.Item("RPCInsured")
                    drow("pk") = reader.Item("PKCODE")

                    ' The package rate and previous quantity are filled only for a non-null,
                    ' non-empty PKCODE. With PKCODE "P1", HrlyRate 500 and Qty 2, pkRate is 500
                    ' and preQty is 2; otherwise both are empty strings.
                    If Not IsDBNull(reader.Item("PKCODE")) Then
                        If reader.Item("PKCODE") <> "" Then
                            drow("pkRate") = reader.Item("HrlyRate")
                            drow("preQty") = reader.Item("Qty")
                        Else
                            drow("pkRate") = ""
                            drow("preQty") = ""
                        End If
                    Else
                        drow("pkRate") = ""
                        drow("preQty") = ""
                    End If
                    drow("PatInsured") = reader.Item("RPCInsured")
                    drow("Cancel") = reader.Item("ServiceStatus")

                    'Nurse Station Service Verified Block
                    Dim objNurseParamDto As New NurseStationDto
                    ' Nurse-station parameters are fetched again for every row, using the session
                    ' outlet code, so each row sees the same setting.
                    Dim ObjNurseParamBLL As New NurseStationBLL
                    objNurseParamDto = ObjNurseParamBLL.GetNurseParam(Session("OutletCode"))

                    If objNurseParamDto.BlockBillAfterverify Then
                        ' ItemVerified is "Y" only when bill blocking is on, the admission has a
                        ' row, and both the entry date and the verified-up-to date are present.
                        If dtAdmissions IsNot Nothing AndAlso dtAdmissions.Rows.Count > 0 And Not IsDBNull(reader.Item("SVD_DATE")) Then
                            If Not IsDBNull(dtAdmissions.Rows(0).Item("IPD_VERIFIEDUPTO")) Then
                                Dim EntryDate As Date = reader.Item("SVD_DATE")
                                Dim VerifiedDate As Date = dtAdmissions.Rows(0).Item("IPD_VERIFIEDUPTO")
                                ' The comparison includes any time part. An entry dated one day
                                ' after the verified-up-to date gives "N", and one on or before it
                                ' gives "Y".
                                If EntryDate <= VerifiedDate Then
                                    drow("ItemVerified") = "Y"
                                Else
                                    drow("ItemVerified") = "N"
                                End If
                            Else
                                drow("ItemVerified") = "N"
                            End If
                        Else
                            drow("ItemVerified") = "N"
                        End If
                    Else
                        drow("ItemVerified") = "N"
                    End If

                    dtTemp.Rows.Add(drow)

                    rowNo += 1 'increment rownumber 


                End While
                ' The built table feeds RptrEquiptmentTable, not the listing repeater whose
                ' command started this handler.
                RptrEquiptmentTable.DataSource = dtTemp
                RptrEquiptmentTable.DataBind()

            End If

            ' The date pickers are re-initialised after binding, so the newly rendered rows get
            ' them.
            genfn.RunScript(Me, "SetDatePicker();", False)
            If Request("Mod") = "IP" Then
                genfn.RunScript(Me, "$('#CloseButton').hide(); ", False)
            End If
            ' Edit and delete rights are applied a second time, after the new rows are bound.
            EditDelRights("E")
        Catch ex As Exception
            ' Any failure above, including empty lookups, is logged the same way and leaves the
            ' page without the new binding.
            Dim objGenFunction As New GenFunction
            Dim strFunctionName As String = MethodBase.GetCurrentMethod().Name
            Dim strPageName As String = HttpContext.Current.Request.RawUrl
            objGenFunction.AddToLogFile("Method : " & strFunctionName & " , Exception: " & ex.Message & " Exception Path : " & strPageName, ex, "", "")
        End Try
    End Sub

End Class
