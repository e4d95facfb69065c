' Declares the XML-serialized shapes of a signing request and a client that sends it to the remote
' signing service. SignerVitaleReqType is the root. It holds a context identifier, an invoice
' (FactureType, with an insured number and two binary payloads) and an invoice summary made of
' health professional, beneficiary and summary parts. Each data class stores plain fields behind
' properties whose setters raise PropertyChanged, so a bound UI sees every assignment.
' ServiceSIGNClient wraps those objects with security and context values into one request object
' and passes it through a WCF channel. Callers get back either the reply body or the whole
' response.
Option Strict On
Option Explicit On


Namespace ServiceSignAPCV
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>  _
    Partial Public Class NIRType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' XmlAttribute on cle and XmlText on Value make one element carry both. For example, an
        ''' NIRAssure of cle "k" and Value "v" serializes as &lt;NIRAssure
        ''' cle="k"&gt;v&lt;/NIRAssure&gt;. A Nothing cle is left out of the element.
        ''' </summary>
        Private cleField As String
        
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property cle() As String
            Get
                Return Me.cleField
            End Get
            Set
                Me.cleField = value
                ' The setter raises the notification even when the new value equals the old one,
                ' as every setter in this file does, so listeners can receive repeated events for
                ' an unchanged value.
                Me.RaisePropertyChanged("cle")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic backs this event with a hidden field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly to reach the current handler list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local before the null test. A handler removed by another
            ' thread between the test and the call therefore cannot leave a Nothing delegate to be
            ' invoked.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers, nothing is raised, so the data classes behave the same whether
            ' or not anything is bound to them.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>  _
    Partial Public Class ProfessionnelSanteType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The Order values 0, 1 and 2 fix the sequence in which these elements are written and
        ''' expected when read. XmlSerializer demands an Order on every element member once one
        ''' member has it, so any added element needs its own Order value.
        ''' </summary>
        Private identifiantFacturationField As String
        
        Private idNatPSField As String
        
        Private nomField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IdentifiantFacturation() As String
            Get
                Return Me.identifiantFacturationField
            End Get
            Set
                Me.identifiantFacturationField = value
                Me.RaisePropertyChanged("IdentifiantFacturation")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property IdNatPS() As String
            Get
                Return Me.idNatPSField
            End Get
            Set
                Me.idNatPSField = value
                Me.RaisePropertyChanged("IdNatPS")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Nom() As String
            Get
                Return Me.nomField
            End Get
            Set
                Me.nomField = value
                Me.RaisePropertyChanged("Nom")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>  _
    Partial Public Class ResumeFactureType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nested parts that are left as Nothing are omitted from the XML rather than written
        ''' empty, so the caller must fill each part the service requires.
        ''' </summary>
        Private professionnelSanteField As ProfessionnelSanteType
        
        Private beneficiaireField As BeneficiaireType
        
        Private resumeField As ResumeType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ProfessionnelSante() As ProfessionnelSanteType
            Get
                Return Me.professionnelSanteField
            End Get
            Set
                Me.professionnelSanteField = value
                Me.RaisePropertyChanged("ProfessionnelSante")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Beneficiaire() As BeneficiaireType
            Get
                Return Me.beneficiaireField
            End Get
            Set
                Me.beneficiaireField = value
                Me.RaisePropertyChanged("Beneficiaire")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property [Resume]() As ResumeType
            Get
                ' The brackets are needed because Resume is a Visual Basic keyword. The XML
                ' element name is still Resume, taken from the property name.
                Return Me.resumeField
            End Get
            Set
                Me.resumeField = value
                Me.RaisePropertyChanged("Resume")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>  _
    Partial Public Class FactureType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Carries the cle attribute and the number text as one element, serialized through
        ''' NIRType.
        ''' </summary>
        Private nIRAssureField As NIRType
        
        ''' <summary>
        ''' Byte arrays are written as base64 text; for example, the bytes 1, 2, 3 become "AQID".
        ''' The setter stores the caller's array reference, so changing that array after assignment
        ''' changes what is sent.
        ''' </summary>
        Private donneeFSEField() As Byte
        
        Private donneeDREField() As Byte
        
        ''' <summary>
        ''' As an enum this attribute has no null state. It is always written, with the enum's
        ''' default member if type was never set.
        ''' </summary>
        Private typeField As TypeFactureType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NIRAssure() As NIRType
            Get
                Return Me.nIRAssureField
            End Get
            Set
                Me.nIRAssureField = value
                Me.RaisePropertyChanged("NIRAssure")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=1)>  _
        Public Property DonneeFSE() As Byte()
            Get
                Return Me.donneeFSEField
            End Get
            Set
                Me.donneeFSEField = value
                Me.RaisePropertyChanged("DonneeFSE")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=2)>  _
        Public Property DonneeDRE() As Byte()
            Get
                Return Me.donneeDREField
            End Get
            Set
                Me.donneeDREField = value
                Me.RaisePropertyChanged("DonneeDRE")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property type() As TypeFactureType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("type")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>  _
    Partial Public Class ContexteApCVReqType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The sole content of the context block; if it is Nothing, the block is written with no
        ''' Identifiant element.
        ''' </summary>
        Private identifiantField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Identifiant() As String
            Get
                Return Me.identifiantField
            End Get
            Set
                Me.identifiantField = value
                Me.RaisePropertyChanged("Identifiant")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/apcv/sign/1/0")>  _
    Partial Public Class SignerVitaleReqType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private contexteApCVField As ContexteApCVReqType
        
        Private factureField As FactureType
        
        Private resumeFactureField As ResumeFactureType
        
        ''' <summary>
        ''' The initializer runs at construction. A new request therefore sends version="1.0", and a
        ''' deserialized one keeps "1.0" when the attribute is absent. Setting Nothing drops the
        ''' attribute.
        ''' </summary>
        Private versionField As String = "1.0"
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ContexteApCV() As ContexteApCVReqType
            Get
                Return Me.contexteApCVField
            End Get
            Set
                Me.contexteApCVField = value
                Me.RaisePropertyChanged("ContexteApCV")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Facture() As FactureType
            Get
                Return Me.factureField
            End Get
            Set
                Me.factureField = value
                Me.RaisePropertyChanged("Facture")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ResumeFacture() As ResumeFactureType
            Get
                Return Me.resumeFactureField
            End Get
            Set
                Me.resumeFactureField = value
                Me.RaisePropertyChanged("ResumeFacture")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("version")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceSIGNClient
        Inherits System.ServiceModel.ClientBase(Of Teleservices.ServiceSignAPCV.ServiceSIGN)
        Implements Teleservices.ServiceSignAPCV.ServiceSIGN
        
        ''' <summary>
        ''' Uses the address of the settings (tcecini [urlServices] SIGN_APCV): the program has no
        ''' configuration file to declare an endpoint in.
        ''' </summary>
        Public Sub New()
            ' The binding and the endpoint address both come from urlService with the same key,
            ' SIGN_APCV. Pointing the client elsewhere therefore means changing that one setting;
            ' the other constructors do not consult it.
            MyBase.New(bindingService(urlService("SIGN_APCV")), New System.ServiceModel.EndpointAddress(urlService("SIGN_APCV")))
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            ' ClientBase looks up the named endpoint in the application configuration, unlike the
            ' parameterless form.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Takes the binding and address as given with no settings or configuration lookup,
            ' which allows a different URL or binding than SIGN_APCV.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function signerVitale(ByVal request As Teleservices.ServiceSignAPCV.signerVitaleRequest) As Teleservices.ServiceSignAPCV.signerVitaleResponse Implements Teleservices.ServiceSignAPCV.ServiceSIGN.signerVitale
            ' ClientBase creates and opens the channel on first use. Service faults and transport
            ' failures reach the caller as exceptions from this call.
            Return MyBase.Channel.signerVitale(request)
        End Function
        
        Public Function signerVitale(ByVal Security As Teleservices.ServiceCommon.SecurityHeaderType, ByVal ContexteLPS As Teleservices.ServiceCommon.ContexteLPS, ByRef MessageID As Teleservices.ServiceCommon.AttributedURIType, ByVal SignerVitaleReq As Teleservices.ServiceSignAPCV.SignerVitaleReqType) As Teleservices.ServiceSignAPCV.SignerVitaleRepType
            ' Packs the security value, context, message identifier and request body into the
            ' single request object that the contract operation accepts.
            Dim inValue As Teleservices.ServiceSignAPCV.signerVitaleRequest = New Teleservices.ServiceSignAPCV.signerVitaleRequest()
            inValue.Security = Security
            inValue.ContexteLPS = ContexteLPS
            inValue.MessageID = MessageID
            inValue.SignerVitaleReq = SignerVitaleReq
            ' Casting Me to the interface selects the request-based implementation above rather
            ' than calling this overload again.
            Dim retVal As Teleservices.ServiceSignAPCV.signerVitaleResponse = CType(Me, Teleservices.ServiceSignAPCV.ServiceSIGN).signerVitale(inValue)
            ' MessageID is ByRef, so the caller's variable is overwritten with the identifier
            ' carried by the response.
            MessageID = retVal.MessageID
            ' Only the reply body is returned; of the rest of the response, only MessageID reaches
            ' the caller.
            Return retVal.SignerVitaleRep
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function signerVitaleAsync(ByVal request As Teleservices.ServiceSignAPCV.signerVitaleRequest) As System.Threading.Tasks.Task(Of Teleservices.ServiceSignAPCV.signerVitaleResponse) Implements Teleservices.ServiceSignAPCV.ServiceSIGN.signerVitaleAsync
            ' The task completes when the reply arrives. Faults are stored in the task and
            ' rethrown when it is awaited or its result is read.
            Return MyBase.Channel.signerVitaleAsync(request)
        End Function
        
        Public Function signerVitaleAsync(ByVal Security As Teleservices.ServiceCommon.SecurityHeaderType, ByVal ContexteLPS As Teleservices.ServiceCommon.ContexteLPS, ByVal MessageID As Teleservices.ServiceCommon.AttributedURIType, ByVal SignerVitaleReq As Teleservices.ServiceSignAPCV.SignerVitaleReqType) As System.Threading.Tasks.Task(Of Teleservices.ServiceSignAPCV.signerVitaleResponse)
            ' MessageID is ByVal here because an asynchronous method cannot write back through
            ' ByRef. The caller reads the reply identifier from the returned response instead.
            Dim inValue As Teleservices.ServiceSignAPCV.signerVitaleRequest = New Teleservices.ServiceSignAPCV.signerVitaleRequest()
            inValue.Security = Security
            inValue.ContexteLPS = ContexteLPS
            inValue.MessageID = MessageID
            inValue.SignerVitaleReq = SignerVitaleReq
            ' Returns the whole response task rather than only the body, unlike the synchronous
            ' overload.
            Return CType(Me, Teleservices.ServiceSignAPCV.ServiceSIGN).signerVitaleAsync(inValue)
        End Function
    End Class
    
End Namespace
