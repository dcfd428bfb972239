// Stand-in for Microsoft SQL Server used to run the program here: it speaks TDS (the SQL Server wire
// protocol) on 127.0.0.1 and runs the T-SQL that the program sends on SQLite, one .db file per database.
// It also answers SQL Browser requests (UDP 1434) so that "127.0.0.1\SQLEXPRESS" finds it.
//   dotnet run --project stubs/SqlServer -- [--port 1433] [--data DIR] [--browser-port 1434|0] [--log]
using System.Net;
using System.Net.Sockets;
using System.Text;
using SqlServerStandIn;

int port = 1433, browserPort = 1434;
string data = Path.Combine(Environment.CurrentDirectory, "sqldata");
for (int i = 0; i < args.Length; i++)
    switch (args[i])
    {
        case "--port": port = int.Parse(args[++i]); break;
        case "--data": data = args[++i]; break;
        case "--browser-port": browserPort = int.Parse(args[++i]); break;
        case "--log": Session.Log = true; break;
        default: Console.Error.WriteLine($"unknown argument {args[i]}; use --port N --data DIR --browser-port N --log"); return 2;
    }

Session.DataDir = Path.GetFullPath(data);
Directory.CreateDirectory(Session.DataDir);
if (!Session.Exists("master")) Session.Create("master");

if (browserPort > 0)
    new Thread(() =>
    {
        try
        {
            using var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, browserPort));
            while (true)
            {
                var from = new IPEndPoint(IPAddress.Any, 0);
                var req = udp.Receive(ref from);
                if (req.Length == 0 || req[0] is not (2 or 3 or 4)) continue;
                var inst = req[0] == 4 ? Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd('\0') : "SQLEXPRESS";
                var text = $"ServerName;{Environment.MachineName};InstanceName;{inst};IsClustered;No;Version;15.0.2000.5;tcp;{port};;";
                var body = Encoding.ASCII.GetBytes(text);
                udp.Send([0x05, (byte)body.Length, (byte)(body.Length >> 8), .. body], from);
            }
        }
        catch (Exception e) { Console.Error.WriteLine($"SQL Browser (UDP {browserPort}) not available: {e.Message}"); }
    }) { IsBackground = true }.Start();

var listener = new TcpListener(IPAddress.Loopback, port);
listener.Start();
Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data in {Session.DataDir}");
for (int spid = 51; ; spid++)
{
    var client = listener.AcceptTcpClient();
    client.NoDelay = true;
    var conn = new TdsConn(client, spid);
    new Thread(conn.Run) { IsBackground = true }.Start();
}
