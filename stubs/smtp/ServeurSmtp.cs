// Stand-in for the mail servers the program sends to (the MSSanté secure mail server, [MsSante] smtp/port, and the
// practice's mail server, [MAIL] SMTP/Port): an SMTP server on 127.0.0.1 that speaks as SMTPUtil's SmtpClient asks
// (STARTTLS with a certificate made at its first start, AUTH with the accounts of comptes.txt beside it), accepts
// each message and keeps it, as sent, in a file of the folder it is given. The SMTP work is the NuGet package
// SmtpServer's. TLS 1.0 is offered beside 1.2 (with openssl.cnf as OPENSSL_CONF): Mono's SmtpClient asks no other.
//   dotnet ServeurSmtp.dll <port> <folder of the messages>
using System;
using System.Buffers;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Threading;
using System.Threading.Tasks;
using SmtpServer;
using SmtpServer.Authentication;
using SmtpServer.Protocol;
using SmtpServer.Storage;

static class ServeurSmtp
{
    static async Task Main(string[] args)
    {
        int port = int.Parse(args[0]);
        string dossier = Path.GetFullPath(args[1]);
        Directory.CreateDirectory(dossier);
        var options = new SmtpServerOptionsBuilder()
            .ServerName("127.0.0.1")
            .Endpoint(b => b.Endpoint(new IPEndPoint(IPAddress.Loopback, port))
                .Certificate(certificat(Path.Combine(dossier, "serveur.pfx")))
                .SupportedSslProtocols(System.Security.Authentication.SslProtocols.Tls | System.Security.Authentication.SslProtocols.Tls11 | System.Security.Authentication.SslProtocols.Tls12)
                .AllowUnsecureAuthentication(false)
                .AuthenticationRequired())
            .Build();
        var services = new SmtpServer.ComponentModel.ServiceProvider();
        services.Add(new Stockage(dossier));
        services.Add(new Comptes(Path.Combine(AppContext.BaseDirectory, "comptes.txt")));
        Console.WriteLine("ServeurSmtp : 127.0.0.1:" + port + " -> " + dossier);
        await new SmtpServer.SmtpServer(options, services).StartAsync(CancellationToken.None);
    }

    // The server's certificate (CN=127.0.0.1, self-signed), made at the first start and kept beside the messages.
    static X509Certificate2 certificat(string fichier)
    {
        if (!File.Exists(fichier))
        {
            using var rsa = RSA.Create(2048);
            var demande = new CertificateRequest("CN=127.0.0.1", rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);
            using var c = demande.CreateSelfSigned(DateTimeOffset.Now.AddDays(-1), DateTimeOffset.Now.AddYears(5));
            File.WriteAllBytes(fichier, c.Export(X509ContentType.Pfx));
        }
        return X509CertificateLoader.LoadPkcs12FromFile(fichier, null);
    }

    // Each message accepted: a file <date>_<n>.eml holding it as received.
    class Stockage : MessageStore
    {
        readonly string dossier;
        int numero;
        public Stockage(string dossier) { this.dossier = dossier; }
        public override async Task<SmtpResponse> SaveAsync(ISessionContext context, IMessageTransaction transaction, ReadOnlySequence<byte> buffer, CancellationToken cancellationToken)
        {
            string nom = DateTime.Now.ToString("yyyyMMddHHmmssfff") + "_" + Interlocked.Increment(ref numero) + ".eml";
            await File.WriteAllBytesAsync(Path.Combine(dossier, nom), buffer.ToArray(), cancellationToken);
            Console.WriteLine("ServeurSmtp : " + transaction.From.User + "@" + transaction.From.Host + " -> " + string.Join(", ", transaction.To.Select(t => t.User + "@" + t.Host)) + " : " + nom);
            return SmtpResponse.Ok;
        }
    }

    // The accounts the server knows: lines "user password" of comptes.txt.
    class Comptes : UserAuthenticator
    {
        readonly Dictionary<string, string> comptes = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        public Comptes(string fichier)
        {
            foreach (var ligne in File.ReadAllLines(fichier).Select(l => l.Trim()).Where(l => l.Length > 0 && !l.StartsWith("#")))
            {
                var c = ligne.Split(' ', 2);
                comptes[c[0]] = c.Length > 1 ? c[1] : "";
            }
        }
        public override Task<bool> AuthenticateAsync(ISessionContext context, string user, string password, CancellationToken token)
            => Task.FromResult(comptes.TryGetValue(user, out var p) && p == password);
    }
}
