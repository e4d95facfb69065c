' Wraps a flat set of _XXX calls so the rest of the program can work with typed structures instead
' of raw internal values. Each wrapper either reads the internal field of its argument and passes
' it to the matching _XXX call, or takes an Integer vapi plus a search key and stores the _XXX
' result in the internal field of a fresh value of the return type. Results are used in chains: a
' service search yields a list, getCount and getItem walk that list, item getters reach nested
' objects such as a composition's molecule, and the matching _release wrappers pass each value
' back. Flag getters turn a numeric result into a Boolean by testing it against zero. Text getters
' pass the raw result through ConvertLongToString.
Partial Module newvidalModule1_declaration

    ''' <summary>
    ''' Returns the _XXX result as a Single for this pack's internal value, with no rounding, range
    ''' check or default of its own.
    ''' </summary>
    Function Pack_getVatRateValue(ByRef instance As Pack) As Single

        Return Pack_getVatRateValue_XXX(instance.internal)

    End Function

    ''' <summary>
    ''' Builds the Boolean by testing CInt of the _XXX result against zero, so 1 or -1 gives True
    ''' and 0 gives False. IIf returns Object, so the chosen True or False is converted back to
    ''' Boolean on return. CInt rounds to the nearest whole number first, so a result of 0.4 would
    ''' give False and 0.6 would give True.
    ''' </summary>
    Function Pack_isNarcoticPrescription(ByRef instance As Pack) As Boolean

        Return IIf(CInt(Pack_isNarcoticPrescription_XXX(instance.internal)) <> 0, True, False)

    End Function

    ''' <summary>
    ''' Starts from Nothing and then sets the internal field. For a structure, Nothing yields a
    ''' default instance, so the returned ContraIndication carries only the value that the _XXX call
    ''' gave. The couple passed in is only read.
    ''' </summary>
    Function ContraIndicationTypeCouple_getContraIndication(ByRef instance As ContraIndicationTypeCouple) As ContraIndication

        Dim res As ContraIndication = Nothing

        res.internal = ContraIndicationTypeCouple_getContraIndication_XXX(instance.internal)

        Return res

    End Function

    ''' <summary>
    ''' The _XXX result is returned directly as a ContraIndicationType, with no check that it names
    ''' a defined member.
    ''' </summary>
    Function ContraIndicationTypeCouple_getType(ByRef instance As ContraIndicationTypeCouple) As ContraIndicationType

        Return ContraIndicationTypeCouple_getType_XXX(instance.internal)

    End Function

    ''' <summary>
    ''' Passes the couple's internal value to the release call. Although instance is ByRef,
    ''' instance.internal is not cleared, so the caller's variable still holds the same value
    ''' afterwards.
    ''' </summary>
    Sub ContraIndicationTypeCouple_release(ByRef instance As ContraIndicationTypeCouple)

        ContraIndicationTypeCouple_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' Index goes to the _XXX call as it is, with no bounds check against
    ''' ContraIndicationTypeCoupleList_getCount here. The list's own internal field is read and
    ''' never changed.
    ''' </summary>
    Function ContraIndicationTypeCoupleList_getItem(ByRef list As ContraIndicationTypeCoupleList, Index As Integer) As ContraIndicationTypeCouple

        Dim res As ContraIndicationTypeCouple = Nothing

        res.internal = ContraIndicationTypeCoupleList_getItem_XXX(list.internal, Index)

        Return res

    End Function

    ''' <summary>
    ''' The count comes straight from the _XXX call and is the bound that callers of getItem on this
    ''' list work against.
    ''' </summary>
    Function ContraIndicationTypeCoupleList_getCount(ByRef list As ContraIndicationTypeCoupleList) As Integer

        Return ContraIndicationTypeCoupleList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Affects only the list's internal value. Couples already taken from it by getItem hold their
    ''' own values and have their own ContraIndicationTypeCouple_release.
    ''' </summary>
    Sub ContraIndicationTypeCoupleList_release(ByRef list As ContraIndicationTypeCoupleList)

        ContraIndicationTypeCoupleList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Follows ContraIndicationTypeCouple_getType but reads a product couple, returning the same
    ''' ContraIndicationType enumeration.
    ''' </summary>
    Function ContraIndicationProductCouple_getType(ByRef instance As ContraIndicationProductCouple) As ContraIndicationType

        Return ContraIndicationProductCouple_getType_XXX(instance.internal)

    End Function

    ''' <summary>
    ''' The _XXX call does not return a String, so ConvertLongToString turns its result into the
    ''' text returned. Every name, code and unit getter in this module follows this same route.
    ''' </summary>
    Function Vidal_getCode(ByRef instance As Vidal) As String

        Return ConvertLongToString(Vidal_getCode_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Returns an Integer of the same type that the vidalId parameters of the VidalService and
    ''' ProductService wrappers below take.
    ''' </summary>
    Function Vidal_getId(ByRef instance As Vidal) As Integer

        Return Vidal_getId_XXX(instance.internal)
    End Function

    Function Vidal_getName(ByRef instance As Vidal) As String

        Return ConvertLongToString(Vidal_getName_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' The internal field is left as it was, as in every release wrapper here.
    ''' </summary>
    Sub Vidal_release(ByRef instance As Vidal)

        Vidal_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' The new Vidal holds only the value returned for this index, and the Vidal_ getters above
    ''' read it back through instance.internal.
    ''' </summary>
    Function VidalList_getItem(ByRef list As VidalList, Index As Integer) As Vidal

        Dim vidal As Vidal = Nothing

        vidal.internal = VidalList_getItem_XXX(list.internal, Index)

        Return vidal

    End Function

    ''' <summary>
    ''' Storing the count in a local before returning gives the same result as returning the call
    ''' directly, as the other getCount wrappers do.
    ''' </summary>
    Function VidalList_getCount(ByRef list As VidalList) As Integer

        Dim count As Integer

        count = VidalList_getCount_XXX(list.internal)

        Return count

    End Function

    ''' <summary>
    ''' Releasing the list is a separate call from Vidal_release on any items taken from it. This
    ''' wrapper passes on only the list's internal value.
    ''' </summary>
    Sub VidalList_release(ByRef list As VidalList)

        VidalList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' vapi is forwarded unchanged as the first argument, as in every service wrapper in this
    ''' module. None of them checks vapi or the search key before the call.
    ''' </summary>
    Function VidalService_searchByProductId(vapi As Integer, productId As Integer) As VidalList

        Dim list As VidalList = Nothing

        list.internal = VidalService_searchByProductId_XXX(vapi, productId)

        Return list


    End Function


    ''' <summary>
    ''' Single-id form. ProductService_searchByVidalIds further down takes an array of ids instead.
    ''' </summary>
    Function ProductService_searchByVidalId(vapi As Integer, vidalId As Integer) As ProductList

        Dim productList As ProductList = Nothing

        productList.internal = ProductService_searchByVidalId_XXX(vapi, vidalId)

        Return productList

    End Function
    ''' <summary>
    ''' Together with getRootNode, getParent and searchById, this lets callers walk the Vidal
    ''' entries. For example, take the Vidal from getRootNode, read its id with Vidal_getId, and
    ''' pass that id here to get a VidalList that is then read with VidalList_getCount and
    ''' VidalList_getItem.
    ''' </summary>
    Function VidalService_getChildren(vapi As Integer, vidalId As Integer) As VidalList

        Dim list As VidalList = Nothing

        list.internal = VidalService_getChildren_XXX(vapi, vidalId)

        Return list

    End Function

    ''' <summary>
    ''' Returns one Vidal, not a list. Whatever value the _XXX call gives is stored as it is, with
    ''' no test here for a missing parent.
    ''' </summary>
    Function VidalService_getParent(vapi As Integer, vidalId As Integer) As Vidal

        Dim vidal As Vidal = Nothing

        vidal.internal = VidalService_getParent_XXX(vapi, vidalId)

        Return vidal

    End Function

    ''' <summary>
    ''' The only Vidal lookup that needs no key, which makes it the usual start for a getChildren
    ''' walk.
    ''' </summary>
    Function VidalService_getRootNode(vapi As Integer) As Vidal

        Dim vidal As Vidal = Nothing

        vidal.internal = VidalService_getRootNode_XXX(vapi)

        Return vidal

    End Function

    Function VidalService_searchById(vapi As Integer, vidalId As Integer) As Vidal


        Dim vidal As Vidal = Nothing

        vidal.internal = VidalService_searchById_XXX(vapi, vidalId)

        Return vidal

    End Function

    ''' <summary>
    ''' name is passed through untouched, with no trimming or case change before the search.
    ''' </summary>
    Function VidalService_searchByName(vapi As Integer, name As String) As VidalList

        Dim list As VidalList = Nothing

        list.internal = VidalService_searchByName_XXX(vapi, name)

        Return list

    End Function


    ''' <summary>
    ''' First step of the composition chain. The returned ItemCompositionsCoupleList gives couples
    ''' through getItem. Each couple gives a CompositionList through
    ''' ItemCompositionsCouple_getCompositions, and each Composition gives its Molecule through
    ''' Composition_getMolecule. substanceType is forwarded as the filter.
    ''' </summary>
    Function CompositionService_searchCompositionsByProductIdAndSubstanceType(vapi As Integer, productId As Integer, substanceType As substanceType) As ItemCompositionsCoupleList

        Dim list As ItemCompositionsCoupleList = Nothing

        list.internal = CompositionService_searchCompositionsByProductIdAndSubstanceType_XXX(vapi, productId, substanceType)

        Return list

    End Function

    ''' <summary>
    ''' Releases the couple's value only. A CompositionList obtained from it through getCompositions
    ''' has its own CompositionList_release.
    ''' </summary>
    Sub ItemCompositionsCouple_release(ByRef instance As ItemCompositionsCouple)

        ItemCompositionsCouple_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' Index is forwarded unchecked. The returned couple is the input that
    ''' ItemCompositionsCouple_getCompositions, further down, expects.
    ''' </summary>
    Function ItemCompositionsCoupleList_getItem(ByRef list As ItemCompositionsCoupleList, Index As Integer) As ItemCompositionsCouple

        Dim res As ItemCompositionsCouple = Nothing

        res.internal = ItemCompositionsCoupleList_getItem_XXX(list.internal, Index)

        Return res

    End Function

    ''' <summary>
    ''' Gives the number of couples that getItem can be asked for on this list.
    ''' </summary>
    Function ItemCompositionsCoupleList_getCount(ByRef list As ItemCompositionsCoupleList) As Integer

        Return ItemCompositionsCoupleList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Touches only the list's internal value, not the couples taken from it.
    ''' </summary>
    Sub ItemCompositionsCoupleList_release(ByRef list As ItemCompositionsCoupleList)

        ItemCompositionsCoupleList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Reads the id through the composition's internal value, which Composition_getMolecule uses
    ''' too.
    ''' </summary>
    Function Composition_getId(ByRef instance As Composition) As Integer

        Return Composition_getId_XXX(instance.internal)

    End Function

    ''' <summary>
    ''' Last step of the composition chain. The returned value is wrapped in a new Molecule that the
    ''' Molecule_ getters below read through its internal field, while the composition itself is
    ''' left untouched.
    ''' </summary>
    Function Composition_getMolecule(ByRef instance As Composition) As Molecule

        Dim res As Molecule = Nothing

        res.internal = Composition_getMolecule_XXX(instance.internal)

        Return res

    End Function

    ''' <summary>
    ''' Returns the amount as a Single. Its unit comes separately as text from
    ''' Composition_getPerVolumeUnit, so a caller needs both calls to show a complete quantity.
    ''' </summary>
    Function Composition_getPerVolume(ByRef instance As Composition) As Single

        Return Composition_getPerVolume_XXX(instance.internal)
    End Function

    Function Composition_getPerVolumeUnit(ByRef instance As Composition) As String

        Return ConvertLongToString(Composition_getPerVolumeUnit_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Returns the same substanceType enumeration that the composition search above takes as its
    ''' filter, so a caller can compare each item with the requested type.
    ''' </summary>
    Function Composition_getType(ByRef instance As Composition) As substanceType

        Return Composition_getType_XXX(instance.internal)
    End Function


    ''' <summary>
    ''' Releases one composition's value. The CompositionList it came from is released separately.
    ''' </summary>
    Sub Composition_release(ByRef instance As Composition)

        Composition_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' Index is passed through unchecked, and the new Composition holds only the returned value.
    ''' </summary>
    Function CompositionList_getItem(ByRef list As CompositionList, Index As Integer) As Composition

        Dim res As Composition = Nothing

        res.internal = CompositionList_getItem_XXX(list.internal, Index)

        Return res

    End Function

    ''' <summary>
    ''' Bound for CompositionList_getItem on this list.
    ''' </summary>
    Function CompositionList_getCount(ByRef list As CompositionList) As Integer

        Return CompositionList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Only the list's internal value is passed on.
    ''' </summary>
    Sub CompositionList_release(ByRef list As CompositionList)

        CompositionList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Middle step of the composition chain. It turns a couple from
    ''' ItemCompositionsCoupleList_getItem into a CompositionList, which CompositionList_getCount
    ''' and CompositionList_getItem then walk.
    ''' </summary>
    Function ItemCompositionsCouple_getCompositions(ByRef instance As ItemCompositionsCouple) As CompositionList

        Dim res As CompositionList = Nothing

        res.internal = ItemCompositionsCouple_getCompositions_XXX(instance.internal)

        Return res

    End Function

    ''' <summary>
    ''' Reads the id from the molecule's internal value, as set by Composition_getMolecule or
    ''' MoleculeList_getItem.
    ''' </summary>
    Function Molecule_getId(ByRef instance As Molecule) As Integer

        Return Molecule_getId_XXX(instance.internal)
    End Function

    Function Molecule_getName(ByRef instance As Molecule) As String

        Return ConvertLongToString(Molecule_getName_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' The _XXX result is returned as a SubstanceRole, with no check against defined members.
    ''' </summary>
    Function Molecule_getRole(ByRef instance As Molecule) As SubstanceRole

        Return Molecule_getRole_XXX(instance.internal)

    End Function

    ''' <summary>
    ''' Uses the same nonzero test as Pack_isNarcoticPrescription: a result of 0 gives False, and
    ''' any other whole value gives True.
    ''' </summary>
    Function Molecule_isAllergyAlert(ByRef instance As Molecule) As Boolean


        Return IIf(CInt(Molecule_isAllergyAlert_XXX(instance.internal)) <> 0, True, False)

    End Function

    ''' <summary>
    ''' Sets the result by assigning to the function name instead of using Return. VB returns that
    ''' value when End Function is reached, so the outcome matches the other flag getters.
    ''' </summary>
    Function Molecule_isHomeopathy(ByRef instance As Molecule) As Boolean


        Molecule_isHomeopathy = IIf(CInt(Molecule_isHomeopathy_XXX(instance.internal)) <> 0, True, False)

    End Function

    ''' <summary>
    ''' Passes the molecule's value to the release call, leaving instance.internal unchanged.
    ''' </summary>
    Sub Molecule_release(ByRef instance As Molecule)

        Molecule_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' Wraps the value returned for Index in a new Molecule, without a bounds check here.
    ''' </summary>
    Function MoleculeList_getItem(ByRef list As MoleculeList, Index As Integer) As Molecule

        Dim res As Molecule = Nothing

        res.internal = MoleculeList_getItem_XXX(list.internal, Index)

        Return res

    End Function

    ''' <summary>
    ''' Count straight from the _XXX call.
    ''' </summary>
    Function MoleculeList_getCount(ByRef list As MoleculeList) As Integer

        Return MoleculeList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Only the list's internal value is released.
    ''' </summary>
    Sub MoleculeList_release(ByRef list As MoleculeList)

        MoleculeList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Reads the id from the form's internal value.
    ''' </summary>
    Function GalenicForm_getId(ByRef instance As GalenicForm) As Integer

        Return GalenicForm_getId_XXX(instance.internal)
    End Function

    Function GalenicForm_getName(ByRef instance As GalenicForm) As String

        Return ConvertLongToString(GalenicForm_getName_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Returns the parent as a bare Integer id, not as a wrapped GalenicForm, unlike the getParent
    ''' service wrappers, which return a structure.
    ''' </summary>
    Function GalenicForm_getParentId(ByRef instance As GalenicForm) As Integer

        Return GalenicForm_getParentId_XXX(instance.internal)
    End Function

    ''' <summary>
    ''' Shares the ConvertLongToString route with GalenicForm_getName, but through its own _XXX
    ''' call.
    ''' </summary>
    Function GalenicForm_getShortName(ByRef instance As GalenicForm) As String

        Return ConvertLongToString(GalenicForm_getShortName_XXX(instance.internal))

    End Function

    ''' <summary>
    ''' Same zero or nonzero test as the other flag getters: 0 gives False, and anything else gives
    ''' True.
    ''' </summary>
    Function GalenicForm_isSearch(ByRef instance As GalenicForm) As Boolean


        Return IIf(CInt(GalenicForm_isSearch_XXX(instance.internal)) <> 0, True, False)

    End Function


    ''' <summary>
    ''' Releases one form's value. The internal field keeps its value afterwards.
    ''' </summary>
    Sub GalenicForm_release(ByRef instance As GalenicForm)

        GalenicForm_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' Index is forwarded as it is, and the result is a new GalenicForm holding the returned value.
    ''' </summary>
    Function GalenicFormList_getItem(ByRef list As GalenicFormList, Index As Integer) As GalenicForm

        Dim res As GalenicForm = Nothing

        res.internal = GalenicFormList_getItem_XXX(list.internal, Index)

        Return res
    End Function

    ''' <summary>
    ''' Bound for GalenicFormList_getItem.
    ''' </summary>
    Function GalenicFormList_getCount(ByRef list As GalenicFormList) As Integer

        Return GalenicFormList_getCount_XXX(list.internal)
    End Function

    ''' <summary>
    ''' Passes on the list's value only.
    ''' </summary>
    Sub GalenicFormList_release(ByRef list As GalenicFormList)

        GalenicFormList_release_XXX(list.internal)
    End Sub

    ''' <summary>
    ''' Returns one GalenicForm per product id, not a list, so there is no count to check.
    ''' </summary>
    Function ProductService_getGalenicForm(vapi As Integer, productId As Integer) As GalenicForm

        Dim res As GalenicForm = Nothing

        res.internal = ProductService_getGalenicForm_XXX(vapi, productId)

        Return res

    End Function


    ''' <summary>
    ''' Returns a PackList. This wrapper and searchByCompanyId below differ only in the key passed.
    ''' </summary>
    Function PackService_searchByProductId(vapi As Integer, productId As Integer) As PackList

        Dim res As PackList = Nothing

        res.internal = PackService_searchByProductId_XXX(vapi, productId)

        Return res

    End Function

    ''' <summary>
    ''' Keyed by company id instead of product id, and otherwise built the same way.
    ''' </summary>
    Function PackService_searchByCompanyId(vapi As Integer, companyId As Integer) As PackList

        Dim res As PackList = Nothing

        res.internal = PackService_searchByCompanyId_XXX(vapi, companyId)

        Return res

    End Function

    ''' <summary>
    ''' vidalIds is taken ByRef but never reassigned. The array and its upper bound are passed on.
    ''' </summary>
    Function ProductService_searchByVidalIds(vapi As Integer, ByRef vidalIds() As Integer) As ProductList

        ' For an empty array such as New Integer() {}, UBound returns -1. If vidalIds is Nothing,
        ' UBound throws an ArgumentNullException before the _XXX call is made.
        Dim productList As ProductList = Nothing
        ' The second argument is UBound, which is the last index and not the element count. A
        ' three-element array gives 2.
        productList.internal = ProductService_searchByVidalIds_XXX(vapi, vidalIds, UBound(vidalIds))
        Return productList


    End Function

    ''' <summary>
    ''' Same ProductList shape as the other ProductService searches, keyed here by saumonId.
    ''' </summary>
    Function ProductService_searchBySaumonId(vapi As Integer, saumonId As Integer) As ProductList
        Dim productList As ProductList = Nothing
        productList.internal = ProductService_searchBySaumonId_XXX(vapi, saumonId)
        Return productList
    End Function

    ''' <summary>
    ''' Takes the same key as Cim10Service_getIndicationGroup further down, which also returns an
    ''' IndicationGroupList. Each wrapper passes vapi and cim10Id to its own _XXX call.
    ''' </summary>
    Function IndicationGroupService_searchByCim10Id(vapi As Integer, cim10Id As Integer) As IndicationGroupList
        Dim indicationGroupList As IndicationGroupList = Nothing
        indicationGroupList.internal = IndicationGroupService_searchByCim10Id_XXX(vapi, cim10Id)
        Return indicationGroupList
    End Function

    ''' <summary>
    ''' Reads the id from the group's internal value, which a caller can pass to
    ''' ProductService_searchByIndicationGroupId or Cim10Service_searchByIndicationGroupId.
    ''' </summary>
    Function IndicationGroup_getId(ByRef instance As IndicationGroup) As Integer
        Return IndicationGroup_getId_XXX(instance.internal)
    End Function

    Function IndicationGroup_getName(ByRef instance As IndicationGroup) As String
        Return ConvertLongToString(IndicationGroup_getName_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' The group's value is passed on, and instance.internal is left unchanged.
    ''' </summary>
    Sub IndicationGroup_release(ByRef instance As IndicationGroup)
        IndicationGroup_release_XXX(instance.internal)
    End Sub

    ''' <summary>
    ''' Index is forwarded unchecked, and the new IndicationGroup holds only the returned value.
    ''' </summary>
    Function IndicationGroupList_getItem(ByRef list As IndicationGroupList, Index As Integer) As IndicationGroup
        Dim res As IndicationGroup = Nothing
        res.internal = IndicationGroupList_getItem_XXX(list.internal, Index)
        Return res
    End Function

    ''' <summary>
    ''' Bound for IndicationGroupList_getItem.
    ''' </summary>
    Function IndicationGroupList_getCount(ByRef list As IndicationGroupList) As Integer
        Return IndicationGroupList_getCount_XXX(list.internal)
    End Function

    ''' <summary>
    ''' Only the list's value is released, not the groups taken from it.
    ''' </summary>
    Sub IndicationGroupList_release(ByRef list As IndicationGroupList)
        IndicationGroupList_release_XXX(list.internal)
    End Sub


    ''' <summary>
    ''' Keyed by sempId, and otherwise the same as the other ProductService searches.
    ''' </summary>
    Function ProductService_searchBySempId(vapi As Integer, sempId As Integer) As ProductList
        Dim productList As ProductList = Nothing
        productList.internal = ProductService_searchBySempId_XXX(vapi, sempId)
        Return productList
    End Function

    ''' <summary>
    ''' Takes an id of the kind IndicationGroup_getId returns.
    ''' </summary>
    Function ProductService_searchByIndicationGroupId(vapi As Integer, indicationGroupId As Integer) As ProductList
        Dim productList As ProductList = Nothing
        productList.internal = ProductService_searchByIndicationGroupId_XXX(vapi, indicationGroupId)
        Return productList
    End Function


    ''' <summary>
    ''' Semp counterpart of VidalService_getChildren. Start from SempService_getRootNode, read the
    ''' id with Semp_getId, and pass it here to get a SempList.
    ''' </summary>
    Function SempService_getChildren(vapi As Integer, sempId As Integer) As SempList
        Dim sempList As SempList = Nothing
        sempList.internal = SempService_getChildren_XXX(vapi, sempId)
        Return sempList

    End Function

    ''' <summary>
    ''' Returns one Semp, with no check here for a missing parent.
    ''' </summary>
    Function SempService_getParent(vapi As Integer, sempId As Integer) As Semp
        Dim res As Semp = Nothing
        res.internal = SempService_getParent_XXX(vapi, sempId)
        Return res
    End Function

    ''' <summary>
    ''' Needs only vapi, which makes it the usual start for a Semp walk.
    ''' </summary>
    Function SempService_getRootNode(vapi As Integer) As Semp

        Dim res As Semp = Nothing
        res.internal = SempService_getRootNode_XXX(vapi)
        Return res

    End Function

    ''' <summary>
    ''' Single lookup by id, returning a wrapped Semp.
    ''' </summary>
    Function SempService_searchById(vapi As Integer, sempId As Integer) As Semp
        Dim res As Semp = Nothing
        res.internal = SempService_searchById_XXX(vapi, sempId)
        Return res

    End Function

    ''' <summary>
    ''' name is passed through untouched.
    ''' </summary>
    Function SempService_searchByName(vapi As Integer, name As String) As SempList
        Dim res As SempList = Nothing
        res.internal = SempService_searchByName_XXX(vapi, name)
        Return res
    End Function

    ''' <summary>
    ''' Returns a list because the search is by product id, and the result is read with
    ''' SempList_getCount and SempList_getItem.
    ''' </summary>
    Function SempService_searchByProductId(vapi As Integer, productId As Integer) As SempList
        Dim res As SempList = Nothing
        res.internal = SempService_searchByProductId_XXX(vapi, productId)
        Return res
    End Function

    ''' <summary>
    ''' Text through ConvertLongToString, like Semp_getName below.
    ''' </summary>
    Function Semp_getCode(ByRef instance As Semp) As String

        Return ConvertLongToString(Semp_getCode_XXX(instance.internal))
    End Function

    Function Semp_getId(ByRef instance As Semp) As Integer

        Return Semp_getId_XXX(instance.internal)
    End Function

    Function Semp_getName(ByRef instance As Semp) As String
        Return ConvertLongToString(Semp_getName_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Releases one Semp's value only.
    ''' </summary>
    Sub Semp_release(ByRef instance As Semp)

        Semp_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' Index is forwarded unchecked.
    ''' </summary>
    Function SempList_getItem(ByRef list As SempList, Index As Integer) As Semp

        Dim res As Semp = Nothing

        res.internal = SempList_getItem_XXX(list.internal, Index)

        Return res

    End Function

    ''' <summary>
    ''' Bound for SempList_getItem.
    ''' </summary>
    Function SempList_getCount(ByRef list As SempList) As Integer

        Return SempList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Passes on the list's value only.
    ''' </summary>
    Sub SempList_release(ByRef list As SempList)

        SempList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Text through ConvertLongToString, like Saumon_getName.
    ''' </summary>
    Function Saumon_getCode(ByRef instance As Saumon) As String

        Return ConvertLongToString(Saumon_getCode_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' The id here is an Integer of the type that SaumonService_getChildren and
    ''' ProductService_searchBySaumonId accept.
    ''' </summary>
    Function Saumon_getId(ByRef instance As Saumon) As Integer

        Return Saumon_getId_XXX(instance.internal)

    End Function

    Function Saumon_getName(ByRef instance As Saumon) As String

        Return ConvertLongToString(Saumon_getName_XXX(instance.internal))
    End Function


    ''' <summary>
    ''' Passes on the Saumon's value, leaving the field unchanged.
    ''' </summary>
    Sub Saumon_release(ByRef instance As Saumon)

        Saumon_release_XXX(instance.internal)

    End Sub


    ''' <summary>
    ''' Index is forwarded unchecked, and the result holds only the returned value.
    ''' </summary>
    Function SaumonList_getItem(ByRef list As SaumonList, Index As Integer) As Saumon

        Dim res As Saumon = Nothing
        res.internal = SaumonList_getItem_XXX(list.internal, Index)

        Return res

    End Function

    ''' <summary>
    ''' Bound for SaumonList_getItem.
    ''' </summary>
    Function SaumonList_getCount(ByRef list As SaumonList) As Integer

        Return SaumonList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Only the list's value is released.
    ''' </summary>
    Sub SaumonList_release(ByRef list As SaumonList)

        SaumonList_release_XXX(list.internal)
    End Sub


    ''' <summary>
    ''' Saumon counterpart of the Vidal and Semp getChildren wrappers: an id goes in and a
    ''' SaumonList comes out.
    ''' </summary>
    Function SaumonService_getChildren(vapi As Integer, saumonId As Integer) As SaumonList

        Dim res As SaumonList = Nothing

        res.internal = SaumonService_getChildren_XXX(vapi, saumonId)
        Return res

    End Function


    ''' <summary>
    ''' One Saumon, not a list, with no check for a missing parent.
    ''' </summary>
    Function SaumonService_getParent(vapi As Integer, saumonId As Integer) As Saumon

        Dim res As Saumon = Nothing

        res.internal = SaumonService_getParent_XXX(vapi, saumonId)

        Return res

    End Function

    ''' <summary>
    ''' Needs no key beyond vapi.
    ''' </summary>
    Function SaumonService_getRootNode(vapi As Integer) As Saumon

        Dim res As Saumon = Nothing

        res.internal = SaumonService_getRootNode_XXX(vapi)

        Return res

    End Function

    ''' <summary>
    ''' Lookup by id, returning a wrapped Saumon.
    ''' </summary>
    Function SaumonService_searchById(vapi As Integer, saumonId As Integer) As Saumon

        Dim res As Saumon = Nothing

        res.internal = SaumonService_searchById_XXX(vapi, saumonId)

        Return res
    End Function

    ''' <summary>
    ''' name is passed through untouched.
    ''' </summary>
    Function SaumonService_searchByName(vapi As Integer, name As String) As SaumonList

        Dim res As SaumonList = Nothing

        res.internal = SaumonService_searchByName_XXX(vapi, name)

        Return res

    End Function

    ''' <summary>
    ''' Returns a list for the given product id.
    ''' </summary>
    Function SaumonService_searchByProductId(vapi As Integer, productId As Integer) As SaumonList

        Dim res As SaumonList = Nothing

        res.internal = SaumonService_searchByProductId_XXX(vapi, productId)

        Return res
    End Function


    ''' <summary>
    ''' Text through ConvertLongToString, like Cim10_getName.
    ''' </summary>
    Function Cim10_getCode(ByRef instance As CIM10) As String

        Return ConvertLongToString(Cim10_getCode_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Returns the Integer id that the Cim10Service wrappers below take as cim10Id.
    ''' </summary>
    Function Cim10_getId(ByRef instance As CIM10) As Integer

        Return Cim10_getId_XXX(instance.internal)
    End Function

    Function Cim10_getName(ByRef instance As CIM10) As String
        Return ConvertLongToString(Cim10_getName_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Releases one CIM10 value only.
    ''' </summary>
    Sub Cim10_release(ByRef instance As CIM10)

        Cim10_release_XXX(instance.internal)
    End Sub

    ''' <summary>
    ''' Index is forwarded unchecked.
    ''' </summary>
    Function Cim10List_getItem(ByRef list As Cim10List, Index As Integer) As CIM10

        Dim res As CIM10 = Nothing
        res.internal = Cim10List_getItem_XXX(list.internal, Index)
        Return res
    End Function

    ''' <summary>
    ''' Bound for Cim10List_getItem.
    ''' </summary>
    Function Cim10List_getCount(ByRef list As Cim10List) As Integer

        Return Cim10List_getCount_XXX(list.internal)
    End Function

    ''' <summary>
    ''' Only the list's value is passed on.
    ''' </summary>
    Sub Cim10List_release(ByRef list As Cim10List)

        Cim10List_release_XXX(list.internal)
    End Sub

    ''' <summary>
    ''' Cim10 counterpart of the other getChildren wrappers, returning a Cim10List.
    ''' </summary>
    Function Cim10Service_getChildren(vapi As Integer, cim10Id As Integer) As Cim10List

        Dim res As Cim10List = Nothing
        res.internal = Cim10Service_getChildren_XXX(vapi, cim10Id)
        Return res

    End Function

    ''' <summary>
    ''' Goes from a cim10 id to a ContraIndicationList. Cim10Service_searchByContraIndicationId,
    ''' below, goes the other way, from a contra-indication id to a Cim10List.
    ''' </summary>
    Function Cim10Service_getContraIndication(vapi As Integer, cim10Id As Integer) As ContraIndicationList

        Dim res As ContraIndicationList = Nothing
        res.internal = Cim10Service_getContraIndication_XXX(vapi, cim10Id)
        Return res

    End Function


    ''' <summary>
    ''' Same key and result type as IndicationGroupService_searchByCim10Id above.
    ''' </summary>
    Function Cim10Service_getIndicationGroup(vapi As Integer, cim10Id As Integer) As IndicationGroupList

        Dim res As IndicationGroupList = Nothing
        res.internal = Cim10Service_getIndicationGroup_XXX(vapi, cim10Id)
        Return res

    End Function

    ''' <summary>
    ''' One CIM10, with no check here for a missing parent.
    ''' </summary>
    Function Cim10Service_getParent(vapi As Integer, cim10Id As Integer) As CIM10

        Dim res As CIM10 = Nothing
        res.internal = Cim10Service_getParent_XXX(vapi, cim10Id)
        Return res

    End Function

    ''' <summary>
    ''' Needs only vapi.
    ''' </summary>
    Function Cim10Service_getRootNode(vapi As Integer) As CIM10

        Dim res As CIM10 = Nothing
        res.internal = Cim10Service_getRootNode_XXX(vapi)
        Return res

    End Function

    ''' <summary>
    ''' Code is passed through as a String, and the result is a list, not a single CIM10.
    ''' </summary>
    Function Cim10Service_searchByCode(vapi As Integer, Code As String) As Cim10List

        Dim res As Cim10List = Nothing
        res.internal = Cim10Service_searchByCode_XXX(vapi, Code)
        Return res
    End Function

    ''' <summary>
    ''' Reverse of Cim10Service_getContraIndication.
    ''' </summary>
    Function Cim10Service_searchByContraIndicationId(vapi As Integer, contraIndicationId As Integer) As Cim10List

        Dim res As Cim10List = Nothing
        res.internal = Cim10Service_searchByContraIndicationId_XXX(vapi, contraIndicationId)
        Return res
    End Function

    ''' <summary>
    ''' Single lookup by id.
    ''' </summary>
    Function Cim10Service_searchById(vapi As Integer, cim10Id As Integer) As CIM10

        Dim res As CIM10 = Nothing
        res.internal = Cim10Service_searchById_XXX(vapi, cim10Id)
        Return res
    End Function

    ''' <summary>
    ''' Reverse of Cim10Service_getIndicationGroup: it starts from an indication group id and
    ''' returns the matching Cim10List.
    ''' </summary>
    Function Cim10Service_searchByIndicationGroupId(vapi As Integer, indicationGroupId As Integer) As Cim10List

        Dim res As Cim10List = Nothing
        res.internal = Cim10Service_searchByIndicationGroupId_XXX(vapi, indicationGroupId)
        Return res
    End Function

    ''' <summary>
    ''' name is passed through untouched.
    ''' </summary>
    Function Cim10Service_searchByName(vapi As Integer, name As String) As Cim10List

        Dim res As Cim10List = Nothing
        res.internal = Cim10Service_searchByName_XXX(vapi, name)
        Return res
    End Function


    ''' <summary>
    ''' Returns an AtcList for the product, read with AtcList_getCount and AtcList_getItem.
    ''' </summary>
    Function AtcService_searchByProductId(vapi As Integer, productId As Integer) As AtcList

        Dim res As AtcList = Nothing

        res.internal = AtcService_searchByProductId_XXX(vapi, productId)

        Return res

    End Function

    ''' <summary>
    ''' Text through ConvertLongToString, like Atc_getName.
    ''' </summary>
    Function Atc_getCode(ByRef instance As ATC) As String

        Return ConvertLongToString(Atc_getCode_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Returns the Integer id that ProductService_searchByAtcId and AtcService_searchById take.
    ''' </summary>
    Function Atc_getId(ByRef instance As ATC) As Integer


        Return Atc_getId_XXX(instance.internal)
    End Function

    Function Atc_getName(ByRef instance As ATC) As String

        Return ConvertLongToString(Atc_getName_XXX(instance.internal))
    End Function


    ''' <summary>
    ''' Releases one ATC value only.
    ''' </summary>
    Sub Atc_release(ByRef instance As ATC)

        Atc_release_XXX(instance.internal)

    End Sub


    ''' <summary>
    ''' Index is forwarded unchecked.
    ''' </summary>
    Function AtcList_getItem(ByRef list As AtcList, Index As Integer) As ATC

        Dim res As ATC = Nothing

        res.internal = AtcList_getItem_XXX(list.internal, Index)

        Return res

    End Function

    ''' <summary>
    ''' Bound for AtcList_getItem.
    ''' </summary>
    Function AtcList_getCount(ByRef list As AtcList) As Integer

        Return AtcList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Only the list's value is passed on.
    ''' </summary>
    Sub AtcList_release(ByRef list As AtcList)


        AtcList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Takes an id of the kind GenericGroup_getId returns.
    ''' </summary>
    Function ProductService_searchByGenericGroupId(vapi As Integer, genericGroupId As Integer) As ProductList

        Dim productList As ProductList = Nothing
        productList.internal = ProductService_searchByGenericGroupId_XXX(vapi, genericGroupId)

        Return productList

    End Function


    ''' <summary>
    ''' Takes an id of the kind Atc_getId returns.
    ''' </summary>
    Function ProductService_searchByAtcId(vapi As Integer, atcId As Integer) As ProductList

        Dim productList As ProductList = Nothing
        productList.internal = ProductService_searchByAtcId_XXX(vapi, atcId)

        Return productList


    End Function


    ''' <summary>
    ''' name is passed through untouched.
    ''' </summary>
    Function AtcService_searchByName(vapi As Integer, name As String) As AtcList

        Dim list As AtcList = Nothing

        list.internal = AtcService_searchByName_XXX(vapi, name)

        Return list

    End Function


    ''' <summary>
    ''' Returns GenericGroupList items directly. Compare this with searchByProductId just below.
    ''' </summary>
    Function GenericGroupService_searchByName(vapi As Integer, name As String) As GenericGroupList

        Dim genericGroupList As GenericGroupList = Nothing
        genericGroupList.internal = GenericGroupService_searchByName_XXX(vapi, name)
        Return genericGroupList

    End Function
    ''' <summary>
    ''' Returns a ProductGenericGroupList, not a GenericGroupList. A caller reaches each
    ''' GenericGroup through ProductGenericGroupList_getItem and then
    ''' ProductGenericGroup_getGenericGroup.
    ''' </summary>
    Function GenericGroupService_searchByProductId(vapi As Integer, productId As Integer) As ProductGenericGroupList

        Dim list As ProductGenericGroupList = Nothing

        list.internal = GenericGroupService_searchByProductId_XXX(vapi, productId)

        Return list

    End Function


    ''' <summary>
    ''' Single ATC looked up by id.
    ''' </summary>
    Function AtcService_searchById(vapi As Integer, atcId As Integer) As ATC

        Dim res As ATC = Nothing
        res.internal = AtcService_searchById_XXX(vapi, atcId)
        Return res
    End Function

    ''' <summary>
    ''' Single GenericGroup looked up by id.
    ''' </summary>
    Function GenericGroupService_searchById(vapi As Integer, genericGroupId As Integer) As GenericGroup

        Dim res As GenericGroup = Nothing
        res.internal = GenericGroupService_searchById_XXX(vapi, genericGroupId)
        Return res
    End Function


    ''' <summary>
    ''' Text through ConvertLongToString.
    ''' </summary>
    Function GenericGroup_getName(ByRef instance As GenericGroup) As String

        Return ConvertLongToString(GenericGroup_getName_XXX(instance.internal))
    End Function


    Function GenericGroup_getId(ByRef instance As GenericGroup) As Integer

        Return GenericGroup_getId_XXX(instance.internal)

    End Function

    ''' <summary>
    ''' Releases one group's value only.
    ''' </summary>
    Sub GenericGroup_release(ByRef instance As GenericGroup)

        GenericGroup_release_XXX(instance.internal)

    End Sub

    ''' <summary>
    ''' Index is forwarded unchecked.
    ''' </summary>
    Function GenericGroupList_getItem(ByRef list As GenericGroupList, Index As Integer) As GenericGroup

        Dim res As GenericGroup = Nothing
        res.internal = GenericGroupList_getItem_XXX(list.internal, Index)
        Return res

    End Function

    ''' <summary>
    ''' Bound for GenericGroupList_getItem.
    ''' </summary>
    Function GenericGroupList_getCount(ByRef list As GenericGroupList) As Integer

        Return GenericGroupList_getCount_XXX(list.internal)

    End Function

    ''' <summary>
    ''' Only the list's value is passed on.
    ''' </summary>
    Sub GenericGroupList_release(ByRef list As GenericGroupList)

        GenericGroupList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Final step from a ProductGenericGroup to its GenericGroup. The new structure holds its own
    ''' value, which the GenericGroup_ getters read.
    ''' </summary>
    Function ProductGenericGroup_getGenericGroup(ByRef instance As ProductGenericGroup) As GenericGroup

        Dim res As GenericGroup = Nothing

        res.internal = ProductGenericGroup_getGenericGroup_XXX(instance.internal)
        Return res
    End Function


    ''' <summary>
    ''' Releases only the couple's value. A GenericGroup taken from it through getGenericGroup has
    ''' its own GenericGroup_release.
    ''' </summary>
    Sub ProductGenericGroup_release(ByRef instance As ProductGenericGroup)

        ProductGenericGroup_release_XXX(instance.internal)
    End Sub

    ''' <summary>
    ''' Index is forwarded unchecked, and the item is the input that
    ''' ProductGenericGroup_getGenericGroup expects.
    ''' </summary>
    Function ProductGenericGroupList_getItem(ByRef list As ProductGenericGroupList, Index As Integer) As ProductGenericGroup
        Dim res As ProductGenericGroup = Nothing
        res.internal = ProductGenericGroupList_getItem_XXX(list.internal, Index)
        Return res
    End Function

    ''' <summary>
    ''' Bound for ProductGenericGroupList_getItem.
    ''' </summary>
    Function ProductGenericGroupList_getCount(ByRef list As ProductGenericGroupList) As Integer
        Return ProductGenericGroupList_getCount_XXX(list.internal)
    End Function

    ''' <summary>
    ''' Only the list's value is passed on.
    ''' </summary>
    Sub ProductGenericGroupList_release(ByRef list As ProductGenericGroupList)
        ProductGenericGroupList_release_XXX(list.internal)
    End Sub

    ''' <summary>
    ''' Returns one CommonNameGroup per product id, not a list.
    ''' </summary>
    Function CommonNameGroupService_searchByProductId(vapi As Integer, productId As Integer) As CommonNameGroup

        Dim res As CommonNameGroup = Nothing
        res.internal = CommonNameGroupService_searchByProductId_XXX(vapi, productId)
        Return res
    End Function


    ''' <summary>
    ''' Reads the id from the group's internal value.
    ''' </summary>
    Function CommonNameGroup_getId(ByRef instance As CommonNameGroup) As Integer

        Return CommonNameGroup_getId_XXX(instance.internal)
    End Function

    ''' <summary>
    ''' Passes the list's internal value to the release call, leaving the field unchanged.
    ''' </summary>
    Sub CommonNameGroupList_release(ByRef list As CommonNameGroupList)

        CommonNameGroupList_release_XXX(list.internal)

    End Sub

    ''' <summary>
    ''' Wraps the returned value in a new Company. The couple passed in is only read.
    ''' </summary>
    Function CompanyCompanyTypeCouple_getCompany(ByRef instance As CompanyCompanyTypeCouple) As Company

        Dim res As Company = Nothing
        res.internal = CompanyCompanyTypeCouple_getCompany_XXX(instance.internal)

        Return res
    End Function

End Module
