<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Home.aspx.vb" Inherits="RPMS.Home" %>

<!DOCTYPE html>
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title>Trang chủ - RPMS</title>
    <style>
        body {
            margin: 0;
            font-family: Arial, sans-serif;
            background-color: #f4f4f9;
        }

        header {
            background: #ffffff;
            padding: 10px 20px;
            display: flex;
            justify-content: space-between;
            align-items: center;
            box-shadow: 0 2px 5px rgba(0, 0, 0, 0.1);
        }

            header .user-info {
                font-size: 14px;
                color: #555;
            }

            header .logout-btn {
                background: #007bff;
                color: white;
                border: none;
                padding: 5px 10px;
                border-radius: 4px;
                cursor: pointer;
            }

        .dashboard {
            padding: 20px;
            text-align: center;
        }

        .chart-container {
            margin: 20px 0;
        }

        .menu-grid {
            display: grid;
            grid-template-columns: repeat(4, 1fr);
            gap: 70px;
            margin: 20px;
        }

        .menu-item {
            background: #ffffff;
            padding: 15px;
            text-align: center;
            box-shadow: 0 2px 5px rgba(0, 0, 0, 0.1);
            border-radius: 8px;
            transition: transform 0.2s ease;
        }

            .menu-item:hover {
                transform: scale(1.05);
            }

            .menu-item img {
                width: 150px;
                height: 150px;
                margin-bottom: 10px;
            }

            .menu-item a {
                text-decoration: none;
                color: #007bff;
                font-weight: bold;
                font-size: 16px;
            }
    </style>
</head>
<body>
    <form id="form1" runat="server">
        <!-- Header -->
        <header>
            <div class="logo" style="font-weight: bold">RPMS</div>
            <div class="user-info">
                Xin chào <asp:Label Runat="server" ID="Labeluseran" Text="User"/>
                <asp:Button Runat="server" ID="Button1" Text="Đăng xuất" CssClass="logout-btn" />
            </div>
        </header>

        <!-- Chart -->
        <div class="dashboard">
            <div class="chart-container">
                <asp:Chart Runat="Server" id="Chart1" Height="300px" Width="300px">
			        <series>
				        <asp:Series Name="Series1" ChartType="Pie">
				        </asp:Series>
			        </series>
			        <chartareas>
				        <asp:ChartArea Name="ChartArea1">
				        </asp:ChartArea>
			        </chartareas>
		        </asp:Chart>
            </div>
        </div>

        <!-- Menu -->
        <div class="menu-grid">
            <div class="menu-item">
                <asp:ImageButton ID="ImageButton1" Runat="server" ImageUrl="~/Icon/sales.png" Height="150px" Width="150px"/>
                <asp:LinkButton ID="LinkButton1" runat="server">Doanh thu</asp:LinkButton>
            </div>
            <div class="menu-item">
                <asp:ImageButton ID="ImageButton2" Runat="server" ImageUrl="~/Icon/reduce-cost.png" Height="150px" Width="150px"/>
                <asp:LinkButton ID="LinkButton2" runat="server">Chi phí</asp:LinkButton>
            </div>
            <div class="menu-item">
                <asp:ImageButton ID="ImageButton3" Runat="server" ImageUrl="~/Icon/tune.png" Height="150px" Width="150px"/>
                <asp:LinkButton ID="LinkButton3" runat="server">Thông số</asp:LinkButton>
            </div>
            <div class="menu-item">
                <asp:ImageButton ID="ImageButton4" Runat="server" ImageUrl="~/Icon/settings.png" Height="150px" Width="150px"/>
                <asp:LinkButton ID="LinkButton4" runat="server">Cài đặt</asp:LinkButton>
            </div>
        </div>
    </form>
</body>
</html>
