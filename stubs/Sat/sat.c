/* Stand-in for the SAT fiscal device (CF-e-SAT, modelo 59, SEFAZ-SP) and for every vendor's
 * driver of it that the library names (BemaSAT32.dll, dllsat.dll, SAT.dll, SATDLL.dll, GERSAT.dll,
 * libsatid.dll), plus kernel32's LoadLibraryA, which the vendor classes call before each device
 * call. Built as libsatstub.so beside the program's and the tests' assemblies;
 * ClassLibrarySelleRioEvviVo.dll.config maps each of those names to it (<dllmap>).
 *
 * It does the device's work from its input, in the SAT reply layout
 * "sessao|EEEEE|CCCC|mensagem|cod|mensagemSEFAZ|...":
 *  - EnviarDadosVenda parses the sale data (dados de venda, the CFe XML of the commercial
 *    application) and authorises it: access key (cUF 35, AAMM, emitter CNPJ, model 59, the
 *    device's serial, nCFe, random cNF, mod-11 check digit), item and total values computed from
 *    qCom x vUnCom, discounts/additions, the Lei 12.741 taxes received, change from the payments.
 *    Success: sessao|06000|0000|msg|||base64(authorised CFe)|yyyyMMddHHmmss|CFe<key>|vCFe|CPF/CNPJ|QR
 *    signature. Empty activation code: 06001; malformed or invalid content, or payments below the
 *    total: 06010 (rejection code 1999), with the reason in the message.
 *  - CancelarUltimaVenda cancels a sale it issued (not yet cancelled, at most 30 minutes old):
 *    sessao|07000|0000|msg|||base64(CFeCanc)|timestamp|CFe<new key>|vCFe|CPF/CNPJ|QR signature;
 *    otherwise 07001 (activation code) or 07007 (content, unknown key, time limit).
 *  - ConsultarStatusOperacional: sessao|10000|0000|Resposta com Sucesso.|||<status fields>.
 * Any non-empty activation code is accepted. Replies are UTF-8 and stay valid until the same
 * function is called again on the same thread. The last nCFe and the issued keys live in
 * satstub_estado.txt beside the library. While a file satstub_desconectado lies there, every call
 * answers as a driver without its device does: a bare text, no '|'.
 *   gcc -shared -fPIC -O2 -o libsatstub.so stubs/Sat/sat.c
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <fcntl.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/file.h>
#include <time.h>
#include <unistd.h>

#define SERIE_SAT "900000001"
#define CUF "35"
#define PRAZO_CANCELAMENTO 1800
#define MAX_CHAVES 500

/* ---------- growing text ---------- */
typedef struct { char *s; size_t n, cap; } texto;

static void adiciona_n(texto *t, const char *s, size_t n)
{
    if (t->n + n + 1 > t->cap) {
        t->cap = (t->n + n + 1) * 2;
        t->s = realloc(t->s, t->cap);
    }
    memcpy(t->s + t->n, s, n);
    t->n += n;
    t->s[t->n] = 0;
}
static void adiciona(texto *t, const char *s) { adiciona_n(t, s, strlen(s)); }
static void adicionaf(texto *t, const char *fmt, ...)
{
    char *s; va_list ap; va_start(ap, fmt);
    int n = vasprintf(&s, fmt, ap);
    va_end(ap);
    if (n >= 0) { adiciona_n(t, s, n); free(s); }
}
static void adiciona_esc(texto *t, const char *s)
{
    for (; s && *s; s++)
        switch (*s) {
        case '&': adiciona(t, "&amp;"); break;
        case '<': adiciona(t, "&lt;"); break;
        case '>': adiciona(t, "&gt;"); break;
        case '"': adiciona(t, "&quot;"); break;
        default: adiciona_n(t, s, 1);
        }
}

/* ---------- a small XML reader (elements, attributes, text, entities) ---------- */
typedef struct no {
    char *nome;
    int nattr; char **anome, **aval;
    texto txt;
    int nfilhos; struct no **filhos;
} no;

typedef struct { const char *p; int erro; } leitor;

static void libera(no *n)
{
    if (!n) return;
    free(n->nome);
    for (int i = 0; i < n->nattr; i++) { free(n->anome[i]); free(n->aval[i]); }
    free(n->anome); free(n->aval); free(n->txt.s);
    for (int i = 0; i < n->nfilhos; i++) libera(n->filhos[i]);
    free(n->filhos); free(n);
}

static void espacos(leitor *l) { while (*l->p == ' ' || *l->p == '\t' || *l->p == '\r' || *l->p == '\n') l->p++; }

static int letra_nome(char c, int primeira)
{
    return (c >= 'A' && c <= 'Z') || (c >= 'a' && c <= 'z') || c == '_' || c == ':' || (unsigned char)c >= 0x80 ||
           (!primeira && ((c >= '0' && c <= '9') || c == '-' || c == '.'));
}

static char *le_nome(leitor *l)
{
    const char *i = l->p;
    if (!letra_nome(*l->p, 1)) { l->erro = 1; return NULL; }
    while (letra_nome(*l->p, 0)) l->p++;
    return strndup(i, l->p - i);
}

