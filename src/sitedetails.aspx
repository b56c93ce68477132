<%@ Page Title="Site details" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="sitedetails.aspx.vb" Inherits="calvenex.sitedetails" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Cars per body type</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="body_type" HeaderText="Body type" />
            <asp:BoundField DataField="cars" HeaderText="Cars" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT body_type, COUNT(*) AS cars FROM cars GROUP BY body_type ORDER BY body_type" />
    <asp:Chart ID="Chart1" runat="server" DataSourceID="SqlDataSource1">
        <Series><asp:Series Name="Series1" ChartType="Pie" XValueMember="body_type" YValueMembers="cars" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
    <h2>Cars per production year</h2>
    <asp:GridView ID="GridView2" runat="server" DataSourceID="SqlDataSource2" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="production_year" HeaderText="Production year" />
            <asp:BoundField DataField="cars" HeaderText="Cars" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT production_year, COUNT(*) AS cars FROM cars GROUP BY production_year ORDER BY production_year" />
    <asp:Chart ID="Chart2" runat="server" DataSourceID="SqlDataSource2">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="production_year" YValueMembers="cars" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
    <h2>Cars per number of Michelin stars</h2>
    <asp:GridView ID="GridView3" runat="server" DataSourceID="SqlDataSource3" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="michelin_stars" HeaderText="Michelin stars" />
            <asp:BoundField DataField="cars" HeaderText="Cars" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT michelin_stars, COUNT(*) AS cars FROM cars GROUP BY michelin_stars ORDER BY michelin_stars" />
    <asp:Chart ID="Chart3" runat="server" DataSourceID="SqlDataSource3">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="michelin_stars" YValueMembers="cars" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
    <h2>Comments per car</h2>
    <asp:GridView ID="GridView4" runat="server" DataSourceID="SqlDataSource4" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="model" HeaderText="Car" />
            <asp:BoundField DataField="comments" HeaderText="Comments" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource4" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT cars.model, COUNT(*) AS comments FROM cars INNER JOIN comments ON comments.cars_fk_id = cars.ID GROUP BY cars.ID, cars.model ORDER BY cars.model" />
    <asp:Chart ID="Chart4" runat="server" DataSourceID="SqlDataSource4">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="model" YValueMembers="comments" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
    <h2>Likes per car</h2>
    <asp:GridView ID="GridView5" runat="server" DataSourceID="SqlDataSource5" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="model" HeaderText="Car" />
            <asp:BoundField DataField="likes" HeaderText="Likes" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource5" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT cars.model, COUNT(*) AS likes FROM cars INNER JOIN userlikes ON userlikes.carid = cars.ID GROUP BY cars.ID, cars.model ORDER BY cars.model" />
    <asp:Chart ID="Chart5" runat="server" DataSourceID="SqlDataSource5">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="model" YValueMembers="likes" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
    <h2>Average rating per car</h2>
    <asp:GridView ID="GridView6" runat="server" DataSourceID="SqlDataSource6" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="model" HeaderText="Car" />
            <asp:BoundField DataField="average_rating" HeaderText="Average rating" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource6" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT cars.model, AVG(userratingcars.rating) AS average_rating FROM cars INNER JOIN userratingcars ON userratingcars.carid = cars.ID GROUP BY cars.ID, cars.model ORDER BY cars.model" />
    <asp:Chart ID="Chart6" runat="server" DataSourceID="SqlDataSource6">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="model" YValueMembers="average_rating" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
    <h2>Cars per tag</h2>
    <asp:GridView ID="GridView7" runat="server" DataSourceID="SqlDataSource7" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="tagname" HeaderText="Tag" />
            <asp:BoundField DataField="cars" HeaderText="Cars" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource7" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT tags.tagname, COUNT(*) AS cars FROM tags INNER JOIN cartags ON cartags.tag_fk_id = tags.ID GROUP BY tags.ID, tags.tagname ORDER BY tags.tagname" />
    <asp:Chart ID="Chart7" runat="server" DataSourceID="SqlDataSource7">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="tagname" YValueMembers="cars" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
    <h2>Pictures uploaded per user</h2>
    <asp:GridView ID="GridView8" runat="server" DataSourceID="SqlDataSource8" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="dinerid" HeaderText="User" />
            <asp:BoundField DataField="pictures" HeaderText="Pictures" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource8" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT dinerid, COUNT(*) AS pictures FROM userpictures GROUP BY dinerid ORDER BY dinerid" />
    <asp:Chart ID="Chart8" runat="server" DataSourceID="SqlDataSource8">
        <Series><asp:Series Name="Series1" ChartType="Column" XValueMember="dinerid" YValueMembers="pictures" /></Series>
        <ChartAreas><asp:ChartArea Name="ChartArea1" /></ChartAreas>
    </asp:Chart>
</asp:Content>
