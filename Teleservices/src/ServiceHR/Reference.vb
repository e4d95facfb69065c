' Defines plain data classes that XmlSerializer maps to and from XML. Each public property becomes
' either a child element, written in the sequence set by its Order value, or an attribute, and
' nested objects become nested elements. Every setter stores the value in its backing field and
' then raises PropertyChanged with the property's name, so listeners see each assignment, even one
' that repeats the current value. The classes share no state and need no call order: a caller
' builds an object graph by assigning properties and passes the root to a serializer. The first
' four classes use one XML namespace and the last five use another.
Option Strict On
Option Explicit On

Imports System

Namespace ServiceHR
    
    ''' <summary>
    ''' AnonymousType true maps this class to a schema type declared inline inside its parent
    ''' element, so the serializer gives it no type name of its own. The namespace argument puts its
    ''' elements in the first of the two XML namespaces. DebuggerStepThrough makes the debugger step
    ''' over these accessors instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>  _
    Public Class CURMEDContexteMAExecutionPrestationFactureeNature
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Code and Libelle are serialized as child elements, with Code first and Libelle second
        ''' because of their Order values, and the serializer writes them in that sequence.
        ''' </summary>
        Private codeField As String
        
        Private libelleField As String
        
        ''' <summary>
        ''' These one-letter fields back A, L, V and Q, which are written as attributes on this
        ''' element rather than as children. A field left at Nothing leaves its attribute out of the
        ''' output, while an empty string writes the attribute with no value.
        ''' </summary>
        Private aField As String
        
        Private lField As String
        
        Private vField As String
        
        Private qField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
                ' The field is assigned before the notification, so a handler that reads Code
                ' inside PropertyChanged already sees the new value.
                Me.RaisePropertyChanged("Code")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Libelle() As String
            Get
                Return Me.libelleField
            End Get
            Set
                Me.libelleField = value
                ' The string passed must match the property name exactly, because listeners
                ' compare names as text; a misspelled name would announce a property that does not
                ' exist.
                Me.RaisePropertyChanged("Libelle")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAttribute with no name argument uses the property name, so this is written as
        ''' attribute A. Attributes carry no Order because XML attributes have no sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property A() As String
            Get
                Return Me.aField
            End Get
            Set
                Me.aField = value
                Me.RaisePropertyChanged("A")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property L() As String
            Get
                Return Me.lField
            End Get
            Set
                Me.lField = value
                Me.RaisePropertyChanged("L")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property V() As String
            Get
                Return Me.vField
            End Get
            Set
                Me.vField = value
                Me.RaisePropertyChanged("V")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Q() As String
            Get
                Return Me.qField
            End Get
            Set
                Me.qField = value
                Me.RaisePropertyChanged("Q")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with an Implements clause so binding code that knows only
        ''' INotifyPropertyChanged can subscribe; handlers receive this instance as the sender.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class and its subclasses raise the event. RaiseEvent does
        ''' nothing when no handler is attached, so setters behave the same before anyone
        ''' subscribes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is allocated on every call, including repeated
            ' assignments of an unchanged value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds an array of Delivre items plus a decimal Quantite, with the same serializer attributes
    ''' and namespace as the class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>  _
    Public Class CURMEDContexteMAExecutionPrestationFactureeDetailDePrestation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' When reading, the serializer builds a fresh array from every Delivre element it finds; a
        ''' Nothing array produces no Delivre elements on write.
        ''' </summary>
        Private delivreField() As CURMEDContexteMAExecutionPrestationFactureeDetailDePrestationDelivre
        
        Private quantiteField As Decimal
        
        ''' <summary>
        ''' Because there is no XmlArray wrapper, each array item becomes a repeated sibling Delivre
        ''' element directly under this one. For example, three items give three consecutive Delivre
        ''' elements followed by Quantite, since Delivre has Order 0 and Quantite has Order 1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Delivre", Order:=0)>  _
        Public Property Delivre() As CURMEDContexteMAExecutionPrestationFactureeDetailDePrestationDelivre()
            Get
                Return Me.delivreField
            End Get
            Set
                ' Replacing the whole array raises one notification. Changing an item inside the
                ' existing array raises none here, because only this setter calls
                ' RaisePropertyChanged.
                Me.delivreField = value
                Me.RaisePropertyChanged("Delivre")
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal is a value type, so Quantite is always written, as 0 when it was never assigned;
        ''' no Specified flag exists to suppress it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Quantite() As Decimal
            Get
                Return Me.quantiteField
            End Get
            Set
                Me.quantiteField = value
                ' Setting Quantite to the value it already holds still raises Quantite, since
                ' nothing is compared before the event.
                Me.RaisePropertyChanged("Quantite")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Has the same Code, Libelle, A, L, V and Q layout as the Nature class but is a separate type,
    ''' so either can change shape without affecting the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>  _
    Public Class CURMEDContexteMAExecutionPrestationFactureeDetailDePrestationDelivre
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codeField As String
        
        Private libelleField As String
        
        Private aField As String
        
        Private lField As String
        
        Private vField As String
        
        Private qField As String
        
        ''' <summary>
        ''' Order 0 and 1 keep Code ahead of Libelle inside each repeated Delivre element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
                Me.RaisePropertyChanged("Code")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Libelle() As String
            Get
                Return Me.libelleField
            End Get
            Set
                Me.libelleField = value
                Me.RaisePropertyChanged("Libelle")
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other one-letter properties here, A is an attribute, so its position among
        ''' attributes has no effect on the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property A() As String
            Get
                Return Me.aField
            End Get
            Set
                Me.aField = value
                Me.RaisePropertyChanged("A")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property L() As String
            Get
                Return Me.lField
            End Get
            Set
                Me.lField = value
                Me.RaisePropertyChanged("L")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property V() As String
            Get
                Return Me.vField
            End Get
            Set
                Me.vField = value
                Me.RaisePropertyChanged("V")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Q() As String
            Get
                Return Me.qField
            End Get
            Set
                Me.qField = value
                Me.RaisePropertyChanged("Q")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds a single AttributProf reference rather than an array, so at most one such child is
    ''' written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>  _
    Public Class CURMEDContexteMAExecutionExecutant
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing by default, and while it stays Nothing the serializer writes no AttributProf
        ''' element.
        ''' </summary>
        Private attributProfField As CURMEDContexteMAExecutionExecutantAttributProf
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AttributProf() As CURMEDContexteMAExecutionExecutantAttributProf
            Get
                Return Me.attributProfField
            End Get
            Set
                ' Assigning a new AttributProf raises AttributProf here. Edits made later to that
                ' object's own properties raise events only on the child instance.
                Me.attributProfField = value
                Me.RaisePropertyChanged("AttributProf")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Uses the same Code, Libelle plus four-attribute layout as Nature and Delivre, and it is
    ''' reached only through the executant class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.InterRegimes.fr/namespace/EXP/0/0")>  _
    Public Class CURMEDContexteMAExecutionExecutantAttributProf
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codeField As String
        
        Private libelleField As String
        
        Private aField As String
        
        Private lField As String
        
        Private vField As String
        
        Private qField As String
        
        ''' <summary>
        ''' Element order within AttributProf is Code and then Libelle.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
                Me.RaisePropertyChanged("Code")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Libelle() As String
            Get
                Return Me.libelleField
            End Get
            Set
                Me.libelleField = value
                Me.RaisePropertyChanged("Libelle")
            End Set
        End Property
        
        ''' <summary>
        ''' The four attributes of this class are independent strings, and each is left out of the
        ''' XML while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property A() As String
            Get
                Return Me.aField
            End Get
            Set
                Me.aField = value
                Me.RaisePropertyChanged("A")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property L() As String
            Get
                Return Me.lField
            End Get
            Set
                Me.lField = value
                Me.RaisePropertyChanged("L")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property V() As String
            Get
                Return Me.vField
            End Get
            Set
                Me.vField = value
                Me.RaisePropertyChanged("V")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Q() As String
            Get
                Return Me.qField
            End Get
            Set
                Me.qField = value
                Me.RaisePropertyChanged("Q")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Base of the identifier types in the second XML namespace. The two XmlInclude attributes let
    ''' XmlSerializer handle a property typed as this base class that holds either subclass; it
    ''' writes an xsi:type attribute so the right subclass is created on the way back in.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/XMLschemas/CPS"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(type_identifiantNational)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(type_identifiantType))>  _
    Public Class type_identifiant
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' cle is written as an attribute and Value as the element's text, so an instance
        ''' serializes as one element whose text is Value and whose cle attribute holds this field.
        ''' </summary>
        Private cleField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property cle() As String
            Get
                Return Me.cleField
            End Get
            Set
                Me.cleField = value
                Me.RaisePropertyChanged("cle")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText means the element carries only this text and no child elements; a Nothing Value
        ''' yields an empty element.
        ''' </summary>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so both subclasses reuse it from their own setters instead of declaring a
        ''' second event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Adds only a type attribute to the base identifier; cle, the text Value and the
    ''' PropertyChanged event all come from type_identifiant.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/XMLschemas/CPS")>  _
    Public Class type_identifiantNational
        Inherits type_identifiant
        
        Private typeField As String
        
        ''' <summary>
        ''' The brackets allow a property named type, which otherwise clashes with the Type keyword
        ''' because Visual Basic is case-insensitive. The XML attribute name stays lowercase type.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                ' Calls the inherited RaisePropertyChanged, so handlers attached to the base event
                ' also hear about changes to type.
                Me.RaisePropertyChanged("type")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same members as type_identifiantNational but is kept as a distinct class, so a
    ''' base-typed property can tell the two apart through xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/XMLschemas/CPS")>  _
    Public Class type_identifiantType
        Inherits type_identifiant
        
        Private typeField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("type")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups one identifier element with several code attributes. typeCarte follows the Specified
    ''' pattern so its attribute can be absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/XMLschemas/CPS")>  _
    Public Class type_caracteristiquesNationales
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Typed as the subclass itself, so the serializer writes identifiantNational as that exact
        ''' type and needs no xsi:type for it.
        ''' </summary>
        Private identifiantNationalField As type_identifiantNational
        
        Private typeCarteField As type_carteCPS
        
        ''' <summary>
        ''' XmlSerializer pairs typeCarte with this Boolean: the attribute is written only while the
        ''' flag is True, and reading a document that contains the attribute sets the flag to True.
        ''' </summary>
        Private typeCarteFieldSpecified As Boolean
        
        Private codeProfessionField As String
        
        Private codeMetierField As String
        
        Private codeSituationProfessionnelleField As String
        
        Private nomExerciceField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property identifiantNational() As type_identifiantNational
            Get
                Return Me.identifiantNationalField
            End Get
            Set
                Me.identifiantNationalField = value
                Me.RaisePropertyChanged("identifiantNational")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property typeCarte() As type_carteCPS
            Get
                Return Me.typeCarteField
            End Get
            Set
                ' Assigning typeCarte does not change typeCarteSpecified, so callers must set
                ' both. For example, setting typeCarte alone and then serializing produces no
                ' typeCarte attribute.
                Me.typeCarteField = value
                Me.RaisePropertyChanged("typeCarte")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; it only controls whether typeCarte is
        ''' emitted.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property typeCarteSpecified() As Boolean
            Get
                Return Me.typeCarteFieldSpecified
            End Get
            Set
                ' Raises its own notification apart from typeCarte, so setting both produces two
                ' events.
                Me.typeCarteFieldSpecified = value
                Me.RaisePropertyChanged("typeCarteSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Four string attributes follow. Each is omitted while Nothing and written empty for an
        ''' empty string, so those two values produce different XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property codeProfession() As String
            Get
                Return Me.codeProfessionField
            End Get
            Set
                Me.codeProfessionField = value
                Me.RaisePropertyChanged("codeProfession")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property codeMetier() As String
            Get
                Return Me.codeMetierField
            End Get
            Set
                Me.codeMetierField = value
                Me.RaisePropertyChanged("codeMetier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property codeSituationProfessionnelle() As String
            Get
                Return Me.codeSituationProfessionnelleField
            End Get
            Set
                Me.codeSituationProfessionnelleField = value
                Me.RaisePropertyChanged("codeSituationProfessionnelle")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property nomExercice() As String
            Get
                Return Me.nomExerciceField
            End Get
            Set
                Me.nomExerciceField = value
                Me.RaisePropertyChanged("nomExercice")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Contains one caracteristiquesNationales child plus three name attributes. The nesting
    ''' therefore runs type_porteur, then caracteristiquesNationales, then identifiantNational with
    ''' its cle attribute and text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sesam-vitale.fr/XMLschemas/CPS")>  _
    Public Class type_porteur
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The only element child of this type, at Order 0. All other members are attributes, so
        ''' element order concerns this field alone.
        ''' </summary>
        Private caracteristiquesNationalesField As type_caracteristiquesNationales
        
        Private nomPatronymiqueField As String
        
        Private nomMaritalField As String
        
        Private prenomUsuelField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property caracteristiquesNationales() As type_caracteristiquesNationales
            Get
                Return Me.caracteristiquesNationalesField
            End Get
            Set
                ' Replacing the nested object raises caracteristiquesNationales. Changes inside it
                ' raise events only on that nested instance.
                Me.caracteristiquesNationalesField = value
                Me.RaisePropertyChanged("caracteristiquesNationales")
            End Set
        End Property
        
        ''' <summary>
        ''' The three name properties are attributes, each left out of the XML while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property nomPatronymique() As String
            Get
                Return Me.nomPatronymiqueField
            End Get
            Set
                Me.nomPatronymiqueField = value
                Me.RaisePropertyChanged("nomPatronymique")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property nomMarital() As String
            Get
                Return Me.nomMaritalField
            End Get
            Set
                Me.nomMaritalField = value
                Me.RaisePropertyChanged("nomMarital")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property prenomUsuel() As String
            Get
                Return Me.prenomUsuelField
            End Get
            Set
                Me.prenomUsuelField = value
                Me.RaisePropertyChanged("prenomUsuel")
            End Set
        End Property
        
        ''' <summary>
        ''' As in every class here except the two identifier subclasses, this class declares its own
        ''' event and raiser instead of inheriting them from a shared base.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
