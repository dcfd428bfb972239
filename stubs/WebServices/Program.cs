// Stand-in for the POS maker's web services (mister_chef, cfe, IntegracaoBucketAWS, produtos, operadores),
// which the program calls over SOAP (WCF BasicHttpBinding, namespace http://tempuri.org/), and for the
// ERP's REST API (POST /api/Wpp, POST /api/Email). One HTTP server on 127.0.0.1; any URL path takes SOAP.
// Everything received is kept under the data folder; the catalogue is DIR/catalogo.json, else the
// catalogo.json shipped beside the program.
//   dotnet run --project stubs/WebServices -- [--port 8085] [--data DIR]
using System.Text;
using System.Xml;
using System.Xml.Linq;
using WebServicesStandIn;

int port = 8085;
string data = Path.Combine(Environment.CurrentDirectory, "wsdata");
for (int i = 0; i < args.Length; i++)
    switch (args[i])
    {
        case "--port": port = int.Parse(args[++i]); break;
        case "--data": data = args[++i]; break;
        default: Console.Error.WriteLine($"unknown argument {args[i]}; use --port N --data DIR"); return 2;
    }

var svc = new Servicos(Path.GetFullPath(data));
var builder = WebApplication.CreateSlimBuilder();
builder.Logging.ClearProviders();
builder.WebHost.UseUrls($"http://127.0.0.1:{port}");
var app = builder.Build();
app.Run(Handle);
Console.WriteLine($"web services stand-in listening on 127.0.0.1:{port}, data in {svc.Dir}");
app.Run();
return 0;

async Task Handle(HttpContext ctx)
{
    var req = ctx.Request;
    string body = await new StreamReader(req.Body, Encoding.UTF8).ReadToEndAsync();
    string path = req.Path.Value ?? "/";
    if (path.StartsWith("/api/", StringComparison.OrdinalIgnoreCase))
    {
        var (status, json) = req.Method == "POST" ? svc.Erp(path, req.Headers["ClientKey"].ToString(), body)
                                                  : (405, "{\"Sucesso\":false,\"Mensagem\":\"use POST\"}");
        Console.WriteLine($"{DateTime.Now:HH:mm:ss} REST {req.Method} {path} -> {status} {json}");
        ctx.Response.StatusCode = status;
        ctx.Response.ContentType = "application/json; charset=utf-8";
        await ctx.Response.WriteAsync(json);
        return;
    }
    if (req.Method != "POST")
    {
        await ctx.Response.WriteAsync("SOAP stand-in: POST a SOAP 1.1/1.2 envelope; operations: " + string.Join(", ", svc.Operacoes) + "\n");
        return;
    }
    string envNs = Soap.Ns11, op = "?", reply;
    int code = 200;
    try
    {
        var (ns, name, pars) = Soap.Parse(body, req.Headers["SOAPAction"].ToString(), req.ContentType);
        envNs = ns; op = name;
        var r = svc.Chama(op, pars);
        if (r == null) { code = 500; reply = Soap.Fault(envNs, $"Operação desconhecida: {op}", cliente: true); Console.WriteLine($"{DateTime.Now:HH:mm:ss} SOAP {op} -> FAULT (unknown operation)"); }
        else
        {
            reply = Soap.Reply(envNs, op, r.Value.texto, r.Value.tipado);
            Console.WriteLine($"{DateTime.Now:HH:mm:ss} SOAP {op} -> {Curto(r.Value.texto)}");
        }
    }
    catch (Exception e)
    {
        code = 500; reply = Soap.Fault(envNs, e.Message);
        Console.WriteLine($"{DateTime.Now:HH:mm:ss} SOAP {op} -> FAULT {e.GetType().Name}: {e.Message}");
    }
    ctx.Response.StatusCode = code;
    ctx.Response.ContentType = (envNs == Soap.Ns12 ? "application/soap+xml" : "text/xml") + "; charset=utf-8";
    await ctx.Response.Body.WriteAsync(Encoding.UTF8.GetBytes(reply));
}

static string Curto(string s) { s = (s ?? "").ReplaceLineEndings(" "); return s.Length > 100 ? s[..100] + $"... ({s.Length} chars)" : s; }

