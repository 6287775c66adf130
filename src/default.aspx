<%@ Page Language="VB" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <link rel="stylesheet" href="~/App_Themes/stylesheet-8000.css" type="text/css" />
    <title>Remote Site Locations</title>
</head>
<body>
    <form id="form1" runat="server">
        <div class="title">Remote Site Locations</div>
        <div class="line" style="width: 300px;"></div>
        <asp:GridView ID="SiteLocations" runat="server" DataSourceID="SiteLocationsSource" AutoGenerateColumns="false">
            <Columns>
                <asp:BoundField DataField="sitelocation" HeaderText="Site Location Name" />
                <asp:BoundField DataField="pollfrequency" HeaderText="Agent Poll Frequency (Minutes)" />
                <asp:BoundField DataField="maintenancestart" HeaderText="Maintenance Start Hour" />
                <asp:BoundField DataField="maintenancefinish" HeaderText="Maintenance Finish Hour" />
                <asp:BoundField DataField="gatewayurl" HeaderText="Gateway URL" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="SiteLocationsSource" runat="server" ConnectionString="<%$ ConnectionStrings:Database %>"
            ProviderName="<%$ ConnectionStrings:Database.ProviderName %>"
            SelectCommand="SELECT sitelocation, pollfrequency, maintenancestart, maintenancefinish, gatewayurl FROM sitelocations ORDER BY sitelocation" />
        <br />
        <a class="stLink2" href="add.aspx">Add New Remote Site Location</a>
    </form>
</body>
</html>
