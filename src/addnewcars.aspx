<%@ Page Title="Add a car" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="addnewcars.aspx.vb" Inherits="calvenex.addnewcars" ClientTarget="uplevel" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <asp:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <h2>Add a car</h2>
    <table>
        <tr><td><asp:Label ID="Label1" runat="server" Text="Model" /></td><td><asp:TextBox ID="txt_model" runat="server" /></td></tr>
        <tr><td><asp:Label ID="Label2" runat="server" Text="Production year" /></td>
            <td><asp:TextBox ID="txt_productionyear" runat="server" />
                <asp:CalendarExtender ID="txt_productionyear_CalendarExtender" runat="server" TargetControlID="txt_productionyear" /></td></tr>
        <tr><td><asp:Label ID="Label3" runat="server" Text="Body type" /></td>
            <td><asp:DropDownList ID="dd_body_type" runat="server">
                <asp:ListItem>Sedan</asp:ListItem>
                <asp:ListItem>SUV</asp:ListItem>
                <asp:ListItem>Coupe</asp:ListItem>
                <asp:ListItem>Convertible</asp:ListItem>
                <asp:ListItem>Estate</asp:ListItem>
            </asp:DropDownList></td></tr>
        <tr><td><asp:Label ID="Label4" runat="server" Text="Price (thousands, then the last three digits)" /></td>
            <td><asp:DropDownList ID="dd_price1" runat="server">
                <asp:ListItem>30</asp:ListItem>
                <asp:ListItem>40</asp:ListItem>
                <asp:ListItem>50</asp:ListItem>
                <asp:ListItem>60</asp:ListItem>
                <asp:ListItem>80</asp:ListItem>
                <asp:ListItem>100</asp:ListItem>
            </asp:DropDownList>
            <asp:TextBox ID="txt_price2" runat="server" Text="000" MaxLength="3" />
            <asp:RangeValidator ID="RangeValidator1" runat="server" ControlToValidate="txt_price2" Type="Integer" MinimumValue="0" MaximumValue="999" ErrorMessage="Three digits, 000 to 999" /></td></tr>
        <tr><td><asp:Label ID="Label5" runat="server" Text="Specification" /></td><td><asp:TextBox ID="txt_specification" runat="server" TextMode="MultiLine" /></td></tr>
        <tr><td><asp:Label ID="Label6" runat="server" Text="Official web site" /></td>
            <td><asp:TextBox ID="txt_weblink" runat="server" />
                <asp:RegularExpressionValidator ID="RegularExpressionValidator1" runat="server" ControlToValidate="txt_weblink" ValidationExpression="https?://\S+" ErrorMessage="A web address, such as https://www.example.com" /></td></tr>
        <tr><td><asp:Label ID="Label7" runat="server" Text="Picture" /></td><td><asp:FileUpload ID="pic_upload" runat="server" /></td></tr>
        <tr><td><asp:Label ID="Label8" runat="server" Text="Michelin stars" /></td>
            <td><asp:RadioButtonList ID="rbl_michelinstars" runat="server" RepeatDirection="Horizontal">
                <asp:ListItem Selected="True">1</asp:ListItem>
                <asp:ListItem>2</asp:ListItem>
                <asp:ListItem>3</asp:ListItem>
            </asp:RadioButtonList></td></tr>
    </table>
    <asp:Button ID="button_save" runat="server" Text="Save" />
    <h3>Cars</h3>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1" EnableViewState="False">
        <LayoutTemplate><div><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></div></LayoutTemplate>
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/details.aspx?ID=" & Eval("ID") %>'>
                <asp:Image runat="server" ImageUrl='<%# "~/" & Eval("car_picture") %>' Width="120" />
                <%# Server.HtmlEncode(Eval("model")) %>
            </asp:HyperLink>
        </ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT ID, model, car_picture FROM cars ORDER BY ID DESC" />
</asp:Content>
