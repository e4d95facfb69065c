/*
 * WCF client inspector that captures each outgoing request and incoming reply as text, keeps them
 * in RequestMessage and ResponseMessage, and writes them to XML files in the application's startup
 * folder. ApplyClientBehavior hooks it in: once this object is added as an endpoint behavior, it
 * registers itself as a message inspector. BeforeSendRequest and AfterReceiveReply then run around
 * each call.
 */
using System.ServiceModel;
using System.ServiceModel.Description;
using System.ServiceModel.Dispatcher;
using System.ServiceModel.Channels;
using System.Xml.Linq;
using System.IO;
using System.Windows.Forms;

namespace DMPLibrary.SoapService
{
    /// <summary>
    /// Message logging
    /// </summary>
    public class MessageInspector : IClientMessageInspector, IEndpointBehavior
    {
        public MessageInspector()
        {

        }

        public string RequestMessage { get; set; }
        public string ResponseMessage { get; set; }

        #region IClientMessageInspector Members

        void IClientMessageInspector.AfterReceiveReply(ref System.ServiceModel.Channels.Message reply,
          object correlationState)
        {
            ResponseMessage = reply.ToString();

            StreamWriter DataFlux = new StreamWriter(Application.StartupPath + "/MessageSOAPRecu.xml");
            DataFlux.Write(reply.ToString());
            DataFlux.Flush();
            DataFlux.Close();
        }

        object IClientMessageInspector.BeforeSendRequest(ref System.ServiceModel.Channels.Message request,
          IClientChannel channel)
        {
            RequestMessage = request.ToString();
            // The request text is parsed and saved again as an XML document, overwriting the
            // previous file; the reply, by contrast, is written as raw text.
            XDocument xDoc = XDocument.Parse(RequestMessage);
            xDoc.Save(Application.StartupPath + "/MessageSOAPEnvoye.xml");
            // No correlation state is needed, so AfterReceiveReply receives null.
            return null;
        }
        #endregion //IClientMessageInspector Members

        #region IEndPointBehavior Members

        void IEndpointBehavior.AddBindingParameters(ServiceEndpoint endpoint,
          BindingParameterCollection bindingParameters)
        {
        }

        void IEndpointBehavior.ApplyClientBehavior(ServiceEndpoint endpoint,
          ClientRuntime clientRuntime)
        {
            clientRuntime.MessageInspectors.Add(this);
        }

        void IEndpointBehavior.ApplyDispatchBehavior(ServiceEndpoint endpoint,
          EndpointDispatcher endpointDispatcher)
        {
        }

        void IEndpointBehavior.Validate(ServiceEndpoint endpoint)
        {
        }
        #endregion //IEndPointBehavior Members
    }
}
