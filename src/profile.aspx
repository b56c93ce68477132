<%@ Page Title="Profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="profile.aspx.vb" Inherits="calvenex.profile" %>
<asp:Content ID="BodyContent" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <h2>Profile</h2>
    <asp:GridView ID="GridView2" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False" ShowHeader="False">
        <Columns>
            <asp:ImageField DataImageUrlField="portrait" DataImageUrlFormatString="~/{0}" ControlStyle-Width="160" />
        </Columns>
    </asp:GridView>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="firstname" HeaderText="First name" />
            <asp:BoundField DataField="lastname" HeaderText="Last name" />
            <asp:BoundField DataField="gender" HeaderText="Gender" />
            <asp:BoundField DataField="dateofbirth" HeaderText="Date of birth" DataFormatString="{0:d}" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT * FROM Userprofile WHERE dinerid = ?">
        <SelectParameters><asp:QueryStringParameter Name="dinerid" QueryStringField="dinerid" Type="String" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:Button ID="Button1" runat="server" Text="Edit profile" PostBackUrl="~/editprofile.aspx" />
    <h3>Pictures</h3>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2">
        <LayoutTemplate><div><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></div></LayoutTemplate>
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/viewpicture.aspx?id=" & Eval("ID") %>'>
                <asp:Image runat="server" ImageUrl='<%# "~/" & Eval("pictures") %>' Width="120" />
            </asp:HyperLink>
        </ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT ID, pictures FROM userpictures WHERE dinerid = ? ORDER BY ID">
        <SelectParameters><asp:QueryStringParameter Name="dinerid" QueryStringField="dinerid" Type="String" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:FileUpload ID="pic_upload" runat="server" />
    <asp:Button ID="Button2" runat="server" Text="Upload" />
    <h3>Cars added</h3>
    <asp:ListView ID="ListView2" runat="server" DataSourceID="SqlDataSource3">
        <LayoutTemplate><div><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></div></LayoutTemplate>
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/details.aspx?ID=" & Eval("ID") %>' Text='<%# Server.HtmlEncode(Eval("model")) %>' />
        </ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:mercedesbenzconnectionstring %>" ProviderName="<%$ ConnectionStrings:mercedesbenzconnectionstring.ProviderName %>"
        SelectCommand="SELECT ID, model FROM cars WHERE addedby = ? ORDER BY ID">
        <SelectParameters><asp:QueryStringParameter Name="dinerid" QueryStringField="dinerid" Type="String" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:Button ID="btn_addnewcars" runat="server" Text="Add a car" />
</asp:Content>
