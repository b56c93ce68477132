<%@ Page Title="Picture" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="viewpicture.aspx.vb" Inherits="calvenex.Viewpicture" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Picture</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:ImageField DataImageUrlField="pictures" DataImageUrlFormatString="~/{0}" HeaderText="Picture" />
            <asp:BoundField DataField="dinerid" HeaderText="Uploaded by" />
            <asp:BoundField DataField="uploaddate" HeaderText="On" DataFormatString="{0:d}" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT * FROM userpictures WHERE ID = ?">
        <SelectParameters><asp:QueryStringParameter Name="id" QueryStringField="id" /></SelectParameters>
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView2" runat="server" DataSourceID="SqlDataSource2" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="comment" HeaderText="Comment" />
            <asp:BoundField DataField="dinerid" HeaderText="By" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT comment, dinerid FROM picturecomments WHERE pictureid = ? ORDER BY ID">
        <SelectParameters><asp:QueryStringParameter Name="id" QueryStringField="id" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:TextBox ID="tb_comment" runat="server" TextMode="MultiLine" />
    <asp:Button ID="btn_comment" runat="server" Text="Save comment" />
</asp:Content>
