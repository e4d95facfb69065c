Partial Module newvidalModule1_declaration

    ''' <summary>
    ''' Module fields are shared by the whole application, so one value each serves every caller.
    ''' They are Integer, the same width as the handle LoadLibrary returns below.
    ''' </summary>
    Public VIDALAPI As Integer
    ''' <summary>
    ''' Like every module-level Integer, this holds 0 until something assigns it. A LoadLibrary that
    ''' fails also yields 0, so a zero here cannot tell "never loaded" apart from "load failed".
    ''' Test it for nonzero before handing it to FreeLibrary or to any code that needs a live
    ''' handle.
    ''' </summary>
    Public VIDALAPILIB As Integer
    ''' <summary>
    ''' This field shares its name with vidalhelper.dll, but the VidalHelper_ declarations near the
    ''' end bind that DLL through the file name in their Lib clause and never read this field. It
    ''' starts at 0 like the two fields above.
    ''' </summary>
    Public vidalhelper As Integer

    ''' <summary>
    ''' Binds the ANSI entry point, so the path is converted to the system ANSI code page. A path
    ''' with characters outside that code page cannot be passed through this declaration.
    ''' </summary>
    Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
    ''' <summary>
    ''' Takes the Integer handle returned by LoadLibrary. A zero from LoadLibrary is a failed load
    ''' and is not a handle to free.
    ''' </summary>
    Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As Integer) As Integer

    ''' <summary>
    ''' Every native handle in this module is an Integer, which is 32 bits in VB.NET. A native
    ''' pointer only fits in it when the process runs as 32-bit. vidalapi.dll is found through the
    ''' normal Windows DLL search and loaded at the first call, not at startup. If it is missing,
    ''' the error comes from whichever call runs first. These declarations are Private, but every
    ''' part of the partial module newvidalModule1_declaration can reach them.
    ''' </summary>
    Private Declare Sub ContraIndication_release_XXX Lib "vidalapi.dll" Alias "ContraIndication_release" (ByVal instance As Integer)
    ''' <summary>
    ''' Takes a list handle, while ContraIndication_release just above takes a single item. Across
    ''' this module the parameter name, list or instance, marks which kind of handle a release or
    ''' getter expects. Each handle should go only to the release of its own kind.
    ''' </summary>
    Private Declare Sub ContraIndicationList_release_XXX Lib "vidalapi.dll" Alias "ContraIndicationList_release" (ByVal list As Integer)
    ''' <summary>
    ''' The managed array is passed as a pointer to its first element, and nproductIds tells the
    ''' native side how many elements to read. nproductIds must not exceed productIds.Length. For
    ''' example, with three ids it must be 3 or less, or the native side reads past the array.
    ''' dateOfBirth is the only argument here passed by reference.
    ''' </summary>
    Private Declare Function ContraIndicationService_searchByProductsIdsAndEpp_XXX Lib "vidalapi.dll" Alias "ContraIndicationService_searchByProductsIdsAndEpp" (ByVal vapi As Integer, ByVal productIds() As Integer, ByVal nproductIds As Integer, ByRef dateOfBirth As Date, ByVal weight As Integer, ByVal breastfeeding As breastfeeding, ByVal weeksOfAmenorrhoea As Integer, ByVal creatinClearance As Integer, ByVal gender As gender) As Integer
    ''' <summary>
    ''' Reads from a ProductContraIndicationEppList instance and returns another Integer handle, not
    ''' a count. The ContraIndicationEPPCoupleList getCount and getItem declarations further down
    ''' take a handle of this kind as their list argument.
    ''' </summary>
    Private Declare Function ProductContraIndicationEppList_getContraIndicationEPPCoupleList_XXX Lib "vidalapi.dll" Alias "ProductContraIndicationEppList_getContraIndicationEPPCoupleList" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Takes the same instance handle as the getter above, so both results come from one
    ''' ProductContraIndicationEppList. Neither getter needs the API handle, because the instance
    ''' already came out of a Service call.
    ''' </summary>
    Private Declare Function ProductContraIndicationEppList_getMessages_XXX Lib "vidalapi.dll" Alias "ProductContraIndicationEppList_getMessages" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Releasing is the last step for an instance, so run every getter that needs it first. The
    ''' handle goes in ByVal, which means the caller's Integer keeps its old number afterwards.
    ''' Reset the variable to 0 if it may be read again.
    ''' </summary>
    Private Declare Sub ProductContraIndicationEppList_release_XXX Lib "vidalapi.dll" Alias "ProductContraIndicationEppList_release" (ByVal instance As Integer)
    ''' <summary>
    ''' Each list type uses the same trio: getCount for the number of entries, getItem for an entry
    ''' by index, and a type-specific release. An index is only meaningful below the count that the
    ''' same list returned.
    ''' </summary>
    Private Declare Function ProductContraIndicationEppListList_getItem_XXX Lib "vidalapi.dll" Alias "ProductContraIndicationEppListList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    ''' <summary>
    ''' Takes only the list handle. Read the count once into a local before looping over getItem
    ''' rather than calling it on every pass, since each call crosses into native code.
    ''' </summary>
    Private Declare Function ProductContraIndicationEppListList_getCount_XXX Lib "vidalapi.dll" Alias "ProductContraIndicationEppListList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees the whole list of lists. Read each entry obtained through getItem, and anything
    ''' reached from that entry, before this call, because the entries were handed out by this list.
    ''' </summary>
    Private Declare Sub ProductContraIndicationEppListList_release_XXX Lib "vidalapi.dll" Alias "ProductContraIndicationEppListList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Returns the contra-indication half of one EPP couple as an Integer instance handle.
    ''' ContraIndication_getName takes this kind of handle to reach the name pointer.
    ''' </summary>
    Private Declare Function ContraIndicationEPPCouple_getContraIndication_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCouple_getContraIndication" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Unlike the getters beside it, which return Integer handles, this returns an Epp value
    ''' directly. The return is marshaled according to how the Epp type is declared, so that type
    ''' must match what the export actually returns.
    ''' </summary>
    Private Declare Function ContraIndicationEPPCouple_getEpp_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCouple_getEpp" (ByVal instance As Integer) As Epp
    ''' <summary>
    ''' Returns the product of the couple as an Integer instance handle, the same kind
    ''' ProductList_getItem yields, so the Product_ getters can be called on it.
    ''' </summary>
    Private Declare Function ContraIndicationEPPCouple_getProduct_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCouple_getProduct" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' The alias points at the same native export as the next declaration,
    ''' ContraIndicationEPPCouple_getType. Both names therefore return the same ContraIndicationType
    ''' for a given couple.
    ''' </summary>
    Private Declare Function ContraIndicationEPPCouple_getstructure_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCouple_getType" (ByVal instance As Integer) As ContraIndicationType
    ''' <summary>
    ''' Together with getContraIndication, getEpp and getProduct, this reads every part of one
    ''' couple from the same instance handle. None of these couple getters takes the API handle.
    ''' </summary>
    Private Declare Function ContraIndicationEPPCouple_getType_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCouple_getType" (ByVal instance As Integer) As ContraIndicationType
    ''' <summary>
    ''' Frees one couple. Every couple getter above reads from the handle this call frees, so all of
    ''' them must run before it.
    ''' </summary>
    Private Declare Sub ContraIndicationEPPCouple_release_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCouple_release" (ByVal instance As Integer)
    ''' <summary>
    ''' Returns an Integer couple handle for the given position. That handle is the instance
    ''' argument of the ContraIndicationEPPCouple getters above.
    ''' </summary>
    Private Declare Function ContraIndicationEPPCoupleList_getItem_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCoupleList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    ''' <summary>
    ''' Returns how many couples the list holds. When it returns 0, no index lies below the count,
    ''' so getItem must not be called at all.
    ''' </summary>
    Private Declare Function ContraIndicationEPPCoupleList_getCount_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCoupleList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Returns the group's id as an Integer, the same type ProductService_searchByCommonNameGroupId
    ''' takes as commonNameGroupId. A group found by product or pack can therefore lead on to a
    ''' product search.
    ''' </summary>
    Private Declare Function CommonNameGroup_getId_XXX Lib "vidalapi.dll" Alias "CommonNameGroup_getId" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Frees a single common name group instance. Read getId and getName first, and copy the name
    ''' text out with CopyString before this call.
    ''' </summary>
    Private Declare Sub CommonNameGroup_release_XXX Lib "vidalapi.dll" Alias "CommonNameGroup_release" (ByVal instance As Integer)
    ''' <summary>
    ''' List counterpart of CommonNameGroup_release above, so pass it list handles only.
    ''' </summary>
    Private Declare Sub CommonNameGroupList_release_XXX Lib "vidalapi.dll" Alias "CommonNameGroupList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Frees the EPP couple list whose count and items come from
    ''' ContraIndicationEPPCoupleList_getCount and getItem. Any couple handle read from it must be
    ''' used before this call.
    ''' </summary>
    Private Declare Sub ContraIndicationEPPCoupleList_release_XXX Lib "vidalapi.dll" Alias "ContraIndicationEPPCoupleList_release" (ByVal list As Integer)
    ''' <summary>
    ''' A Boolean return in a Declare is marshaled as a 4-byte Win32 BOOL, so any nonzero native
    ''' value reads as True. The same holds for every Boolean getter in this module.
    ''' </summary>
    Private Declare Function PrescriptionMode_isDeliveryRestrictedToHospital_XXX Lib "vidalapi.dll" _
         Alias "PrescriptionMode_isDeliveryRestrictedToHospital" _
         (ByVal instance As Integer) As Boolean
    ''' <summary>
    ''' Takes the API handle from VidalAPI_init first, as every Service declaration here does, then
    ''' the search key. It returns an Integer handle rather than the data itself, and the data is
    ''' reached through the getters of the matching type.
    ''' </summary>
    Private Declare Function MoleculeService_searchById_XXX Lib "vidalapi.dll" Alias "MoleculeService_searchById" (ByVal vapi As Integer, ByVal moleculeId As Integer) As Integer
    ''' <summary>
    ''' Reads from a company instance, such as one taken from CompanyList_getItem or
    ''' CompanyCompanyTypeCouple_getCompany. The Integer it returns is read the way described for
    ''' Company_getName below.
    ''' </summary>
    Private Declare Function Company_getAddress_XXX Lib "vidalapi.dll" Alias "Company_getAddress" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the company's Integer id. This is the type that CompanyService_searchById,
    ''' ProductService_searchByCompanyId and PackService_searchByCompanyId take as companyId.
    ''' </summary>
    Private Declare Function Company_getId_XXX Lib "vidalapi.dll" Alias "Company_getId" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Name, address, code and comment getters return a native string pointer held in an Integer,
    ''' not the text itself. The text is read with StringLength and CopyString, declared further
    ''' down, using the same pointer.
    ''' </summary>
    Private Declare Function Company_getName_XXX Lib "vidalapi.dll" Alias "Company_getName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Frees one company instance. Run the name, address and id getters, and CopyString on the
    ''' pointers they return, before this call.
    ''' </summary>
    Private Declare Sub Company_release_XXX Lib "vidalapi.dll" Alias "Company_release" (ByVal instance As Integer)
    ''' <summary>
    ''' Returns an Integer company instance handle for a position below CompanyList_getCount on the
    ''' same list. The Company_ getters take this handle as their instance.
    ''' </summary>
    Private Declare Function CompanyList_getItem_XXX Lib "vidalapi.dll" Alias "CompanyList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function CompanyList_getCount_XXX Lib "vidalapi.dll" Alias "CompanyList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a company list. Read every item taken from it through CompanyList_getItem first.
    ''' </summary>
    Private Declare Sub CompanyList_release_XXX Lib "vidalapi.dll" Alias "CompanyList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Product_release takes a single product handle. A handle taken from a ProductList has its own
    ''' list release in ProductList_release.
    ''' </summary>
    Private Declare Sub Product_release_XXX Lib "vidalapi.dll" Alias "Product_release" (ByVal instance As Integer)

    '=====================================================================================================================

    Private Declare Function ProductList_getItem_XXX Lib "vidalapi.dll" Alias "ProductList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    ''' <summary>
    ''' Takes only the list handle. An empty product list reports 0, and then no getItem call is
    ''' valid.
    ''' </summary>
    Private Declare Function ProductList_getCount_XXX Lib "vidalapi.dll" Alias "ProductList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees the list passed in. Any product handle read through ProductList_getItem came from this
    ''' list, so use it before this call.
    ''' </summary>
    Private Declare Sub ProductList_release_XXX Lib "vidalapi.dll" Alias "ProductList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Getters declared with an enum return type are marshaled as the enum's underlying integer
    ''' type. A value the enum does not name still comes through as a number, without any error.
    ''' </summary>
    Private Declare Function Product_getAmmType_XXX Lib "vidalapi.dll" Alias "Product_getAmmType" (ByVal instance As Integer) As Ammtype
    Private Declare Function Product_getCis_XXX Lib "vidalapi.dll" Alias "Product_getCis" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the product's common name group id. Its type matches the commonNameGroupId parameter
    ''' of ProductService_searchByCommonNameGroupId, so the value can go straight into that search.
    ''' </summary>
    Private Declare Function Product_getCommonNameGroupId_XXX Lib "vidalapi.dll" Alias "Product_getCommonNameGroupId" (ByVal instance As Integer) As Integer
    Private Declare Function Product_getDrugInSport_XXX Lib "vidalapi.dll" Alias "Product_getDrugInSport" (ByVal instance As Integer) As Boolean
    ''' <summary>
    ''' Returns a plain Integer, not an enum, so no named values come with it.
    ''' </summary>
    Private Declare Function Product_getFlavor_XXX Lib "vidalapi.dll" Alias "Product_getFlavor" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Uses the same GenericType enum as Pack_getGenericType, so a product's value and a pack's
    ''' value can be compared directly.
    ''' </summary>
    Private Declare Function Product_getGenericType_XXX Lib "vidalapi.dll" Alias "Product_getGenericType" (ByVal instance As Integer) As GenericType
    ''' <summary>
    ''' Returns the product id. ProductService_searchById takes it, and so do the product-keyed
    ''' searches here, such as PackService_searchByProductId, AtcService_searchByProductId,
    ''' IndicationService_searchByProductId and the interaction searches.
    ''' </summary>
    Private Declare Function Product_getId_XXX Lib "vidalapi.dll" Alias "Product_getId" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the ListType enum, while Product_getListValue on the next line returns a separate
    ''' plain Integer from the same instance. Pack_getList and Pack_getListValue give the same pair
    ''' for a pack.
    ''' </summary>
    Private Declare Function Product_getList_XXX Lib "vidalapi.dll" Alias "Product_getList" (ByVal instance As Integer) As ListType
    Private Declare Function Product_getListValue_XXX Lib "vidalapi.dll" Alias "Product_getListValue" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Same MarketStatus enum as Pack_getMarketStatus, so a product and one of its packs can be
    ''' compared on this value.
    ''' </summary>
    Private Declare Function Product_getMarketStatus_XXX Lib "vidalapi.dll" Alias "Product_getMarketStatus" (ByVal instance As Integer) As MarketStatus
    ''' <summary>
    ''' Single is a 4-byte IEEE float. A price such as 12.35 may come back as 12.3499994, so round
    ''' before displaying or comparing.
    ''' </summary>
    Private Declare Function Product_getMaxUcdRangePrice_XXX Lib "vidalapi.dll" Alias "Product_getMaxUcdRangePrice" (ByVal instance As Integer) As Single
    Private Declare Function Product_getMidwife_XXX Lib "vidalapi.dll" Alias "Product_getMidwife" (ByVal instance As Integer) As Boolean
    ''' <summary>
    ''' With Product_getMaxUcdRangePrice above, this gives the two ends of a range as Single values.
    ''' Compare against them with a small tolerance. For example, a stored 9.95 reads back as about
    ''' 9.9499998, so a price typed as the Double 9.95 tests as above the maximum, 9.95 &gt;
    ''' 9.9499998, when it should sit at the edge.
    ''' </summary>
    Private Declare Function Product_getMinUcdRangePrice_XXX Lib "vidalapi.dll" Alias "Product_getMinUcdRangePrice" (ByVal instance As Integer) As Single
    ''' <summary>
    ''' Reading a name takes four calls in order: p = Product_getName_XXX(h), then n =
    ''' StringLength(p), then s = Space(n), then CopyString(s, p). Do all four before the product
    ''' handle h is released.
    ''' </summary>
    Private Declare Function Product_getName_XXX Lib "vidalapi.dll" Alias "Product_getName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns an Integer here, while Composition_getPerVolume returns a Single. A per-volume
    ''' figure read from a product and one read from a composition therefore do not share a type.
    ''' </summary>
    Private Declare Function Product_getPerVolume_XXX Lib "vidalapi.dll" Alias "Product_getPerVolume" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Unit for Product_getPerVolume, read as a separate plain Integer from the same instance.
    ''' </summary>
    Private Declare Function Product_getPerVolumeUnit_XXX Lib "vidalapi.dll" Alias "Product_getPerVolumeUnit" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' The RefundRate enum here and the Integer from Product_getRefundingRateValue below are two
    ''' separate reads from the same instance. Pack_getRefundingRate and Pack_getRefundingRateValue
    ''' give the same pair for a pack.
    ''' </summary>
    Private Declare Function Product_getRefundingRate_XXX Lib "vidalapi.dll" Alias "Product_getRefundingRate" (ByVal instance As Integer) As RefundRate
    Private Declare Function Product_getRefundingRateValue_XXX Lib "vidalapi.dll" Alias "Product_getRefundingRateValue" (ByVal instance As Integer) As Integer
    Private Declare Function Product_getSafetyAlert_XXX Lib "vidalapi.dll" Alias "Product_getSafetyAlert" (ByVal instance As Integer) As Boolean
    ''' <summary>
    ''' ProductType is also the return type of Pack_getType and the element type of the types filter
    ''' in ProductService_searchByNameWithTypes. A value read here can go straight into that filter
    ''' array.
    ''' </summary>
    Private Declare Function Product_getType_XXX Lib "vidalapi.dll" Alias "Product_getType" (ByVal instance As Integer) As ProductType
    Private Declare Function Product_getVigilance_XXX Lib "vidalapi.dll" Alias "Product_getVigilance" (ByVal instance As Integer) As Vigilance
    Private Declare Function Product_isExceptional_XXX Lib "vidalapi.dll" Alias "Product_isExceptional" (ByVal instance As Integer) As Boolean
    ''' <summary>
    ''' Takes the API handle and a product id, and returns an Integer handle for the CommonNameGroup
    ''' getters or list calls to read.
    ''' </summary>
    Private Declare Function CommonNameGroupService_searchByProductId_XXX Lib "vidalapi.dll" Alias "CommonNameGroupService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' Declare marshals cis as a pointer to a null-terminated ANSI copy of the String. Passing
    ''' Nothing sends a null pointer instead. The same holds for every String search key in this
    ''' module, such as the name and code searches.
    ''' </summary>
    Private Declare Function ProductService_searchByCis_XXX Lib "vidalapi.dll" Alias "ProductService_searchByCis" (ByVal vapi As Integer, ByVal cis As String) As Integer
    Private Declare Function CompanyService_searchById_XXX Lib "vidalapi.dll" Alias "CompanyService_searchById" (ByVal vapi As Integer, ByVal companyId As Integer) As Integer
    ''' <summary>
    ''' Characters outside the system ANSI code page cannot reach the native side through this
    ''' String parameter, so a company name containing them may not match.
    ''' </summary>
    Private Declare Function CompanyService_searchByName_XXX Lib "vidalapi.dll" Alias "CompanyService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    ''' <summary>
    ''' Returns an Integer prescription mode handle for one product id.
    ''' PrescriptionMode_isDeliveryRestrictedToHospital takes that handle as its instance.
    ''' </summary>
    Private Declare Function ProductService_getPrescriptionMode_XXX Lib "vidalapi.dll" Alias "ProductService_getPrescriptionMode" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' Takes the same product id that Product_getId and Pack_getProductId return.
    ''' </summary>
    Private Declare Function CompanyService_searchByProductId_XXX Lib "vidalapi.dll" Alias "CompanyService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' Returns the DocumentType enum, the same type used for the filter array of
    ''' DocumentService_getDocumentsByDocumentTypesForProductId, so a type read here can be put into
    ''' that array.
    ''' </summary>
    Private Declare Function Document_getType_XXX Lib "vidalapi.dll" Alias "Document_getType" (ByVal instance As Integer) As DocumentType
    Private Declare Function Document_getURL_XXX Lib "vidalapi.dll" Alias "Document_getURL" (ByVal instance As Integer) As Integer
    Private Declare Function Document_getUrlAsString_XXX Lib "vidalapi.dll" Alias "Document_getUrlAsString" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Takes only the API handle and a product id, with no type filter, unlike the declaration that
    ''' follows.
    ''' </summary>
    Private Declare Function DocumentService_getAllDocumentForProductId_XXX Lib "vidalapi.dll" Alias "DocumentService_getAllDocumentForProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' ndocumentTypeList gives the number of document types in documentTypeList. The pair must
    ''' describe the same set.
    ''' </summary>
    Private Declare Function DocumentService_getDocumentsByDocumentTypesForProductId_XXX Lib "vidalapi.dll" Alias "DocumentService_getDocumentsByDocumentTypesForProductId" (ByVal vapi As Integer, ByVal documentTypeList() As DocumentType, ByVal ndocumentTypeList As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' Returns a document instance handle, the argument that Document_getType, Document_getURL and
    ''' Document_getUrlAsString take.
    ''' </summary>
    Private Declare Function DocumentList_getItem_XXX Lib "vidalapi.dll" Alias "DocumentList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function DocumentList_getCount_XXX Lib "vidalapi.dll" Alias "DocumentList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a document list. Read each document through the Document_ getters before this call.
    ''' </summary>
    Private Declare Sub DocumentList_release_XXX Lib "vidalapi.dll" Alias "DocumentList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Searches by the Integer that Company_getId returns.
    ''' </summary>
    Private Declare Function ProductService_searchByCompanyId_XXX Lib "vidalapi.dll" Alias "ProductService_searchByCompanyId" (ByVal vapi As Integer, ByVal companyId As Integer) As Integer
    ''' <summary>
    ''' Takes a single product id with none of the patient arguments of
    ''' ContraIndicationService_searchByProductsIdsAndEpp, which works on an array of ids.
    ''' </summary>
    Private Declare Function ContraIndicationService_searchByProductId_XXX Lib "vidalapi.dll" Alias "ContraIndicationService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' Takes a common name group id, the Integer that CommonNameGroup_getId and
    ''' Product_getCommonNameGroupId return.
    ''' </summary>
    Private Declare Function ProductService_searchByCommonNameGroupId_XXX Lib "vidalapi.dll" Alias "ProductService_searchByCommonNameGroupId" (ByVal vapi As Integer, ByVal commonNameGroupId As Integer) As Integer
    ''' <summary>
    ''' Frees one contra-indication and product couple. Read getContraIndication and getType from it
    ''' first.
    ''' </summary>
    Private Declare Sub ContraIndicationProductCouple_release_XXX Lib "vidalapi.dll" Alias "ContraIndicationProductCouple_release" (ByVal instance As Integer)
    ''' <summary>
    ''' Frees the couple list whose items come from ContraIndicationProductCoupleList_getItem.
    ''' </summary>
    Private Declare Sub ContraIndicationProductCoupleList_release_XXX Lib "vidalapi.dll" Alias "ContraIndicationProductCoupleList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Takes a generic group id, the Integer that GenericGroup_getId returns.
    ''' </summary>
    Private Declare Function ProductService_searchByGenericGroupId_XXX Lib "vidalapi.dll" Alias "ProductService_searchByGenericGroupId" (ByVal vapi As Integer, ByVal genericGroupId As Integer) As Integer
    ''' <summary>
    ''' Takes a pack id, the Integer that Pack_getId returns. CompanyService_searchByPackId takes
    ''' the same kind of id.
    ''' </summary>
    Private Declare Function CommonNameGroupService_searchByPackId_XXX Lib "vidalapi.dll" Alias "CommonNameGroupService_searchByPackId" (ByVal vapi As Integer, ByVal packId As Integer) As Integer
    ''' <summary>
    ''' Returns the contra-indication half of a product couple as an Integer instance handle, which
    ''' ContraIndication_getName then reads.
    ''' </summary>
    Private Declare Function ContraIndicationProductCouple_getContraIndication_XXX Lib "vidalapi.dll" Alias "ContraIndicationProductCouple_getContraIndication" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns a name pointer for a contra-indication instance, whether that instance came from an
    ''' EPP couple, a product couple or a type couple.
    ''' </summary>
    Private Declare Function ContraIndication_getName_XXX Lib "vidalapi.dll" Alias "ContraIndication_getName" (ByVal instance As Integer) As Integer
    Private Declare Function ContraIndicationProductCoupleList_getItem_XXX Lib "vidalapi.dll" Alias "ContraIndicationProductCoupleList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function ContraIndicationProductCoupleList_getCount_XXX Lib "vidalapi.dll" Alias "ContraIndicationProductCoupleList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' nproductIds gives the number of entries in productIds. severity is passed to the native
    ''' search as an InteractionSeverityType value.
    ''' </summary>
    Private Declare Function InteractionService_getInteractionCouplesForOneProductId_XXX Lib "vidalapi.dll" Alias "InteractionService_getInteractionCouplesForOneProductId" (ByVal vapi As Integer, ByVal productId As Integer, ByVal productIds() As Integer, ByVal nproductIds As Integer, ByVal severity As InteractionSeverityType) As Integer
    Private Declare Function CommonNameGroup_getName_XXX Lib "vidalapi.dll" Alias "CommonNameGroup_getName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the precaution text pointer of one interaction couple. This text and the risk
    ''' comment are read separately, and each needs its own StringLength and CopyString pair.
    ''' </summary>
    Private Declare Function InteractionCouple_getPrecautionComment_XXX Lib "vidalapi.dll" Alias "InteractionCouple_getPrecautionComment" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns one side of the interaction as an Integer product handle.
    ''' InteractionCouple_getProductB returns the other side, and both are read from the same couple
    ''' instance.
    ''' </summary>
    Private Declare Function InteractionCouple_getProductA_XXX Lib "vidalapi.dll" Alias "InteractionCouple_getProductA" (ByVal instance As Integer) As Integer
    Private Declare Function InteractionCouple_getProductB_XXX Lib "vidalapi.dll" Alias "InteractionCouple_getProductB" (ByVal instance As Integer) As Integer
    Private Declare Function InteractionCouple_getRiskComment_XXX Lib "vidalapi.dll" Alias "InteractionCouple_getRiskComment" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the same InteractionSeverityType enum that the interaction searches take as their
    ''' severity argument, so a couple's severity can be compared with the value searched for.
    ''' </summary>
    Private Declare Function InteractionCouple_getSeverity_XXX Lib "vidalapi.dll" Alias "InteractionCouple_getSeverity" (ByVal instance As Integer) As InteractionSeverityType
    ''' <summary>
    ''' Frees one interaction couple. Read both products, both comments and the severity first.
    ''' </summary>
    Private Declare Sub InteractionCouple_release_XXX Lib "vidalapi.dll" Alias "InteractionCouple_release" (ByVal instance As Integer)
    Private Declare Function InteractionCoupleList_getItem_XXX Lib "vidalapi.dll" Alias "InteractionCoupleList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function InteractionCoupleList_getCount_XXX Lib "vidalapi.dll" Alias "InteractionCoupleList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees an interaction couple list after every couple taken from it has been read.
    ''' </summary>
    Private Declare Sub InteractionCoupleList_release_XXX Lib "vidalapi.dll" Alias "InteractionCoupleList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Reads the couple list from an interaction result.
    ''' InteractionResult_getUnkownProductInteractionList reads a second Integer from the same
    ''' instance.
    ''' </summary>
    Private Declare Function InteractionResult_getInteractionCoupleList_XXX Lib "vidalapi.dll" Alias "InteractionResult_getInteractionCoupleList" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' The alias spelling "Unkown" must match the name the DLL exports. If it is changed, the entry
    ''' point is not found and an EntryPointNotFoundException is raised the first time this
    ''' declaration is called.
    ''' </summary>
    Private Declare Function InteractionResult_getUnkownProductInteractionList_XXX Lib "vidalapi.dll" Alias "InteractionResult_getUnkownProductInteractionList" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Frees one interaction result. Walk both lists obtained from it first.
    ''' </summary>
    Private Declare Sub InteractionResult_release_XXX Lib "vidalapi.dll" Alias "InteractionResult_release" (ByVal instance As Integer)
    Private Declare Function InteractionResultList_getItem_XXX Lib "vidalapi.dll" Alias "InteractionResultList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function InteractionResultList_getCount_XXX Lib "vidalapi.dll" Alias "InteractionResultList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees the list of interaction results. The results taken from it through getItem must be
    ''' read before this call.
    ''' </summary>
    Private Declare Sub InteractionResultList_release_XXX Lib "vidalapi.dll" Alias "InteractionResultList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Same argument layout as InteractionService_getInteractionCouplesForOneProductId above: one
    ''' product id, a list of other ids with their count, and a severity.
    ''' </summary>
    Private Declare Function InteractionService_searchInteractionCouplesForProductId_XXX Lib "vidalapi.dll" Alias "InteractionService_searchInteractionCouplesForProductId" (ByVal vapi As Integer, ByVal productId As Integer, ByVal productIds() As Integer, ByVal nproductIds As Integer, ByVal severity As InteractionSeverityType) As Integer
    ''' <summary>
    ''' Returns the drug interaction classes for one product id as an Integer handle.
    ''' </summary>
    Private Declare Function DrugInteractionClassService_searchByProductId_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    Private Declare Function DrugInteractionClass_getName_XXX Lib "vidalapi.dll" Alias "DrugInteractionClass_getName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the class id, the drugInteractionClassId that
    ''' DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId takes.
    ''' </summary>
    Private Declare Function DrugInteractionClass_getId_XXX Lib "vidalapi.dll" Alias "DrugInteractionClass_getId" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Takes a class id rather than a product id. A product-based lookup therefore goes through
    ''' DrugInteractionClassService_searchByProductId and DrugInteractionClass_getId first.
    ''' </summary>
    Private Declare Function DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassService_searchAllInteractingClassesWithDrugInteractionClassId" (ByVal vapi As Integer, ByVal drugInteractionClassId As Integer) As Integer
    ''' <summary>
    ''' name goes in as an ANSI String copy, and a null pointer is sent if it is Nothing.
    ''' </summary>
    Private Declare Function AtcService_searchByName_XXX Lib "vidalapi.dll" Alias "AtcService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    Private Declare Sub DrugInteractionClass_release_XXX Lib "vidalapi.dll" Alias "DrugInteractionClass_release" (ByVal instance As Integer)
    Private Declare Function DrugInteractionClassList_getItem_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function DrugInteractionClassList_getCount_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a drug interaction class list after its items have been read.
    ''' </summary>
    Private Declare Sub DrugInteractionClassList_release_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Returns the indication id, the Integer that ProductService_searchByIndicationId takes.
    ''' </summary>
    Private Declare Function Indication_getId_XXX Lib "vidalapi.dll" Alias "Indication_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Indication_getName_XXX Lib "vidalapi.dll" Alias "Indication_getName" (ByVal instance As Integer) As Integer
    Private Declare Sub Indication_release_XXX Lib "vidalapi.dll" Alias "Indication_release" (ByVal instance As Integer)
    Private Declare Function IndicationList_getItem_XXX Lib "vidalapi.dll" Alias "IndicationList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function IndicationList_getCount_XXX Lib "vidalapi.dll" Alias "IndicationList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees an indication list after every indication taken from it has been read.
    ''' </summary>
    Private Declare Sub IndicationList_release_XXX Lib "vidalapi.dll" Alias "IndicationList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Returns the class half of a severity couple as an Integer instance handle, which
    ''' DrugInteractionClass_getName and DrugInteractionClass_getId read.
    ''' </summary>
    Private Declare Function DrugInteractionClassSeverityCouple_getDrugInteractionClass_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCouple_getDrugInteractionClass" (ByVal instance As Integer) As Integer
    Private Declare Function DrugInteractionClassSeverityCouple_getPrecautionComment_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCouple_getPrecautionComment" (ByVal instance As Integer) As Integer
    Private Declare Function DrugInteractionClassSeverityCouple_getRiskComment_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCouple_getRiskComment" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Uses the same InteractionSeverityType as InteractionCouple_getSeverity, so class-level and
    ''' product-level severities share one set of values.
    ''' </summary>
    Private Declare Function DrugInteractionClassSeverityCouple_getSeverity_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCouple_getSeverity" (ByVal instance As Integer) As InteractionSeverityType
    ''' <summary>
    ''' Frees one severity couple. Read its class, both comments and its severity first.
    ''' </summary>
    Private Declare Sub DrugInteractionClassSeverityCouple_release_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCouple_release" (ByVal instance As Integer)
    Private Declare Function DrugInteractionClassSeverityCoupleList_getItem_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCoupleList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function DrugInteractionClassSeverityCoupleList_getCount_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCoupleList_getCount" (ByVal list As Integer) As Integer
    Private Declare Sub DrugInteractionClassSeverityCoupleList_release_XXX Lib "vidalapi.dll" Alias "DrugInteractionClassSeverityCoupleList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Pack handles follow the same pattern as products. Pack_release frees a single pack, and
    ''' PackList_release frees a list.
    ''' </summary>
    Private Declare Sub Pack_release_XXX Lib "vidalapi.dll" Alias "Pack_release" (ByVal instance As Integer)
    ''' <summary>
    ''' Returns a pack instance handle, the argument every Pack_ getter below takes.
    ''' </summary>
    Private Declare Function PackList_getItem_XXX Lib "vidalapi.dll" Alias "PackList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function PackList_getCount_XXX Lib "vidalapi.dll" Alias "PackList_getCount" (ByVal list As Integer) As Integer
    Private Declare Sub PackList_release_XXX Lib "vidalapi.dll" Alias "PackList_release" (ByVal list As Integer)
    ''' <summary>
    ''' The ActCode enum here and Pack_getActCodeValue below are two separate reads from the same
    ''' pack instance, one typed and one a plain Integer.
    ''' </summary>
    Private Declare Function Pack_getActCode_XXX Lib "vidalapi.dll" Alias "Pack_getActCode" (ByVal instance As Integer) As ActCode
    Private Declare Function Pack_getActCodeValue_XXX Lib "vidalapi.dll" Alias "Pack_getActCodeValue" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getCip13_XXX Lib "vidalapi.dll" Alias "Pack_getCip13" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getCip_XXX Lib "vidalapi.dll" Alias "Pack_getCip" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getCis_XXX Lib "vidalapi.dll" Alias "Pack_getCis" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' The alias spells the export Pack_getCommunityAgrement. As with every alias here, that text
    ''' must match the DLL's export name exactly.
    ''' </summary>
    Private Declare Function Pack_getCommunityAgrement_XXX Lib "vidalapi.dll" Alias "Pack_getCommunityAgrement" (ByVal instance As Integer) As Boolean
    Private Declare Function Pack_getDispensationPlace_XXX Lib "vidalapi.dll" Alias "Pack_getDispensationPlace" (ByVal instance As Integer) As DispensationPlace
    ''' <summary>
    ''' Returns the dose as an Integer, with its unit read separately through Pack_getDoseUnit,
    ''' while Pack_getPricePerDose returns a Single.
    ''' </summary>
    Private Declare Function Pack_getDose_XXX Lib "vidalapi.dll" Alias "Pack_getDose" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getDoseUnit_XXX Lib "vidalapi.dll" Alias "Pack_getDoseUnit" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getEan_XXX Lib "vidalapi.dll" Alias "Pack_getEan" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Same GenericType as Product_getGenericType.
    ''' </summary>
    Private Declare Function Pack_getGenericType_XXX Lib "vidalapi.dll" Alias "Pack_getGenericType" (ByVal instance As Integer) As GenericType
    ''' <summary>
    ''' Returns the pack id, the packId that CommonNameGroupService_searchByPackId and
    ''' CompanyService_searchByPackId take.
    ''' </summary>
    Private Declare Function Pack_getId_XXX Lib "vidalapi.dll" Alias "Pack_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getList_XXX Lib "vidalapi.dll" Alias "Pack_getList" (ByVal instance As Integer) As ListType
    Private Declare Function Pack_getListValue_XXX Lib "vidalapi.dll" Alias "Pack_getListValue" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' This is one of several Single prices read from a pack, alongside pharmacist, public,
    ''' per-dose, refunding base and UCD. Each is a separate native call on the same instance and
    ''' carries float rounding, so a total built from several should be rounded once at the end.
    ''' </summary>
    Private Declare Function Pack_getManufacturerPrice_XXX Lib "vidalapi.dll" Alias "Pack_getManufacturerPrice" (ByVal instance As Integer) As Single
    ''' <summary>
    ''' Same MarketStatus as Product_getMarketStatus.
    ''' </summary>
    Private Declare Function Pack_getMarketStatus_XXX Lib "vidalapi.dll" Alias "Pack_getMarketStatus" (ByVal instance As Integer) As MarketStatus
    Private Declare Function Pack_getMaxPrescriptionDuration_XXX Lib "vidalapi.dll" Alias "Pack_getMaxPrescriptionDuration" (ByVal instance As Integer) As PrescriptionDuration
    ''' <summary>
    ''' Returns the pack name pointer. Pack_getPrescriptionName and Pack_getShortName return further
    ''' pointers from the same instance, and each is copied out separately.
    ''' </summary>
    Private Declare Function Pack_getName_XXX Lib "vidalapi.dll" Alias "Pack_getName" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getPrescriptionName_XXX Lib "vidalapi.dll" Alias "Pack_getPrescriptionName" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getPharmacistPrice_XXX Lib "vidalapi.dll" Alias "Pack_getPharmacistPrice" (ByVal instance As Integer) As Single
    Private Declare Function Pack_getPricePerDose_XXX Lib "vidalapi.dll" Alias "Pack_getPricePerDose" (ByVal instance As Integer) As Single
    ''' <summary>
    ''' Returns the id of the pack's product, which ProductService_searchById takes to reach the
    ''' product itself.
    ''' </summary>
    Private Declare Function Pack_getProductId_XXX Lib "vidalapi.dll" Alias "Pack_getProductId" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getPublicPrice_XXX Lib "vidalapi.dll" Alias "Pack_getPublicPrice" (ByVal instance As Integer) As Single
    ''' <summary>
    ''' Returns the refunding base as a Single. The refunding rate is read separately, either as the
    ''' RefundRate enum or as the plain Integer value.
    ''' </summary>
    Private Declare Function Pack_getRefundingBase_XXX Lib "vidalapi.dll" Alias "Pack_getRefundingBase" (ByVal instance As Integer) As Single
    Private Declare Function Pack_getRefundingRate_XXX Lib "vidalapi.dll" Alias "Pack_getRefundingRate" (ByVal instance As Integer) As RefundRate
    Private Declare Function Pack_getRefundingRateValue_XXX Lib "vidalapi.dll" Alias "Pack_getRefundingRateValue" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getSafetyAlert_XXX Lib "vidalapi.dll" Alias "Pack_getSafetyAlert" (ByVal instance As Integer) As Boolean
    Private Declare Function Pack_getShortName_XXX Lib "vidalapi.dll" Alias "Pack_getShortName" (ByVal instance As Integer) As Integer
    Private Declare Function Pack_getTfr_XXX Lib "vidalapi.dll" Alias "Pack_getTfr" (ByVal instance As Integer) As Boolean
    ''' <summary>
    ''' Same ProductType enum as Product_getType, so packs can be filtered with the same values as
    ''' products.
    ''' </summary>
    Private Declare Function Pack_getType_XXX Lib "vidalapi.dll" Alias "Pack_getType" (ByVal instance As Integer) As ProductType
    Private Declare Function Pack_getUcdPrice_XXX Lib "vidalapi.dll" Alias "Pack_getUcdPrice" (ByVal instance As Integer) As Single
    ''' <summary>
    ''' Returns the VatRate enum. Pack_getVatRateValue below returns a Single, while the other
    ''' ...Value getters, getRefundingRateValue, getActCodeValue and getListValue, return an
    ''' Integer.
    ''' </summary>
    Private Declare Function Pack_getVatRate_XXX Lib "vidalapi.dll" Alias "Pack_getVatRate" (ByVal instance As Integer) As VatRate
    Private Declare Function Pack_getVatRateValue_XXX Lib "vidalapi.dll" Alias "Pack_getVatRateValue" (ByVal instance As Integer) As Single
    Private Declare Function Pack_isNarcoticPrescription_XXX Lib "vidalapi.dll" Alias "Pack_isNarcoticPrescription" (ByVal instance As Integer) As Boolean
    Private Declare Function Atc_getCode_XXX Lib "vidalapi.dll" Alias "Atc_getCode" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the Atc id, the atcId that ProductService_searchByAtcId and AtcService_searchById
    ''' take.
    ''' </summary>
    Private Declare Function Atc_getId_XXX Lib "vidalapi.dll" Alias "Atc_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Atc_getName_XXX Lib "vidalapi.dll" Alias "Atc_getName" (ByVal instance As Integer) As Integer
    Private Declare Sub Atc_release_XXX Lib "vidalapi.dll" Alias "Atc_release" (ByVal instance As Integer)
    Private Declare Function AtcList_getItem_XXX Lib "vidalapi.dll" Alias "AtcList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function AtcList_getCount_XXX Lib "vidalapi.dll" Alias "AtcList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees an Atc list after its items have been read through AtcList_getItem.
    ''' </summary>
    Private Declare Sub AtcList_release_XXX Lib "vidalapi.dll" Alias "AtcList_release" (ByVal list As Integer)
    ''' <summary>
    ''' name is passed as an ANSI String, and the result is an Integer handle for the
    ''' IndicationGroup getters or list calls.
    ''' </summary>
    Private Declare Function IndicationGroupService_searchByName_XXX Lib "vidalapi.dll" Alias "IndicationGroupService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    ''' <summary>
    ''' Takes the Integer that IndicationGroup_getId returns.
    ''' </summary>
    Private Declare Function IndicationService_searchByIndicationGroupId_XXX Lib "vidalapi.dll" Alias "IndicationService_searchByIndicationGroupId" (ByVal vapi As Integer, ByVal indicationGroupId As Integer) As Integer
    ''' <summary>
    ''' Takes the Integer that Atc_getId returns.
    ''' </summary>
    Private Declare Function ProductService_searchByAtcId_XXX Lib "vidalapi.dll" Alias "ProductService_searchByAtcId" (ByVal vapi As Integer, ByVal atcId As Integer) As Integer
    ''' <summary>
    ''' The parameter has the same name as its enum type, substanceType. Inside this declaration the
    ''' name refers to the parameter.
    ''' </summary>
    Private Declare Function ProductService_searchByMoleculeIdAndType_XXX Lib "vidalapi.dll" Alias "ProductService_searchByMoleculeIdAndType" (ByVal vapi As Integer, ByVal moleculeId As Integer, ByVal substanceType As substanceType) As Integer
    ''' <summary>
    ''' Takes the Integer that Saumon_getId returns.
    ''' </summary>
    Private Declare Function ProductService_searchBySaumonId_XXX Lib "vidalapi.dll" Alias "ProductService_searchBySaumonId" (ByVal vapi As Integer, ByVal saumonId As Integer) As Integer
    ''' <summary>
    ''' Takes the Integer that Vidal_getId returns.
    ''' </summary>
    Private Declare Function ProductService_searchByVidalId_XXX Lib "vidalapi.dll" Alias "ProductService_searchByVidalId" (ByVal vapi As Integer, ByVal vidalId As Integer) As Integer
    ''' <summary>
    ''' Returns the contra-indication half of a type couple as an Integer instance handle.
    ''' </summary>
    Private Declare Function ContraIndicationTypeCouple_getContraIndication_XXX Lib "vidalapi.dll" Alias "ContraIndicationTypeCouple_getContraIndication" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the same ContraIndicationType enum as the EPP and product couple getType
    ''' declarations.
    ''' </summary>
    Private Declare Function ContraIndicationTypeCouple_getType_XXX Lib "vidalapi.dll" Alias "ContraIndicationTypeCouple_getType" (ByVal instance As Integer) As ContraIndicationType
    Private Declare Sub ContraIndicationTypeCouple_release_XXX Lib "vidalapi.dll" Alias "ContraIndicationTypeCouple_release" (ByVal instance As Integer)
    Private Declare Function ContraIndicationTypeCoupleList_getItem_XXX Lib "vidalapi.dll" Alias "ContraIndicationTypeCoupleList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function ContraIndicationTypeCoupleList_getCount_XXX Lib "vidalapi.dll" Alias "ContraIndicationTypeCoupleList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a type couple list after its couples have been read.
    ''' </summary>
    Private Declare Sub ContraIndicationTypeCoupleList_release_XXX Lib "vidalapi.dll" Alias "ContraIndicationTypeCoupleList_release" (ByVal list As Integer)
    Private Declare Function PackService_searchByName_XXX Lib "vidalapi.dll" Alias "PackService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    ''' <summary>
    ''' Takes the Integer from Product_getId or Pack_getProductId.
    ''' </summary>
    Private Declare Function ProductService_searchById_XXX Lib "vidalapi.dll" Alias "ProductService_searchById" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' cip goes in as an ANSI String copy, like the other String search keys.
    ''' </summary>
    Private Declare Function PackService_searchByCip_XXX Lib "vidalapi.dll" Alias "PackService_searchByCip" (ByVal vapi As Integer, ByVal cip As String) As Integer
    Private Declare Function ContraIndicationProductCouple_getType_XXX Lib "vidalapi.dll" Alias "ContraIndicationProductCouple_getType" (ByVal instance As Integer) As ContraIndicationType
    ''' <summary>
    ''' substanceType is passed by value as its enum's underlying integer. Composition_getType
    ''' returns the same enum, so a type read from a composition can be fed back into this filter.
    ''' </summary>
    Private Declare Function CompositionService_searchCompositionsByProductIdAndSubstanceType_XXX Lib "vidalapi.dll" Alias "CompositionService_searchCompositionsByProductIdAndSubstanceType" (ByVal vapi As Integer, ByVal productId As Integer, ByVal substanceType As substanceType) As Integer
    Private Declare Sub ItemCompositionsCouple_release_XXX Lib "vidalapi.dll" Alias "ItemCompositionsCouple_release" (ByVal instance As Integer)
    Private Declare Function ItemCompositionsCoupleList_getItem_XXX Lib "vidalapi.dll" Alias "ItemCompositionsCoupleList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function ItemCompositionsCoupleList_getCount_XXX Lib "vidalapi.dll" Alias "ItemCompositionsCoupleList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees the couple list after each ItemCompositionsCouple and its compositions have been read.
    ''' </summary>
    Private Declare Sub ItemCompositionsCoupleList_release_XXX Lib "vidalapi.dll" Alias "ItemCompositionsCoupleList_release" (ByVal list As Integer)
    Private Declare Function Composition_getId_XXX Lib "vidalapi.dll" Alias "Composition_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Composition_getMolecule_XXX Lib "vidalapi.dll" Alias "Composition_getMolecule" (ByVal instance As Integer) As Integer
    Private Declare Function Composition_getPerVolume_XXX Lib "vidalapi.dll" Alias "Composition_getPerVolume" (ByVal instance As Integer) As Single
    Private Declare Function Composition_getPerVolumeUnit_XXX Lib "vidalapi.dll" Alias "Composition_getPerVolumeUnit" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the substanceType enum that this module's composition and molecule searches take as
    ''' a filter.
    ''' </summary>
    Private Declare Function Composition_getType_XXX Lib "vidalapi.dll" Alias "Composition_getType" (ByVal instance As Integer) As substanceType
    Private Declare Sub Composition_release_XXX Lib "vidalapi.dll" Alias "Composition_release" (ByVal instance As Integer)
    Private Declare Function CompositionList_getItem_XXX Lib "vidalapi.dll" Alias "CompositionList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function CompositionList_getCount_XXX Lib "vidalapi.dll" Alias "CompositionList_getCount" (ByVal list As Integer) As Integer
    Private Declare Sub CompositionList_release_XXX Lib "vidalapi.dll" Alias "CompositionList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Returns the composition list of one couple, whose count and items come from
    ''' CompositionList_getCount and CompositionList_getItem.
    ''' </summary>
    Private Declare Function ItemCompositionsCouple_getCompositions_XXX Lib "vidalapi.dll" Alias "ItemCompositionsCouple_getCompositions" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the item half of the couple as an Integer handle, read from the same instance as the
    ''' compositions.
    ''' </summary>
    Private Declare Function ItemCompositionsCouple_getItem_XXX Lib "vidalapi.dll" Alias "ItemCompositionsCouple_getItem" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the molecule id, the moleculeId that MoleculeService_searchById and
    ''' ProductService_searchByMoleculeIdAndType take.
    ''' </summary>
    Private Declare Function Molecule_getId_XXX Lib "vidalapi.dll" Alias "Molecule_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Molecule_getName_XXX Lib "vidalapi.dll" Alias "Molecule_getName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the SubstanceRole enum, passed through as its underlying integer.
    ''' </summary>
    Private Declare Function Molecule_getRole_XXX Lib "vidalapi.dll" Alias "Molecule_getRole" (ByVal instance As Integer) As SubstanceRole
    Private Declare Function Molecule_isAllergyAlert_XXX Lib "vidalapi.dll" Alias "Molecule_isAllergyAlert" (ByVal instance As Integer) As Boolean
    Private Declare Function Molecule_isHomeopathy_XXX Lib "vidalapi.dll" Alias "Molecule_isHomeopathy" (ByVal instance As Integer) As Boolean
    Private Declare Sub Molecule_release_XXX Lib "vidalapi.dll" Alias "Molecule_release" (ByVal instance As Integer)
    Private Declare Function MoleculeList_getItem_XXX Lib "vidalapi.dll" Alias "MoleculeList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function MoleculeList_getCount_XXX Lib "vidalapi.dll" Alias "MoleculeList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a molecule list after its molecules have been read.
    ''' </summary>
    Private Declare Sub MoleculeList_release_XXX Lib "vidalapi.dll" Alias "MoleculeList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Takes the Integer that Cim10_getId returns.
    ''' </summary>
    Private Declare Function IndicationGroupService_searchByCim10Id_XXX Lib "vidalapi.dll" Alias "IndicationGroupService_searchByCim10Id" (ByVal vapi As Integer, ByVal cim10Id As Integer) As Integer
    ''' <summary>
    ''' Returns the group id taken by IndicationService_searchByIndicationGroupId,
    ''' ProductService_searchByIndicationGroupId and Cim10Service_searchByIndicationGroupId.
    ''' </summary>
    Private Declare Function IndicationGroup_getId_XXX Lib "vidalapi.dll" Alias "IndicationGroup_getId" (ByVal instance As Integer) As Integer
    Private Declare Function IndicationGroup_getName_XXX Lib "vidalapi.dll" Alias "IndicationGroup_getName" (ByVal instance As Integer) As Integer
    Private Declare Sub IndicationGroup_release_XXX Lib "vidalapi.dll" Alias "IndicationGroup_release" (ByVal instance As Integer)
    Private Declare Function IndicationGroupList_getItem_XXX Lib "vidalapi.dll" Alias "IndicationGroupList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function IndicationGroupList_getCount_XXX Lib "vidalapi.dll" Alias "IndicationGroupList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees an indication group list after its groups have been read.
    ''' </summary>
    Private Declare Sub IndicationGroupList_release_XXX Lib "vidalapi.dll" _
         Alias "IndicationGroupList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Takes the Integer that Semp_getId returns.
    ''' </summary>
    Private Declare Function ProductService_searchBySempId_XXX Lib "vidalapi.dll" Alias "ProductService_searchBySempId" (ByVal vapi As Integer, ByVal sempId As Integer) As Integer
    Private Declare Function ProductService_searchByIndicationGroupId_XXX Lib "vidalapi.dll" _
         Alias "ProductService_searchByIndicationGroupId" (ByVal vapi As Integer, ByVal indicationGroupId As Integer) As Integer
    ''' <summary>
    ''' Semp, Saumon, Cim10 and Vidal each expose the same tree navigation. getRootNode takes only
    ''' the API handle; getChildren and getParent take a node id. Each returns a handle to that
    ''' tree's native type or list.
    ''' </summary>
    Private Declare Function SempService_getChildren_XXX Lib "vidalapi.dll" Alias "SempService_getChildren" (ByVal vapi As Integer, ByVal sempId As Integer) As Integer
    ''' <summary>
    ''' Takes a node id and returns the handle of the node above it, so repeated calls walk up the
    ''' tree one level at a time.
    ''' </summary>
    Private Declare Function SempService_getParent_XXX Lib "vidalapi.dll" Alias "SempService_getParent" (ByVal vapi As Integer, ByVal sempId As Integer) As Integer
    ''' <summary>
    ''' Takes no id, which makes it the starting point for walking the tree down with
    ''' SempService_getChildren.
    ''' </summary>
    Private Declare Function SempService_getRootNode_XXX Lib "vidalapi.dll" Alias "SempService_getRootNode" (ByVal vapi As Integer) As Integer
    ''' <summary>
    ''' Same shape as the Semp navigation above, keyed by saumonId.
    ''' </summary>
    Private Declare Function SaumonService_getChildren_XXX Lib "vidalapi.dll" _
                    Alias "SaumonService_getChildren" (ByVal vapi As Integer,
                                                       ByVal saumonId As Integer) As Integer
    ''' <summary>
    ''' Moves one level up from a saumonId, mirroring SempService_getParent.
    ''' </summary>
    Private Declare Function SaumonService_getParent_XXX Lib "vidalapi.dll" Alias "SaumonService_getParent" _
                    (ByVal vapi As Integer, ByVal saumonId As Integer) As Integer
    ''' <summary>
    ''' Starting point for the Saumon tree, taking only the API handle.
    ''' </summary>
    Private Declare Function SaumonService_getRootNode_XXX Lib "vidalapi.dll" Alias "SaumonService_getRootNode" (ByVal vapi As Integer) As Integer
    Private Declare Function SaumonService_searchById_XXX Lib "vidalapi.dll" Alias "SaumonService_searchById" (ByVal vapi As Integer, ByVal saumonId As Integer) As Integer
    ''' <summary>
    ''' name is passed as an ANSI String, like the other name searches.
    ''' </summary>
    Private Declare Function SaumonService_searchByName_XXX Lib "vidalapi.dll" _
         Alias "SaumonService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    Private Declare Function SaumonService_searchByProductId_XXX Lib "vidalapi.dll" _
         Alias "SaumonService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    Private Declare Function SempService_searchById_XXX Lib "vidalapi.dll" Alias "SempService_searchById" (ByVal vapi As Integer, ByVal sempId As Integer) As Integer
    Private Declare Function SempService_searchByName_XXX Lib "vidalapi.dll" Alias "SempService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    Private Declare Function SempService_searchByProductId_XXX Lib "vidalapi.dll" Alias "SempService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' Lists the children of a Cim10 node. Cim10Service_getParent and Cim10Service_getRootNode
    ''' further down complete the same navigation.
    ''' </summary>
    Private Declare Function Cim10Service_getChildren_XXX Lib "vidalapi.dll" Alias "Cim10Service_getChildren" (ByVal vapi As Integer, ByVal cim10Id As Integer) As Integer
    Private Declare Function AtcService_searchByProductId_XXX Lib "vidalapi.dll" Alias "AtcService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    Private Declare Function GenericGroupService_searchByName_XXX Lib "vidalapi.dll" Alias "GenericGroupService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    ''' <summary>
    ''' Takes a product id. GenericGroupService_searchById takes a generic group id instead.
    ''' </summary>
    Private Declare Function GenericGroupService_searchByProductId_XXX Lib "vidalapi.dll" Alias "GenericGroupService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    Private Declare Function GenericGroupService_searchById_XXX Lib "vidalapi.dll" Alias "GenericGroupService_searchById" (ByVal vapi As Integer, ByVal genericGroupId As Integer) As Integer
    Private Declare Function CompanyService_searchByPackId_XXX Lib "vidalapi.dll" Alias "CompanyService_searchByPackId" (ByVal vapi As Integer, ByVal packId As Integer) As Integer
    Private Declare Function VidalService_getChildren_XXX Lib "vidalapi.dll" Alias "VidalService_getChildren" (ByVal vapi As Integer, ByVal vidalId As Integer) As Integer
    Private Declare Function VidalService_getParent_XXX Lib "vidalapi.dll" Alias "VidalService_getParent" (ByVal vapi As Integer, ByVal vidalId As Integer) As Integer
    ''' <summary>
    ''' Starting point for the Vidal tree, taking only the API handle.
    ''' </summary>
    Private Declare Function VidalService_getRootNode_XXX Lib "vidalapi.dll" Alias "VidalService_getRootNode" (ByVal vapi As Integer) As Integer
    Private Declare Function VidalService_searchById_XXX Lib "vidalapi.dll" Alias "VidalService_searchById" (ByVal vapi As Integer, ByVal vidalId As Integer) As Integer
    Private Declare Function VidalService_searchByName_XXX Lib "vidalapi.dll" Alias "VidalService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    Private Declare Function VidalService_searchByProductId_XXX Lib "vidalapi.dll" Alias "VidalService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    Private Declare Function GalenicForm_getId_XXX Lib "vidalapi.dll" Alias "GalenicForm_getId" (ByVal instance As Integer) As Integer
    Private Declare Function GalenicForm_getName_XXX Lib "vidalapi.dll" Alias "GalenicForm_getName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the parent form's id as an Integer, which links galenic forms into a tree.
    ''' Route_getParentId does the same for routes.
    ''' </summary>
    Private Declare Function GalenicForm_getParentId_XXX Lib "vidalapi.dll" Alias "GalenicForm_getParentId" (ByVal instance As Integer) As Integer
    Private Declare Function GalenicForm_getShortName_XXX Lib "vidalapi.dll" Alias "GalenicForm_getShortName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Boolean getter read from the same galenic form instance as the id and names.
    ''' </summary>
    Private Declare Function GalenicForm_isSearch_XXX Lib "vidalapi.dll" Alias "GalenicForm_isSearch" (ByVal instance As Integer) As Boolean
    Private Declare Sub GalenicForm_release_XXX Lib "vidalapi.dll" Alias "GalenicForm_release" (ByVal instance As Integer)
    Private Declare Function GalenicFormList_getItem_XXX Lib "vidalapi.dll" Alias "GalenicFormList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function GalenicFormList_getCount_XXX Lib "vidalapi.dll" Alias "GalenicFormList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a galenic form list after its forms have been read.
    ''' </summary>
    Private Declare Sub GalenicFormList_release_XXX Lib "vidalapi.dll" Alias "GalenicFormList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Returns the galenic form for a product id as an Integer handle.
    ''' </summary>
    Private Declare Function ProductService_getGalenicForm_XXX Lib "vidalapi.dll" Alias "ProductService_getGalenicForm" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    Private Declare Function PackService_searchByProductId_XXX Lib "vidalapi.dll" Alias "PackService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    Private Declare Function PackService_searchByCompanyId_XXX Lib "vidalapi.dll" Alias "PackService_searchByCompanyId" (ByVal vapi As Integer, ByVal companyId As Integer) As Integer
    Private Declare Function ProductService_searchByIndicationId_XXX Lib "vidalapi.dll" Alias "ProductService_searchByIndicationId" (ByVal vapi As Integer, ByVal indicationId As Integer) As Integer
    ''' <summary>
    ''' Returns the ActiveExcipientHomogeneity enum for one generic group instance.
    ''' </summary>
    Private Declare Function GenericGroup_getActiveExcipientHomogeneity_XXX Lib "vidalapi.dll" Alias "GenericGroup_getActiveExcipientHomogeneity" (ByVal instance As Integer) As ActiveExcipientHomogeneity
    ''' <summary>
    ''' Returns the generic group id taken by ProductService_searchByGenericGroupId and
    ''' GenericGroupService_searchById.
    ''' </summary>
    Private Declare Function GenericGroup_getId_XXX Lib "vidalapi.dll" Alias "GenericGroup_getId" (ByVal instance As Integer) As Integer
    Private Declare Function GenericGroup_getName_XXX Lib "vidalapi.dll" Alias "GenericGroup_getName" (ByVal instance As Integer) As Integer
    Private Declare Sub GenericGroup_release_XXX Lib "vidalapi.dll" Alias "GenericGroup_release" (ByVal instance As Integer)
    Private Declare Function GenericGroupList_getItem_XXX Lib "vidalapi.dll" Alias "GenericGroupList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function GenericGroupList_getCount_XXX Lib "vidalapi.dll" Alias "GenericGroupList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a generic group list after its groups have been read.
    ''' </summary>
    Private Declare Sub GenericGroupList_release_XXX Lib "vidalapi.dll" Alias "GenericGroupList_release" (ByVal list As Integer)
    Private Declare Function Vidal_getCode_XXX Lib "vidalapi.dll" Alias "Vidal_getCode" (ByVal instance As Integer) As Integer
    Private Declare Function Vidal_getId_XXX Lib "vidalapi.dll" Alias "Vidal_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Vidal_getName_XXX Lib "vidalapi.dll" Alias "Vidal_getName" (ByVal instance As Integer) As Integer
    Private Declare Sub Vidal_release_XXX Lib "vidalapi.dll" Alias "Vidal_release" (ByVal instance As Integer)
    Private Declare Function VidalList_getItem_XXX Lib "vidalapi.dll" Alias "VidalList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function VidalList_getCount_XXX Lib "vidalapi.dll" Alias "VidalList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a Vidal list after its nodes have been read.
    ''' </summary>
    Private Declare Sub VidalList_release_XXX Lib "vidalapi.dll" Alias "VidalList_release" (ByVal list As Integer)
    ''' <summary>
    ''' nvidalIds must not exceed vidalIds.Length, under the same rule as the productIds arrays. For
    ''' example, an array of two ids takes a count of 2 or less.
    ''' </summary>
    Private Declare Function ProductService_searchByVidalIds_XXX Lib "vidalapi.dll" Alias "ProductService_searchByVidalIds" (ByVal vapi As Integer, ByVal vidalIds() As Integer, ByVal nvidalIds As Integer) As Integer
    Private Declare Function IndicationService_searchByProductId_XXX Lib "vidalapi.dll" Alias "IndicationService_searchByProductId" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' The count nproductIds goes with productIds. severity is the InteractionSeverityType value
    ''' passed to the native search.
    ''' </summary>
    Private Declare Function InteractionService_searchInteractionCouplesForProductIds_XXX Lib "vidalapi.dll" Alias "InteractionService_searchInteractionCouplesForProductIds" (ByVal vapi As Integer, ByVal productIds() As Integer, ByVal nproductIds As Integer, ByVal severity As InteractionSeverityType) As Integer
    Private Declare Function Saumon_getCode_XXX Lib "vidalapi.dll" Alias "Saumon_getCode" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the saumonId taken by ProductService_searchBySaumonId and the SaumonService calls.
    ''' </summary>
    Private Declare Function Saumon_getId_XXX Lib "vidalapi.dll" Alias "Saumon_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Saumon_getName_XXX Lib "vidalapi.dll" Alias "Saumon_getName" _
         (ByVal instance As Integer) As Integer
    Private Declare Function Cim10_getCode_XXX Lib "vidalapi.dll" Alias "Cim10_getCode" (ByVal instance As Integer) As Integer
    Private Declare Function Cim10_getId_XXX Lib "vidalapi.dll" Alias "Cim10_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Cim10_getName_XXX Lib "vidalapi.dll" Alias "Cim10_getName" (ByVal instance As Integer) As Integer
    Private Declare Sub Cim10_release_XXX Lib "vidalapi.dll" Alias "Cim10_release" (ByVal instance As Integer)
    Private Declare Function Cim10List_getItem_XXX Lib "vidalapi.dll" Alias "Cim10List_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function Cim10List_getCount_XXX Lib "vidalapi.dll" Alias "Cim10List_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a Cim10 list after its entries have been read.
    ''' </summary>
    Private Declare Sub Cim10List_release_XXX Lib "vidalapi.dll" Alias "Cim10List_release" (ByVal list As Integer)
    Private Declare Sub Saumon_release_XXX Lib "vidalapi.dll" Alias "Saumon_release" (ByVal instance As Integer)
    Private Declare Function SaumonList_getItem_XXX Lib "vidalapi.dll" Alias "SaumonList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function SaumonList_getCount_XXX Lib "vidalapi.dll" Alias "SaumonList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a Saumon list after its entries have been read.
    ''' </summary>
    Private Declare Sub SaumonList_release_XXX Lib "vidalapi.dll" Alias "SaumonList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Takes a Cim10 id. Cim10Service_searchByContraIndicationId goes the other way, from a
    ''' contra-indication id.
    ''' </summary>
    Private Declare Function Cim10Service_getContraIndication_XXX Lib "vidalapi.dll" Alias "Cim10Service_getContraIndication" (ByVal vapi As Integer, ByVal cim10Id As Integer) As Integer
    Private Declare Function Cim10Service_getIndicationGroup_XXX Lib "vidalapi.dll" Alias "Cim10Service_getIndicationGroup" (ByVal vapi As Integer, ByVal cim10Id As Integer) As Integer
    Private Declare Function Cim10Service_getParent_XXX Lib "vidalapi.dll" Alias "Cim10Service_getParent" (ByVal vapi As Integer, ByVal cim10Id As Integer) As Integer
    Private Declare Function Cim10Service_getRootNode_XXX Lib "vidalapi.dll" Alias "Cim10Service_getRootNode" (ByVal vapi As Integer) As Integer
    ''' <summary>
    ''' Code is passed as an ANSI String, like the name searches.
    ''' </summary>
    Private Declare Function Cim10Service_searchByCode_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchByCode" (ByVal vapi As Integer, ByVal Code As String) As Integer
    Private Declare Function Cim10Service_searchByContraIndicationId_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchByContraIndicationId" (ByVal vapi As Integer, ByVal contraIndicationId As Integer) As Integer
    Private Declare Function Cim10Service_searchById_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchById" (ByVal vapi As Integer, ByVal cim10Id As Integer) As Integer
    Private Declare Function Cim10Service_searchByIndicationGroupId_XXX Lib "vidalapi.dll" _
         Alias "Cim10Service_searchByIndicationGroupId" _
             (ByVal vapi As Integer, ByVal indicationGroupId As Integer) As Integer
    Private Declare Function Cim10Service_searchByName_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    ''' <summary>
    ''' Returns the company half of a couple as an Integer instance handle, which the Company_
    ''' getters read.
    ''' </summary>
    Private Declare Function CompanyCompanyTypeCouple_getCompany_XXX Lib "vidalapi.dll" Alias "CompanyCompanyTypeCouple_getCompany" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the CompanyType enum paired with that company in the same couple.
    ''' </summary>
    Private Declare Function CompanyCompanyTypeCouple_getCompanyType_XXX Lib "vidalapi.dll" Alias "CompanyCompanyTypeCouple_getCompanyType" (ByVal instance As Integer) As CompanyType
    Private Declare Sub CompanyCompanyTypeCouple_release_XXX Lib "vidalapi.dll" Alias "CompanyCompanyTypeCouple_release" (ByVal instance As Integer)
    Private Declare Function CompanyCompanyTypeCoupleList_getItem_XXX Lib "vidalapi.dll" Alias "CompanyCompanyTypeCoupleList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function CompanyCompanyTypeCoupleList_getCount_XXX Lib "vidalapi.dll" Alias "CompanyCompanyTypeCoupleList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees the couple list after each couple's company and type have been read.
    ''' </summary>
    Private Declare Sub CompanyCompanyTypeCoupleList_release_XXX Lib "vidalapi.dll" Alias "CompanyCompanyTypeCoupleList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Returns the route for a product id as an Integer handle, read through the Route_ getters.
    ''' </summary>
    Private Declare Function ProductService_getRoute_XXX Lib "vidalapi.dll" Alias "ProductService_getRoute" (ByVal vapi As Integer, ByVal productId As Integer) As Integer
    ''' <summary>
    ''' Here productIds is a typed Integer array, passed as a pointer to its first element.
    ''' nproductIds must not exceed its length.
    ''' </summary>
    Private Declare Function InteractionService_getInteractionCouplesForProductIds_XXX Lib "vidalapi.dll" Alias "InteractionService_getInteractionCouplesForProductIds" (ByVal vapi As Integer, ByVal productIds() As Integer, ByVal nproductIds As Integer, ByVal severity As InteractionSeverityType) As Integer
    ''' <summary>
    ''' Code is passed as an ANSI String. AtcService_searchById takes the numeric id instead.
    ''' </summary>
    Private Declare Function AtcService_searchByCode_XXX Lib "vidalapi.dll" Alias "AtcService_searchByCode" (ByVal vapi As Integer, ByVal Code As String) As Integer
    Private Declare Function ProductGenericGroup_getGenericGroup_XXX Lib "vidalapi.dll" Alias "ProductGenericGroup_getGenericGroup" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Boolean read from the same ProductGenericGroup instance as the group and product handles.
    ''' </summary>
    Private Declare Function ProductGenericGroup_getMainGroup_XXX Lib "vidalapi.dll" Alias "ProductGenericGroup_getMainGroup" (ByVal instance As Integer) As Boolean
    Private Declare Function ProductGenericGroup_getProduct_XXX Lib "vidalapi.dll" Alias "ProductGenericGroup_getProduct" (ByVal instance As Integer) As Integer
    Private Declare Sub ProductGenericGroup_release_XXX Lib "vidalapi.dll" Alias "ProductGenericGroup_release" (ByVal instance As Integer)
    Private Declare Function ProductGenericGroupList_getItem_XXX Lib "vidalapi.dll" Alias "ProductGenericGroupList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function ProductGenericGroupList_getCount_XXX Lib "vidalapi.dll" Alias "ProductGenericGroupList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees the list after each ProductGenericGroup taken from it has been read.
    ''' </summary>
    Private Declare Sub ProductGenericGroupList_release_XXX Lib "vidalapi.dll" Alias "ProductGenericGroupList_release" (ByVal list As Integer)
    Private Declare Function AtcService_searchById_XXX Lib "vidalapi.dll" Alias "AtcService_searchById" (ByVal vapi As Integer, ByVal atcId As Integer) As Integer
    ''' <summary>
    ''' name goes in as an ANSI String copy.
    ''' </summary>
    Private Declare Function MoleculeService_searchByName_XXX Lib "vidalapi.dll" Alias "MoleculeService_searchByName" (ByVal vapi As Integer, ByVal name As String) As Integer
    Private Declare Function Route_getId_XXX Lib "vidalapi.dll" Alias "Route_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Route_getName_XXX Lib "vidalapi.dll" Alias "Route_getName" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the parent route's id, which links routes into a tree the same way galenic forms are
    ''' linked.
    ''' </summary>
    Private Declare Function Route_getParentId_XXX Lib "vidalapi.dll" Alias "Route_getParentId" (ByVal instance As Integer) As Integer
    Private Declare Sub Route_release_XXX Lib "vidalapi.dll" Alias "Route_release" (ByVal instance As Integer)
    Private Declare Function RouteList_getItem_XXX Lib "vidalapi.dll" Alias "RouteList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function RouteList_getCount_XXX Lib "vidalapi.dll" Alias "RouteList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a route list after its routes have been read.
    ''' </summary>
    Private Declare Sub RouteList_release_XXX Lib "vidalapi.dll" Alias "RouteList_release" (ByVal list As Integer)

    ''' <summary>
    ''' The native side writes the new API handle into vapi, and the return value reports the
    ''' outcome as a VidalAPIError. Every Service call below takes this handle as its first
    ''' argument.
    ''' </summary>
    Public Declare Function VidalAPI_init Lib "vidalapi.dll" (ByRef vapi As Integer, ByVal pid As VidalProductID) As VidalAPIError
    ''' <summary>
    ''' Initialises like VidalAPI_init, but also takes an argument count argc and an argument string
    ''' argv.
    ''' </summary>
    Public Declare Function VidalAPI_initWithParameters Lib "vidalapi.dll" (ByRef vapi As Integer, ByVal pid As VidalProductID, ByVal argc As Integer, ByVal argv As String) As VidalAPIError
    ''' <summary>
    ''' Here vapi is a Long, which is 64 bits in VB.NET, while init and every Service call use a
    ''' 32-bit Integer. A handle obtained here must fit in an Integer before it is passed on.
    ''' </summary>
    Public Declare Function VidalAPI_start Lib "vidalapi.dll" (ByRef vapi As Long, ByVal pid As VidalProductID) As VidalAPIError
    ''' <summary>
    ''' path is a buffer the native side fills, and maxpath is its capacity. Allocate the string
    ''' before the call with at least maxpath characters. For example, pass New String(" "c, 260)
    ''' with maxpath 260.
    ''' </summary>
    Public Declare Function VidalAPI_getVersion Lib "vidalapi.dll" (ByVal path As String, ByVal maxpath As Integer) As Integer
    ''' <summary>
    ''' Reads the error state that the native library keeps for the given handle.
    ''' </summary>
    Public Declare Function VidalAPI_getLastError Lib "vidalapi.dll" (ByVal vapi As Integer) As VidalAPIError
    ''' <summary>
    ''' Frees the handle created by VidalAPI_init or initWithParameters. Calls made with it
    ''' afterwards have no valid handle to work on.
    ''' </summary>
    Public Declare Sub VidalAPI_release Lib "vidalapi.dll" (ByVal vapi As Integer)
    ''' <summary>
    ''' Splits a native date value into its parts. All six parts are written back through ByRef
    ''' arguments, so the caller receives them as output.
    ''' </summary>
    Public Declare Sub VidalAPI_translateDate Lib "vidalapi.dll" (ByVal vapi As Integer, ByRef d As Long64, ByRef year As Integer, ByRef month As Integer, ByRef day As Integer, ByRef hours As Integer, ByRef minutes As Integer, ByRef seconds As Integer)
    ''' <summary>
    ''' Builds a native date value from year, month, day, hours, minutes and seconds. It is the
    ''' reverse of VidalAPI_translateDate.
    ''' </summary>
    Public Declare Function VidalAPI_createDate Lib "vidalapi.dll" (ByVal vapi As Integer, ByVal year As Integer, ByVal month As Integer, ByVal day As Integer, ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer) As Long64
    ''' <summary>
    ''' Copies the native string at src into target. No length is passed, so target must already
    ''' hold at least as many characters as StringLength reports for the same pointer. For example,
    ''' if the length is 12, use Space(12) or longer.
    ''' </summary>
    Private Declare Sub CopyString Lib "vidalapi.dll" (ByVal target As String, ByVal src As Integer)
    ''' <summary>
    ''' Returns the length of the native string at str. Use it to size the target buffer before
    ''' calling CopyString.
    ''' </summary>
    Private Declare Function StringLength Lib "vidalapi.dll" (ByVal str As Integer) As Integer

    ''' <summary>
    ''' The expiry, extraction, still-ok and warning dates all come back as native date values.
    ''' Split them into their parts with VidalAPI_translateDate.
    ''' </summary>
    Private Declare Function DatabaseInfoService_getExpiryDate_XXX Lib "vidalapi.dll" Alias "DatabaseInfoService_getExpiryDate" (ByVal vapi As Integer) As Long64
    ''' <summary>
    ''' Returns a Long64 in the same form as the expiry date above. Store it in a variable, because
    ''' VidalAPI_translateDate takes the value ByRef.
    ''' </summary>
    Private Declare Function DatabaseInfoService_getExtractionDate_XXX Lib "vidalapi.dll" Alias "DatabaseInfoService_getExtractionDate" (ByVal vapi As Integer) As Long64
    ''' <summary>
    ''' Returns the product line of the loaded database as a ProductLineType enum value.
    ''' </summary>
    Private Declare Function DatabaseInfoService_getProductLine_XXX Lib "vidalapi.dll" Alias "DatabaseInfoService_getProductLine" (ByVal vapi As Integer) As ProductLineType
    ''' <summary>
    ''' Another Long64 date from the loaded database, split into its parts the same way.
    ''' </summary>
    Private Declare Function DatabaseInfoService_getStillOkDate_XXX Lib "vidalapi.dll" Alias "DatabaseInfoService_getStillOkDate" (ByVal vapi As Integer) As Long64
    ''' <summary>
    ''' Warning date, read and translated like the other database dates.
    ''' </summary>
    Private Declare Function DatabaseInfoService_getWarningDate_XXX Lib "vidalapi.dll" Alias "DatabaseInfoService_getWarningDate" (ByVal vapi As Integer) As Long64
    '
    ' vidalhelper
    '
    Public Declare Function VidalHelper_getVersion Lib "vidalhelper.dll" (ByVal path As String, ByVal maxpath As Integer) As Integer
    ''' <summary>
    ''' The native side fills the VidalProducts structure passed by reference. Its layout must match
    ''' the one the DLL expects.
    ''' </summary>
    Public Declare Function VidalHelper_getInstalledProducts Lib "vidalhelper.dll" (ByRef products As VidalProducts) As Integer
    ''' <summary>
    ''' pid is a plain Integer here, while the other helper calls take a VidalProductID. Convert a
    ''' VidalProductID value to Integer before passing it. The path buffer must be allocated to at
    ''' least maxpath characters.
    ''' </summary>
    Public Declare Function VidalHelper_getVidalAPIPath Lib "vidalhelper.dll" (ByVal pid As Integer, ByVal path As String, ByVal maxpath As Integer) As Integer
    ''' <summary>
    ''' productName is filled by the native side. Allocate it to at least maxsize characters before
    ''' the call. appPath and appVersion in the next two declarations follow the same rule.
    ''' </summary>
    Public Declare Function VidalHelper_getVidalProductName Lib "vidalhelper.dll" (ByVal pid As VidalProductID, ByVal productName As String, ByVal maxsize As Integer) As Integer
    ''' <summary>
    ''' pid is a VidalProductID here, unlike VidalHelper_getVidalAPIPath, which takes a plain
    ''' Integer.
    ''' </summary>
    Public Declare Function VidalHelper_getVidalAppPath Lib "vidalhelper.dll" (ByVal pid As VidalProductID, ByVal appPath As String, ByVal maxsize As Integer) As Integer
    ''' <summary>
    ''' appVersion receives text the same way appPath does, up to maxsize characters.
    ''' </summary>
    Public Declare Function VidalHelper_getVidalAppVersion Lib "vidalhelper.dll" (ByVal pid As VidalProductID, ByVal appVersion As String, ByVal maxsize As Integer) As Integer
    ''' <summary>
    ''' pathID selects which installed path to return. The path buffer is sized like the others, to
    ''' at least maxsize characters.
    ''' </summary>
    Public Declare Function VidalHelper_getPath Lib "vidalhelper.dll" (ByVal pid As VidalProductID, ByVal pathID As VidalPathID, ByVal path As String, ByVal maxsize As Integer) As Integer

    ''' <summary>
    ''' ntypes gives the number of entries in types, which filter the name search.
    ''' </summary>
    Private Declare Function ProductService_searchByNameWithTypes_XXX Lib "vidalapi.dll" Alias "ProductService_searchByNameWithTypes" (ByVal vapi As Integer, ByVal name As String, ByVal types() As ProductType, ByVal ntypes As Integer) As Integer
    ''' <summary>
    ''' Returns a pointer from a Semp instance, read with StringLength and CopyString.
    ''' </summary>
    Private Declare Function Semp_getCode_XXX Lib "vidalapi.dll" Alias "Semp_getCode" (ByVal instance As Integer) As Integer
    ''' <summary>
    ''' Returns the sempId taken by ProductService_searchBySempId and the SempService calls.
    ''' </summary>
    Private Declare Function Semp_getId_XXX Lib "vidalapi.dll" Alias "Semp_getId" (ByVal instance As Integer) As Integer
    Private Declare Function Semp_getName_XXX Lib "vidalapi.dll" Alias "Semp_getName" (ByVal instance As Integer) As Integer
    Private Declare Sub Semp_release_XXX Lib "vidalapi.dll" Alias "Semp_release" (ByVal instance As Integer)
    Private Declare Function SempList_getItem_XXX Lib "vidalapi.dll" Alias "SempList_getItem" (ByVal list As Integer, ByVal Index As Integer) As Integer
    Private Declare Function SempList_getCount_XXX Lib "vidalapi.dll" Alias "SempList_getCount" (ByVal list As Integer) As Integer
    ''' <summary>
    ''' Frees a Semp list after its nodes have been read.
    ''' </summary>
    Private Declare Sub SempList_release_XXX Lib "vidalapi.dll" Alias "SempList_release" (ByVal list As Integer)
    ''' <summary>
    ''' Searches a Vidal class node, given by vidalId, together with the product ids in productIds.
    ''' nproductIds must not exceed productIds.Length.
    ''' </summary>
    Private Declare Function ProductService_searchWithoutInteractionsByVidalId_XXX Lib "vidalapi.dll" Alias "ProductService_searchWithoutInteractionsByVidalId" (ByVal vapi As Integer, ByVal productIds() As Integer, ByVal nproductIds As Integer, ByVal vidalId As Integer) As Integer

End Module
