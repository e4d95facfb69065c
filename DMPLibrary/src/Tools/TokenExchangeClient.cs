using System.Collections.Generic;
using System.IO;
using System.Net.Http;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Json;
using System.Text;
using System.Threading.Tasks;

namespace DMPLibrary.Tools
{
    /// <summary>
    /// Gets an OAuth 2 access token from an OpenID Connect token endpoint by token exchange:
    /// the client, with its id and secret, asks for a token on behalf of a user of its own.
    /// </summary>
    public class TokenExchangeClient
    {
        private readonly HttpClient client;

        /// <summary>
        /// client may be null: a new HttpClient is then used.
        /// </summary>
        public TokenExchangeClient(HttpClient client)
        {
            this.client = client ?? new HttpClient();
        }

        [DataContract]
        private class ReponseToken
        {
            [DataMember(Name = "access_token")]
            public string access_token = null;
        }

        /// <summary>
        /// The access token issued for requestedSubject; the endpoint's error text is thrown when it
        /// refuses.
        /// </summary>
        public async Task<string> GetTokenDirectAsync(string tokenUrl, string clientId, string clientSecret, string scope, string requestedSubject)
        {
            Dictionary<string, string> parametres = new Dictionary<string, string>();
            parametres.Add("grant_type", "urn:ietf:params:oauth:grant-type:token-exchange");
            parametres.Add("client_id", clientId);
            parametres.Add("client_secret", clientSecret);
            parametres.Add("scope", scope);
            parametres.Add("requested_subject", requestedSubject);

            using (HttpResponseMessage reponse = await client.PostAsync(tokenUrl, new FormUrlEncodedContent(parametres)).ConfigureAwait(false))
            {
                string contenu = await reponse.Content.ReadAsStringAsync().ConfigureAwait(false);
                if (!reponse.IsSuccessStatusCode)
                    throw new HttpRequestException("Jeton refusé (" + (int)reponse.StatusCode + ") : " + contenu);
                DataContractJsonSerializer serializer = new DataContractJsonSerializer(typeof(ReponseToken));
                using (MemoryStream ms = new MemoryStream(Encoding.UTF8.GetBytes(contenu)))
                {
                    ReponseToken token = (ReponseToken)serializer.ReadObject(ms);
                    return token.access_token;
                }
            }
        }
    }
}
