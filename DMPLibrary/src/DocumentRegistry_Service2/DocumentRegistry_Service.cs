namespace DMPLibrary.DocumentRegistry_Service2
{
    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Web.Services.WebServiceBinding(Name = "DocumentRegistry_Binding_Soap12", Namespace = "urn:ihe:iti:xds-b:2007")]
    [System.Xml.Serialization.XmlInclude(typeof(RegistryRequestType))]
    public class DocumentRegistry_Service : Microsoft.Web.Services3.WebServicesClientProtocol
    {
        public System.Web.Services.Protocols.SoapUnknownHeader[] vihf;

        private System.Threading.SendOrPostCallback DocumentRegistry_UpdateDocumentSetOperationCompleted;

        private System.Threading.SendOrPostCallback DocumentRegistry_RegistryStoredQueryOperationCompleted;

        public void defineVihf(System.Web.Services.Protocols.SoapUnknownHeader[] vihf)
        {
            this.vihf = vihf;
        }

        public DocumentRegistry_Service()
        {
            this.SoapVersion = System.Web.Services.Protocols.SoapProtocolVersion.Soap12;
            this.Url = "https://servicelocation/DocumentRegistry_Service";
        }

        public event DocumentRegistry_UpdateDocumentSetCompletedEventHandler DocumentRegistry_UpdateDocumentSetCompleted;

        public event DocumentRegistry_RegistryStoredQueryCompletedEventHandler DocumentRegistry_RegistryStoredQueryCompleted;

        [System.Web.Services.Protocols.SoapHeader("vihf", Direction = System.Web.Services.Protocols.SoapHeaderDirection.InOut)]
        [System.Web.Services.Protocols.SoapDocumentMethod("urn:ihe:iti:2010:UpdateDocumentSet", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElement("RegistryResponse", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0")]
        public RegistryResponseType DocumentRegistry_UpdateDocumentSet([System.Xml.Serialization.XmlElement(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0")] SubmitObjectsRequest SubmitObjectsRequest)
        {
            object[] results = this.Invoke("DocumentRegistry_UpdateDocumentSet", new object[] { SubmitObjectsRequest });
            return ((RegistryResponseType)(results[0]));
        }

        public void DocumentRegistry_UpdateDocumentSetAsync(SubmitObjectsRequest SubmitObjectsRequest)
        {
            this.DocumentRegistry_UpdateDocumentSetAsync(SubmitObjectsRequest, null);
        }

        public void DocumentRegistry_UpdateDocumentSetAsync(SubmitObjectsRequest SubmitObjectsRequest, object userState)
        {
            if ((this.DocumentRegistry_UpdateDocumentSetOperationCompleted == null))
            {
                this.DocumentRegistry_UpdateDocumentSetOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDocumentRegistry_UpdateDocumentSetOperationCompleted);
            }
            this.InvokeAsync("DocumentRegistry_UpdateDocumentSet", new object[] { SubmitObjectsRequest }, this.DocumentRegistry_UpdateDocumentSetOperationCompleted, userState);
        }

        private void OnDocumentRegistry_UpdateDocumentSetOperationCompleted(object arg)
        {
            if ((this.DocumentRegistry_UpdateDocumentSetCompleted != null))
            {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DocumentRegistry_UpdateDocumentSetCompleted(this, new DocumentRegistry_UpdateDocumentSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapHeader("vihf", Direction = System.Web.Services.Protocols.SoapHeaderDirection.InOut)]
        [System.Web.Services.Protocols.SoapDocumentMethod("urn:ihe:iti:2007:RegistryStoredQuery", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElement("AdhocQueryResponse", Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0")]
        public AdhocQueryResponse DocumentRegistry_RegistryStoredQuery([System.Xml.Serialization.XmlElement(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0")] AdhocQueryRequest AdhocQueryRequest)
        {
            object[] results = this.Invoke("DocumentRegistry_RegistryStoredQuery", new object[] { AdhocQueryRequest });
            return ((AdhocQueryResponse)(results[0]));
        }

        public void DocumentRegistry_RegistryStoredQueryAsync(AdhocQueryRequest AdhocQueryRequest)
        {
            this.DocumentRegistry_RegistryStoredQueryAsync(AdhocQueryRequest, null);
        }

        public void DocumentRegistry_RegistryStoredQueryAsync(AdhocQueryRequest AdhocQueryRequest, object userState)
        {
            if ((this.DocumentRegistry_RegistryStoredQueryOperationCompleted == null))
            {
                this.DocumentRegistry_RegistryStoredQueryOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDocumentRegistry_RegistryStoredQueryOperationCompleted);
            }
            this.InvokeAsync("DocumentRegistry_RegistryStoredQuery", new object[] { AdhocQueryRequest }, this.DocumentRegistry_RegistryStoredQueryOperationCompleted, userState);
        }

        private void OnDocumentRegistry_RegistryStoredQueryOperationCompleted(object arg)
        {
            if ((this.DocumentRegistry_RegistryStoredQueryCompleted != null))
            {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DocumentRegistry_RegistryStoredQueryCompleted(this, new DocumentRegistry_RegistryStoredQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public new void CancelAsync(object userState)
        {
            base.CancelAsync(userState);
        }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0")]
    public class ResponseOptionType
    {
        private ResponseOptionTypeReturnType returnTypeField;
        private bool returnComposedObjectsField;

        public ResponseOptionType()
        {
            this.returnTypeField = ResponseOptionTypeReturnType.RegistryObject;
            this.returnComposedObjectsField = false;
        }

        [System.Xml.Serialization.XmlAttribute]
        [System.ComponentModel.DefaultValue(ResponseOptionTypeReturnType.RegistryObject)]
        public ResponseOptionTypeReturnType returnType
        {
            get { return this.returnTypeField; }
            set { this.returnTypeField = value; }
        }

        [System.Xml.Serialization.XmlAttribute]
        [System.ComponentModel.DefaultValue(false)]
        public bool returnComposedObjects
        {
            get { return this.returnComposedObjectsField; }
            set { this.returnComposedObjectsField = value; }
        }
    }

    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    public class DocumentRegistry_UpdateDocumentSetCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs
    {
        private object[] results;

        internal DocumentRegistry_UpdateDocumentSetCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public RegistryResponseType Result
        {
            get
            {
                this.RaiseExceptionIfNecessary();
                return ((RegistryResponseType)(this.results[0]));
            }
        }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(AnonymousType = true, Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0")]
    public class AdhocQueryRequest : RegistryRequestType
    {
        private ResponseOptionType responseOptionField;
        private AdhocQueryType adhocQueryField;
        private bool federatedField;
        private string federationField;
        private string startIndexField;
        private string maxResultsField;

        public AdhocQueryRequest()
        {
            this.federatedField = false;
            this.startIndexField = "0";
            this.maxResultsField = "-1";
        }

        public ResponseOptionType ResponseOption
        {
            get { return this.responseOptionField; }
            set { this.responseOptionField = value; }
        }

        [System.Xml.Serialization.XmlElement(Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0")]
        public AdhocQueryType AdhocQuery
        {
            get { return this.adhocQueryField; }
            set { this.adhocQueryField = value; }
        }

        [System.Xml.Serialization.XmlAttribute]
        [System.ComponentModel.DefaultValue(false)]
        public bool federated
        {
            get { return this.federatedField; }
            set { this.federatedField = value; }
        }

        [System.Xml.Serialization.XmlAttribute(DataType = "anyURI")]
        public string federation
        {
            get { return this.federationField; }
            set { this.federationField = value; }
        }

        [System.Xml.Serialization.XmlAttribute(DataType = "integer")]
        [System.ComponentModel.DefaultValue("0")]
        public string startIndex
        {
            get { return this.startIndexField; }
            set { this.startIndexField = value; }
        }

        [System.Xml.Serialization.XmlAttribute(DataType = "integer")]
        [System.ComponentModel.DefaultValue("-1")]
        public string maxResults
        {
            get { return this.maxResultsField; }
            set { this.maxResultsField = value; }
        }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.7.2102.0")]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(AnonymousType = true, Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0")]
    public class AdhocQueryResponse : RegistryResponseType
    {
        private IdentifiableType[] registryObjectListField;
        private string startIndexField;
        private string totalResultCountField;

        [System.Xml.Serialization.XmlAnyElement]
        public System.Xml.XmlElement[] AllElements;

        public AdhocQueryResponse()
        {
            this.startIndexField = "0";
        }

        [System.Xml.Serialization.XmlElement(ElementName = "cet_element_n_existe_pas_dans_le_xml")]
        public IdentifiableType[] RegistryObjectList
        {
            get { return this.registryObjectListField; }
            set { this.registryObjectListField = value; }
        }

        [System.Xml.Serialization.XmlAttribute(DataType = "integer")]
        [System.ComponentModel.DefaultValue("0")]
        public string startIndex
        {
            get { return this.startIndexField; }
            set { this.startIndexField = value; }
        }

        [System.Xml.Serialization.XmlAttribute(DataType = "integer")]
        public string totalResultCount
        {
            get { return this.totalResultCountField; }
            set { this.totalResultCountField = value; }
        }
    }

    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    public class DocumentRegistry_RegistryStoredQueryCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs
    {
        private object[] results;

        internal DocumentRegistry_RegistryStoredQueryCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public AdhocQueryResponse Result
        {
            get
            {
                this.RaiseExceptionIfNecessary();
                return ((AdhocQueryResponse)(this.results[0]));
            }
        }
    }
}
