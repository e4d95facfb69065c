using System;
using System.Collections.Generic;
using System.Security.Cryptography;
using System.Security.Cryptography.Xml;
using System.Text;
using System.Xml;
using DMPLibrary.DocumentRegistry_Service;
using DMPLibrary.DocumentRegistry_Service2;
using DMPLibrary.SoapService;

namespace DMPLibrary.ServicesDMP
{
    /// <summary>
    /// Feeding of a patient's record: the service that builds the CDA document of a file or a
    /// summary and prepares its submission.
    /// </summary>
    public class Alimentation : XDSDocumentBaseService
    {
        /// <summary>
        /// Prepares the submission of the document described by infos (a new one, or the
        /// replacement of infos.oid): loads the practitioner's certificates and sets the XDS
        /// identifiers. Failures come back in the result, not as exceptions.
        /// </summary>
        public tErreursDMP initialiserService(tDocumentInfos infos)
        {
            tErreursDMP erreur = new tErreursDMP();
            erreur.CodeErreur = "DMPOk";
            try
            {
                infosDocument = infos;
                loadCertificates(useCPS);
                initialiserVariablesXDS(useCPS);
            }
            catch (Exception e)
            {
                erreur.CodeErreur = "DMPSystemError";
                erreur.LibelleErreur = e.Message;
            }
            return erreur;
        }

        /// <summary>
        /// Sends the CDA document cda (prepared by initialiserService) to the DMP as one XDS.b submission: the
        /// submission set, Document01 and its signature Signature01 (createXDSb), with the documents; returns the
        /// DMP's outcome (traiterErreurs).
        /// </summary>
        public tErreursDMP envoyerDocument(byte[] cda)
        {
            ProvideAndRegisterDocumentSetRequestType requete = new ProvideAndRegisterDocumentSetRequestType();
            requete.SubmitObjectsRequest = createXDSb(identifiant_structure, eChangeAttribut.Change_Rien);
            requete.Document = new ProvideAndRegisterDocumentSetRequestTypeDocument[] {
                new ProvideAndRegisterDocumentSetRequestTypeDocument { id = "Document01", Value = cda },
                new ProvideAndRegisterDocumentSetRequestTypeDocument { id = "Signature01", Value = creerSignatureLot(new Dictionary<string, byte[]> { { documentCDA_OID, cda } }) } };
            AlimentationSoapService service = new AlimentationSoapService(authCertificate, estMedecin);
            service.creerHeader(signatureCertificate, getVIHF(), !useCPS, useCPS);
            DocumentRegistry_Service.RegistryResponseType reponse = service.ProvideAndRegisterDocumentSetb(requete);
            return traiterErreurs(new DocumentRegistry_Service2.RegistryResponseType { status = reponse.status, RegistryErrorList = reponse.RegistryErrorList });
        }

        /// <summary>
        /// Content of the signature entry (Signature01, "Digital Signature", "Default Signature Style"): an XML
        /// signature made with the CPS signature certificate over a manifest that names each document of the
        /// submission by its uniqueId, with the SHA-1 of its content.
        /// </summary>
        public byte[] creerSignatureLot(Dictionary<string, byte[]> documents)
        {
            XmlDocument doc = new XmlDocument();
            XmlElement manifest = doc.CreateElement("Manifest", SignedXml.XmlDsigNamespaceUrl);
            foreach (KeyValuePair<string, byte[]> d in documents)
            {
                XmlElement reference = doc.CreateElement("Reference", SignedXml.XmlDsigNamespaceUrl);
                reference.SetAttribute("URI", d.Key);
                XmlElement methode = doc.CreateElement("DigestMethod", SignedXml.XmlDsigNamespaceUrl);
                methode.SetAttribute("Algorithm", SignedXml.XmlDsigSHA1Url);
                reference.AppendChild(methode);
                XmlElement valeur = doc.CreateElement("DigestValue", SignedXml.XmlDsigNamespaceUrl);
                using (SHA1 sha = SHA1.Create())
                    valeur.InnerText = Convert.ToBase64String(sha.ComputeHash(d.Value));
                reference.AppendChild(valeur);
                manifest.AppendChild(reference);
            }
            doc.AppendChild(manifest);
            SignedXml signature = new SignedXml(doc);
            signature.SigningKey = signatureCertificate.PrivateKey;
            DataObject objet = new DataObject();
            objet.Id = "IHEManifest";
            objet.Data = doc.ChildNodes;
            signature.AddObject(objet);
            signature.AddReference(new Reference("#IHEManifest"));
            KeyInfo infos = new KeyInfo();
            infos.AddClause(new KeyInfoX509Data(signatureCertificate));
            signature.KeyInfo = infos;
            signature.ComputeSignature();
            return Encoding.UTF8.GetBytes(signature.GetXml().OuterXml);
        }
    }
}
