/*
 * Wraps a repository SOAP client so callers can submit a document set and retrieve documents with
 * a VIHF header. creerHeader must be called first: it builds the header for the submit action and
 * keeps its inputs. ProvideAndRegisterDocumentSetb sends that header as it is, while
 * RetrieveDocumentSet reuses the inputs to build a header for the retrieve action. Both calls
 * enable MTOM and save the serialized request to a local XML file before sending.
 */
using System;
using System.Security.Cryptography.X509Certificates;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using DMPLibrary.VIHF;
using DMPLibrary.DocumentRegistry_Service;

namespace DMPLibrary.SoapService
{
    class AlimentationSoapService : SoapServiceBase
    {
        #region proprietes

        /// <summary>
        /// Client proxy created once in the constructor and shared by both calls; each call
        /// replaces the client's header through defineVihf before invoking.
        /// </summary>
        private DocumentRepository_Service service;

        /// <summary>
        /// The header is built by creerHeader and used by ProvideAndRegisterDocumentSetb. It stays null until
        /// creerHeader runs.
        /// </summary>
        public SoapUnknownHeader[] header;

        /// <summary>
        /// Inputs last given to creerHeader, kept so RetrieveDocumentSet can build its own header;
        /// they stay null or false until creerHeader runs.
        /// </summary>
        private X509Certificate2 headerSignatureCertificate;
        private DMPLibrary.VIHF.VIHF headerVihf;
        private bool headerSignVIHF;
        private bool headerUseCPS;
        #endregion proprietes

        #region constructors

        public AlimentationSoapService(X509Certificate2 clientCertificate, Boolean estMedecin)
        {
            service = new DocumentRepository_Service();
            // The flag only chooses the name passed to initialiserService: "repository" when true,
            // "repositoryCPE" otherwise.
            if (estMedecin)
            {
                initialiserService(clientCertificate, service, "repository");
            }
            else
            {
                initialiserService(clientCertificate, service, "repositoryCPE");
            }
        }
        #endregion construcotrs


        public void creerHeader(X509Certificate2 signatureCertificate, DMPLibrary.VIHF.VIHF vihf,  bool signVIHF, bool useCPS)
        {
            header = SoapServiceBase.createHeader("urn:ihe:iti:2007:ProvideAndRegisterDocumentSet-b", vihf, signatureCertificate, signVIHF, useCPS);
            headerSignatureCertificate = signatureCertificate;
            headerVihf = vihf;
            headerSignVIHF = signVIHF;
            headerUseCPS = useCPS;
        }

        public DocumentRegistry_Service.RegistryResponseType ProvideAndRegisterDocumentSetb(DocumentRegistry_Service.ProvideAndRegisterDocumentSetRequestType request)
        {
            // Resetting the client's header here is needed because RetrieveDocumentSet leaves its
            // retrieve-action header on the shared client.
            service.defineVihf(header);
            service.RequireMtom = true;

            //Serialisation de la requête et sauvegarde pour host en http post
            System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(typeof(DocumentRegistry_Service.ProvideAndRegisterDocumentSetRequestType));
            // Written relative to the current working directory and overwritten on each call,
            // before the network call, so the file exists even if sending fails.
            using (System.IO.StreamWriter writer = new System.IO.StreamWriter(@"requestAlimentation.xml"))
            {
                serializer.Serialize(writer, request);
            }

            return service.DocumentRepository_ProvideAndRegisterDocumentSetb(request);
        }

        public DocumentRegistry_Service.RetrieveDocumentSetResponseType RetrieveDocumentSet(DocumentRegistry_Service.RetrieveDocumentSetRequestTypeDocumentRequest[] request)
        {
            service.defineVihf(SoapServiceBase.createHeader("urn:ihe:iti:2007:RetrieveDocumentSet", headerVihf, headerSignatureCertificate, headerSignVIHF, headerUseCPS));
            // RetrieveDocumentSet sends a header built from the creerHeader parameters with the retrieve action.
            service.RequireMtom = true;

            //Serialisation de la requête et sauvegarde pour host en http post
            System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(typeof(DocumentRegistry_Service.RetrieveDocumentSetRequestTypeDocumentRequest[]));
            using (System.IO.StreamWriter writer = new System.IO.StreamWriter(@"requestGetDocumentsBis.xml"))
            {
                serializer.Serialize(writer, request);
            }

            return service.DocumentRepository_RetrieveDocumentSet(request);
        }
    }
}
