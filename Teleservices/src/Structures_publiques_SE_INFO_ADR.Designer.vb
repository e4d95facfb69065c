<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:ir:se_info_adr")>  _
Partial Public Class GarantiesComplementairesEnGU_SE_INFO_ADR
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private codeGarantiesComplementairesenGUField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property CodeGarantiesComplementairesenGU() As String
        Get
            Return Me.codeGarantiesComplementairesenGUField
        End Get
        Set
            Me.codeGarantiesComplementairesenGUField = value
            Me.RaisePropertyChanged("CodeGarantiesComplementairesenGU")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChangedHandler) Is Nothing) Then
            propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:ir:se_info_adr")>  _
Partial Public Class PeriodesDeDroitsEnGU_SE_INFO_ADR
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private datedeDebutdesdroitsGUField As Date
    
    Private datedeDebutdesdroitsGUFieldSpecified As Boolean
    
    Private datedeFindesdroitsGUField As Date
    
    Private datedeFindesdroitsGUFieldSpecified As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=0)>  _
    Public Property DatedeDebutdesdroitsGU() As Date
        Get
            Return Me.datedeDebutdesdroitsGUField
        End Get
        Set
            Me.datedeDebutdesdroitsGUField = value
            Me.RaisePropertyChanged("DatedeDebutdesdroitsGU")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DatedeDebutdesdroitsGUSpecified() As Boolean
        Get
            Return Me.datedeDebutdesdroitsGUFieldSpecified
        End Get
        Set
            Me.datedeDebutdesdroitsGUFieldSpecified = value
            Me.RaisePropertyChanged("DatedeDebutdesdroitsGUSpecified")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
    Public Property DatedeFindesdroitsGU() As Date
        Get
            Return Me.datedeFindesdroitsGUField
        End Get
        Set
            Me.datedeFindesdroitsGUField = value
            Me.RaisePropertyChanged("DatedeFindesdroitsGU")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property DatedeFindesdroitsGUSpecified() As Boolean
        Get
            Return Me.datedeFindesdroitsGUFieldSpecified
        End Get
        Set
            Me.datedeFindesdroitsGUFieldSpecified = value
            Me.RaisePropertyChanged("DatedeFindesdroitsGUSpecified")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChangedHandler) Is Nothing) Then
            propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:ir:se_info_adr")>  _
Partial Public Class ContratComplementaireEnGU_SE_INFO_ADR
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private identifiantdeOrganismecomplementaireGUField As String
    
    Private codeGarantiesEffectivesField As String
    
    Private codeIndicateurdetraitementenGUField As String
    
    Private typedeServiceAssocieContratenGUField As String
    
    Private identifiantdeOrganismeComplementaireField As String
    
    Private codeAiguillageSTSenGUField As String
    
    Private periodesDeDroitsEnGUField As PeriodesDeDroitsEnGU_SE_INFO_ADR
    
    Private garantiesComplementairesEnGUField As GarantiesComplementairesEnGU_SE_INFO_ADR
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property IdentifiantdeOrganismecomplementaireGU() As String
        Get
            Return Me.identifiantdeOrganismecomplementaireGUField
        End Get
        Set
            Me.identifiantdeOrganismecomplementaireGUField = value
            Me.RaisePropertyChanged("IdentifiantdeOrganismecomplementaireGU")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property CodeGarantiesEffectives() As String
        Get
            Return Me.codeGarantiesEffectivesField
        End Get
        Set
            Me.codeGarantiesEffectivesField = value
            Me.RaisePropertyChanged("CodeGarantiesEffectives")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property CodeIndicateurdetraitementenGU() As String
        Get
            Return Me.codeIndicateurdetraitementenGUField
        End Get
        Set
            Me.codeIndicateurdetraitementenGUField = value
            Me.RaisePropertyChanged("CodeIndicateurdetraitementenGU")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property TypedeServiceAssocieContratenGU() As String
        Get
            Return Me.typedeServiceAssocieContratenGUField
        End Get
        Set
            Me.typedeServiceAssocieContratenGUField = value
            Me.RaisePropertyChanged("TypedeServiceAssocieContratenGU")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property IdentifiantdeOrganismeComplementaire() As String
        Get
            Return Me.identifiantdeOrganismeComplementaireField
        End Get
        Set
            Me.identifiantdeOrganismeComplementaireField = value
            Me.RaisePropertyChanged("IdentifiantdeOrganismeComplementaire")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property CodeAiguillageSTSenGU() As String
        Get
            Return Me.codeAiguillageSTSenGUField
        End Get
        Set
            Me.codeAiguillageSTSenGUField = value
            Me.RaisePropertyChanged("CodeAiguillageSTSenGU")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property PeriodesDeDroitsEnGU() As PeriodesDeDroitsEnGU_SE_INFO_ADR
        Get
            Return Me.periodesDeDroitsEnGUField
        End Get
        Set
            Me.periodesDeDroitsEnGUField = value
            Me.RaisePropertyChanged("PeriodesDeDroitsEnGU")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property GarantiesComplementairesEnGU() As GarantiesComplementairesEnGU_SE_INFO_ADR
        Get
            Return Me.garantiesComplementairesEnGUField
        End Get
        Set
            Me.garantiesComplementairesEnGUField = value
            Me.RaisePropertyChanged("GarantiesComplementairesEnGU")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChangedHandler) Is Nothing) Then
            propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
