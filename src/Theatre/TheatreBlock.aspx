<%@ Page AutoEventWireup="false" CodeFile="TheatreBlock.aspx.vb" Inherits="Theatre_TheatreBlock" Language="vb" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title></title>
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="../jqueryui/js/jquery-1.9.0.js"></script>
    <script type="text/javascript" src="../jqueryui/js/jquery-ui-1.10.0.custom.js"></script>
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <link href="../CSS/jquery.datetimepicker.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="../jqueryui/js/jquery.datetimepicker.full.js"></script>
    <script type="text/javascript" src="../jqueryui/js/php-date-formatter.js"></script>
    <script type="text/javascript" src="TheatreBlock.js"></script>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager runat="server" ID="scripmanager1"></asp:ScriptManager>
        <asp:UpdateProgress runat="server" ID="UpdateProgress1" AssociatedUpdatePanelID="UpdParameter">
            <ProgressTemplate>
                 <div class="divLoadStatus" style="top:4px;">
                Working...Please Wait...
            </div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel runat="server" ID="UpdParameter" style="margin-top: 0px !important">
            <ContentTemplate>
                <div id="SummaryDiv" style="margin-top: 0px; padding: 3px; width: 100%; box-sizing: border-box;">
                    <input type="hidden" runat="server" id="hidBkSlno" />
                    <div class="sectionSubTitle" style="font-weight: bold">
                        <p class="lable">
                            Theatre</p>
                    </div>
                    <div class="span12">
                        <input type="text" runat="server" id="txtTheatre" style="width: 80%;" class="Mandatory" disabled="disabled" />
                                    <input type="hidden" runat="server" id="hidTheatre" />
                    </div>
                    <div class="sectionSubTitle" style="font-weight: bold">
                        <p class="lable">
                            Table</p>
                    </div>
                    <div class="span12">
                        <input type="text" runat="server" id="txtTable" style="width: 80%;" class="Mandatory" disabled="disabled" />
                                    <input type="hidden" runat="server" id="hidTable" />
                    </div>
                    <h2 runat="server" id="lblCaption" style="margin-top: 0px;">Block</h2>
                        <table style="width: 100%;padding:10px;" cellpadding="0" cellspacing="0">
                            <tr>
                                <td>From<br />
                                    <input type="text" runat="server" id="txtFromDt" class="Mandatory" style="width: 50%;" />
                                </td>
                                <td>To<br />
                                    <input type="text" runat="server" id="txtToDt" class="Mandatory" style="width: 50%;" />
                                </td>
                            </tr>
                            <tr>
                                <td runat="server" id="tdblockremarks">Block Remarks<br />
                                    <textarea runat="server" id="txtBlkRemarks" style="width: 90%; resize: none;" maxlength="100" class="Mandatory"></textarea>
                                </td>
                                <td runat="server" id="tdreleaseremarks">Unblock Remarks<br />
                                    <textarea runat="server" id="txtReleaseRemarks" style="width: 90%; resize: none;" maxlength="100" class="Mandatory"></textarea>
                                </td>
                            </tr>
                        </table>
                        <input type="button" class="NewButton" id="btSave" style="height: 30px; width: 100px;" value="Block [Alt+S]" runat="server" />
                        <input type="button" class="NewButton" id="btnRelease" style="height: 30px; width: 100px;" value="UnBlock [Alt+S]" runat="server" />
                        <input name="CloseButton" type="button" class="NewButton" id="CloseButton" value="Close [Alt+O]" style="height: 30px; width: 100px;" accesskey="O" />
                        <input type="button" id="btnadRelease" runat="server" style="display: none" />
                        <input type="button" id="btadSave" runat="server" style="display: none" />
                    </div>
                </div>
            </ContentTemplate>
        </asp:UpdatePanel>
    </form>
</body>
</html>
