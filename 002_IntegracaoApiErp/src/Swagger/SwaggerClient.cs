using Newtonsoft.Json;
using System.Collections.Generic;
using System.Net.Http;
using System.Text;
using System.Threading.Tasks;

namespace IntegracaoApiErp.Swagger
{
    /// <summary>A WhatsApp message with a PDF attached (the file as Base64).</summary>
    public class MsgWppInput
    {
        public string Numero { get; set; }
        public string Mensagem { get; set; }
        public string NomeArquivo { get; set; }
        public string ArquivoBase64 { get; set; }
    }

    /// <summary>An e-mail with a PDF attached (the file as Base64).</summary>
    public class EmailRequest
    {
        public string Destinatario { get; set; }
        public string Assunto { get; set; }
        public string Corpo { get; set; }
        public string NomeArquivo { get; set; }
        public string ArquivoBase64 { get; set; }
    }

    /// <summary>The API's answer to a batch.</summary>
    public class RetornoApi
    {
        public bool Sucesso { get; set; }
        public string Mensagem { get; set; }
    }

    /// <summary>
    /// Client of the ERP's REST API: each call posts a JSON batch with the client key in the
    /// ClientKey header and reads the RetornoApi that comes back.
    /// </summary>
    public class SwaggerClient
    {
        private static readonly HttpClient http = new HttpClient();
        private readonly string baseUrl;
        private readonly string clientKey;

        public SwaggerClient(string baseUrl, string clientKey)
        {
            this.baseUrl = baseUrl.TrimEnd('/');
            this.clientKey = clientKey;
        }

        public Task<RetornoApi> WppAsync(IEnumerable<MsgWppInput> body)
        {
            return PostAsync("/api/Wpp", body);
        }

        public Task<RetornoApi> EmailAsync(IEnumerable<EmailRequest> body)
        {
            return PostAsync("/api/Email", body);
        }

        private async Task<RetornoApi> PostAsync(string caminho, object body)
        {
            var request = new HttpRequestMessage(HttpMethod.Post, baseUrl + caminho)
            {
                Content = new StringContent(JsonConvert.SerializeObject(body), Encoding.UTF8, "application/json")
            };
            request.Headers.Add("ClientKey", clientKey);
            using (var response = await http.SendAsync(request).ConfigureAwait(false))
            {
                var texto = await response.Content.ReadAsStringAsync().ConfigureAwait(false);
                if (!response.IsSuccessStatusCode)
                    throw new HttpRequestException("ERP API " + (int)response.StatusCode + ": " + texto);
                return JsonConvert.DeserializeObject<RetornoApi>(texto);
            }
        }
    }
}
