namespace DMPLibrary.HabilitationService
{
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:si-dmp-habilitations")]
    public class AuthorizationByPatient
    {
        private string nationalIdField;
        private string nationalIdTypeField;
        private string firstNameField;
        private string lastNameField;
        private string[] codeSpecialityField;
        private string[] libSpecialityField;
        private string startOfAuthorizationField;
        private string lastActionDateField;
        private modeType modeField;
        private bool modeFieldSpecified;
        private roleType[] specificRightField;

        public AuthorizationByPatient()
        {
        }

        public string nationalId
        {
            get { return this.nationalIdField; }
            set { this.nationalIdField = value; }
        }

        public string nationalIdType
        {
            get { return this.nationalIdTypeField; }
            set { this.nationalIdTypeField = value; }
        }

        public string firstName
        {
            get { return this.firstNameField; }
            set { this.firstNameField = value; }
        }

        public string lastName
        {
            get { return this.lastNameField; }
            set { this.lastNameField = value; }
        }

        [System.Xml.Serialization.XmlElement("codeSpeciality")]
        public string[] codeSpeciality
        {
            get { return this.codeSpecialityField; }
            set { this.codeSpecialityField = value; }
        }

        [System.Xml.Serialization.XmlElement("libSpeciality")]
        public string[] libSpeciality
        {
            get { return this.libSpecialityField; }
            set { this.libSpecialityField = value; }
        }

        public string startOfAuthorization
        {
            get { return this.startOfAuthorizationField; }
            set { this.startOfAuthorizationField = value; }
        }

        public string lastActionDate
        {
            get { return this.lastActionDateField; }
            set { this.lastActionDateField = value; }
        }

        public modeType mode
        {
            get { return this.modeField; }
            set { this.modeField = value; }
        }

        [System.Xml.Serialization.XmlIgnore]
        public bool modeSpecified
        {
            get { return this.modeFieldSpecified; }
            set { this.modeFieldSpecified = value; }
        }

        [System.Xml.Serialization.XmlElement("specificRight")]
        public roleType[] specificRight
        {
            get { return this.specificRightField; }
            set { this.specificRightField = value; }
        }
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(Namespace = "urn:si-dmp-habilitations")]
    public class WebServiceResponse
    {
        private string statusField;
        private string contextField;

        public WebServiceResponse()
        {
        }

        public string status
        {
            get { return this.statusField; }
            set { this.statusField = value; }
        }

        public string context
        {
            get { return this.contextField; }
            set { this.contextField = value; }
        }
    }

    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    public class listAuthorizationByPatientCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs
    {
        private object[] results;

        internal listAuthorizationByPatientCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public AuthorizationByPatientResponse Result
        {
            get
            {
                this.RaiseExceptionIfNecessary();
                return ((AuthorizationByPatientResponse)(this.results[0]));
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCode("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    public class setAuthorizationCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs
    {
        private object[] results;

        internal setAuthorizationCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public WebServiceResponse Result
        {
            get
            {
                this.RaiseExceptionIfNecessary();
                return ((WebServiceResponse)(this.results[0]));
            }
        }
    }
}
