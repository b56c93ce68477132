<%@ Page Title="Edit profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="editprofile.aspx.vb" Inherits="calvenex.editprofile" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <asp:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <h2>Edit profile</h2>
    <table>
        <tr><td>First name</td><td><asp:TextBox ID="TextBox1" runat="server" /></td></tr>
        <tr><td>Last name</td><td><asp:TextBox ID="TextBox2" runat="server" /></td></tr>
        <tr><td>Portrait</td><td><asp:FileUpload ID="FileUpload1" runat="server" /></td></tr>
        <tr><td>Date of birth</td>
            <td><asp:TextBox ID="TextBox4" runat="server" />
                <asp:CalendarExtender ID="TextBox4_CalendarExtender" runat="server" TargetControlID="TextBox4" /></td></tr>
        <tr><td>Gender</td><td><asp:TextBox ID="TextBox3" runat="server" /></td></tr>
    </table>
    <asp:Button ID="Button1" runat="server" Text="Save" />
</asp:Content>
