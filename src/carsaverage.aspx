<%@ Page Title="Ratings and likes" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="carsaverage.aspx.vb" Inherits="calvenex.carsaverage" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Average ratings</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="model" HeaderText="Car" />
            <asp:BoundField DataField="average_rating" HeaderText="Average rating" />
            <asp:BoundField DataField="ratings" HeaderText="Ratings" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT cars.model, AVG(userratingcars.rating) AS average_rating, COUNT(*) AS ratings FROM cars INNER JOIN userratingcars ON cars.ID = userratingcars.carid GROUP BY cars.ID, cars.model ORDER BY cars.model" />
    <h2>Likes</h2>
    <asp:GridView ID="GridView2" runat="server" DataSourceID="SqlDataSource2" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="model" HeaderText="Car" />
            <asp:BoundField DataField="likes" HeaderText="Likes" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT cars.model, COUNT(*) AS likes FROM cars INNER JOIN userlikes ON cars.ID = userlikes.carid GROUP BY cars.ID, cars.model ORDER BY cars.model" />
</asp:Content>
