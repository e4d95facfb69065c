' Stand-in for VidalAPI.Domain (the Vidal drug database's .NET API, which can't be had here): the records
' and lists the program reads, with the members it reads.
Namespace VidalAPI.Domain

    ''' <summary>A list of records, read by index and count, and disposed of by the caller.</summary>
    Public Class DomainList(Of T)
        Inherits List(Of T)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public MustInherit Class DomainObject
        Implements IDisposable

        Public Property Id As Integer
        Public Property Name As String = ""

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Enum ProductType
        Drug
        Parapharmacy
        Cosmetic
        Medical_Device
        Els
        Injectable
        Salon
    End Enum
    Public Enum SubstanceType
        All = 0
    End Enum
    Public Enum SubstanceRole
        ActivePrinciple = 0
        ActiveExcipient = 1
        Excipient = 2
    End Enum
    Public Enum Gender
        Male
        Female
    End Enum
    Public Enum Breastfeeding
        Unknow
        Yes
        BeforeOneMonth
        AfterOneMonth
    End Enum
    Public Enum GenericType
        Generic
        Ref
    End Enum
    Public Enum DocumentType
        Monographie
        Pdf
        Complement
    End Enum
    Public Enum InteractionSeverityType
        All = 0
    End Enum
    Public Enum ContraIndicationType
        Absolute
    End Enum

    Public Class Pack
        Inherits DomainObject
        Public Property ProductId As Integer
        Public Property Cip As String
        Public Property GenericType As GenericType
    End Class
    Public Class PackList
        Inherits DomainList(Of Pack)
    End Class

    Public Class Product
        Inherits DomainObject
    End Class
    Public Class ProductList
        Inherits DomainList(Of Product)
    End Class

    Public Class GalenicForm
        Inherits DomainObject
    End Class

    Public Class CommonNameGroup
        Inherits DomainObject
    End Class

    Public Class Route
        Inherits DomainObject
    End Class
    Public Class RouteList
        Inherits DomainList(Of Route)
    End Class

    Public Class Molecule
        Inherits DomainObject
        Public Property Role As SubstanceRole
    End Class
    Public Class MoleculeList
        Inherits DomainList(Of Molecule)
    End Class

    Public Class Composition
        Inherits DomainObject
        Public Property Molecule As Molecule
        Public Property PerVolume As String = ""
        Public Property PerVolumeUnit As String = ""
    End Class
    Public Class CompositionList
        Inherits DomainList(Of Composition)
    End Class
    Public Class ItemCompositionsCouple
        Inherits DomainObject
        Public Property Compositions As CompositionList
    End Class
    Public Class ItemCompositionsCoupleList
        Inherits DomainList(Of ItemCompositionsCouple)
    End Class

    Public Class Document
        Inherits DomainObject
        Public Property Type As DocumentType
        Public Property UrlAsString As String = ""
    End Class
    Public Class DocumentList
        Inherits DomainList(Of Document)
    End Class

    Public Class DrugInteractionClass
        Inherits DomainObject
    End Class
    Public Class DrugInteractionClassList
        Inherits DomainList(Of DrugInteractionClass)
    End Class
    Public Class DrugInteractionClassSeverityCouple
        Inherits DomainObject
        Public Property DrugInteractionClass As DrugInteractionClass
        Public Property Severity As InteractionSeverityType
        Public Property RiskComment As String = ""
        Public Property PrecautionComment As String = ""
    End Class
    Public Class DrugInteractionClassSeverityCoupleList
        Inherits DomainList(Of DrugInteractionClassSeverityCouple)
    End Class

    Public Class ContraIndication
        Inherits DomainObject
    End Class
    Public Class ContraIndicationProductCouple
        Inherits DomainObject
        Public Property ContraIndication As ContraIndication
        Public Property Type As ContraIndicationType
    End Class
    Public Class ContraIndicationProductCoupleList
        Inherits DomainList(Of ContraIndicationProductCouple)
    End Class

    Public Class InteractionCouple
        Inherits DomainObject
    End Class
    Public Class InteractionCoupleList
        Inherits DomainList(Of InteractionCouple)
    End Class
    Public Class InteractionResult
        Inherits DomainObject
        Public Property InteractionCoupleList As New InteractionCoupleList()
    End Class

    Public Class Epp
        Inherits DomainObject
    End Class
    Public Class ContraIndicationEPPCouple
        Inherits DomainObject
        Public Property ContraIndication As ContraIndication
        Public Property Epp As Epp
        Public Property Type As ContraIndicationType
        Public Property Product As Product
    End Class
    Public Class ContraIndicationEPPCoupleList
        Inherits DomainList(Of ContraIndicationEPPCouple)
    End Class
    ''' <summary>The answer of a contra-indication search on products and a patient's profile (EPP).</summary>
    Public Class ProductContraIndicationEppList
        Inherits DomainObject
        Public Property ContraIndicationEPPCoupleList As New ContraIndicationEPPCoupleList()
    End Class

    ' The classifications: Vidal's, SEMP, Saumon and CIM-10.
    Public Class Vidal
        Inherits DomainObject
        Public Property Code As String = ""
    End Class
    Public Class VidalList
        Inherits DomainList(Of Vidal)
    End Class
    Public Class Semp
        Inherits DomainObject
        Public Property Code As String = ""
    End Class
    Public Class SempList
        Inherits DomainList(Of Semp)
    End Class
    Public Class Saumon
        Inherits DomainObject
        Public Property Code As String = ""
    End Class
    Public Class SaumonList
        Inherits DomainList(Of Saumon)
    End Class
    Public Class Cim10
        Inherits DomainObject
        Public Property Code As String = ""
    End Class
    Public Class Cim10List
        Inherits DomainList(Of Cim10)
    End Class

End Namespace
