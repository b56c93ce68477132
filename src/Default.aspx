<%@ Page Title="Home" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="calvenex._Default" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Cars</h2>
    <asp:Repeater ID="Repeater1" runat="server" DataSourceID="SqlDataSource1">
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/details.aspx?ID=" & Eval("ID") %>'>
                <asp:Image runat="server" ImageUrl='<%# "~/" & Eval("car_picture") %>' Width="120" />
                <%# Server.HtmlEncode(Eval("model")) %>
            </asp:HyperLink>
        </ItemTemplate>
    </asp:Repeater>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT ID, model, car_picture FROM cars ORDER BY ID DESC" />
    <p>
        Search by tag: <asp:TextBox ID="TextBox1" runat="server" />
        <asp:Button ID="Button1" runat="server" Text="Search" />
    </p>
    <asp:Button ID="btn_showgrid" runat="server" Text="Show all cars" />
    <asp:Button ID="btn_close" runat="server" Text="Close" />
    <asp:PlaceHolder ID="gridzone" runat="server">
        <h3><asp:Label ID="Label1" runat="server" Text="Cars" /></h3>
        <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False">
            <Columns>
                <asp:BoundField DataField="model" HeaderText="Model" />
                <asp:BoundField DataField="production_year" HeaderText="Production year" />
                <asp:BoundField DataField="body_type" HeaderText="Body type" />
                <asp:BoundField DataField="price" HeaderText="Price" />
                <asp:HyperLinkField Text="Details" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/details.aspx?ID={0}" />
            </Columns>
        </asp:GridView>
    </asp:PlaceHolder>
    <asp:SqlDataSource ID="mercedesbenzdatasource" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT * FROM cars ORDER BY ID" />
    <asp:SqlDataSource ID="mercedesbenzdatasource0" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT cars.* FROM cars INNER JOIN cartags ON cars.ID = cartags.car_fk_id INNER JOIN tags ON cartags.tag_fk_id = tags.ID WHERE tags.tagname = ? ORDER BY cars.ID">
        <SelectParameters>
            <asp:QueryStringParameter Name="tagname" QueryStringField="tagname" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