/* Text up to 'fim' (exclusive), entities decoded, appended to t. */
static void le_texto(leitor *l, texto *t, char fim)
{
    while (*l->p && *l->p != fim) {
        if (fim != '<' && *l->p == '<') { l->erro = 1; return; }
        if (*l->p != '&') { adiciona_n(t, l->p++, 1); continue; }
        const char *e = strchr(l->p, ';');
        if (!e || e - l->p > 10) { l->erro = 1; return; }
        size_t n = e - l->p + 1;
        if (!strncmp(l->p, "&amp;", n)) adiciona(t, "&");
        else if (!strncmp(l->p, "&lt;", n)) adiciona(t, "<");
        else if (!strncmp(l->p, "&gt;", n)) adiciona(t, ">");
        else if (!strncmp(l->p, "&quot;", n)) adiciona(t, "\"");
        else if (!strncmp(l->p, "&apos;", n)) adiciona(t, "'");
        else if (l->p[1] == '#') {
            unsigned long c = l->p[2] == 'x' ? strtoul(l->p + 3, NULL, 16) : strtoul(l->p + 2, NULL, 10);
            char u[4]; int k = 0;
            if (c < 0x80) u[k++] = c;
            else if (c < 0x800) { u[k++] = 0xC0 | c >> 6; u[k++] = 0x80 | (c & 0x3F); }
            else if (c < 0x10000) { u[k++] = 0xE0 | c >> 12; u[k++] = 0x80 | (c >> 6 & 0x3F); u[k++] = 0x80 | (c & 0x3F); }
            else { l->erro = 1; return; }
            adiciona_n(t, u, k);
        } else { l->erro = 1; return; }
        l->p = e + 1;
    }
}

/* Skips comments and processing instructions; 1 if it skipped one. */
static int pula_especial(leitor *l)
{
    const char *f;
    if (!strncmp(l->p, "<?", 2)) f = strstr(l->p, "?>");
    else if (!strncmp(l->p, "<!--", 4)) f = strstr(l->p, "-->");
    else return 0;
    if (!f) { l->erro = 1; return 0; }
    l->p = f + (l->p[1] == '?' ? 2 : 3);
    return 1;
}

static no *le_elemento(leitor *l)
{
    if (*l->p != '<') { l->erro = 1; return NULL; }
    l->p++;
    no *n = calloc(1, sizeof(no));
    if (!(n->nome = le_nome(l))) { libera(n); return NULL; }
    for (;;) {
        espacos(l);
        if (!strncmp(l->p, "/>", 2)) { l->p += 2; return n; }
        if (*l->p == '>') { l->p++; break; }
        char *an = le_nome(l);
        if (!an) { libera(n); return NULL; }
        espacos(l);
        if (*l->p != '=') { free(an); l->erro = 1; libera(n); return NULL; }
        l->p++; espacos(l);
        char aspas = *l->p;
        if (aspas != '"' && aspas != '\'') { free(an); l->erro = 1; libera(n); return NULL; }
        l->p++;
        texto v = {0}; adiciona(&v, "");
        le_texto(l, &v, aspas);
        if (l->erro || *l->p != aspas) { free(an); free(v.s); l->erro = 1; libera(n); return NULL; }
        l->p++;
        n->anome = realloc(n->anome, sizeof(char *) * (n->nattr + 1));
        n->aval = realloc(n->aval, sizeof(char *) * (n->nattr + 1));
        n->anome[n->nattr] = an; n->aval[n->nattr++] = v.s;
    }
    for (;;) {
        if (!*l->p) { l->erro = 1; libera(n); return NULL; }
        if (!strncmp(l->p, "</", 2)) {
            l->p += 2;
            char *fim = le_nome(l);
            int ok = fim && !strcmp(fim, n->nome);
            free(fim); espacos(l);
            if (!ok || *l->p != '>') { l->erro = 1; libera(n); return NULL; }
            l->p++;
            return n;
        }
        if (!strncmp(l->p, "<![CDATA[", 9)) {
            const char *f = strstr(l->p, "]]>");
            if (!f) { l->erro = 1; libera(n); return NULL; }
            adiciona_n(&n->txt, l->p + 9, f - l->p - 9);
            l->p = f + 3;
        } else if (pula_especial(l)) {
        } else if (*l->p == '<') {
            no *f = le_elemento(l);
            if (!f) { libera(n); return NULL; }
            n->filhos = realloc(n->filhos, sizeof(no *) * (n->nfilhos + 1));
            n->filhos[n->nfilhos++] = f;
        } else {
            le_texto(l, &n->txt, '<');
            if (l->erro) { libera(n); return NULL; }
        }
    }
}

/* The document's root element, or NULL when the text is not well-formed XML. */
static no *le_xml(const char *s)
{
    leitor l = { s, 0 };
    if (!s) return NULL;
    if (!strncmp(l.p, "\xEF\xBB\xBF", 3)) l.p += 3;
    for (;;) { espacos(&l); if (!pula_especial(&l)) break; }
    if (l.erro) return NULL;
    no *raiz = le_elemento(&l);
    if (!raiz) return NULL;
    for (;;) { espacos(&l); if (!pula_especial(&l)) break; }
    if (l.erro || *l.p) { libera(raiz); return NULL; }
    return raiz;
}

