using IntegracaoApiErp.Swagger;

namespace IntegracaoApiErp
{
    /// <summary>
    /// Base of the ERP API calls: the API's address and the client key it is called with
    /// (the configuration's URL_API_ERP and CLIENT_KEY_API_ERP).
    /// </summary>
    public abstract class ApiErp
    {
        private readonly string baseUrl;
        private readonly string clientKey;

        protected ApiErp(string baseUrl, string clientKey)
        {
            this.baseUrl = baseUrl;
            this.clientKey = clientKey;
        }

        protected SwaggerClient newClient()
        {
            return new SwaggerClient(baseUrl, clientKey);
        }
    }
}
