<%@ Page Language="VB" AutoEventWireup="false" ValidateRequest="false" MasterPageFile="~/newMaster/UnifiedUHIMaster.Master" 
CodeFile="ServiceEntry.aspx.vb" Inherits="NS_ServiceEntry" ClientTarget="uplevel" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ScriptPlaceHolder" runat="server">
  
</asp:Content>

<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1"  Runat="Server">
    <asp:ScriptManager ID="ScriptManager1" runat="server"></asp:ScriptManager>
    <input type="hidden" id="hidIpcTaxReq" runat="server" />
     <input type="hidden" id="hidMhcGst" runat="server" />
      <input type="hidden" id="hidTaxOnNet" runat="server" />
       <input type="hidden" id="hidGstIn" runat="server" />
        <input type="hidden" id="hidTaxReq" runat="server" />
         <input type="hidden" id="hdndecimalcount" runat="server" />
     <input id="hdnActionState" type="hidden" runat="server" />
     <input id="hdnOuCode" type="hidden" runat="server" />
     <input id="hdnEntryEditType" type="hidden" runat="server" />
    <input id="hdnSetEditable" type="hidden" runat="server" /> 
    <input id="btnPermitEditable" type="button" runat="server" style="display: none" />       
     <input id="hdnAuthorMand" type="hidden" runat="server" />
    <input id="hdnCategMand" type="hidden" runat="server" />
    <input id="hdnChangedval" type="hidden" runat="server" />
     <input id="hdnChangedate" type="hidden" runat="server" />
     <input id="hdnEditRights" type="hidden" runat="server" />
     
      <div id="DivNewRightCloseButton" runat="server" style="position: absolute; padding: 5px;
                        top: 0px; right: 22px; cursor: pointer; width: 15px; height: 20px; border-bottom-color: white;
                        border-bottom-width: 1px; background-color: rgb(211, 71, 27);">
                        <img src="../Img/whiteclose.png" id="btnDialogClose" style="margin-left: -3px;" title="Close">
                    </div>
     <div id="divLbl_pId" runat="server" style="font-weight: bold;">
                                </div>
                            <div id="divLbl_PatientName" runat="server" class="tdlength" style="font-weight: bold;">
                                </div>
                            <div id="div_DoctorName" runat="server" class="tdlength" style="font-weight: bold;">
                                </div>
                            <div id="divLbl_IpNo" runat="server" style="font-weight: bold;">
                                </div>
                            <input type="hidden" id="hdnInpatNo" runat="server" />
                            <div id="divLbl_AdmitDate" runat="server" style="font-weight: bold;">
                                </div>
                            <div id="divLbl_NursingStation" runat="server" style="font-weight: bold;">
                                </div>
                            <div id="divLbl_RoomType" runat="server" style="font-weight: bold;">
                                </div>
                            <div id="Div_Room" runat="server" style="font-weight: bold;">
                                </div>
                            <div id="divLbl_BedNo" runat="server" style="font-weight: bold;">
                                </div>
                                                        <div id="div_ServiceId" runat="server" style="font-weight: bold;">
                                </div>
                              <input type="hidden" id="hdn_inscode" runat="server" />
                        <div id="div_serverDate" runat="server" style="font-weight: bold;">
                                    <input type="text" id="txtEntDate" runat="server" readonly="readonly" style="width: 98%;
                                        border: none; font-weight: bold;" />
                                </div>
                                <input type="hidden" id="hdnIsInsured" runat="server" value = "N" />
                                <input type="hidden" id="HidServiceType" runat="server" value = "1"/>
                                 <input type="hidden" id="hdnScCode" runat="server" />
                                <input type="hidden" id="hdnRcCode" runat="server" />
                                    <input type="hidden" id="hdnBedCode" runat="server" />
                                    <input type="hidden" id="hdnSerialNo" runat="server" />    
                                     <input type="hidden" id="hdnMH_Code" runat="server" />
                                     <input type="hidden" id="hdnRate_SpecRits" runat="server" />
                                     <input type="hidden" id="hdnCopaySpecRight" runat="server" />
                                     <input type="hidden" id="hdnDiscSpecRight" runat="server" />
                                     <input id="hidCuCode" type="hidden" runat="server" />
                                            <input type="hidden" id="hidScCode" runat="server" />
                                            <input type="hidden" id="hidcopaybasedon" runat="server" />
  
</asp:Content>
