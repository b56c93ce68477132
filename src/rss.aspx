<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="rss.aspx.vb" Inherits="calvenex.rss" ContentType="text/xml" %><?xml version="1.0" encoding="utf-8"?>
<rss version="2.0">
  <channel>
    <title>Cars</title>
    <link>Default.aspx</link>
    <description>Every car, newest first</description>
    <asp:Repeater ID="rptRSS" runat="server">
      <ItemTemplate>
        <item>
          <title><%# FormatForXML(Eval("model").ToString()) %></title>
          <description><%# FormatForXML(Eval("body_type").ToString()) %></description>
          <link>details.aspx?ID=<%# Eval("id") %></link>
        </item>
      </ItemTemplate>
    </asp:Repeater>
  </channel>
</rss>