static no *filho(no *n, const char *nome)
{
    for (int i = 0; n && i < n->nfilhos; i++)
        if (!strcmp(n->filhos[i]->nome, nome)) return n->filhos[i];
    return NULL;
}
/* The node at a path "a/b/c" below n. */
static no *caminho(no *n, const char *c)
{
    char buf[256]; snprintf(buf, sizeof buf, "%s", c);
    for (char *s = strtok(buf, "/"); s && n; s = strtok(NULL, "/")) n = filho(n, s);
    return n;
}
static const char *valor(no *n, const char *c)
{
    no *f = caminho(n, c);
    return f && f->txt.s ? f->txt.s : (f ? "" : NULL);
}
static const char *atributo(no *n, const char *nome)
{
    for (int i = 0; n && i < n->nattr; i++)
        if (!strcmp(n->anome[i], nome)) return n->aval[i];
    return NULL;
}

static void escreve(texto *t, no *n)
{
    adicionaf(t, "<%s", n->nome);
    for (int i = 0; i < n->nattr; i++) { adicionaf(t, " %s=\"", n->anome[i]); adiciona_esc(t, n->aval[i]); adiciona(t, "\""); }
    adiciona(t, ">");
    adiciona_esc(t, n->txt.s);
    for (int i = 0; i < n->nfilhos; i++) escreve(t, n->filhos[i]);
    adicionaf(t, "</%s>", n->nome);
}
static void tag(texto *t, const char *nome, const char *v)
{
    adicionaf(t, "<%s>", nome); adiciona_esc(t, v); adicionaf(t, "</%s>", nome);
}

/* ---------- numbers: decimals held as integers ---------- */
/* s with at most 'casas' decimal places, times 10^casas, in *v; 0 if s is no such number. */
static int le_decimal(const char *s, int casas, long long *v)
{
    long long r = 0; int neg = 0, dig = 0, dec = -1;
    if (!s) return 0;
    if (*s == '-') { neg = 1; s++; }
    for (; *s; s++) {
        if (*s == '.' && dec < 0) { dec = 0; continue; }
        if (*s < '0' || *s > '9') return 0;
        if (dec >= 0 && ++dec > casas) return 0;
        if (++dig > 15) return 0;
        r = r * 10 + (*s - '0');
    }
    if (!dig) return 0;
    for (int i = dec < 0 ? 0 : dec; i < casas; i++) r *= 10;
    *v = neg ? -r : r;
    return 1;
}
static char *centavos(long long c, char *b)
{
    sprintf(b, "%s%lld.%02lld", c < 0 ? "-" : "", llabs(c) / 100, llabs(c) % 100);
    return b;
}
static int so_digitos(const char *s, size_t n)
{
    if (!s || strlen(s) != n) return 0;
    for (; *s; s++) if (*s < '0' || *s > '9') return 0;
    return 1;
}

/* ---------- base64, key, signature ---------- */
static void base64(texto *t, const unsigned char *d, size_t n)
{
    static const char a[] = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/";
    for (size_t i = 0; i < n; i += 3) {
        unsigned v = d[i] << 16 | (i + 1 < n ? d[i + 1] << 8 : 0) | (i + 2 < n ? d[i + 2] : 0);
        char q[4] = { a[v >> 18 & 63], a[v >> 12 & 63], i + 1 < n ? a[v >> 6 & 63] : '=', i + 2 < n ? a[v & 63] : '=' };
        adiciona_n(t, q, 4);
    }
}

/* 43 digits + the mod-11 check digit (weights 2..9 from the right; remainder 0 or 1 gives 0). */
static void monta_chave(char *chave, const char *aamm, const char *cnpj, int nCFe, int cNF)
{
    int soma = 0, peso = 2;
    sprintf(chave, "%s%s%s59%s%06d%06d", CUF, aamm, cnpj, SERIE_SAT, nCFe, cNF);
    for (int i = 42; i >= 0; i--) { soma += (chave[i] - '0') * peso; peso = peso == 9 ? 2 : peso + 1; }
    int dv = 11 - soma % 11;
    chave[43] = '0' + (dv >= 10 ? 0 : dv);
    chave[44] = 0;
}

/* The device's signature of the QR code data: 256 bytes (as an RSA-2048 one), base64. */
static void assinatura(texto *t, const char *dados)
{
    uint64_t h = 1469598103934665603ULL;
    unsigned char b[256];
    for (const char *s = dados; *s; s++) { h ^= (unsigned char)*s; h *= 1099511628211ULL; }
    for (int i = 0; i < 256; i++) { h ^= h >> 33; h *= 0xff51afd7ed558ccdULL; h ^= h >> 29; b[i] = h >> 24; }
    base64(t, b, sizeof b);
}

/* ---------- the device's state: last nCFe and the keys it issued ---------- */
static char dir_estado[4096];

