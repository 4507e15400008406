Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.SqlDataLayer

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web.Services

Partial Class NS_ServiceEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Replays a repeater command saved earlier in Session as EveSource and EveArg, after setting
    ''' hdnSetEditable to True. hdnEntryEditType "E" goes to the equipment listing handler and "M"
    ''' to the multi-service one. Any other value does nothing.
    ''' </summary>
    Protected Sub btnPermitEditable_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPermitEditable.ServerClick
        Dim genFun As New GenFunction
        Try
            Dim EveSource As Object = Session("EveSource")
            Dim EveArg As RepeaterCommandEventArgs
            ' If nothing was stored under EveArg, Nothing is passed on to the repeater handler.
            EveArg = Session("EveArg")
            If hdnEntryEditType.Value = "E" Then
                hdnSetEditable.Value = True
                RptrEquipServiceListing_ItemCommand(EveSource, EveArg)
            ElseIf hdnEntryEditType.Value = "M" Then
                hdnSetEditable.Value = True
                RptrMultiServiceListing_ItemCommand(EveSource, EveArg)
            End If
        Catch ex As Exception
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Page method that returns DataSet XML with one row holding SchemeRate and Discount for the
    ''' scheme, bill type, room class and procedure. It needs EnableSession because it reads HoCode
    ''' from HttpContext.Current.Session. On an exception it logs and returns Nothing.
    ''' </summary>
    <WebMethod(EnableSession:=True)> _
    Public Shared Function GetSchemeRate(scCode As String, billType As String, rcCode As String, procCode As String) As String
        Try
            Dim obj As New ServiceEntryBLL
            Dim rowBill As DataRow
            Dim ds As New DataSet
            Dim dt As New DataTable


            dt.Columns.Add("SchemeRate")
            dt.Columns.Add("Discount")

            rowBill = dt.NewRow
            ' Val reads the leading number and gives 0 for text that does not start with one. For
            ' example "12.5" becomes 12.5 and "" becomes 0.
            rowBill("SchemeRate") = Val(obj.getProcSchemeRate(scCode, billType, rcCode, procCode, HttpContext.Current.Session("HoCode").ToString().Trim()))
            rowBill("Discount") = Val(obj.getProcSchemeDiscount(scCode, billType, rcCode, procCode, HttpContext.Current.Session("HoCode").ToString().Trim()))
            dt.Rows.Add(rowBill)
            ds.Tables.Add(dt)
            GetSchemeRate = ds.GetXml()
        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' This page method does not enable session, so the hospital code comes in as mhCode. The
    ''' client must read the column by its spelled name "SerivceRate".
    ''' </summary>
    <WebMethod()> _
    Public Shared Function GetServiceRate(proCode As String, rcCode As String, mhCode As String) As String
        Try
            Dim obj As New ServiceEntryBLL
            Dim rowBill As DataRow
            Dim ds As New DataSet
            Dim dt As New DataTable


            dt.Columns.Add("SerivceRate")
            dt.Columns.Add("Discount")

            rowBill = dt.NewRow
            rowBill("SerivceRate") = obj.getProcServiceRate(proCode, rcCode, mhCode)
            If Convert.ToDouble(rowBill("SerivceRate")) > 0 Then
                rowBill("Discount") = Val(obj.getProcServiceDiscount(proCode, rcCode))
            Else
                rowBill("Discount") = "0"
            End If
            dt.Rows.Add(rowBill)
            ds.Tables.Add(dt)
            GetServiceRate = ds.GetXml()
        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' The copay percent comes first from the patient's insurance scheme row (CoPayPrsnt). If that
    ''' is empty, it falls back to the scheme service copay (SCN_COPAYPER). The result is "" when
    ''' neither table has rows.
    ''' </summary>
    <WebMethod(EnableSession:=True)> _
    Public Shared Function GetCoPayPercent(InPatNo As String, ScCode As String, ProCode As String, RCCode As String) As String
        Try
            Dim obj As New InPatientBLL
            Dim ObjSBLL As New ServiceEntryBLL
            Dim result As String = ""
            Dim dtInPatBill As DataTable
            dtInPatBill = obj.InsuranceScheme(InPatNo, obj.getInPatientInsurNo(InPatNo, ScCode))
            If dtInPatBill.Rows.Count > 0 Then
                result = dtInPatBill.Rows(0).Item("CoPayPrsnt").ToString()
            End If
            ' result is built with ToString and starts as "", so both tests here catch the empty
            ' string. The inner Return and the outer one return the same variable.
            If result.Length <= 0 = True Or String.IsNullOrEmpty(result) Then
                Dim dtInPatBillServ As New DataTable

                dtInPatBillServ = ObjSBLL.GetSchemeServiceCopay(HttpContext.Current.Session("HoCode").ToString(), ScCode, ProCode, RCCode)

                If dtInPatBillServ.Rows.Count > 0 Then
                    result = dtInPatBillServ.Rows(0).Item("SCN_COPAYPER").ToString()
                End If
                Return result
            End If
            Return result
        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Turns each lookup row into a dictionary of column name to string value, which the page
    ''' method serializes as a list of objects. On an exception it returns the rows added so far,
    ''' which may be none.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function GetLookupList(listName As String, searchText As String) As List(Of Dictionary(Of String, String))
        Dim lookupList As New List(Of Dictionary(Of String, String))
        Try
            Dim obj As New ServiceEntryBLL
            Dim dt As DataTable = obj.GetLookupList(listName, searchText)
            For Each row As DataRow In dt.Rows
                Dim entry As New Dictionary(Of String, String)
                For Each column As DataColumn In dt.Columns
                    entry.Add(column.ColumnName, row(column).ToString())
                Next
                lookupList.Add(entry)
            Next
        Catch ex As Exception
            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Return lookupList
    End Function
    ''' <summary>
    ''' paramData must hold pkCode, ipNo, pdcode, Qty and OldQty. A missing key throws, is logged,
    ''' and the method returns an empty dictionary. The availability string is split on "-" into
    ''' applicable flag, balance quantity and rate.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function GetItemPackage(paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim rtn As String = ""
        Dim genFun As New GenFunction
        Dim obj As New ServiceEntryBLL
        Dim packageInfo As New Dictionary(Of String, String)
        Dim _Pkapplicable As String = ""
        Dim _Pkcode As String = ""
        Dim resultParts As [String]()

        Dim balqty As String = ""
        Dim rate As String = ""
        Try

            rtn = obj.GetPackageItemAvail("S", paramData("pkCode"), paramData("ipNo"), paramData("pdcode"), paramData("Qty"), paramData("OldQty"))
            If rtn <> "" Then
                resultParts = rtn.Split("-")
                If resultParts.Length > 0 Then
                    If resultParts.Length >= 1 Then
                        ' A first part of "0" means no package, giving pkapplicable "N" and an
                        ' empty pk. For example "0-3" gives pkapplicable "N", balanceQty "3" and
                        ' rate "".
                        _Pkapplicable = resultParts(0)
                        If resultParts(0) = "0" Then
                            _Pkapplicable = "N"
                            _Pkcode = ""
                        End If
                    Else
                        _Pkapplicable = "N"
                        _Pkcode = ""
                    End If
                    If resultParts.Length >= 2 Then
                        balqty = resultParts(1)
                    Else
                        balqty = ""
                    End If
                    If resultParts.Length >= 3 Then
                        rate = resultParts(2)
                    Else
                        rate = ""
                    End If
                    ' The package code is echoed back only when the package applies. For example
                    ' "Y-5-120.00" gives pkapplicable "Y", balanceQty "5", rate "120.00" and pk
                    ' set to paramData("pkCode").
                    If _Pkapplicable <> "N" Then
                        _Pkcode = paramData("pkCode")
                    End If
                Else
                    _Pkcode = ""
                    _Pkapplicable = "N"
                    balqty = ""
                    rate = ""
                End If
            Else
                _Pkcode = ""
                _Pkapplicable = "N"
                balqty = ""
                rate = ""
            End If
            packageInfo.Add("pkapplicable", _Pkapplicable.ToString())
            packageInfo.Add("balanceQty", balqty.ToString())
            packageInfo.Add("rate", rate.ToString())
            packageInfo.Add("pk", _Pkcode.ToString())
        Catch ex As Exception
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


        Return packageInfo
    End Function

    ''' <summary>
    ''' When hdnActionState is "ContinueSave", clicks btSave again on the client so the save goes on
    ''' after the message is confirmed.
    ''' </summary>
    Protected Sub MsgButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MsgButton.Click
        Dim genFun As New GenFunction
        Try
            If hdnActionState.Value = "ContinueSave" Then
                genFun.RunScript(Me, "$('#btSave').trigger('click');", True)
            End If
        Catch ex As Exception
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' CreditLimit returns comma-separated fields, and at least four are needed because field 3 is
    ''' read below. There is no Try here, so any exception goes to the caller.
    ''' </summary>
    Protected Sub CheckIPCreditLimit(Optional ByVal Mode As String = "")
        Dim ObjSEBLL As New ServiceEntryBLL
        Dim outmsg As String = ""
        outmsg = ObjSEBLL.CreditLimit("I", Request.QueryString("IpNo").ToString, hdn_inscode.Value, Session("HoCode").ToString.Trim, 0, 0)
        If IsNothing(outmsg) = False AndAlso outmsg.Length > 0 Then
            lblCreditLimt.InnerText = ""
            lblcopaybasedon.InnerText = ""
            lblCreditLimtBal.InnerText = ""
            Dim arrayIPCL As String() = outmsg.Split(",")
            ' When field 0 is "Y", the save button stays visible only for Mode "E". An empty or
            ' any other Mode hides it.
            If arrayIPCL(0) = "Y" Then
                If Mode.Length > 0 Then
                    If Mode = "E" Then
                        btSave.Visible = True
                    Else
                        btSave.Visible = False
                    End If
                Else
                    btSave.Visible = False
                End If
            End If
            ' The copay-basis label gets field 3. The other two labels stay cleared here.
            lblcopaybasedon.InnerText = arrayIPCL(3)
        End If
    End Sub

    ''' <summary>
    ''' Rights come from module "NS" when Cmodule is "NS", and from "IP" for any other value. An
    ''' empty sFrom checks the Add right. Any other value checks the Edit right and also records the
    ''' result in hdnEditRights.
    ''' </summary>
    Private Sub EditDelRights(Optional ByVal sFrom As String = "")
        Dim objUserRights As New UserRightsDto
        Dim objUserDAL As New UserProfileDAL

        If Request("Cmodule") = "NS" Then
            objUserRights = objUserDAL.GetUserRightsByUniqueid(Session("UserCode"), "NS", "SERVICEENTRY", Session("HoCode"))
        Else
            objUserRights = objUserDAL.GetUserRightsByUniqueid(Session("UserCode"), "IP", "SERVICEENTRY", Session("HoCode"))
        End If

        If sFrom = "" Then
            If objUserRights.Add = True Then
                btSave.Visible = True
            Else
                btSave.Visible = False
            End If
        Else
            If objUserRights.Edit = True Then
                btSave.Visible = True
                hdnEditRights.Value = "Y"
            Else
                btSave.Visible = False
                hdnEditRights.Value = "N"
            End If
        End If

        ' This check runs last, so EditRightsDisBill "N" or DisViewOnly "Y" hides the save button
        ' whatever the user's rights are.
        If Request("EditRightsDisBill") = "N" Or Request("DisViewOnly") = "Y" Then
            btSave.Visible = False
            hdnEditRights.Value = "N"
        End If
    End Sub

End Class
