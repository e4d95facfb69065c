' Wraps a set of functions whose names end in _XXX and that refer to database objects by plain
' Int32 handles, so callers get typed structures and converted values instead of raw numbers.
' Service searches take vapi as their first argument and return a handle, which is packed into a
' list or item structure. List structures are read through getCount and getItem, and item
' structures through getters that forward the stored handle. Text arrives as a pointer and is
' copied out by ConvertLongToString, and dates arrive as a Long64 and become Date values in
' Long64ToDate. Each structure holds nothing but its handle, so copies refer to the same object,
' and a release call leaves the old number stored in the structure.
Partial Module newvidalModule1_declaration

    ''' <summary>
    ''' Each of the four date getters takes a Long64 from its _XXX call and converts it with
    ''' Long64ToDate, so only the low seconds count reaches the Date; a low of 0 comes back as 1
    ''' January 1970.
    ''' </summary>
    Public Function DatabaseInfoService_getExpiryDate(ByVal vapi As Integer) As Date
        Return (Long64ToDate(DatabaseInfoService_getExpiryDate_XXX(vapi)))
    End Function
    Public Function DatabaseInfoService_getExtractionDate(ByVal vapi As Integer) As Date
        Return (Long64ToDate(DatabaseInfoService_getExtractionDate_XXX(vapi)))
    End Function
    ''' <summary>
    ''' The product line is returned exactly as the _XXX call gives it, with no date or string
    ''' conversion.
    ''' </summary>
    Public Function DatabaseInfoService_getProductLine(ByVal vapi As Integer) As ProductLineType
        Return (DatabaseInfoService_getProductLine_XXX(vapi))
    End Function
    Public Function DatabaseInfoService_getStillOkDate(ByVal vapi As Integer) As Date
        Return (Long64ToDate(DatabaseInfoService_getStillOkDate_XXX(vapi)))
    End Function
    Public Function DatabaseInfoService_getWarningDate(ByVal vapi As Integer) As Date
        Return (Long64ToDate(DatabaseInfoService_getWarningDate_XXX(vapi)))
    End Function

    ''' <summary>
    ''' Copies a zero-terminated string from the address in ptr. A zero ptr returns an empty string
    ''' without any copy; otherwise a 10000-character buffer is handed to CopyString and cut at the
    ''' first Chr(0). The result never exceeds 10000 characters, and every string getter in this
    ''' module goes through here.
    ''' </summary>
    Public Function ConvertLongToString(ByVal ptr As Integer) As String
        If ptr = 0 Then
            ConvertLongToString = ""
            Exit Function
        End If
        ' The buffer is filled with Chr(0) first, so any position CopyString does not write
        ' already reads as a terminator for the scan below.
        ConvertLongToString = StrDup(10000, Chr(0))
        CopyString(ConvertLongToString, ptr)
        Dim i As Integer
        'search nullbyte
        For i = 1 To 10000
            ' Mid is 1-based and Exit For leaves i on the first Chr(0), so for "ABC" followed by
            ' Chr(0) i stops at 4; with no Chr(0) anywhere the loop finishes with i = 10001.
            If Mid(ConvertLongToString, i, 1) = Chr(0) Then Exit For
        Next
        ' Keeps the i - 1 characters before the terminator: 3 for "ABC", all 10000 when none was
        ' found, and none when the first character is Chr(0).
        ConvertLongToString = Mid(ConvertLongToString, 1, i - 1)
    End Function

    ''' <summary>
    ''' Builds a Long64 holding whole seconds since midnight on 1 January 1970 in low, with high set
    ''' to -1 for earlier dates and 0 otherwise, so the pair reads as a sign-extended 64-bit count;
    ''' d is only read, even though it is passed ByRef.
    ''' </summary>
    Public Function DateToLong64(ByRef d As Date) As Long64
        Dim low As Long
        Dim high As Long
        ' 1 January 1900 becomes an all-zero Long64, the same value that midnight on 1 January
        ' 1970 produces, so Long64ToDate turns it back into 1970 rather than 1900.
        If d = CDate("01/01/1900") Then
            low = 0
            high = 0
        Else
            ' Example: 2 January 1970 00:00 gives 86400, and 31 December 1969 00:00 gives -86400.
            low = DateDiff("s", CDate("01/01/1970"), d)
            high = 0
            'change the low/high to the right value
            low = low
            ' A negative count sets high to -1, so that high and low together read as the same
            ' negative 64-bit value.
            If low < 0 Then high = high - 1
        End If
        With DateToLong64
            ' CInt throws OverflowException when the seconds count is outside the Int32 range,
            ' which covers dates after 19 January 2038 03:14:07 or before 13 December 1901
            ' 20:45:52; 1 January 1900 never gets here because of the check above.
            .high = CInt(high)
            .low = CInt(low)
        End With
    End Function
    ''' <summary>
    ''' Reads only low, as signed seconds added to 1 January 1970, and ignores high: low = 86400
    ''' gives 2 January 1970 and low = -86400 gives 31 December 1969.
    ''' </summary>
    Public Function Long64ToDate(ByRef d As Long64) As Date
        Return DateAdd("s", CDbl(d.low), DateSerial(1970, 1, 1))
    End Function

    ''' <summary>
    ''' Passes the types array ByRef together with its upper bound, then packs the returned handle
    ''' into a ProductList to be read with ProductList_getCount and ProductList_getItem and freed
    ''' with ProductList_release. An empty array sends -1, and an array that is Nothing makes UBound
    ''' throw before the call is made.
    ''' </summary>
    Public Function ProductService_searchByNameWithTypes(vapi As Integer, name As String, ByRef types() As ProductType) As ProductList
        Dim result As Integer
        ' UBound is the last index, one less than the element count, so three types pass 2.
        result = ProductService_searchByNameWithTypes_XXX(vapi, name, types, UBound(types))
        ProductService_searchByNameWithTypes = New ProductList() With {.internal = result}
    End Function

    ''' <summary>
    ''' The count comes from the list handle on every call; the structure caches nothing.
    ''' </summary>
    Public Function ProductList_getCount(ByRef list As ProductList) As Integer
        Return (ProductList_getCount_XXX(list.internal))
    End Function
    ''' <summary>
    ''' The handle is passed back for release, but list.internal is not cleared even though list is
    ''' ByRef, so the structure still holds the old number afterwards.
    ''' </summary>
    Public Sub ProductList_release(ByRef list As ProductList)
        ProductList_release_XXX(list.internal)
    End Sub
    Public Sub Product_release(ByRef instance As product)
        Product_release_XXX(instance.internal)
    End Sub

#Region "Product Object"
    ''' <summary>
    ''' Holds only the handle returned by a search. The Friend field cannot be set from outside this
    ''' assembly, and a default ProductList holds 0.
    ''' </summary>
    Public Structure ProductList
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Index is declared Long here, whereas the other getItem wrappers take Integer. It is passed
    ''' on as given, and the returned handle becomes a product for the Product_ getters.
    ''' </summary>
    Public Function ProductList_getItem(ByRef list As ProductList, Index As Long) As product
        ProductList_getItem = New product With {.internal = ProductList_getItem_XXX(list.internal, Index)}
    End Function

    ''' <summary>
    ''' The single value every Product_ getter and Product_release forwards; searches by id or CIS,
    ''' list items and interaction couples all produce it.
    ''' </summary>
    Public Structure product
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Each Product_ getter forwards instance.internal to its own _XXX call. Numeric and typed
    ''' results pass straight through, and text results are copied out through ConvertLongToString.
    ''' </summary>
    Public Function Product_getAmmType(ByRef instance As product) As Ammtype
        Return (Product_getAmmType_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' A zero pointer from the call yields an empty string rather than an error.
    ''' </summary>
    Public Function Product_getCis(ByRef instance As product) As String
        Return (ConvertLongToString(Product_getCis_XXX(instance.internal)))
    End Function

    Public Function Product_getCommonNameGroupId(ByRef instance As product) As Long
        Return (Product_getCommonNameGroupId_XXX(instance.internal))
    End Function

    Public Function Product_getDrugInSport(ByRef instance As product) As Boolean
        ' The raw result is compared with True and IIf maps the outcome to True or False; IIf
        ' returns an Object, which is converted back to the Boolean return type.
        Return (IIf(Product_getDrugInSport_XXX(instance.internal) = True, True, False))
    End Function
    Public Function Product_getFlavor(ByRef instance As product) As String
        ' Flavor text follows the same pointer-to-string path as Product_getCis.
        Return (ConvertLongToString(Product_getFlavor_XXX(instance.internal)))
    End Function

    Public Function Product_getGenericType(ByRef instance As product) As GenericType
        Return (Product_getGenericType_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' The id is returned as Long, while the id-based service searches in this module take Integer.
    ''' </summary>
    Public Function Product_getId(ByRef instance As product) As Long
        Return (Product_getId_XXX(instance.internal))
    End Function

    Public Function Product_getList(ByRef instance As product) As ListType
        Return (Product_getList_XXX(instance.internal))
    End Function

    Public Function Product_getListValue(ByRef instance As product) As String
        Return (ConvertLongToString(Product_getListValue_XXX(instance.internal)))
    End Function

    Public Function Product_getMarketStatus(ByRef instance As product) As MarketStatus
        Return (Product_getMarketStatus_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Both UCD range prices come back as Single, unchanged here.
    ''' </summary>
    Public Function Product_getMaxUcdRangePrice(ByRef instance As product) As Single
        Return (Product_getMaxUcdRangePrice_XXX(instance.internal))
    End Function

    Public Function Product_getMidwife(ByRef instance As product) As Boolean
        ' Uses the same True comparison as Product_getDrugInSport.
        Return (IIf(Product_getMidwife_XXX(instance.internal) = True, True, False))
    End Function
    Public Function Product_getMinUcdRangePrice(ByRef instance As product) As Single
        Return (Product_getMinUcdRangePrice_XXX(instance.internal))
    End Function

    Public Function Product_getName(ByRef instance As product) As String
        Return (ConvertLongToString(Product_getName_XXX(instance.internal)))
    End Function

    Public Function Product_getPerVolume(ByRef instance As product) As String
        Return (ConvertLongToString(Product_getPerVolume_XXX(instance.internal)))
    End Function

    Public Function Product_getPerVolumeUnit(ByRef instance As product) As String
        Return (ConvertLongToString(Product_getPerVolumeUnit_XXX(instance.internal)))
    End Function

    ''' <summary>
    ''' The refunding rate comes both as a typed value here and as text from
    ''' Product_getRefundingRateValue, each from its own call.
    ''' </summary>
    Public Function Product_getRefundingRate(ByRef instance As product) As RefundRate
        Return (Product_getRefundingRate_XXX(instance.internal))
    End Function

    Public Function Product_getRefundingRateValue(ByRef instance As product) As String
        Return (ConvertLongToString(Product_getRefundingRateValue_XXX(instance.internal)))
    End Function

    Public Function Product_getSafetyAlert(ByRef instance As product) As Boolean
        ' Uses the same True comparison as Product_getDrugInSport.
        Return (IIf(Product_getSafetyAlert_XXX(instance.internal) = True, True, False))
    End Function

    Public Function Product_getType(ByRef instance As product) As ProductType
        Return (Product_getType_XXX(instance.internal))
    End Function

    Public Function Product_getVigilance(ByRef instance As product) As Vigilance
        Return (Product_getVigilance_XXX(instance.internal))
    End Function

    Public Function Product_isExceptional(ByRef instance As product) As Boolean
        ' Uses the same True comparison as Product_getDrugInSport.
        Return (IIf(Product_isExceptional_XXX(instance.internal) = True, True, False))
    End Function

#End Region

#Region "--- ContraIndicationService"

    ''' <summary>
    ''' Sends vapi and the product id, and wraps the returned handle as a
    ''' ContraIndicationProductCoupleList for ContraIndicationProductCoupleList_getCount and
    ''' ContraIndicationProductCoupleList_getItem; this module offers no release call for that list
    ''' type.
    ''' </summary>
    Public Function ContraIndicationService_searchByProductId(vapi As Integer, productId As Integer) As ContraIndicationProductCoupleList
        Dim result As Integer

        result = ContraIndicationService_searchByProductId_XXX(vapi, productId)
        ContraIndicationService_searchByProductId = New ContraIndicationProductCoupleList() With {.internal = result}
    End Function

#End Region

#Region "ContraIndicationProductCouple"

    ''' <summary>
    ''' Each couple leads to one ContraIndication through
    ''' ContraIndicationProductCouple_getContraIndication.
    ''' </summary>
    Public Structure ContraIndicationProductCouple
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Wraps the returned handle as a ContraIndication, whose only getter here is
    ''' ContraIndication_getName.
    ''' </summary>
    Public Function ContraIndicationProductCouple_getContraIndication(ByRef instance As ContraIndicationProductCouple) As ContraIndication
        Dim result As Integer

        result = ContraIndicationProductCouple_getContraIndication_XXX(instance.internal)
        ContraIndicationProductCouple_getContraIndication = New ContraIndication() With {.internal = result}
    End Function


#End Region

#Region "ContraIndication"

    Public Structure ContraIndication
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' The name is copied out through ConvertLongToString, so a zero pointer gives an empty string.
    ''' </summary>
    Public Function ContraIndication_getName(ByRef instance As ContraIndication) As String
        Return (ConvertLongToString(ContraIndication_getName_XXX(instance.internal)))
    End Function

#End Region

#Region "--- ContraIndicationProductCoupleList"

    Public Structure ContraIndicationProductCoupleList
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Whatever handle the call returns for the index is wrapped as is; nothing here checks the
    ''' index against ContraIndicationProductCoupleList_getCount.
    ''' </summary>
    Public Function ContraIndicationProductCoupleList_getItem(ByRef list As ContraIndicationProductCoupleList, Index As Integer) As ContraIndicationProductCouple
        Dim result As Integer

        result = ContraIndicationProductCoupleList_getItem_XXX(list.internal, Index)
        ContraIndicationProductCoupleList_getItem = New ContraIndicationProductCouple() With {.internal = result}
    End Function

    Public Function ContraIndicationProductCoupleList_getCount(ByRef list As ContraIndicationProductCoupleList) As Integer
        Return (ContraIndicationProductCoupleList_getCount_XXX(list.internal))
    End Function

#End Region

#Region "DocumentService"


    ''' <summary>
    ''' Returns the product's documents as a DocumentList. DocumentList_getItem then gives Document
    ''' handles for Document_getType and the two URL getters, and DocumentList_release frees the
    ''' list.
    ''' </summary>
    Public Function DocumentService_getAllDocumentForProductId(vapi As Integer, productId As Integer) As DocumentList
        Dim result As Integer

        result = DocumentService_getAllDocumentForProductId_XXX(vapi, productId)
        DocumentService_getAllDocumentForProductId = New DocumentList() With {.internal = result}
    End Function


    ''' <summary>
    ''' Narrows the result to the listed document types. The array goes ByRef with its upper bound,
    ''' so an empty array sends -1 and an array that is Nothing makes UBound throw.
    ''' </summary>
    Public Function DocumentService_getDocumentsByDocumentTypesForProductId(vapi As Integer, ByRef documentTypeList() As DocumentType, productId As Integer) As DocumentList
        Dim result As Integer

        ' Same array rule as ProductService_searchByNameWithTypes: UBound passes the last index
        ' (count minus one).
        result = DocumentService_getDocumentsByDocumentTypesForProductId_XXX(vapi, documentTypeList, UBound(documentTypeList), productId)
        DocumentService_getDocumentsByDocumentTypesForProductId = New DocumentList() With {.internal = result}
    End Function

#End Region

#Region "ProductService"

    ''' <summary>
    ''' Both the common-name-group and company searches return a ProductList that is read and
    ''' released the same way as the name search.
    ''' </summary>
    Public Function ProductService_searchByCommonNameGroupId(vapi As Integer, commonNameGroupId As Integer) As ProductList
        Dim result As Integer

        result = ProductService_searchByCommonNameGroupId_XXX(vapi, commonNameGroupId)
        ProductService_searchByCommonNameGroupId = New ProductList() With {.internal = result}
    End Function

    Public Function ProductService_searchByCompanyId(vapi As Integer, companyId As Integer) As ProductList
        Dim result As Integer

        result = ProductService_searchByCompanyId_XXX(vapi, companyId)
        ProductService_searchByCompanyId = New ProductList() With {.internal = result}
    End Function

    ''' <summary>
    ''' Returns a single product rather than a list. Whatever handle the call gives, including 0, is
    ''' wrapped as is.
    ''' </summary>
    Public Function ProductService_searchByCis(vapi As Integer, cis As String) As product
        Dim result As Integer

        result = ProductService_searchByCis_XXX(vapi, cis)
        ProductService_searchByCis = New product() With {.internal = result}
    End Function
#End Region
#Region "Company type structures"
    ''' <summary>
    ''' The type returned by CompanyService_searchByPackId; like the other handle structures, it
    ''' holds only the Int32 number.
    ''' </summary>
    Public Structure CompanyCompanyTypeCoupleList
        Friend internal As Int32
    End Structure

    Public Function CompanyService_searchByPackId(vapi As Integer, packId As Integer) As CompanyCompanyTypeCoupleList
        Dim result As Integer

        result = CompanyService_searchByPackId_XXX(vapi, packId)
        CompanyService_searchByPackId = New CompanyCompanyTypeCoupleList() With {.internal = result}
    End Function

    ''' <summary>
    ''' Returns one Company, read with Company_getId and Company_getName, whereas
    ''' CompanyService_searchByName returns a CompanyList.
    ''' </summary>
    Public Function CompanyService_searchByProductId(vapi As Integer, productId As Integer) As Company
        Dim result As Integer

        result = CompanyService_searchByProductId_XXX(vapi, productId)
        CompanyService_searchByProductId = New Company() With {.internal = result}
    End Function

#End Region
#Region "CompanyService"

    Public Structure CompanyList
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' The name is passed as a .NET String, and the returned handle becomes a CompanyList for
    ''' CompanyList_getCount and CompanyList_getItem.
    ''' </summary>
    Public Function CompanyService_searchByName(vapi As Integer, name As String) As CompanyList
        Dim result As Integer

        result = CompanyService_searchByName_XXX(vapi, name)
        CompanyService_searchByName = New CompanyList() With {.internal = result}
    End Function

    ''' <summary>
    ''' Like CompanyService_searchByProductId, this returns one Company rather than a list.
    ''' </summary>
    Public Function CompanyService_searchById(vapi As Integer, companyId As Integer) As Company
        Dim result As Integer

        result = CompanyService_searchById_XXX(vapi, companyId)
        CompanyService_searchById = New Company() With {.internal = result}
    End Function

    Public Structure Company
        Friend internal As Int32
    End Structure

    Public Function Company_getId(ByRef instance As Company) As Integer
        Return (Company_getId_XXX(instance.internal))
    End Function

    Public Function Company_getName(ByRef instance As Company) As String
        Return (ConvertLongToString(Company_getName_XXX(instance.internal)))
    End Function
    ''' <summary>
    ''' Leaves instance.internal unchanged after the handle is passed back, as every release wrapper
    ''' in this module does.
    ''' </summary>
    Public Sub Company_release(ByRef instance As Company)
        Company_release_XXX(instance.internal)
    End Sub
#End Region
#Region "--- CompanyList"

    ''' <summary>
    ''' Each item comes back as a Company with its own handle, so Company_getId and Company_getName
    ''' apply to it.
    ''' </summary>
    Public Function CompanyList_getItem(ByRef list As CompanyList, Index As Integer) As Company
        Dim result As Integer

        result = CompanyList_getItem_XXX(list.internal, Index)
        CompanyList_getItem = New Company() With {.internal = result}
    End Function

    Public Function CompanyList_getCount(ByRef list As CompanyList) As Integer
        Return (CompanyList_getCount_XXX(list.internal))
    End Function
    ''' <summary>
    ''' Releases the list handle only; companies already taken from the list keep their own handle
    ''' numbers.
    ''' </summary>
    Public Sub CompanyList_release(ByRef list As CompanyList)
        CompanyList_release_XXX(list.internal)
    End Sub
#End Region
#Region "PrescriptionModeService"

    ''' <summary>
    ''' Returned by ProductService_getPrescriptionMode and read through
    ''' PrescriptionMode_isDeliveryRestrictedToHospital; no release call for it appears here.
    ''' </summary>
    Public Structure PrescriptionMode
        Friend internal As Int32
    End Structure


    ''' <summary>
    ''' Takes a product id rather than a product handle, so it can follow an id read with
    ''' Product_getId or Pack_getProductId.
    ''' </summary>
    Public Function ProductService_getPrescriptionMode(vapi As Integer, productId As Integer) As PrescriptionMode
        Dim result As Integer

        result = ProductService_getPrescriptionMode_XXX(vapi, productId)
        ProductService_getPrescriptionMode = New PrescriptionMode() With {.internal = result}
    End Function

#End Region
#Region "PrescriptionMode"

    Public Function PrescriptionMode_isDeliveryRestrictedToHospital(ByRef instance As PrescriptionMode) As Boolean
        ' Uses the same True comparison as Product_getDrugInSport.
        Return (IIf(PrescriptionMode_isDeliveryRestrictedToHospital_XXX(instance.internal) = True, True, False))
    End Function
#End Region
#Region "Document"

    Public Structure Document
        Friend internal As Int32
    End Structure

    Public Structure DocumentList
        Friend internal As Int32
    End Structure
    ''' <summary>
    ''' Each item comes back as a Document for Document_getType, Document_getURL and
    ''' Document_getUrlAsString.
    ''' </summary>
    Public Function DocumentList_getItem(ByRef list As DocumentList, Index As Integer) As Document
        Dim result As Integer

        result = DocumentList_getItem_XXX(list.internal, Index)
        DocumentList_getItem = New Document() With {.internal = result}
    End Function

    Public Function DocumentList_getCount(ByRef list As DocumentList) As Integer
        Return (DocumentList_getCount_XXX(list.internal))
    End Function
    ''' <summary>
    ''' Releases the list handle only, and the structure keeps its old number afterwards.
    ''' </summary>
    Public Sub DocumentList_release(ByRef list As DocumentList)
        DocumentList_release_XXX(list.internal)
    End Sub

#End Region

#Region "Document"

    Public Function Document_getType(ByRef instance As Document) As DocumentType
        Return (Document_getType_XXX(instance.internal))
    End Function

    ''' <summary>
    ''' Document_getURL and Document_getUrlAsString each use their own _XXX call, and both go
    ''' through ConvertLongToString.
    ''' </summary>
    Public Function Document_getURL(ByRef instance As Document) As String
        Return (ConvertLongToString(Document_getURL_XXX(instance.internal)))
    End Function

    Public Function Document_getUrlAsString(ByRef instance As Document) As String
        Return (ConvertLongToString(Document_getUrlAsString_XXX(instance.internal)))
    End Function

#End Region


#Region "InteractionService"

    ''' <summary>
    ''' Sends productId, the ids array with its upper bound, and a severity, then wraps the returned
    ''' handle as an InteractionResult. InteractionResult_getInteractionCoupleList and
    ''' InteractionResult_getUnkownProductInteractionList read it, and InteractionResult_release
    ''' frees it.
    ''' </summary>
    Public Function InteractionService_getInteractionCouplesForOneProductId(vapi As Integer, productId As Integer, ByRef productIds() As Integer, severity As InteractionSeverityType) As InteractionResult
        Dim result As Integer

        ' UBound passes the last index, so two ids pass 1.
        result = InteractionService_getInteractionCouplesForOneProductId_XXX(vapi, productId, productIds, UBound(productIds), severity)
        InteractionService_getInteractionCouplesForOneProductId = New InteractionResult() With {.internal = result}
    End Function

#End Region
#Region "--- InteractionResult"

    Public Structure InteractionResult
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Wraps whatever handle the call returns as an InteractionCoupleList, which has its own count,
    ''' item and release wrappers, separate from InteractionResult_release.
    ''' </summary>
    Public Function InteractionResult_getInteractionCoupleList(ByRef instance As InteractionResult) As InteractionCoupleList
        Dim result As Integer

        result = InteractionResult_getInteractionCoupleList_XXX(instance.internal)
        InteractionResult_getInteractionCoupleList = New InteractionCoupleList() With {.internal = result}
    End Function

    ''' <summary>
    ''' The result is typed as a ProductList, so ProductList_getCount, ProductList_getItem and all
    ''' Product_ getters apply to it.
    ''' </summary>
    Public Function InteractionResult_getUnkownProductInteractionList(ByRef instance As InteractionResult) As ProductList
        Dim result As Integer

        result = InteractionResult_getUnkownProductInteractionList_XXX(instance.internal)
        InteractionResult_getUnkownProductInteractionList = New ProductList() With {.internal = result}
    End Function

    ''' <summary>
    ''' Passes only the result handle back; lists already taken from the result have their own
    ''' release calls.
    ''' </summary>
    Public Sub InteractionResult_release(ByRef instance As InteractionResult)
        InteractionResult_release_XXX(instance.internal)
    End Sub
#End Region

#Region "InteractionResultList"

    Public Structure InteractionResultList
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Wraps whatever handle the call returns for the index as an InteractionResult, so the
    ''' InteractionResult_ getters and release apply to it.
    ''' </summary>
    Public Function InteractionResultList_getItem(ByRef list As InteractionResultList, Index As Integer) As InteractionResult
        Dim result As Integer

        result = InteractionResultList_getItem_XXX(list.internal, Index)
        InteractionResultList_getItem = New InteractionResult() With {.internal = result}
    End Function

    Public Function InteractionResultList_getCount(ByRef list As InteractionResultList) As Integer
        Return (InteractionResultList_getCount_XXX(list.internal))
    End Function

    Public Sub InteractionResultList_release(ByRef list As InteractionResultList)
        InteractionResultList_release_XXX(list.internal)
    End Sub
#End Region

#Region "InteractionCouple"

    ''' <summary>
    ''' Comment text arrives as a pointer and is copied out through ConvertLongToString, so a zero
    ''' pointer gives an empty string.
    ''' </summary>
    Public Function InteractionCouple_getPrecautionComment(ByRef instance As InteractionCouple) As String
        Return (ConvertLongToString(InteractionCouple_getPrecautionComment_XXX(instance.internal)))
    End Function

    ''' <summary>
    ''' ProductA and ProductB each come back as a product, so every Product_ getter applies to both
    ''' sides of the couple.
    ''' </summary>
    Public Function InteractionCouple_getProductA(ByRef instance As InteractionCouple) As product
        Dim result As Integer

        result = InteractionCouple_getProductA_XXX(instance.internal)
        InteractionCouple_getProductA = New product() With {.internal = result}
    End Function

    Public Function InteractionCouple_getProductB(ByRef instance As InteractionCouple) As product
        Dim result As Integer

        result = InteractionCouple_getProductB_XXX(instance.internal)
        InteractionCouple_getProductB = New product() With {.internal = result}
    End Function

    Public Function InteractionCouple_getRiskComment(ByRef instance As InteractionCouple) As String
        Return (ConvertLongToString(InteractionCouple_getRiskComment_XXX(instance.internal)))
    End Function

    ''' <summary>
    ''' The severity uses the same InteractionSeverityType that the interaction searches take as a
    ''' parameter.
    ''' </summary>
    Public Function InteractionCouple_getSeverity(ByRef instance As InteractionCouple) As InteractionSeverityType
        Return (InteractionCouple_getSeverity_XXX(instance.internal))
    End Function
    Public Sub InteractionCouple_release(ByRef instance As InteractionCouple)
        InteractionCouple_release_XXX(instance.internal)
    End Sub
#End Region

#Region "InteractionCoupleList"

    Public Structure InteractionCoupleList
        Friend internal As Int32
    End Structure

    Public Structure InteractionCouple
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Each item comes back as an InteractionCouple for its product, comment and severity getters.
    ''' </summary>
    Public Function InteractionCoupleList_getItem(ByRef list As InteractionCoupleList, Index As Integer) As InteractionCouple
        Dim result As Integer

        result = InteractionCoupleList_getItem_XXX(list.internal, Index)
        InteractionCoupleList_getItem = New InteractionCouple() With {.internal = result}
    End Function

    Public Function InteractionCoupleList_getCount(ByRef list As InteractionCoupleList) As Integer
        Return (InteractionCoupleList_getCount_XXX(list.internal))
    End Function
    Public Sub InteractionCoupleList_release(ByRef list As InteractionCoupleList)
        InteractionCoupleList_release_XXX(list.internal)
    End Sub
#End Region
#Region "InteractionService"

    ''' <summary>
    ''' Takes the same arguments, in the same order, as
    ''' InteractionService_getInteractionCouplesForOneProductId and returns the same
    ''' InteractionResult type, but it calls a separate _XXX function.
    ''' </summary>
    Public Function InteractionService_searchInteractionCouplesForProductId(vapi As Integer, productId As Integer, ByRef productIds() As Integer, severity As InteractionSeverityType) As InteractionResult
        Dim result As Integer

        ' Same array rule as InteractionService_getInteractionCouplesForOneProductId: UBound
        ' passes count minus one.
        result = InteractionService_searchInteractionCouplesForProductId_XXX(vapi, productId, productIds, UBound(productIds), severity)
        InteractionService_searchInteractionCouplesForProductId = New InteractionResult() With {.internal = result}
    End Function
#End Region
#Region "DrugInteractionClass"

    ''' <summary>
    ''' Read through DrugInteractionClass_getName and DrugInteractionClass_getId; the id is what
    ''' DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId takes.
    ''' </summary>
    Public Structure DrugInteractionClass
        Friend internal As Int32
    End Structure

    Public Function DrugInteractionClass_getName(ByRef instance As DrugInteractionClass) As String
        Return (ConvertLongToString(DrugInteractionClass_getName_XXX(instance.internal)))
    End Function
    Public Sub DrugInteractionClass_release(ByRef instance As DrugInteractionClass)
        DrugInteractionClass_release_XXX(instance.internal)
    End Sub
#End Region
#Region "--- DrugInteractionClassList"
    Public Structure DrugInteractionClassList
        Friend internal As Int32
    End Structure
    ''' <summary>
    ''' Each item is wrapped as a DrugInteractionClass for the name and id getters.
    ''' </summary>
    Public Function DrugInteractionClassList_getItem(ByRef list As DrugInteractionClassList, Index As Integer) As DrugInteractionClass
        Dim result As Integer

        result = DrugInteractionClassList_getItem_XXX(list.internal, Index)
        DrugInteractionClassList_getItem = New DrugInteractionClass() With {.internal = result}
    End Function

    Public Function DrugInteractionClassList_getCount(ByRef list As DrugInteractionClassList) As Integer
        Return (DrugInteractionClassList_getCount_XXX(list.internal))
    End Function

    Public Sub DrugInteractionClassList_release(ByRef list As DrugInteractionClassList)
        DrugInteractionClassList_release_XXX(list.internal)
    End Sub
#End Region
#Region "DrugInteractionClassService"

    ''' <summary>
    ''' Returns the classes for a product id as a DrugInteractionClassList, to be freed with
    ''' DrugInteractionClassList_release.
    ''' </summary>
    Public Function DrugInteractionClassService_searchByProductId(vapi As Integer, productId As Integer) As DrugInteractionClassList
        Dim result As Integer

        result = DrugInteractionClassService_searchByProductId_XXX(vapi, productId)
        DrugInteractionClassService_searchByProductId = New DrugInteractionClassList() With {.internal = result}
    End Function
#End Region
#Region "DrugInteractionClass"

    ''' <summary>
    ''' The returned id can be fed to
    ''' DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId.
    ''' </summary>
    Public Function DrugInteractionClass_getId(ByRef instance As DrugInteractionClass) As Integer
        Return (DrugInteractionClass_getId_XXX(instance.internal))
    End Function
#End Region
#Region "DrugInteractionClassService"

    Public Structure DrugInteractionClassSeverityCoupleList
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Goes from a class id to a list of couples, each read as a DrugInteractionClass, a severity
    ''' and two comment strings.
    ''' </summary>
    Public Function DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId(vapi As Integer, drugInteractionClassId As Integer) As DrugInteractionClassSeverityCoupleList
        Dim result As Integer

        result = DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId_XXX(vapi, drugInteractionClassId)
        DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId = New DrugInteractionClassSeverityCoupleList() With {.internal = result}
    End Function
#End Region
#Region "DrugInteractionClassSeverityCouple"

    Public Structure DrugInteractionClassSeverityCouple
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' Wraps the returned handle as a DrugInteractionClass, so its name and id getters apply to the
    ''' class on the other side of the couple.
    ''' </summary>
    Public Function DrugInteractionClassSeverityCouple_getDrugInteractionClass(ByRef instance As DrugInteractionClassSeverityCouple) As DrugInteractionClass
        Dim result As Integer

        result = DrugInteractionClassSeverityCouple_getDrugInteractionClass_XXX(instance.internal)
        DrugInteractionClassSeverityCouple_getDrugInteractionClass = New DrugInteractionClass() With {.internal = result}
    End Function

    ''' <summary>
    ''' Both comment getters copy their text out through ConvertLongToString.
    ''' </summary>
    Public Function DrugInteractionClassSeverityCouple_getPrecautionComment(ByRef instance As DrugInteractionClassSeverityCouple) As String
        Return (ConvertLongToString(DrugInteractionClassSeverityCouple_getPrecautionComment_XXX(instance.internal)))
    End Function

    Public Function DrugInteractionClassSeverityCouple_getRiskComment(ByRef instance As DrugInteractionClassSeverityCouple) As String
        Return (ConvertLongToString(DrugInteractionClassSeverityCouple_getRiskComment_XXX(instance.internal)))
    End Function

    Public Function DrugInteractionClassSeverityCouple_getSeverity(ByRef instance As DrugInteractionClassSeverityCouple) As InteractionSeverityType
        Return (DrugInteractionClassSeverityCouple_getSeverity_XXX(instance.internal))
    End Function
    Public Sub DrugInteractionClassSeverityCouple_release(ByRef instance As DrugInteractionClassSeverityCouple)
        DrugInteractionClassSeverityCouple_release_XXX(instance.internal)
    End Sub
#End Region
#Region "--- DrugInteractionClassSeverityCoupleList"


    ''' <summary>
    ''' Each item comes back as a DrugInteractionClassSeverityCouple, which has its own release call
    ''' besides the list's release.
    ''' </summary>
    Public Function DrugInteractionClassSeverityCoupleList_getItem(ByRef list As DrugInteractionClassSeverityCoupleList, Index As Integer) As DrugInteractionClassSeverityCouple
        Dim result As Integer

        result = DrugInteractionClassSeverityCoupleList_getItem_XXX(list.internal, Index)
        DrugInteractionClassSeverityCoupleList_getItem = New DrugInteractionClassSeverityCouple() With {.internal = result}
    End Function

    Public Function DrugInteractionClassSeverityCoupleList_getCount(ByRef list As DrugInteractionClassSeverityCoupleList) As Integer
        Return (DrugInteractionClassSeverityCoupleList_getCount_XXX(list.internal))
    End Function

    Public Sub DrugInteractionClassSeverityCoupleList_release(ByRef list As DrugInteractionClassSeverityCoupleList)
        DrugInteractionClassSeverityCoupleList_release_XXX(list.internal)
    End Sub
#End Region
#Region "Pack"
    ''' <summary>
    ''' Like the other release wrappers, it leaves instance.internal holding the old number.
    ''' </summary>
    Public Sub Pack_release(ByRef instance As Pack)
        Pack_release_XXX(instance.internal)
    End Sub
#End Region
#Region "--- PackList"

    Public Structure PackList
        Friend internal As Int32
    End Structure
    ''' <summary>
    ''' Each item comes back as a Pack for the Pack_ getters and Pack_release.
    ''' </summary>
    Public Function PackList_getItem(ByRef list As PackList, Index As Integer) As Pack
        Dim result As Integer

        result = PackList_getItem_XXX(list.internal, Index)
        PackList_getItem = New Pack() With {.internal = result}
    End Function

    Public Function PackList_getCount(ByRef list As PackList) As Integer
        Return (PackList_getCount_XXX(list.internal))
    End Function
    Public Sub PackList_release(ByRef list As PackList)
        PackList_release_XXX(list.internal)
    End Sub
#End Region
#Region "PackService"

    ''' <summary>
    ''' A name search returns a PackList, while PackService_searchByCip returns a single Pack.
    ''' </summary>
    Public Function PackService_searchByName(vapi As Integer, name As String) As PackList
        Dim result As Integer

        result = PackService_searchByName_XXX(vapi, name)
        PackService_searchByName = New PackList() With {.internal = result}
    End Function
#End Region
#Region "Pack"

    Public Structure Pack
        Friend internal As Int32
    End Structure

    ''' <summary>
    ''' The product id links a pack back to ProductService_searchById and the id-based product
    ''' searches.
    ''' </summary>
    Public Function Pack_getProductId(ByRef instance As Pack) As Integer
        Return (Pack_getProductId_XXX(instance.internal))
    End Function
#End Region
#Region "ProductService"

    ''' <summary>
    ''' Returns one product for an id; whatever handle the call gives, including 0, is wrapped as
    ''' is.
    ''' </summary>
    Public Function ProductService_searchById(vapi As Integer, productId As Integer) As product
        Dim result As Integer

        result = ProductService_searchById_XXX(vapi, productId)
        ProductService_searchById = New product() With {.internal = result}
    End Function
#End Region
#Region "PackService"

    ''' <summary>
    ''' The CIP text is passed as a .NET String, and the single returned handle is wrapped as a
    ''' Pack.
    ''' </summary>
    Public Function PackService_searchByCip(vapi As Integer, cip As String) As Pack
        Dim result As Integer

        result = PackService_searchByCip_XXX(vapi, cip)
        PackService_searchByCip = New Pack() With {.internal = result}
    End Function

#End Region
#Region "Pack"

    ''' <summary>
    ''' Each Pack_ getter forwards instance.internal to its own _XXX call. The act code and the
    ''' refunding rate each come both as a typed value and as separate text.
    ''' </summary>
    Public Function Pack_getActCode(ByRef instance As Pack) As ActCode
        Return (Pack_getActCode_XXX(instance.internal))
    End Function

    Public Function Pack_getActCodeValue(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getActCodeValue_XXX(instance.internal)))
    End Function

    ''' <summary>
    ''' Pack_getCip13 and Pack_getCip read separate calls, and both go through ConvertLongToString.
    ''' </summary>
    Public Function Pack_getCip13(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getCip13_XXX(instance.internal)))
    End Function
    Public Function Pack_getCip(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getCip_XXX(instance.internal)))
    End Function
    Public Function Pack_getCis(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getCis_XXX(instance.internal)))
    End Function
    Public Function Pack_getCommunityAgrement(ByRef instance As Pack) As Boolean
        ' Uses the same True comparison as Product_getDrugInSport.
        Return (IIf(Pack_getCommunityAgrement_XXX(instance.internal) = True, True, False))
    End Function

    Public Function Pack_getDispensationPlace(ByRef instance As Pack) As DispensationPlace
        Return (Pack_getDispensationPlace_XXX(instance.internal))
    End Function

    Public Function Pack_getDose(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getDose_XXX(instance.internal)))
    End Function

    Public Function Pack_getDoseUnit(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getDoseUnit_XXX(instance.internal)))
    End Function

    Public Function Pack_getEan(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getEan_XXX(instance.internal)))
    End Function

    Public Function Pack_getGenericType(ByRef instance As Pack) As GenericType
        Return (Pack_getGenericType_XXX(instance.internal))
    End Function

    Public Function Pack_getId(ByRef instance As Pack) As Integer
        Return (Pack_getId_XXX(instance.internal))
    End Function

    Public Function Pack_getList(ByRef instance As Pack) As ListType
        Return (Pack_getList_XXX(instance.internal))
    End Function

    Public Function Pack_getListValue(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getListValue_XXX(instance.internal)))
    End Function

    ''' <summary>
    ''' The price getters for manufacturer, pharmacist, per-dose, public, refunding base and UCD all
    ''' return Single as received, with no rounding here.
    ''' </summary>
    Public Function Pack_getManufacturerPrice(ByRef instance As Pack) As Single
        Return (Pack_getManufacturerPrice_XXX(instance.internal))
    End Function

    Public Function Pack_getMarketStatus(ByRef instance As Pack) As MarketStatus
        Return (Pack_getMarketStatus_XXX(instance.internal))
    End Function

    Public Function Pack_getMaxPrescriptionDuration(ByRef instance As Pack) As PrescriptionDuration
        Return (Pack_getMaxPrescriptionDuration_XXX(instance.internal))
    End Function

    Public Function Pack_getName(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getName_XXX(instance.internal)))
    End Function

    Public Function Pack_getPrescriptionName(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getPrescriptionName_XXX(instance.internal)))
    End Function

    Public Function Pack_getPharmacistPrice(ByRef instance As Pack) As Single
        Return (Pack_getPharmacistPrice_XXX(instance.internal))
    End Function

    Public Function Pack_getPricePerDose(ByRef instance As Pack) As Single
        Return (Pack_getPricePerDose_XXX(instance.internal))
    End Function

    Public Function Pack_getPublicPrice(ByRef instance As Pack) As Single
        Return (Pack_getPublicPrice_XXX(instance.internal))
    End Function

    Public Function Pack_getRefundingBase(ByRef instance As Pack) As Single
        Return (Pack_getRefundingBase_XXX(instance.internal))
    End Function

    Public Function Pack_getRefundingRate(ByRef instance As Pack) As RefundRate
        Return (Pack_getRefundingRate_XXX(instance.internal))
    End Function

    Public Function Pack_getRefundingRateValue(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getRefundingRateValue_XXX(instance.internal)))
    End Function

    Public Function Pack_getSafetyAlert(ByRef instance As Pack) As Boolean
        ' Uses the same True comparison as Product_getDrugInSport.
        Return (IIf(Pack_getSafetyAlert_XXX(instance.internal) = True, True, False))
    End Function

    Public Function Pack_getShortName(ByRef instance As Pack) As String
        Return (ConvertLongToString(Pack_getShortName_XXX(instance.internal)))
    End Function

    Public Function Pack_getTfr(ByRef instance As Pack) As Boolean
        ' Uses the same True comparison as Product_getDrugInSport.
        Return (IIf(Pack_getTfr_XXX(instance.internal) = True, True, False))
    End Function

    Public Function Pack_getType(ByRef instance As Pack) As ProductType
        Return (Pack_getType_XXX(instance.internal))
    End Function

    Public Function Pack_getUcdPrice(ByRef instance As Pack) As Single
        Return (Pack_getUcdPrice_XXX(instance.internal))
    End Function
    ''' <summary>
    ''' The VAT rate passes straight through, like the other typed Pack values.
    ''' </summary>
    Public Function Pack_getVatRate(ByRef instance As Pack) As VatRate
        Return (Pack_getVatRate_XXX(instance.internal))
    End Function

#End Region

End Module