static const char *arquivo(const char *nome, char *buf)
{
    if (!dir_estado[0]) {
        Dl_info info;
        if (dladdr((void *)arquivo, &info) && info.dli_fname && strchr(info.dli_fname, '/')) {
            snprintf(dir_estado, sizeof dir_estado, "%s", info.dli_fname);
            *strrchr(dir_estado, '/') = 0;
        } else strcpy(dir_estado, ".");
    }
    sprintf(buf, "%s/%s", dir_estado, nome);
    return buf;
}

static int desconectado(void)
{
    char b[4200];
    return access(arquivo("satstub_desconectado", b), F_OK) == 0;
}

typedef struct {
    int fd; int nCFe;
    int nlinhas; char **linhas; /* "CFe<44> epoch vCFe(cents) emitCNPJ IE destTag destDoc dEmi hEmi cRegTrib A|C" */
} estado;

static void abre_estado(estado *e)
{
    char b[4200];
    memset(e, 0, sizeof *e);
    e->fd = open(arquivo("satstub_estado.txt", b), O_RDWR | O_CREAT, 0644);
    if (e->fd < 0) return;
    flock(e->fd, LOCK_EX);
    FILE *f = fdopen(dup(e->fd), "r");
    char *linha = NULL; size_t cap = 0; ssize_t n;
    while (f && (n = getline(&linha, &cap, f)) > 0) {
        if (linha[n - 1] == '\n') linha[n - 1] = 0;
        if (!strncmp(linha, "nCFe=", 5)) e->nCFe = atoi(linha + 5);
        else if (!strncmp(linha, "CFe", 3)) {
            e->linhas = realloc(e->linhas, sizeof(char *) * (e->nlinhas + 1));
            e->linhas[e->nlinhas++] = strdup(linha);
        }
    }
    free(linha);
    if (f) fclose(f);
}

static int proximo_nCFe(estado *e) { return e->nCFe = e->nCFe >= 999999 ? 1 : e->nCFe + 1; }

static void fecha_estado(estado *e, int grava)
{
    if (e->fd >= 0 && grava) {
        texto t = {0};
        adicionaf(&t, "nCFe=%d\n", e->nCFe);
        for (int i = e->nlinhas > MAX_CHAVES ? e->nlinhas - MAX_CHAVES : 0; i < e->nlinhas; i++) adicionaf(&t, "%s\n", e->linhas[i]);
        if (ftruncate(e->fd, 0) == 0 && lseek(e->fd, 0, SEEK_SET) == 0 && write(e->fd, t.s, t.n) < 0) t.n = 0;
        free(t.s);
    }
    for (int i = 0; i < e->nlinhas; i++) free(e->linhas[i]);
    free(e->linhas);
    if (e->fd >= 0) { flock(e->fd, LOCK_UN); close(e->fd); }
}

/* ---------- replies ---------- */
static __thread char *resposta_venda, *resposta_cancelamento, *resposta_status;

static char *responde(char **guarda, texto *t)
{
    free(*guarda);
    *guarda = t->s;
    return *guarda;
}
static char *responde_fixo(char **guarda, const char *s)
{
    texto t = {0}; adiciona(&t, s);
    return responde(guarda, &t);
}
static char *erro(char **guarda, int sessao, const char *codigo, const char *cccc, const char *msg)
{
    texto t = {0};
    adicionaf(&t, "%d|%s|%s|%s|||", sessao, codigo, cccc, msg);
    return responde(guarda, &t);
}

#define SEM_SAT "Erro na comunicação com o SAT: equipamento não encontrado"

static void agora(char *dEmi, char *hEmi, char *aamm, time_t *t)
{
    struct tm tm;
    time(t); localtime_r(t, &tm);
    strftime(dEmi, 9, "%Y%m%d", &tm);
    strftime(hEmi, 7, "%H%M%S", &tm);
    strftime(aamm, 5, "%y%m", &tm);
}

static void emitente(texto *x, no *emit_entrada, const char *cnpj, const char *ie, int simples)
{
    adiciona(x, "<emit>");
    tag(x, "CNPJ", cnpj);
    tag(x, "xNome", "RESTAURANTE BOA MESA LTDA");
    tag(x, "xFant", "RESTAURANTE BOA MESA");
    adiciona(x, "<enderEmit>");
    tag(x, "xLgr", "RUA DAS FLORES"); tag(x, "nro", "100"); tag(x, "xBairro", "CENTRO");
    tag(x, "xMun", "SAO PAULO"); tag(x, "CEP", "01001000");
    adiciona(x, "</enderEmit>");
    tag(x, "IE", ie);
    tag(x, "cRegTrib", simples ? "1" : "3");
    const char *rat = valor(emit_entrada, "indRatISSQN");
    if (rat) tag(x, "indRatISSQN", rat);
    adiciona(x, "</emit>");
}

