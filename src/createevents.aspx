<%@ Page Title="Create an event" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="createevents.aspx.vb" Inherits="calvenex.createevents" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <asp:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <h2>Create an event</h2>
    <table>
        <tr><td>Event</td><td><asp:TextBox ID="TextBox1" runat="server" /></td></tr>
        <tr><td>Venue</td><td><asp:TextBox ID="TextBox2" runat="server" /></td></tr>
        <tr><td>Cars to use</td><td><asp:TextBox ID="TextBox3" runat="server" /></td></tr>
        <tr><td>Date (month/day/year)</td>
            <td><asp:TextBox ID="TextBox4" runat="server" />
                <asp:CalendarExtender ID="TextBox4_CalendarExtender" runat="server" TargetControlID="TextBox4" /></td></tr>
        <tr><td>Time</td>
            <td><asp:DropDownList ID="DropDownList1" runat="server">
                <asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem>
                <asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem><asp:ListItem>6</asp:ListItem>
                <asp:ListItem>7</asp:ListItem><asp:ListItem>8</asp:ListItem><asp:ListItem>9</asp:ListItem>
                <asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem>
            </asp:DropDownList>
            : <asp:TextBox ID="TextBox5" runat="server" Text="00" Columns="2" />
            : <asp:TextBox ID="TextBox6" runat="server" Text="00" Columns="2" />
            <asp:DropDownList ID="DropDownList2" runat="server">
                <asp:ListItem>AM</asp:ListItem>
                <asp:ListItem>PM</asp:ListItem>
            </asp:DropDownList></td></tr>
    </table>
    <asp:Button ID="btn_save" runat="server" Text="Save" />
</asp:Content>
