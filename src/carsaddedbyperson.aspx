<%@ Page Title="Cars added by person" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="carsaddedbyperson.aspx.vb" Inherits="calvenex.carsaddedbyperson" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Cars added by person</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="addedby" HeaderText="Added by" />
            <asp:BoundField DataField="cars" HeaderText="Cars" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT addedby, COUNT(*) AS cars FROM cars GROUP BY addedby ORDER BY addedby" />
    <asp:Chart ID="Chart1" runat="server" DataSourceID="SqlDataSource1">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="addedby" YValueMembers="cars" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
</asp:Content>