char *EnviarDadosVenda(int sessao, const char *codigoAtivacao, const char *dadosVenda)
{
    if (desconectado()) return responde_fixo(&resposta_venda, SEM_SAT);
    if (!codigoAtivacao || !*codigoAtivacao) return erro(&resposta_venda, sessao, "06001", "0000", "Código de ativação inválido.");

    no *raiz = le_xml(dadosVenda);
    const char *motivo = NULL;
    no *inf = raiz && !strcmp(raiz->nome, "CFe") ? filho(raiz, "infCFe") : NULL;
    no *ide = filho(inf, "ide"), *emit = filho(inf, "emit"), *dest = filho(inf, "dest"), *total = filho(inf, "total"), *pgto = filho(inf, "pgto");
    long long somaItens = 0, soma12741 = 0, desc = 0, acres = 0, somaMP = 0;
    int nItens = 0, nMP = 0, simples = 0, tem12741 = 0;
    if (!raiz) motivo = "Rejeição: XML mal formado";
    else if (!inf || !ide || !emit || !pgto) motivo = "Rejeição: grupo CFe/infCFe, ide, emit ou pgto ausente";
    else if (!so_digitos(valor(ide, "CNPJ"), 14)) motivo = "Rejeição: CNPJ da software house inválido";
    else if (!so_digitos(valor(emit, "CNPJ"), 14)) motivo = "Rejeição: CNPJ do emitente inválido";
    else if (!valor(emit, "IE") || !*valor(emit, "IE") || strspn(valor(emit, "IE"), "0123456789") != strlen(valor(emit, "IE")))
        motivo = "Rejeição: IE do emitente inválida";
    const char *doc = "", *tagDoc = "";
    if (!motivo && dest) {
        if (valor(dest, "CPF")) { doc = valor(dest, "CPF"); tagDoc = "CPF"; if (!so_digitos(doc, 11)) motivo = "Rejeição: CPF do destinatário inválido"; }
        else if (valor(dest, "CNPJ")) { doc = valor(dest, "CNPJ"); tagDoc = "CNPJ"; if (!so_digitos(doc, 14)) motivo = "Rejeição: CNPJ do destinatário inválido"; }
    }
    /* The items: vProd = qCom x vUnCom, vItem = vProd - vDesc + vOutro. */
    int ndet = inf ? inf->nfilhos : 0;
    long long *vProd = calloc(ndet + 1, sizeof(long long)), *vItem = calloc(ndet + 1, sizeof(long long));
    for (int i = 0; !motivo && i < ndet; i++) {
        no *det = inf->filhos[i];
        if (strcmp(det->nome, "det")) continue;
        no *prod = filho(det, "prod");
        long long q, v, d = 0, o = 0, l = 0;
        if (!prod || !valor(prod, "cProd") || !valor(prod, "xProd") || !valor(prod, "CFOP") || !valor(prod, "uCom")) { motivo = "Rejeição: grupo prod incompleto"; break; }
        if (!le_decimal(valor(prod, "qCom"), 4, &q) || q <= 0) { motivo = "Rejeição: qCom inválido"; break; }
        if (!le_decimal(valor(prod, "vUnCom"), 3, &v) || v <= 0) { motivo = "Rejeição: vUnCom inválido"; break; }
        if ((valor(prod, "vDesc") && !le_decimal(valor(prod, "vDesc"), 2, &d)) || (valor(prod, "vOutro") && !le_decimal(valor(prod, "vOutro"), 2, &o))) { motivo = "Rejeição: vDesc/vOutro do item inválido"; break; }
        if (valor(det, "imposto/vItem12741") && !le_decimal(valor(det, "imposto/vItem12741"), 2, &l)) { motivo = "Rejeição: vItem12741 inválido"; break; }
        if (valor(det, "imposto/vItem12741")) tem12741 = 1;
        if (caminho(det, "imposto/ICMS/ICMSSN102") || caminho(det, "imposto/ICMS/ICMSSN900")) simples = 1;
        vProd[i] = (q * v + 50000) / 100000;
        vItem[i] = vProd[i] - d + o;
        somaItens += vItem[i]; soma12741 += l; nItens++;
    }
    if (!motivo && nItens == 0) motivo = "Rejeição: CF-e sem itens";
    if (!motivo && total && filho(total, "DescAcrEntr")) {
        const char *vd = valor(total, "DescAcrEntr/vDescSubtot"), *va = valor(total, "DescAcrEntr/vAcresSubtot");
        if ((vd && !le_decimal(vd, 2, &desc)) || (va && !le_decimal(va, 2, &acres))) motivo = "Rejeição: DescAcrEntr inválido";
    }
    for (int i = 0; !motivo && i < pgto->nfilhos; i++) {
        no *mp = pgto->filhos[i]; long long v;
        if (strcmp(mp->nome, "MP")) continue;
        if (!so_digitos(valor(mp, "cMP"), 2) || !le_decimal(valor(mp, "vMP"), 2, &v) || v <= 0) { motivo = "Rejeição: meio de pagamento inválido"; break; }
        somaMP += v; nMP++;
    }
    long long vCFe = somaItens - desc + acres;
    if (!motivo && nMP == 0) motivo = "Rejeição: CF-e sem meio de pagamento";
    if (!motivo && vCFe <= 0) motivo = "Rejeição: valor total do CF-e inválido";
    if (!motivo && somaMP < vCFe) motivo = "Rejeição: valor dos meios de pagamento menor que o total do CF-e";
    if (motivo) {
        char m[300]; snprintf(m, sizeof m, "Erro de validação do conteúdo. %s", motivo);
        free(vProd); free(vItem); libera(raiz);
        return erro(&resposta_venda, sessao, "06010", "1999", m);
    }

    /* Authorised: number, key and the completed CFe. */
    char dEmi[9], hEmi[7], aamm[5], chave[45], cent[32], ts[15];
    time_t t; agora(dEmi, hEmi, aamm, &t);
    snprintf(ts, sizeof ts, "%s%s", dEmi, hEmi);
    estado e; abre_estado(&e);
    int nCFe = proximo_nCFe(&e), cNF = 100000 + (int)((t ^ getpid() ^ (nCFe * 7919L)) % 900000);
    const char *cnpj = valor(emit, "CNPJ"), *ie = valor(emit, "IE");
    monta_chave(chave, aamm, cnpj, nCFe, cNF);

    texto qr = {0}, sig = {0};
    adicionaf(&qr, "CFe%s|%s|%s|%s", chave, ts, centavos(vCFe, cent), doc);
    assinatura(&sig, qr.s);

    texto x = {0};
    const char *versao = atributo(inf, "versaoDadosEnt");
    adicionaf(&x, "<CFe><infCFe Id=\"CFe%s\" versao=\"0.07\" versaoDadosEnt=\"%s\" versaoSB=\"010000\">", chave, versao ? versao : "0.07");
    adiciona(&x, "<ide>");
    tag(&x, "cUF", CUF); adicionaf(&x, "<cNF>%06d</cNF>", cNF); tag(&x, "mod", "59"); tag(&x, "nserieSAT", SERIE_SAT);
    adicionaf(&x, "<nCFe>%06d</nCFe>", nCFe); tag(&x, "dEmi", dEmi); tag(&x, "hEmi", hEmi);
    adicionaf(&x, "<cDV>%c</cDV>", chave[43]); tag(&x, "tpAmb", "2");
    tag(&x, "CNPJ", valor(ide, "CNPJ")); tag(&x, "signAC", valor(ide, "signAC") ? valor(ide, "signAC") : "");
    tag(&x, "assinaturaQRCODE", sig.s); tag(&x, "numeroCaixa", valor(ide, "numeroCaixa") ? valor(ide, "numeroCaixa") : "000");
    adiciona(&x, "</ide>");
    emitente(&x, emit, cnpj, ie, simples);
    adiciona(&x, "<dest>");
    if (*tagDoc) tag(&x, tagDoc, doc);
    if (dest && valor(dest, "xNome")) tag(&x, "xNome", valor(dest, "xNome"));
    adiciona(&x, "</dest>");
    if (filho(inf, "entrega")) escreve(&x, filho(inf, "entrega"));
    for (int i = 0; i < ndet; i++) {
        no *det = inf->filhos[i];
        if (strcmp(det->nome, "det")) continue;
        no *prod = filho(det, "prod"), *imp = filho(det, "imposto");
        long long q; le_decimal(valor(prod, "qCom"), 4, &q);
        adicionaf(&x, "<det nItem=\"%s\"><prod>", atributo(det, "nItem") ? atributo(det, "nItem") : "1");
        static const char *antes[] = { "cProd", "cEAN", "xProd", "NCM", "CEST", "CFOP", "uCom", NULL };
        for (const char **c = antes; *c; c++) if (valor(prod, *c)) tag(&x, *c, valor(prod, *c));
        adicionaf(&x, "<qCom>%lld.%04lld</qCom>", q / 10000, q % 10000);
        tag(&x, "vUnCom", valor(prod, "vUnCom"));
        tag(&x, "vProd", centavos(vProd[i], cent));
        tag(&x, "indRegra", valor(prod, "indRegra") ? valor(prod, "indRegra") : "A");
        if (valor(prod, "vDesc")) tag(&x, "vDesc", valor(prod, "vDesc"));
        if (valor(prod, "vOutro")) tag(&x, "vOutro", valor(prod, "vOutro"));
        tag(&x, "vItem", centavos(vItem[i], cent));
        adiciona(&x, "</prod><imposto>");
        for (int k = 0; imp && k < imp->nfilhos; k++) escreve(&x, imp->filhos[k]);
        adiciona(&x, "</imposto>");
        if (valor(det, "infAdProd")) tag(&x, "infAdProd", valor(det, "infAdProd"));
        adiciona(&x, "</det>");
    }
    adiciona(&x, "<total><ICMSTot><vICMS>0.00</vICMS>");
    long long somaProd = 0;
    for (int i = 0; i < ndet; i++) somaProd += vProd[i];
    tag(&x, "vProd", centavos(somaProd, cent));
    tag(&x, "vDesc", centavos(somaProd - somaItens > 0 ? somaProd - somaItens : 0, cent));
    adiciona(&x, "<vPIS>0.00</vPIS><vCOFINS>0.00</vCOFINS><vPISST>0.00</vPISST><vCOFINSST>0.00</vCOFINSST>");
    tag(&x, "vOutro", centavos(somaItens - somaProd > 0 ? somaItens - somaProd : 0, cent));
    adiciona(&x, "</ICMSTot>");
    tag(&x, "vCFe", centavos(vCFe, cent));
    if (total && filho(total, "DescAcrEntr")) escreve(&x, filho(total, "DescAcrEntr"));
    tag(&x, "vCFeLei12741", centavos(tem12741 ? soma12741 : 0, cent));
    adiciona(&x, "</total><pgto>");
    for (int i = 0; i < pgto->nfilhos; i++) if (!strcmp(pgto->filhos[i]->nome, "MP")) escreve(&x, pgto->filhos[i]);
    tag(&x, "vTroco", centavos(somaMP - vCFe, cent));
    adiciona(&x, "</pgto><infAdic>");
    if (valor(inf, "infAdic/infCpl")) tag(&x, "infCpl", valor(inf, "infAdic/infCpl"));
    adiciona(&x, "<obsFisco xCampo=\"xCampo1\"><xTexto>CF-e-SAT emitido em ambiente de testes, sem valor fiscal</xTexto></obsFisco>");
    adiciona(&x, "</infAdic></infCFe></CFe>");

    e.linhas = realloc(e.linhas, sizeof(char *) * (e.nlinhas + 1));
    if (asprintf(&e.linhas[e.nlinhas++], "CFe%s %lld %lld %s %s %s %s %s %s %d A", chave, (long long)t, vCFe, cnpj, ie,
                 *tagDoc ? tagDoc : "-", *doc ? doc : "-", dEmi, hEmi, simples) < 0) e.nlinhas--;
    fecha_estado(&e, 1);

    texto r = {0};
    adicionaf(&r, "%d|06000|0000|Emitido com sucesso + conteúdo notas.|||", sessao);
    base64(&r, (unsigned char *)x.s, x.n);
    adicionaf(&r, "|%s|CFe%s|%s|%s|%s", ts, chave, centavos(vCFe, cent), doc, sig.s);
    free(x.s); free(qr.s); free(sig.s); free(vProd); free(vItem); libera(raiz);
    return responde(&resposta_venda, &r);
}