namespace WebServicesStandIn
{
    /// <summary>SOAP 1.1 / 1.2 document/literal wrapped envelopes, namespace http://tempuri.org/.</summary>
    static class Soap
    {
        public const string Ns11 = "http://schemas.xmlsoap.org/soap/envelope/", Ns12 = "http://www.w3.org/2003/05/soap-envelope";
        const string Tns = "http://tempuri.org/", Xsi = "http://www.w3.org/2001/XMLSchema-instance", Xsd = "http://www.w3.org/2001/XMLSchema";

        /// <summary>Envelope namespace, operation (from SOAPAction / the action= of a SOAP 1.2 Content-Type,
        /// else the body element's name) and the parameters by element name (null when xsi:nil).</summary>
        public static (string ns, string op, Dictionary<string, string> pars) Parse(string body, string soapAction, string contentType)
        {
            // No end-of-line normalization: a \r sent raw inside a parameter reaches the operation as sent.
            using var r = new XmlTextReader(new StringReader(body)) { Normalization = false, DtdProcessing = DtdProcessing.Prohibit };
            var env = XDocument.Load(r).Root;
            var call = env.Element(env.Name.Namespace + "Body")?.Elements().FirstOrDefault()
                       ?? throw new FormatException("envelope sem Body");
            string action = soapAction?.Trim().Trim('"');
            if (string.IsNullOrEmpty(action) && contentType != null)
            {
                int a = contentType.IndexOf("action=", StringComparison.OrdinalIgnoreCase);
                if (a >= 0) action = contentType[(a + 7)..].Split(';')[0].Trim().Trim('"');
            }
            // Only the text after the last '/' of the action picks the operation, whereas WCF
            // matches the full action URI, namespace included.
            string op = string.IsNullOrEmpty(action) ? call.Name.LocalName : action[(action.LastIndexOf('/') + 1)..];
            var pars = new Dictionary<string, string>();
            // Parameters are taken by local name whatever their namespace, whereas WCF's
            // serializers also expect the element in the tempuri.org namespace.
            foreach (var e in call.Elements())
                pars[e.Name.LocalName] = (string)e.Attribute(XName.Get("nil", Xsi)) == "true" ? null : e.Value;
            // SOAP 1.2 envelopes are answered too, though a WCF BasicHttpBinding endpoint accepts
            // only SOAP 1.1.
            return (env.Name.NamespaceName == Ns12 ? Ns12 : Ns11, op, pars);
        }

        /// <summary>&lt;OpResponse&gt;&lt;OpResult&gt;texto&lt;/OpResult&gt;&lt;/OpResponse&gt;; tipado adds
        /// xsi:type="xsd:string" for operations declared As Object.</summary>
        public static string Reply(string ns, string op, string texto, bool tipado) => Envelope(ns, w =>
        {
            w.WriteStartElement(op + "Response", Tns);
            w.WriteStartElement(op + "Result", Tns);
            if (tipado) w.WriteAttributeString("type", Xsi, "xsd:string");
            w.WriteString(texto ?? "");
            w.WriteEndElement(); w.WriteEndElement();
        });

        public static string Fault(string ns, string msg, bool cliente = false) => Envelope(ns, w =>
        {
            w.WriteStartElement("soap", "Fault", ns);
            if (ns == Ns12)
            {
                w.WriteStartElement("soap", "Code", ns); w.WriteElementString("soap", "Value", ns, cliente ? "soap:Sender" : "soap:Receiver"); w.WriteEndElement();
                w.WriteStartElement("soap", "Reason", ns); w.WriteStartElement("soap", "Text", ns);
                w.WriteAttributeString("xml", "lang", null, "pt-BR"); w.WriteString(msg); w.WriteEndElement(); w.WriteEndElement();
            }
            else { w.WriteElementString("faultcode", cliente ? "soap:Client" : "soap:Server"); w.WriteElementString("faultstring", msg); }
            w.WriteEndElement();
        });

        static string Envelope(string ns, Action<XmlWriter> body)
        {
            var sb = new StringBuilder("<?xml version=\"1.0\" encoding=\"utf-8\"?>");
            using (var w = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true, NewLineHandling = NewLineHandling.Entitize }))
            {
                w.WriteStartElement("soap", "Envelope", ns);
                w.WriteAttributeString("xmlns", "xsi", null, Xsi);
                w.WriteAttributeString("xmlns", "xsd", null, Xsd);
                w.WriteStartElement("soap", "Body", ns);
                body(w);
                w.WriteEndElement(); w.WriteEndElement();
            }
            return sb.ToString();
        }
    }
}
