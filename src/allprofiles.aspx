<%@ Page Title="All profiles" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="allprofiles.aspx.vb" Inherits="calvenex.allprofiles" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>All profiles</h2>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1">
        <LayoutTemplate><div><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></div></LayoutTemplate>
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/profile.aspx?dinerid=" & Server.UrlEncode(Eval("dinerid")) %>'>
                <asp:Image runat="server" ImageUrl='<%# "~/" & Eval("portrait") %>' Width="80" />
                <%# Server.HtmlEncode(Eval("firstname") & " " & Eval("lastname")) %>
            </asp:HyperLink>
        </ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT dinerid, firstname, lastname, portrait FROM Userprofile ORDER BY dinerid" />
</asp:Content>
