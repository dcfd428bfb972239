/*
 * Sends one email request to the API through a client from newClient and waits for the reply.
 */
using IntegracaoApiErp.Swagger;
using System.Collections.Generic;

namespace IntegracaoApiErp.Email
{
    public class ApiErpEmail : ApiErp
    {
        public ApiErpEmail(string baseUrl, string clientKey) : base(baseUrl, clientKey)
        {
        }

        public RetornoApi enviarEmailPdf(EmailRequest input)
        {
            var clienteSwagger = newClient();
            // The input is sent as a one-item list, and .Result blocks the caller until the call
            // finishes.
            return clienteSwagger.EmailAsync(new List<EmailRequest>() { input }).Result;
        }
    }
}
