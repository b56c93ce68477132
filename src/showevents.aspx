<%@ Page Title="Events" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="showevents.aspx.vb" Inherits="calvenex.showevents" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Events</h2>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="eventname" HeaderText="Event" />
            <asp:BoundField DataField="venue" HeaderText="Venue" />
            <asp:BoundField DataField="cars_to_use" HeaderText="Cars to use" />
            <asp:BoundField DataField="event_planner" HeaderText="Planner" />
            <asp:BoundField DataField="date_and_time" HeaderText="Date and time" />
            <asp:HyperLinkField Text="Show" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="~/showevents.aspx?ID={0}" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT * FROM Events ORDER BY date_and_time" />
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT * FROM Events WHERE ID = ?">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
