/*
 * Wraps the registry SOAP client for two operations: updating a document set and running a stored
 * query. Each call builds its own VIHF header from its arguments, so the calls can be made in any
 * order. Each one saves the serialized request to a local XML file and then sends it. Errors from
 * the call are shown in a message box rather than thrown, and an empty response object is returned
 * instead.
 */
using System;
using System.Xml.Serialization;
using System.Security.Cryptography.X509Certificates;
using System.Web.Services.Protocols;
using System.IO;
using System.Windows.Forms;
using DMPLibrary.VIHF;

namespace DMPLibrary.SoapService
{
    class DocumentUpdateSoapService : SoapServiceBase
    {

        #region Properties

        private DocumentRegistry_Service2.DocumentRegistry_Service service;

        #endregion Properties
        #region Contructors

        public DocumentUpdateSoapService(X509Certificate2 clientCertificate)
        {
            try
            {
                service = new DocumentRegistry_Service2.DocumentRegistry_Service();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            initialiserService(clientCertificate, service, "registry");
 
        }

        public DocumentRegistry_Service2.RegistryResponseType UpdateDocumentSet(DocumentRegistry_Service2.SubmitObjectsRequest request, X509Certificate2 signatureCertificate, DMPLibrary.VIHF.VIHF vihf,  bool signVIHF, bool useCPS)
        {
            // The action URI in this header matches the SoapDocumentMethod action of
            // DocumentRegistry_UpdateDocumentSet on the client.
            SoapUnknownHeader[] header = SoapServiceBase.createHeader("urn:ihe:iti:2010:UpdateDocumentSet", vihf, signatureCertificate, signVIHF, useCPS);
            service.defineVihf(header);

            //Serialisation de la requête et sauvegarde pour host en http post
            System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(typeof(DocumentRegistry_Service2.SubmitObjectsRequest));
            // Saved relative to the current working directory and overwritten on every call; this
            // happens before sending, so failed requests are recorded too.
            using (StreamWriter writer = new StreamWriter("requestUpdate.xml"))
            {
                serializer.Serialize(writer, request);
            }


            // Built in advance so that when the call throws, the caller still gets a non-null
            // RegistryResponseType with no fields set rather than an exception.
            DocumentRegistry_Service2.RegistryResponseType result = new DocumentRegistry_Service2.RegistryResponseType();

            try
            {
                result = service.DocumentRegistry_UpdateDocumentSet(request);
            }
            catch(Exception ex)
            {
                // When there is an inner exception, its message is appended after the outer one,
                // separated by " : ".
                if(ex.InnerException != null)
                {
                    MessageBox.Show(ex.Message + " : " + ex.InnerException.Message);
                }
                else
                {
                    MessageBox.Show(ex.Message);
                }
            }
            



            return result;
        }

        public DocumentRegistry_Service2.AdhocQueryResponse GetDocumentSet(DocumentRegistry_Service2.AdhocQueryRequest request, X509Certificate2 signatureCertificate, DMPLibrary.VIHF.VIHF vihf,  bool signVIHF, bool useCPS)
        {
            // The header carries the stored-query action, matching the SoapDocumentMethod action
            // of DocumentRegistry_RegistryStoredQuery.
            service.defineVihf(SoapServiceBase.createHeader("urn:ihe:iti:2007:RegistryStoredQuery", vihf, signatureCertificate, signVIHF, useCPS));
            

            //Serialisation de la requête et sauvegarde pour host en http post
            System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(typeof(DocumentRegistry_Service2.AdhocQueryRequest));
            using (System.IO.StreamWriter writer = new System.IO.StreamWriter(@"requestGetDocuments.xml"))
            {
                serializer.Serialize(writer, request);
            }

            // Returned on failure: a new AdhocQueryResponse, so startIndex reads "0" while
            // RegistryObjectList and totalResultCount are null.
            DocumentRegistry_Service2.AdhocQueryResponse result = new DocumentRegistry_Service2.AdhocQueryResponse();
            try
            {
                

                result = service.DocumentRegistry_RegistryStoredQuery(request);
            }
            catch (Exception ex)
            {
                if (ex.InnerException != null)
                {
                    MessageBox.Show(ex.Message + " : " + ex.InnerException.Message);
                }
                else
                {
                    MessageBox.Show(ex.Message);
                }
            }


            return result;
        }
        #endregion Contructors
    }
}
