Microsoft Exchange,Microsoft Exchange Server
World Wide Web Publishing,Web Server (IIS)
DNS Server,DNS Server
DHCP Server,DHCP Server
Terminal Services,Terminal Server
Windows Internet Name Service,WINS Server
SQL Server Reporting Services,SQL Server Reporting Services
