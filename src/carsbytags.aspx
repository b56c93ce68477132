<%@ Page Title="Cars by tags" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="carsbytags.aspx.vb" Inherits="calvenex.carsbytags" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Cars by tags</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="tagname" HeaderText="Tag" />
            <asp:BoundField DataField="model" HeaderText="Car" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT tags.tagname, cars.model FROM tags INNER JOIN cartags ON tags.ID = cartags.tag_fk_id INNER JOIN cars ON cars.ID = cartags.car_fk_id ORDER BY tags.tagname, cars.model" />
</asp:Content>