char *CancelarUltimaVenda(int sessao, const char *codigoAtivacao, const char *chave, const char *dadosCancelamento)
{
    if (desconectado()) return responde_fixo(&resposta_cancelamento, SEM_SAT);
    if (!codigoAtivacao || !*codigoAtivacao) return erro(&resposta_cancelamento, sessao, "07001", "0000", "Código de ativação inválido.");

    const char *ch = chave && !strncmp(chave, "CFe", 3) ? chave + 3 : chave;
    no *raiz = le_xml(dadosCancelamento);
    no *inf = raiz && !strcmp(raiz->nome, "CFeCanc") ? filho(raiz, "infCFe") : NULL;
    const char *chCanc = atributo(inf, "chCanc");
    const char *motivo = NULL;
    if (!raiz) motivo = "Rejeição: XML mal formado";
    else if (!inf || !filho(inf, "ide")) motivo = "Rejeição: grupo CFeCanc/infCFe ou ide ausente";
    else if (!ch || !so_digitos(ch, 44)) motivo = "Rejeição: chave de acesso inválida";
    else if (!chCanc || strcmp(!strncmp(chCanc, "CFe", 3) ? chCanc + 3 : chCanc, ch)) motivo = "Rejeição: chCanc difere da chave informada";

    estado e; abre_estado(&e);
    int achado = -1;
    char sChave[64], sTag[8], sDoc[32], sCNPJ[32], sIE[32], sDEmi[16], sHEmi[16], sSit[4];
    int simples = 0;
    long long epoch = 0, vCFe = 0;
    for (int i = e.nlinhas - 1; !motivo && i >= 0; i--)
        if (sscanf(e.linhas[i], "%63s %lld %lld %31s %31s %7s %31s %15s %15s %d %3s", sChave, &epoch, &vCFe, sCNPJ, sIE, sTag, sDoc, sDEmi, sHEmi, &simples, sSit) == 11 &&
            !strcmp(sChave + 3, ch)) { achado = i; break; }
    time_t t; char dEmi[9], hEmi[7], aamm[5], nova[45], cent[32], ts[15];
    agora(dEmi, hEmi, aamm, &t);
    if (!motivo && achado < 0) motivo = "Rejeição: CF-e-SAT não emitido por este equipamento";
    else if (!motivo && !strcmp(sSit, "C")) motivo = "Rejeição: CF-e-SAT já cancelado";
    else if (!motivo && t - epoch > PRAZO_CANCELAMENTO) motivo = "Rejeição: prazo de 30 minutos para o cancelamento excedido";
    if (motivo) {
        char m[300]; snprintf(m, sizeof m, "Erro de validação do conteúdo. %s", motivo);
        fecha_estado(&e, 0); libera(raiz);
        return erro(&resposta_cancelamento, sessao, "07007", "1999", m);
    }

    int nCFe = proximo_nCFe(&e), cNF = 100000 + (int)((t ^ getpid() ^ (nCFe * 7919L)) % 900000);
    monta_chave(nova, aamm, sCNPJ, nCFe, cNF);
    const char *doc = strcmp(sDoc, "-") ? sDoc : "";
    snprintf(ts, sizeof ts, "%s%s", dEmi, hEmi);
    texto qr = {0}, sig = {0};
    adicionaf(&qr, "CFe%s|%s|%s|%s", nova, ts, centavos(vCFe, cent), doc);
    assinatura(&sig, qr.s);

    texto x = {0};
    adicionaf(&x, "<CFeCanc><infCFe Id=\"CFe%s\" chCanc=\"CFe%s\" versao=\"0.07\">", nova, ch);
    tag(&x, "dEmi", sDEmi); tag(&x, "hEmi", sHEmi);
    adiciona(&x, "<ide>");
    tag(&x, "cUF", CUF); adicionaf(&x, "<cNF>%06d</cNF>", cNF); tag(&x, "mod", "59"); tag(&x, "nserieSAT", SERIE_SAT);
    adicionaf(&x, "<nCFe>%06d</nCFe>", nCFe); tag(&x, "dEmi", dEmi); tag(&x, "hEmi", hEmi);
    adicionaf(&x, "<cDV>%c</cDV>", nova[43]); tag(&x, "tpAmb", "2");
    const char *sh = valor(inf, "ide/CNPJ"), *sign = valor(inf, "ide/signAC"), *cx = valor(inf, "ide/numeroCaixa");
    tag(&x, "CNPJ", sh ? sh : ""); tag(&x, "signAC", sign ? sign : "");
    tag(&x, "assinaturaQRCODE", sig.s); tag(&x, "numeroCaixa", cx ? cx : "000");
    adiciona(&x, "</ide>");
    emitente(&x, NULL, sCNPJ, sIE, simples);
    adiciona(&x, "<dest>");
    if (*doc) tag(&x, sTag, doc);
    adiciona(&x, "</dest><total>");
    tag(&x, "vCFe", centavos(vCFe, cent));
    adiciona(&x, "</total><infAdic><obsFisco xCampo=\"xCampo1\"><xTexto>CF-e-SAT cancelado em ambiente de testes</xTexto></obsFisco></infAdic></infCFe></CFeCanc>");

    /* The sale is marked cancelled; the cancellation's own key is kept too. */
    e.linhas[achado][strlen(e.linhas[achado]) - 1] = 'C';
    fecha_estado(&e, 1);

    texto r = {0};
    adicionaf(&r, "%d|07000|0000|Cupom cancelado com sucesso + conteúdo CF-e-SAT cancelado.|||", sessao);
    base64(&r, (unsigned char *)x.s, x.n);
    adicionaf(&r, "|%s|CFe%s|%s|%s|%s", ts, nova, centavos(vCFe, cent), doc, sig.s);
    free(x.s); free(qr.s); free(sig.s); libera(raiz);
    return responde(&resposta_cancelamento, &r);
}

