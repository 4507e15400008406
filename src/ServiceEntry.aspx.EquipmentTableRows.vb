Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System.Net.Mail
Imports System.Web

Partial Public Class NS_ServiceEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Hides cancelled equipment rows and, when the page's edit-rights flag is "N", the row
    ''' edit/delete buttons and the footer add/clear buttons as the repeater binds each item. Any
    ''' exception is written to the log file instead of being rethrown.
    ''' </summary>
    Protected Sub RptrEquiptmentTable_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptrEquiptmentTable.ItemDataBound
        Try
            ' Only data rows carry the hidden cancel field and the row buttons, so header and
            ' separator items skip this block.
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                Dim oService_Cancel As HtmlInputHidden = CType(e.Item.FindControl("hdnServCancel"), HtmlInputHidden)
                ' A cancelled row is only hidden; the edit-rights check below still runs on it.
                If oService_Cancel.Value = "C" Then
                    e.Item.Visible = False
                End If
                If hdnEditRights.Value = "N" Then
                    Dim imgEditBtn As ImageButton = CType(e.Item.FindControl("imgEdit"), ImageButton)
                    imgEditBtn.Visible = False
                    Dim imgDelBtn As ImageButton = CType(e.Item.FindControl("imgDelete"), ImageButton)
                    imgDelBtn.Visible = False

                End If

            End If
            ' The footer holds the add and clear buttons, not the row controls.
            If e.Item.ItemType = ListItemType.Footer Then
                If hdnEditRights.Value = "N" Then
                    Dim imgAddbtn As ImageButton = CType(e.Item.FindControl("ImagebtnAdd1"), ImageButton)
                    imgAddbtn.Visible = False
                    Dim imgClrbtn As ImageButton = CType(e.Item.FindControl("ImageClrbtn"), ImageButton)
                    imgClrbtn.Visible = False

                End If

            End If

            Dim obj As New GenFunction

            ' This check runs for every bound item, not just once per binding.
            If Request("Mod") = "IP" Then
                obj.RunScript(Me, "$('#CloseButton').hide(); ", False)
            End If
        Catch ex As Exception
            Dim oclsGenFn As New GenFunction
            oclsGenFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
