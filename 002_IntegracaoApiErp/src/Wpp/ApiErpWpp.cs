/*
 * Sends one MsgWppInput to the API through a client from newClient and waits for the reply.
 */
using IntegracaoApiErp.Swagger;
using System.Collections.Generic;

namespace IntegracaoApiErp.Wpp
{
    public class ApiErpWpp : ApiErp
    {
        public ApiErpWpp(string baseUrl, string clientKey) : base(baseUrl, clientKey)
        {
        }

        public RetornoApi enviarPdfWpp(MsgWppInput msgWppInput)
        {
            var clienteSwagger = newClient();
            // The message is sent as a one-item list, and .Result blocks the caller until the call
            // finishes.
            return clienteSwagger.WppAsync(new List<MsgWppInput>() { msgWppInput }).Result;
        }
    }
}
