// Stand-in for the operations of the maker's web services and of the ERP's REST API: each one works on
// what the program sends and on what earlier calls stored under the data folder (see Program.cs).
using System.Globalization;
using System.IO.Compression;
using System.Text;
using System.Text.Json;
using System.Text.Json.Nodes;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace WebServicesStandIn
{
    /// <summary>A call's parameters by their exact VB names.</summary>
    sealed class P(Dictionary<string, string> d)
    {
        public string S(string n) => d.TryGetValue(n, out var v) ? v ?? "" : "";
        public int I(string n) => int.TryParse(S(n).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out var i) ? i : 0;
    }

    sealed class Servicos
    {
        const string ErroCred = "ERRO: USUARIO OU SENHA INVALIDOS", ErroOrg = "ERRO: ORGANIZACAO OU FILIAL INVALIDA";
        static readonly JsonSerializerOptions Compacto = new() { Encoder = System.Text.Encodings.Web.JavaScriptEncoder.UnsafeRelaxedJsonEscaping },
            Indentado = new(Compacto) { WriteIndented = true };
        // Returned As Object by the VB interfaces: the text goes out with xsi:type="xsd:string".
        static readonly HashSet<string> Objeto = ["listaOperadores", "listaEstoqueItensParaIntegrar", "atualizaRetornoIntegracaoEstoque"];
        // Returned As Integer: errors are -1, not text.
        static readonly HashSet<string> Inteiro = ["integraAberturaFechamentoOperador", "insereSangria"];
        // Stored sales that excluiDadosSelleRioRefazEstoque clears.
        static readonly string[] Vendas = ["mesa_comanda", "delivery", "finalizadoras", "finalizadoras_excluidas", "delivery_excluidos"];
        // Property order of the VB class CFeSatFiscal, in which listaCFeSatFiscal writes the known fields.
        static readonly string[] OrdemCFe = ["IdRegistroLocal", "IdOrganizacao", "IdFilial", "IdCupom", "Sessao", "Status", "LiteralStatus",
            "CupomCriptografado", "Chave", "CPFCNPJ", "ValorTotal", "Equipamento", "NumeroSerieEquipamentoSat", "DataHoraTimeStamp",
            "CupomDecriptografado", "DataRegistroBDLocal", "DataCFeFormatada", "AssinaturaQRCodeCriptografado", "DataHoraEnvioWebService",
            "DataCupom", "NumeroCaixa", "CancelamentoDecriptografado", "CancelamentoStatus", "CancelamentoAssinaturaQRCode", "StatusFinalCupom"];

        readonly Dictionary<string, Func<P, string>> ops;
        readonly object trava = new();
        public string Dir { get; }
        public IEnumerable<string> Operacoes => ops.Keys;

        public Servicos(string dir)
        {
            Dir = dir;
            Directory.CreateDirectory(dir);
            ops = new()
            {
                // mister_chef
                ["integraVendaSelleRioMesaComanda"] = p => Integra(p, "vendaSerializada", "mesa_comanda", i => Num(i["IdPedido"])),
                ["integraVendaSelleRioItensDelivery"] = p => Integra(p, "vendaSerializada", "delivery",
                    i => Num(i["IdPedido"]) is { } ped && Num(i["Item"]) is { } item ? $"{ped}-{item}" : null),
                ["integraFinalizadorasCHEFItens"] = p => Integra(p, "finalizadorasSerializadas", "finalizadoras", i => Num(i["IdFinalizadoraLocal"])),
                ["excluiFinalizadora"] = ExcluiFinalizadora,
                ["excluiItemDelivery"] = ExcluiItemDelivery,
                ["excluiDadosSelleRioRefazEstoque"] = ExcluiDados,
                ["gravaBackupConfigSelleRio"] = GravaConfig,
                // cfe
                ["incluiCupons"] = IncluiCupons,
                ["listaCFeSatFiscal"] = ListaCFe,
                ["cancelaCupomWS"] = CancelaCupom,
                // IntegracaoBucketAWS
                ["SalvarBKSelleRio"] = SalvaBackup,
                ["BaixarBackups"] = BaixaBackups,
                // produtos
                ["listaProdtoPdvRestauranteTouch"] = ListaProdutos,
                ["listaDepartamentos"] = p => !Cred(p, "user", "senha") ? ErroCred : Json(new JsonArray([..
                    Arr(Catalogo()["departamentos"]).Select(d => (JsonNode)new JsonObject { ["IdDepartamento"] = Int(d["IdDepartamento"]), ["NomeDepartamento"] = Txt(d["NomeDepartamento"]) })])),
                ["listaNCMTabelaIBPT"] = p => !Cred(p, "usuarioWS", "senhaWS") ? ErroCred : Json(new JsonArray([.. Arr(Catalogo()["ncm"]).Select(n => (JsonNode)new JsonObject
                {
                    ["NCM"] = Txt(n["NCM"]), ["AliquotaFederal"] = Taxa(n["AliquotaFederal"]), ["AliquotaEstadual"] = Taxa(n["AliquotaEstadual"]),
                    ["AliquotaImportado"] = Taxa(n["AliquotaImportado"]), ["AliquotaMunicipal"] = Taxa(n["AliquotaMunicipal"]),
                })])),
                ["listaEstoqueItensParaIntegrar"] = ListaEstoque,
                ["atualizaRetornoIntegracaoEstoque"] = AtualizaEstoque,
                // operadores
                ["listaOperadores"] = p => !Cred(p, "userWS", "passWS") ? ErroCred : Json(new JsonArray([.. Arr(Catalogo()["operadores"]).Select(o => (JsonNode)new JsonObject
                { ["CodigoOperador"] = Int(o["CodigoOperador"]), ["NomeOperador"] = Txt(o["NomeOperador"]), ["SenhaOperador"] = Txt(o["SenhaOperador"]) })])),
                ["integraAberturaFechamentoOperador"] = IntegraAberturas,
                ["insereSangria"] = InsereSangria,
            };
        }

        /// <summary>Runs an operation: its reply text and whether it goes out typed (As Object); null when unknown.</summary>
        public (string texto, bool tipado)? Chama(string op, Dictionary<string, string> pars)
        {
            if (!ops.TryGetValue(op, out var f)) return null;
            string r;
            lock (trava)
                try { r = f(new P(pars)); }
                catch (Exception e) when (e is JsonException or FormatException or System.Xml.XmlException or InvalidOperationException)
                { r = Inteiro.Contains(op) ? "-1" : "ERRO: " + e.Message; }
            return (r, Objeto.Contains(op));
        }

        // ---------- storage and JSON helpers ----------
        string Arquivo(string colecao, int org, int fil, string ext = "json") => Path.Combine(Dir, colecao, $"{org}_{fil}.{ext}");
        static JsonObject LeObj(string f) => File.Exists(f) ? JsonNode.Parse(File.ReadAllText(f)).AsObject() : [];
        static void Grava(string f, string texto) { Directory.CreateDirectory(Path.GetDirectoryName(f)); File.WriteAllText(f, texto); }
        static void Grava(string f, JsonNode n) => Grava(f, n.ToJsonString(Indentado));
        static string Json(JsonNode n) => n.ToJsonString(Compacto);
        static string Agora => DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss");
        static IEnumerable<JsonNode> Arr(JsonNode n) => n is JsonArray a ? a.Where(x => x != null) : [];
        static string Txt(JsonNode n) => n?.ToString() ?? "";
        static string Num(JsonNode n) => long.TryParse(Txt(n), NumberStyles.Integer, CultureInfo.InvariantCulture, out var v) ? v.ToString() : null;
        static int Int(JsonNode n) => int.TryParse(Txt(n), NumberStyles.Integer, CultureInfo.InvariantCulture, out var v) ? v : 0;
        static decimal Dec(JsonNode n) => decimal.TryParse(Txt(n), NumberStyles.Number, CultureInfo.InvariantCulture, out var v) ? v : 0m;
        static string Taxa(JsonNode n) => Txt(n).Replace(',', '.');
        static JsonArray ComoLista(string json) => JsonNode.Parse(json) switch
        {
            JsonArray a => a, JsonObject o => [o.DeepClone()], _ => throw new JsonException("esperado um array JSON"),
        };

        /// <summary>The catalogue: DIR/catalogo.json, else catalogo.json beside the program (read on every call).</summary>
        JsonObject Catalogo()
        {
            string f = Path.Combine(Dir, "catalogo.json");
            if (!File.Exists(f)) f = Path.Combine(AppContext.BaseDirectory, "catalogo.json");
            return File.Exists(f) ? JsonNode.Parse(File.ReadAllText(f)).AsObject() : [];
        }

        bool Cred(P p, string usuario, string senha)
        {
            var c = Catalogo();
            return p.S(usuario) == Txt(c["usuarioWS"]) && p.S(senha) == Txt(c["senhaWS"]);
        }

        // ---------- mister_chef ----------
        /// <summary>Upserts a JSON array of items by org/filial and key; replies OK#key,key,...# with the keys stored.</summary>
        string Integra(P p, string param, string colecao, Func<JsonNode, string> chave)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            if (!Cred(p, "usuarioWS", "senhaWS")) return ErroCred;
            var itens = ComoLista(p.S(param));
            string f = Arquivo(colecao, org, fil);
            var loja = LeObj(f);
            var chaves = new List<string>();
            foreach (var item in itens.Where(i => i is JsonObject))
            {
                string k = chave(item);
                if (k == null) continue;
                var copia = item.DeepClone().AsObject();
                copia["_recebidoEm"] = Agora;
                loja[k] = copia;
                if (!chaves.Contains(k)) chaves.Add(k);
            }
            if (chaves.Count == 0) return $"ERRO: nenhum item identificável em {param}";
            Grava(f, loja);
            return "OK#" + string.Join(",", chaves) + "#";
        }

        string ExcluiFinalizadora(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            string pedido = p.S("strPagamento").Trim();
            if (org <= 0 || fil <= 0) return ErroOrg;
            if (pedido == "") return "ERRO: strPagamento vazio";
            // The payments stored for that order leave the sales and go with the deletion record. A
            // table's come as "MC<control>:<their local ids>" (they carry IdPedido 0), a delivery's
            // as its number.
            var mesa = Regex.Match(pedido, @"^MC(\d+):([\d,]+)$");
            bool Removido(JsonNode f) => mesa.Success
                ? Txt(f?["TipoPedido"]) == "MC" && Txt(f?["IdControle"]) == mesa.Groups[1].Value && mesa.Groups[2].Value.Split(',').Contains(Txt(f?["IdFinalizadoraLocal"]))
                : Txt(f?["IdPedido"]) == pedido;
            string ff = Arquivo("finalizadoras", org, fil);
            var pagamentos = LeObj(ff);
            var removidos = new JsonArray();
            foreach (var k in pagamentos.Where(kv => Removido(kv.Value)).Select(kv => kv.Key).ToList())
            { removidos.Add(pagamentos[k].DeepClone()); pagamentos.Remove(k); }
            if (removidos.Count > 0) Grava(ff, pagamentos);
            string fe = Arquivo("finalizadoras_excluidas", org, fil);
            var exc = LeObj(fe);
            exc[$"{pedido}@{DateTime.Now:yyyyMMddHHmmssfff}"] = new JsonObject { ["strPagamento"] = pedido, ["recebidoEm"] = Agora, ["pagamentosRemovidos"] = removidos };
            Grava(fe, exc);
            return "OK";
        }

        string ExcluiItemDelivery(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial"), ped = p.I("idPedido"), item = p.I("item");
            if (org <= 0 || fil <= 0) return ErroOrg;
            if (ped <= 0) return "ERRO: idPedido inválido";
            string chave = $"{ped}-{item}";
            string fd = Arquivo("delivery", org, fil);
            var itens = LeObj(fd);
            if (itens[chave] is JsonObject stored)
            { stored["Excluido"] = true; stored["DataExclusao"] = p.S("dataExclusaoLocal"); Grava(fd, itens); }
            string fe = Arquivo("delivery_excluidos", org, fil);
            var exc = LeObj(fe);
            exc[$"{chave}-{p.I("sku")}"] = new JsonObject
            {
                ["idPedido"] = ped, ["item"] = item, ["sku"] = p.I("sku"), ["dataExclusaoLocal"] = p.S("dataExclusaoLocal"),
                ["itemEncontrado"] = itens[chave] != null, ["recebidoEm"] = Agora,
            };
            Grava(fe, exc);
            return "OK";
        }

        string ExcluiDados(P p)
        {
            int org = p.I("idOrganizacao");
            if (org <= 0) return ErroOrg;
            foreach (var c in Vendas)
            {
                var d = Path.Combine(Dir, c);
                if (Directory.Exists(d)) foreach (var f in Directory.GetFiles(d, $"{org}_*.json")) File.Delete(f);
            }
            return "1";
        }

        string GravaConfig(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            if (p.S("strConfig") == "") return "ERRO: configuração vazia";
            Grava(Arquivo("config", org, fil, "txt"), p.S("strConfig"));
            return "OK";
        }

        // ---------- cfe ----------
        // DIR/cfe/<org>_<filial>.xml: <Cupons><Cupom IdServidor= Recebido= NumeroCaixa=><CFeSatFiscal>(as sent)</CFeSatFiscal>
        //   <RetornoEnviaVenda/>[<Cancelamento>(the cancelaCupomWS parameters)</Cancelamento>]</Cupom>...</Cupons>
        // Carriage returns inside the coupons' text survive: read without end-of-line normalization, written as &#xD;.
        static XDocument LeXml(string xml)
        {
            using var r = new System.Xml.XmlTextReader(new StringReader(xml)) { Normalization = false, DtdProcessing = System.Xml.DtdProcessing.Prohibit };
            return XDocument.Load(r);
        }
        static string EscreveXml(XNode n)
        {
            var sb = new StringBuilder();
            using (var w = System.Xml.XmlWriter.Create(sb, new() { OmitXmlDeclaration = true, NewLineHandling = System.Xml.NewLineHandling.Entitize })) n.WriteTo(w);
            return sb.ToString();
        }
        static void SalvaXml(string f, XDocument d) => Grava(f, EscreveXml(d.Root));

        static string Digitos(string s) => new((s ?? "").Where(char.IsDigit).ToArray());

        static void Poe(XElement cfe, string nome, string valor)
        {
            if (cfe.Element(nome) is { } e) e.Value = valor ?? ""; else cfe.Add(new XElement(nome, valor ?? ""));
        }

        string IncluiCupons(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            if (!Cred(p, "User", "Pass")) return ErroCred;
            var raiz = LeXml(p.S("strCupons")).Root;
            var cupons = raiz.Elements().Any(e => e.Name.LocalName == "CFeSatFiscal") ? raiz.Elements().Where(e => e.Name.LocalName == "CFeSatFiscal").ToList() : [raiz];
            string f = Arquivo("cfe", org, fil, "xml");
            var doc = File.Exists(f) ? XDocument.Load(f) : new XDocument(new XElement("Cupons"));
            int ultimoId = doc.Root.Elements("Cupom").Select(c => (int)c.Attribute("IdServidor")).DefaultIfEmpty(0).Max();
            string idLocal = null;
            foreach (var c in cupons)
            {
                // Kept as sent, every child element, without namespaces.
                var cfe = new XElement("CFeSatFiscal", c.Elements().Select(e => new XElement(e.Name.LocalName, e.Value)));
                string chave = Digitos((string)cfe.Element("Chave")), reg = (string)cfe.Element("IdRegistroLocal"), cup = (string)cfe.Element("IdCupom");
                var existente = doc.Root.Elements("Cupom").FirstOrDefault(x => x.Element("CFeSatFiscal") is { } o && (chave != ""
                    ? Digitos((string)o.Element("Chave")) == chave
                    : (string)o.Element("IdRegistroLocal") == reg && (string)o.Element("IdCupom") == cup && (string)x.Attribute("NumeroCaixa") == p.S("numeroCaixa")));
                var cupom = existente ?? new XElement("Cupom", new XAttribute("IdServidor", ++ultimoId));
                if (existente == null) doc.Root.Add(cupom);
                cupom.SetAttributeValue("Recebido", Agora);
                cupom.SetAttributeValue("NumeroCaixa", p.S("numeroCaixa"));
                cupom.Element("CFeSatFiscal")?.Remove();
                cupom.Element("RetornoEnviaVenda")?.Remove();
                cupom.AddFirst(cfe, new XElement("RetornoEnviaVenda", p.S("strRetornoEnviaVendas")));
                idLocal = reg;
            }
            if (idLocal == null) return "ERRO: nenhum CFeSatFiscal em strCupons";
            SalvaXml(f, doc);
            return int.TryParse(idLocal, out var id) && id > 0 ? id.ToString() : "ERRO: IdRegistroLocal ausente ou inválido";
        }

        static DateTime? DataCupom(XElement cupom)
        {
            var cfe = cupom.Element("CFeSatFiscal");
            if (DateTime.TryParseExact((string)cfe.Element("DataCFeFormatada") ?? "", ["dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy HH:mm"], CultureInfo.InvariantCulture, DateTimeStyles.None, out var d)) return d;
            if (DateTime.TryParseExact((string)cfe.Element("DataHoraTimeStamp") ?? "", "yyyyMMddHHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
            return DateTime.TryParse((string)cupom.Attribute("Recebido"), CultureInfo.InvariantCulture, DateTimeStyles.None, out d) ? d : null;
        }

        string ListaCFe(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            string[] formatos = ["dd/MM/yyyy HH:mm", "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy"];
            if (!DateTime.TryParseExact(p.S("dataDe").Trim(), formatos, CultureInfo.InvariantCulture, DateTimeStyles.None, out var de) ||
                !DateTime.TryParseExact(p.S("dataAte").Trim(), formatos, CultureInfo.InvariantCulture, DateTimeStyles.None, out var ate))
                return "ERRO: datas devem vir como dd/MM/yyyy HH:mm";
            if (ate.TimeOfDay == TimeSpan.Zero && p.S("dataAte").Trim().Length == 10) ate = ate.AddDays(1).AddSeconds(-1); else if (ate.Second == 0) ate = ate.AddSeconds(59);
            string f = Arquivo("cfe", org, fil, "xml");
            var lista = new XElement("RootCFeSatFiscal");
            if (File.Exists(f))
                foreach (var cupom in XDocument.Load(f).Root.Elements("Cupom"))
                {
                    var d = DataCupom(cupom);
                    if (d == null || d < de || d > ate) continue;
                    var cfe = new XElement(cupom.Element("CFeSatFiscal"));
                    // The coupon's number as sent (the program cancels by it); the server's id only without one.
                    if (!int.TryParse((string)cfe.Element("IdCupom"), out var numero) || numero <= 0) Poe(cfe, "IdCupom", (string)cupom.Attribute("IdServidor"));
                    Poe(cfe, "DataCupom", d.Value.ToString("dd/MM/yyyy HH:mm:ss"));
                    if (!uint.TryParse((string)cfe.Element("NumeroCaixa"), out _)) Poe(cfe, "NumeroCaixa", uint.TryParse((string)cupom.Attribute("NumeroCaixa"), out var cx) ? cx.ToString() : "0");
                    foreach (var n in new[] { "IdRegistroLocal", "IdOrganizacao", "IdFilial" })
                        if (!int.TryParse((string)cfe.Element(n), out _)) Poe(cfe, n, n == "IdOrganizacao" ? org.ToString() : n == "IdFilial" ? fil.ToString() : "0");
                    if (cupom.Element("Cancelamento") is { } canc)
                    {
                        Poe(cfe, "CancelamentoStatus", (string)canc.Element("statusSefaz") is { Length: > 0 } st ? st : "07000");
                        Poe(cfe, "CancelamentoDecriptografado", (string)canc.Element("cancelamentoDecriptografado"));
                        Poe(cfe, "CancelamentoAssinaturaQRCode", (string)canc.Element("assinaturaQRCode"));
                        Poe(cfe, "StatusFinalCupom", "CANCELADO");
                    }
                    // The VB class's property order first, then anything else the program sent.
                    lista.Add(new XElement("CFeSatFiscal", cfe.Elements().OrderBy(e => Array.IndexOf(OrdemCFe, e.Name.LocalName) is var i && i < 0 ? OrdemCFe.Length : i)));
                }
            return EscreveXml(lista);
        }

        string CancelaCupom(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            string f = Arquivo("cfe", org, fil, "xml"), chave = Digitos(p.S("chave")), id = p.I("idCupom").ToString();
            if (!File.Exists(f)) return "ERRO: nenhum cupom recebido para esta organização/filial";
            var doc = XDocument.Load(f);
            var cupom = doc.Root.Elements("Cupom").FirstOrDefault(c => chave != ""
                ? Digitos((string)c.Element("CFeSatFiscal")?.Element("Chave")) == chave
                : (string)c.Element("CFeSatFiscal")?.Element("IdCupom") == id || (string)c.Attribute("IdServidor") == id);
            if (cupom == null) return $"ERRO: cupom não encontrado (chave '{p.S("chave")}', idCupom {id})";
            cupom.Element("Cancelamento")?.Remove();
            cupom.Add(new XElement("Cancelamento", new XAttribute("Recebido", Agora),
                new[] { "idCupom", "chave", "statusSefaz", "literalStatusSefaz", "cancelamentoCriptografado", "cancelamentoDecriptografado",
                        "assinaturaQRCode", "numeroCaixa", "retornoCompletoCancelamento", "timeStamp" }.Select(n => new XElement(n, p.S(n)))));
            SalvaXml(f, doc);
            return "1";
        }

        // ---------- IntegracaoBucketAWS ----------
        string SalvaBackup(P p)
        {
            int org = p.I("idOrg"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            string nome = Path.GetFileName(p.S("fileName").Replace('\\', '/'));
            if (nome is "" or "." or "..") return "ERRO: fileName inválido";
            var bytes = Convert.FromBase64String(p.S("base64File"));
            string f = Path.Combine(Dir, "backups", $"{org}_{fil}", nome);
            Directory.CreateDirectory(Path.GetDirectoryName(f));
            File.WriteAllBytes(f, bytes);
            return "OK";
        }

        string BaixaBackups(P p)
        {
            string d = Path.Combine(Dir, "backups", $"{p.I("idOrg")}_{p.I("idFilial")}");
            using var ms = new MemoryStream();
            using (var zip = new ZipArchive(ms, ZipArchiveMode.Create, true))
                if (Directory.Exists(d))
                    foreach (var f in Directory.GetFiles(d).Order()) zip.CreateEntryFromFile(f, Path.GetFileName(f));
            return Convert.ToBase64String(ms.ToArray());
        }

        // ---------- produtos ----------
        /// <summary>One catalogue product with every property of the VB class produtoPDVTouchRestaurante (+ Ncm).</summary>
        static JsonObject Produto(JsonNode x, Dictionary<int, string> deptos)
        {
            int Campo(string n) => Int(x[n]);
            return new JsonObject
            {
                ["CodigoProdutoRetaguarda"] = Campo("CodigoProdutoRetaguarda"), ["CodigoBarras"] = Txt(x["CodigoBarras"]), ["NomeProduto"] = Txt(x["NomeProduto"]),
                ["PrecoProduto"] = Dec(x["PrecoProduto"]), ["TipoProduto"] = x["TipoProduto"] == null ? 2 : Campo("TipoProduto"),
                ["IdDepartamento"] = Campo("IdDepartamento"), ["Categoria"] = deptos.GetValueOrDefault(Campo("IdDepartamento"), ""),
                ["PermiteQtdAdicional"] = Campo("PermiteQtdAdicional"), ["PermiteAdicionais"] = Campo("PermiteAdicionais"),
                ["AdicionalObrigatorio"] = Campo("AdicionalObrigatorio"), ["RequerSelecaoAdicional"] = Campo("RequerSelecaoAdicional"),
                ["OrdemProdutoSelleRio"] = Campo("OrdemProdutoSelleRio"), ["EnviaPedidoCozinha"] = Campo("EnviaPedidoCozinha"),
                ["SelleRioValorExtraAdicionaisQtd"] = Campo("SelleRioValorExtraAdicionaisQtd"), ["SelleRioValorExtraAdicionaisValor"] = Dec(x["SelleRioValorExtraAdicionaisValor"]),
                ["SelleRioNaoCobraAdicionaisParaPrincipal"] = Campo("SelleRioNaoCobraAdicionaisParaPrincipal"), ["SelleRioCalculaTaxaServico"] = Campo("SelleRioCalculaTaxaServico"),
                ["SelleRioValorTaxaServico"] = Dec(x["SelleRioValorTaxaServico"]), ["IdsDepartamentoItemAdicionalSelleRio"] = Txt(x["IdsDepartamentoItemAdicionalSelleRio"]),
                ["PermiteMeioMeio"] = Campo("PermiteMeioMeio"), ["Ncm"] = Txt(x["Ncm"]), ["Estoque"] = Dec(x["Estoque"]),
                ["Disponivel"] = x["Disponivel"] is JsonValue v && v.TryGetValue<bool>(out var b) ? b : true,
            };
        }

        string ListaProdutos(P p)
        {
            if (p.I("idOrganizacao") <= 0 || p.I("idFilial") <= 0) return ErroOrg;
            if (!Cred(p, "usuarioWS", "senhaWS")) return ErroCred;
            var cat = Catalogo();
            var deptos = Arr(cat["departamentos"]).ToDictionary(d => Int(d["IdDepartamento"]), d => Txt(d["NomeDepartamento"]));
            var lista = Arr(cat["produtos"]).Select(x => Produto(x, deptos)).ToList();
            if (p.I("idSku") > 0) lista = lista.Where(x => (int)x["CodigoProdutoRetaguarda"] == p.I("idSku")).ToList();
            if (p.I("contaRegistros") == 1) return lista.Count.ToString();
            if (p.I("pagina") > 0 && int.TryParse(p.S("qtdRegistrosImportarCargaAutomatica").Trim(), out int n) && n > 0)
                lista = lista.Skip((p.I("pagina") - 1) * n).Take(n).ToList();
            return Json(new JsonArray([.. lista]));
        }

        string ListaEstoque(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            if (!Cred(p, "userWS", "passWS")) return ErroCred;
            var feitos = LeObj(Arquivo("estoque_integrado", org, fil));
            return Json(new JsonArray([.. Arr(Catalogo()["estoquePendente"]).Where(m => !feitos.ContainsKey(Txt(m["SequenciaFilho"])))
                .Select(m => (JsonNode)new JsonObject { ["IdSku"] = Int(m["IdSku"]), ["Qtd"] = Taxa(m["Qtd"]), ["SequenciaFilho"] = Txt(m["SequenciaFilho"]) })]));
        }

        string AtualizaEstoque(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return ErroOrg;
            if (!Cred(p, "userWS", "passWS")) return ErroCred;
            string f = Arquivo("estoque_integrado", org, fil);
            var feitos = LeObj(f);
            int n = 0;
            foreach (var m in ComoLista(p.S("strItensJson")))
                if (Txt(m?["SequenciaFilho"]) is { Length: > 0 } seq)
                { feitos[seq] = new JsonObject { ["IdSku"] = Int(m["IdSku"]), ["Qtd"] = Txt(m["Qtd"]), ["confirmadoEm"] = Agora }; n++; }
            if (n == 0) return "ERRO: nenhum SequenciaFilho em strItensJson";
            Grava(f, feitos);
            return "OK";
        }

        // ---------- operadores ----------
        /// <summary>As Integer in the VB interface: the number of openings/closings stored, -1 on error.</summary>
        string IntegraAberturas(P p)
        {
            int org = p.I("idOganizacao"), fil = p.I("idFilial");
            if (org <= 0 || fil <= 0) return "-1";
            string f = Arquivo("aberturas_fechamentos", org, fil);
            var loja = LeObj(f);
            int n = 0;
            foreach (var a in ComoLista(p.S("strAB")))
                if (Num(a?["IdAberturaFechamento"]) is { } id)
                { var c = a.DeepClone().AsObject(); c["_recebidoEm"] = Agora; loja[id] = c; n++; }
            if (n == 0) return "-1";
            Grava(f, loja);
            return n.ToString();
        }

        /// <summary>As Integer in the VB interface: the idSangriaLocal stored, -1 on error.</summary>
        string InsereSangria(P p)
        {
            int org = p.I("idOrganizacao"), fil = p.I("idFilial"), id = p.I("idSangriaLocal");
            if (org <= 0 || fil <= 0 || id <= 0) return "-1";
            if (!decimal.TryParse(p.S("valorSangria"), NumberStyles.Number, CultureInfo.InvariantCulture, out var valor) || valor <= 0) return "-1";
            string f = Arquivo("sangrias", org, fil);
            var loja = LeObj(f);
            var s = new JsonObject { ["idSangriaLocal"] = id, ["valorSangria"] = valor, ["_recebidoEm"] = Agora };
            foreach (var n in new[] { "idAberturaFechamento", "idOperador", "idEcf", "numeroCaixa" }) s[n] = p.I(n);
            foreach (var n in new[] { "Obs", "dataSangria", "pcOrigem", "ipOrigem", "macAdress" }) s[n] = p.S(n);
            loja[id.ToString()] = s;
            Grava(f, loja);
            return id.ToString();
        }

        // ---------- ERP REST API ----------
        static string Retorno(bool ok, string msg) => JsonSerializer.Serialize(new { Sucesso = ok, Mensagem = msg }, Compacto);

        /// <summary>POST /api/Wpp and /api/Email: checks the ClientKey, stores each message and its decoded file under DIR/erp/.</summary>
        public (int status, string json) Erp(string caminho, string clientKey, string corpo)
        {
            string tipo = caminho.TrimEnd('/').ToLowerInvariant() switch { "/api/wpp" => "wpp", "/api/email" => "email", _ => null };
            if (tipo == null) return (404, Retorno(false, $"rota desconhecida: {caminho}"));
            string chaveEsperada = Txt(Catalogo()["clientKeyApiErp"]);
            if (chaveEsperada == "" || clientKey != chaveEsperada) return (401, Retorno(false, "ClientKey inválida"));
            JsonArray itens;
            try { itens = ComoLista(corpo); } catch (JsonException e) { return (400, Retorno(false, "JSON inválido: " + e.Message)); }
            if (itens.Count == 0) return (400, Retorno(false, "nenhuma mensagem"));
            string campo = tipo == "wpp" ? "Numero" : "Destinatario";
            var anexos = new List<byte[]>();
            foreach (var m in itens)
            {
                if (m is not JsonObject o || Txt(o[campo]).Trim() == "") return (400, Retorno(false, $"{campo} vazio"));
                try { anexos.Add(Txt(o["ArquivoBase64"]) is { Length: > 0 } b64 ? Convert.FromBase64String(b64) : null); }
                catch (FormatException) { return (400, Retorno(false, "ArquivoBase64 inválido")); }
            }
            lock (trava)
            {
                string pasta = Path.Combine(Dir, "erp", tipo), carimbo = DateTime.Now.ToString("yyyyMMddHHmmssfff");
                Directory.CreateDirectory(pasta);
                for (int i = 0; i < itens.Count; i++)
                {
                    var o = itens[i].DeepClone().AsObject();
                    o.Remove("ArquivoBase64");
                    o["recebidoEm"] = Agora;
                    if (anexos[i] != null)
                    {
                        string nome = Path.GetFileName(Txt(o["NomeArquivo"]).Replace('\\', '/'));
                        nome = $"{carimbo}_{i + 1}_{(nome == "" ? "anexo.pdf" : nome)}";
                        File.WriteAllBytes(Path.Combine(pasta, nome), anexos[i]);
                        o["ArquivoGravado"] = nome; o["TamanhoArquivo"] = anexos[i].Length;
                    }
                    File.WriteAllText(Path.Combine(pasta, $"{carimbo}_{i + 1}.json"), o.ToJsonString(Indentado));
                }
            }
            return (200, Retorno(true, $"{itens.Count} mensagem(ns) recebida(s)"));
        }
    }
}
