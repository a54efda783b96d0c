/*
 * Runs a Google OAuth sign-in when constructed and reads the signed-in user's first email address
 * through the Plus API. The constructor passes fixed client credentials to CallGlApi; CallGlApi
 * blocks on authorization, stores the token in a file data store, and queries the "me" profile
 * with that credential.
 */
using System;
using System.Threading;
using Google.Apis.Auth.OAuth2;
using Google.Apis.Gmail.v1;
using Google.Apis.Plus.v1;
using Google.Apis.Services;
using Google.Apis.Util.Store;

namespace GOauth
{
    public class CallApi
    {
        private const string ApplicationName = "LD";

        public CallApi()
        {
            try
            {
                string ClientId = "YOUR_CLIENT_ID.apps.googleusercontent.com";
                string ClSecret = "YOUR_CLIENT_SECRET";
                string userName = "GoogleAPITest";
                CallGlApi(ClientId, ClSecret, ApplicationName);
            }
            catch (Exception e)
            {
                Console.WriteLine(e.ToString());
                Exception inner = e;
                // Starts with e itself, so the outer message is printed again before each nested
                // one; useful because .Result wraps failures in AggregateException.
                while (inner != null)
                {
                    Console.WriteLine("INNER: " + inner.Message);
                    inner = inner.InnerException;
                }
            }
        }

        public string CallGlApi(string ClientId, string ClSecret, string ApplicationName)
        {
            string[] scopes = new string[] {
        PlusService.Scope.PlusLogin, PlusService.Scope.UserinfoEmail, PlusService.Scope.UserinfoProfile};

            // Passing true to FileDataStore uses this path as given, beside the executable.
            string credPath = AppDomain.CurrentDomain.BaseDirectory + "token_plus.json";

            ClientSecrets secret = new ClientSecrets()
            {
                ClientId = ClientId,
                ClientSecret = ClSecret
            };

            // The first run prompts for browser consent; later runs reuse the token stored under
            // the local user name.
            UserCredential credential =
            GoogleWebAuthorizationBroker.AuthorizeAsync(
            secret,
            scopes,
            Environment.UserName,
            CancellationToken.None,
            new FileDataStore(credPath, true)).Result;

            var service = new PlusService(new BaseClientService.Initializer()
            {
                HttpClientInitializer = credential,
                ApplicationName = ApplicationName,
            });

            var EmailList = service.People.Get("me").Execute().Emails;
            // Throws if no emails are returned; the constructor's catch then reports it.
            return EmailList[0].Value;
        }

        static string[] Scopes = new string[] { GmailService.Scope.GmailReadonly };
    }
}
