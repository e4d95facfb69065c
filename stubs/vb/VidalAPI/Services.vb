' Stand-in for VidalAPI.Services (the Vidal drug database's .NET API, which can't be had here): the
' services the program calls, on an empty database, so a search by id finds Nothing and a list search
' an empty list.
Imports VidalAPI.Domain

Namespace VidalAPI.Services

    Public Class PackService
        Public Function SearchByCip(ByVal cip As String) As Pack
            Return Nothing
        End Function

        Public Function SearchByProductId(ByVal productId As Integer) As PackList
            Return New PackList()
        End Function
    End Class

    Public Class ProductService
        Public Function SearchByCommonNameGroupId(ByVal commonNameGroupId As Integer) As ProductList
            Return New ProductList()
        End Function

        Public Function SearchByMoleculeIdAndType(ByVal moleculeId As Integer, ByVal type As ProductType) As ProductList
            Return New ProductList()
        End Function

        Public Function GetGalenicForm(ByVal productId As Integer) As GalenicForm
            Return Nothing
        End Function

        Public Function GetRoute(ByVal productId As Integer) As RouteList
            Return New RouteList()
        End Function
    End Class

    Public Class CommonNameGroupService
        Public Function SearchByProductId(ByVal productId As Integer) As CommonNameGroup
            Return Nothing
        End Function
    End Class

    Public Class CompositionService
        Public Function SearchCompositionsByProductIdAndSubstanceType(ByVal productId As Integer, ByVal type As SubstanceType) As ItemCompositionsCoupleList
            Return New ItemCompositionsCoupleList()
        End Function
    End Class

    Public Class ContraIndicationService
        Public Function SearchByProductId(ByVal productId As Integer) As ContraIndicationProductCoupleList
            Return New ContraIndicationProductCoupleList()
        End Function

        Public Function SearchByProductsIdsAndEpp(ByVal productIds As Integer(), ByVal dateOfBirth As Date, ByVal weight As Double,
                                                  ByVal breastfeeding As Breastfeeding, ByVal weeksOfAmenorrhea As Integer,
                                                  ByVal creatinClearance As Double, ByVal gender As Gender) As ProductContraIndicationEppList
            Return New ProductContraIndicationEppList()
        End Function
    End Class

    Public Class DocumentService
        Public Function GetAllDocumentForPackId(ByVal packId As Integer) As DocumentList
            Return New DocumentList()
        End Function
    End Class

    Public Class DrugInteractionClassService
        Public Function SearchByProductId(ByVal productId As Integer) As DrugInteractionClassList
            Return New DrugInteractionClassList()
        End Function

        Public Function SearchAllInteractingClassesWithDrugInteractionClassId(ByVal drugInteractionClassId As Integer) As DrugInteractionClassSeverityCoupleList
            Return New DrugInteractionClassSeverityCoupleList()
        End Function
    End Class

    Public Class InteractionService
        Public Function GetInteractionCouplesForProductIds(ByVal productIds As Integer(), ByVal severity As InteractionSeverityType) As InteractionResult
            Return New InteractionResult()
        End Function
    End Class

    Public Class MoleculeService
        Public Function SearchById(ByVal moleculeId As Integer) As Molecule
            Return Nothing
        End Function

        Public Function SearchByName(ByVal name As String) As MoleculeList
            Return New MoleculeList()
        End Function
    End Class

    ''' <summary>The classification services (Vidal, SEMP, Saumon, CIM-10) share one shape.</summary>
    Public MustInherit Class ClassificationService(Of TClasse, TListe As New)
        Public Function SearchById(ByVal id As Integer) As TClasse
            Return Nothing
        End Function

        Public Function GetChildren(ByVal parentId As Integer) As TListe
            Return New TListe()
        End Function
    End Class

    Public Class VidalService
        Inherits ClassificationService(Of Vidal, VidalList)

        Public Function SearchByProductId(ByVal productId As Integer) As VidalList
            Return New VidalList()
        End Function

        Public Function GetParent(ByVal id As Integer) As Vidal
            Return Nothing
        End Function
    End Class

    Public Class SempService
        Inherits ClassificationService(Of Semp, SempList)
    End Class

    Public Class SaumonService
        Inherits ClassificationService(Of Saumon, SaumonList)
    End Class

    Public Class Cim10Service
        Inherits ClassificationService(Of Cim10, Cim10List)
    End Class

End Namespace