char *ConsultarStatusOperacional(int sessao, const char *codigoAtivacao)
{
    if (desconectado()) return responde_fixo(&resposta_status, SEM_SAT);
    if (!codigoAtivacao || !*codigoAtivacao) return erro(&resposta_status, sessao, "10001", "0000", "Código de ativação inválido.");
    estado e; abre_estado(&e);
    char dh[15], ultimo[64] = "", primeira[64] = "", dhUltima[16] = "";
    time_t t; struct tm tm;
    time(&t); localtime_r(&t, &tm); strftime(dh, sizeof dh, "%Y%m%d%H%M%S", &tm);
    if (e.nlinhas > 0) {
        char d[9], h[7];
        sscanf(e.linhas[0], "%63s", primeira);
        if (sscanf(e.linhas[e.nlinhas - 1], "%63s %*s %*s %*s %*s %*s %*s %8s %6s", ultimo, d, h) == 3) snprintf(dhUltima, sizeof dhUltima, "%s%s", d, h);
    }
    fecha_estado(&e, 0);
    texto r = {0};
    adicionaf(&r, "%d|10000|0000|Resposta com Sucesso.|||%s|DHCP|192.168.0.50|00:1A:2B:3C:4D:5E|255.255.255.0|192.168.0.1|8.8.8.8|8.8.4.4|CONECTADO|ALTO|4 GB|64 MB|%s|01.00.00|0.07|%s|%s|%s|%s|%s|20240101|20290101|0",
              sessao, SERIE_SAT, dh, ultimo, primeira, ultimo, dhUltima, dhUltima);
    return responde(&resposta_status, &r);
}

/* kernel32's LoadLibraryA: the driver is this library itself; any path gets its handle. */
intptr_t LoadLibraryA(const char *lpLibFileName)
{
    (void)lpLibFileName;
    static char modulo;
    return (intptr_t)&modulo;
}
