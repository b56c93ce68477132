<%@ Page Title="Car" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="details.vb" Inherits="calvenex.details" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <asp:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="detailsdatasource" AutoGenerateRows="False">
        <Fields>
            <asp:ImageField DataImageUrlField="car_picture" DataImageUrlFormatString="~/{0}" HeaderText="Picture" />
            <asp:BoundField DataField="model" HeaderText="Model" />
            <asp:BoundField DataField="production_year" HeaderText="Production year" />
            <asp:BoundField DataField="body_type" HeaderText="Body type" />
            <asp:BoundField DataField="price" HeaderText="Price" />
            <asp:BoundField DataField="features" HeaderText="Features" />
            <asp:HyperLinkField DataNavigateUrlFields="official_site_link" DataTextField="official_site_link" HeaderText="Official site" />
            <asp:BoundField DataField="michelin_stars" HeaderText="Michelin stars" />
            <asp:BoundField DataField="addedby" HeaderText="Added by" />
        </Fields>
    </asp:DetailsView>
    <asp:SqlDataSource ID="detailsdatasource" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT * FROM cars WHERE ID = ?">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <p>
        <asp:Button ID="btn_like" runat="server" Text="Like" />
        <asp:Image ID="img_like" runat="server" ImageUrl="~/images/liked.png" AlternateText="Liked" />
    </p>
    <h3>Tags</h3>
    <asp:GridView ID="GridView3" runat="server" DataSourceID="SqlDataSource3" AutoGenerateColumns="False" ShowHeader="False" EnableViewState="False">
        <Columns>
            <asp:BoundField DataField="tagname" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT tags.tagname FROM tags INNER JOIN cartags ON tags.ID = cartags.tag_fk_id WHERE cartags.car_fk_id = ? ORDER BY tags.tagname">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView2" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False" EnableViewState="False">
        <Columns>
            <asp:BoundField DataField="author" HeaderText="Author" />
            <asp:BoundField DataField="title" HeaderText="Title" />
            <asp:BoundField DataField="commentbody" HeaderText="Comment" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT author, title, commentbody FROM comments WHERE cars_fk_id = ? ORDER BY ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <p>
        Title: <asp:TextBox ID="txtbox_title" runat="server" /><br />
        Comment: <asp:TextBox ID="txtbox_commentbody" runat="server" TextMode="MultiLine" /><br />
        <asp:Button ID="Button1" runat="server" Text="Save comment" />
    </p>
    <h3>Tag this car</h3>
    <asp:CheckBoxList ID="cb_tags" runat="server" DataSourceID="SqlDataSource2" DataTextField="tagname" DataValueField="ID" RepeatDirection="Horizontal" />
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT ID, tagname FROM tags ORDER BY tagname" />
    <asp:Button ID="Button2" runat="server" Text="Add the checked tags" />
    <p>
        New tag: <asp:TextBox ID="tb_newtag" runat="server" />
        <asp:Button ID="btn_newtag" runat="server" Text="Add new tag" />
    </p>
    <h3>Rate this car</h3>
    <asp:Rating ID="Rating1" runat="server" MaxRating="5" />
    <asp:Button ID="btn_rate" runat="server" Text="Rate" />
</asp:Content>
