using System;
using System.Configuration;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography.Xml;
using System.Web.Services.Protocols;
using System.Xml;

namespace DMPLibrary.SoapService
{
    /// <summary>
    /// Common base of the SOAP services of the DMP (patients, habilitations, registry, repository):
    /// points a generated proxy at its endpoint and client certificate, and builds the SOAP headers
    /// (WS-Addressing action and the VIHF in a WS-Security header).
    /// </summary>
    public abstract class SoapServiceBase
    {
        public const string wsaUri = "http://www.w3.org/2005/08/addressing";
        public const string wsseUri = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";

        /// <summary>
        /// Prefix of the application settings that hold the endpoints: the address of the service
        /// named key is the appSettings value "DMP.&lt;key&gt;" (for example DMP.registry).
        /// </summary>
        public const string prefixeParametre = "DMP.";

        /// <summary>
        /// The address of a service, from the application settings; null when it is not set.
        /// </summary>
        public static string getAdresseService(string key)
        {
            string url = ConfigurationManager.AppSettings[prefixeParametre + key];
            if (string.IsNullOrEmpty(url))
                return null;
            return url;
        }

        /// <summary>
        /// Gives the proxy its endpoint (from the settings, under key) and the client certificate of
        /// the TLS authentication. With no setting the proxy keeps the address it was generated with.
        /// </summary>
        protected void initialiserService(X509Certificate clientCertificate, SoapHttpClientProtocol service, string key)
        {
            initialiserProxy(clientCertificate, service, key);
        }

        public static void initialiserProxy(X509Certificate clientCertificate, SoapHttpClientProtocol service, string key)
        {
            if (service == null)
                return;
            string url = getAdresseService(key);
            if (url != null)
                service.Url = url;
            if (clientCertificate != null)
                service.ClientCertificates.Add(clientCertificate);
        }

        /// <summary>
        /// Headers of one call: the WS-Addressing Action and MessageID, and a Security header carrying
        /// the VIHF assertion, signed with signatureCertificate when signVIHF is set (without a card,
        /// the token is signed by the software's certificate).
        /// </summary>
        public static SoapUnknownHeader[] createHeader(string action, VIHF.VIHF vihf, X509Certificate2 signatureCertificate, bool signVIHF, bool useCPS)
        {
            XmlDocument doc = new XmlDocument();
            doc.PreserveWhitespace = true;

            XmlElement actionElt = doc.CreateElement("wsa", "Action", wsaUri);
            actionElt.InnerText = action;

            XmlElement messageIdElt = doc.CreateElement("wsa", "MessageID", wsaUri);
            messageIdElt.InnerText = "urn:uuid:" + Guid.NewGuid().ToString();

            XmlElement securityElt = doc.CreateElement("wsse", "Security", wsseUri);
            if (vihf != null)
            {
                XmlElement assertion = vihf.getAssertion(doc);
                doc.AppendChild(assertion);
                if (signVIHF && signatureCertificate != null && signatureCertificate.HasPrivateKey)
                    signerAssertion(doc, assertion, signatureCertificate);
                doc.RemoveChild(assertion);
                securityElt.AppendChild(assertion);
            }

            SoapUnknownHeader hAction = new SoapUnknownHeader();
            hAction.Element = actionElt;
            SoapUnknownHeader hMessageId = new SoapUnknownHeader();
            hMessageId.Element = messageIdElt;
            SoapUnknownHeader hSecurity = new SoapUnknownHeader();
            hSecurity.Element = securityElt;
            hSecurity.MustUnderstand = true;
            return new SoapUnknownHeader[] { hAction, hMessageId, hSecurity };
        }

        /// <summary>
        /// Enveloped XML signature of the assertion, placed after its Issuer as SAML requires.
        /// </summary>
        private static void signerAssertion(XmlDocument doc, XmlElement assertion, X509Certificate2 certificate)
        {
            SignedXml signedXml = new SignedXml(doc);
            signedXml.SigningKey = certificate.PrivateKey;
            signedXml.SignedInfo.CanonicalizationMethod = SignedXml.XmlDsigExcC14NTransformUrl;
            Reference reference = new Reference("#" + assertion.GetAttribute("ID"));
            reference.AddTransform(new XmlDsigEnvelopedSignatureTransform());
            reference.AddTransform(new XmlDsigExcC14NTransform());
            signedXml.AddReference(reference);
            KeyInfo keyInfo = new KeyInfo();
            keyInfo.AddClause(new KeyInfoX509Data(certificate));
            signedXml.KeyInfo = keyInfo;
            signedXml.ComputeSignature();
            assertion.InsertAfter(doc.ImportNode(signedXml.GetXml(), true), assertion.FirstChild);
        }
    }
}
