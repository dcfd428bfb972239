// Stand-in for the POS maker's licence server (the ApiGeneral SOAP service). It always refuses:
// verificaStatusOrganizacao answers BLOQUEADO for every organization and branch, and nothing (no flag,
// setting or request) makes it answer otherwise. Any other operation gets a SOAP Fault.
//   dotnet run --project stubs/Licenca -- [--port 8086]
using System.Security;
using System.Text;
using System.Xml.Linq;

int port = 8086;
for (int i = 0; i < args.Length; i++)
    if (args[i] == "--port") port = int.Parse(args[++i]);
    else { Console.Error.WriteLine($"unknown argument {args[i]}; use --port N"); return 2; }

var builder = WebApplication.CreateSlimBuilder();
builder.Logging.ClearProviders();
builder.WebHost.UseUrls($"http://127.0.0.1:{port}");
var app = builder.Build();
app.Run(async ctx =>
{
    string body = await new StreamReader(ctx.Request.Body, Encoding.UTF8).ReadToEndAsync();
    string ns = "http://schemas.xmlsoap.org/soap/envelope/", op = "?";
    try
    {
        var env = XDocument.Parse(body).Root;
        if (env.Name.NamespaceName == "http://www.w3.org/2003/05/soap-envelope") ns = env.Name.NamespaceName;
        string action = ctx.Request.Headers["SOAPAction"].ToString().Trim().Trim('"');
        if (action == "" && ctx.Request.ContentType?.Split("action=") is [_, var a, ..]) action = a.Split(';')[0].Trim('"');
        op = action != "" ? action[(action.LastIndexOf('/') + 1)..]
                          : env.Element(env.Name.Namespace + "Body")?.Elements().FirstOrDefault()?.Name.LocalName ?? "?";
    }
    catch (Exception) { }
    string inner = op == "verificaStatusOrganizacao"
        ? "<verificaStatusOrganizacaoResponse xmlns=\"http://tempuri.org/\"><verificaStatusOrganizacaoResult>BLOQUEADO</verificaStatusOrganizacaoResult></verificaStatusOrganizacaoResponse>"
        : ns.Contains("2003")
            ? $"<soap:Fault><soap:Code><soap:Value>soap:Sender</soap:Value></soap:Code><soap:Reason><soap:Text xml:lang=\"pt-BR\">Operação não suportada: {SecurityElement.Escape(op)}</soap:Text></soap:Reason></soap:Fault>"
            : $"<soap:Fault><faultcode>soap:Client</faultcode><faultstring>Operação não suportada: {SecurityElement.Escape(op)}</faultstring></soap:Fault>";
    Console.WriteLine($"{DateTime.Now:HH:mm:ss} SOAP {op} -> {(op == "verificaStatusOrganizacao" ? "BLOQUEADO" : "FAULT")}");
    ctx.Response.StatusCode = op == "verificaStatusOrganizacao" ? 200 : 500;
    ctx.Response.ContentType = (ns.Contains("2003") ? "application/soap+xml" : "text/xml") + "; charset=utf-8";
    await ctx.Response.WriteAsync($"<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"{ns}\"><soap:Body>{inner}</soap:Body></soap:Envelope>");
});
Console.WriteLine($"licence server stand-in (always BLOQUEADO) listening on 127.0.0.1:{port}");
app.Run();
return 0;
