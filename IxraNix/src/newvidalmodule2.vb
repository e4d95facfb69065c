' Binds Visual Basic names to functions exported by vidalapi.dll for four kinds of entities and
' their lists, along with search and tree-navigation services, and defines eight single-field
' structures that are the same 64-bit width as a Long. Every call passes and returns plain Long
' values. Entity functions take one value, list functions take a list value and an index, and
' service functions take a vapi value first, followed by an id, a code or a name. All declarations
' are Private, so only code inside this module can reach them.
Imports VIDALAPI


Module newvidalmodule2


    ' Define Semp structure
    Structure Semp
        ''' <summary>
        ''' Dim inside a Structure declares a Public field, so each of these structures holds
        ''' exactly one 64-bit value. That is the same width as the Long values the declarations
        ''' below pass and return.
        ''' </summary>
        Dim internal As Long

    End Structure

    ' Define SempList structure
    Structure SempList
        Dim internal As Long

    End Structure

    ' Define CIM10 structure
    Structure CIM10
        Dim internal As Long

    End Structure

    ' Define Cim10List structure
    Structure Cim10List
        Dim internal As Long
    End Structure

    ' Define Saumon structure
    Structure Saumon
        Dim internal As Long

    End Structure

    ' Define SaumonList structure
    Structure SaumonList
        Dim internal As Long

    End Structure

    ' Define IndicationGroup structure
    Structure IndicationGroup
        ''' <summary>
        ''' No declaration in this module takes or returns IndicationGroup or IndicationGroupList.
        ''' The only related import, Cim10Service_getIndicationGroup, returns a bare Long.
        ''' </summary>
        Dim internal As Long

    End Structure

    ' Define IndicationGroupList structure
    Structure IndicationGroupList
        Dim internal As Long

    End Structure

    ' Import functions for Semp
    Private Declare Function Semp_getCode_XXX Lib "vidalapi.dll" Alias "Semp_getCode" (instance As Long) As Long
    ''' <summary>
    ''' The suffixed Visual Basic name is local to this module, while the Alias string is the export
    ''' looked up in vidalapi.dll. Renaming the Visual Basic identifier is harmless, but the Alias
    ''' text must match the export exactly.
    ''' </summary>
    Private Declare Function Semp_getId_XXX Lib "vidalapi.dll" Alias "Semp_getId" (instance As Long) As Long
    ''' <summary>
    ''' getName is declared to return a Long rather than a String, so this declaration performs no
    ''' text conversion on the result.
    ''' </summary>
    Private Declare Function Semp_getName_XXX Lib "vidalapi.dll" Alias "Semp_getName" (instance As Long) As Long
    ''' <summary>
    ''' Parameters without a modifier are ByVal in Visual Basic, so each Long is copied into the
    ''' call and the DLL cannot change the caller's variable.
    ''' </summary>
    Private Declare Sub Semp_release_XXX Lib "vidalapi.dll" Alias "Semp_release" (instance As Long)

    ' Import functions for SempList
    Private Declare Function SempList_getItem_XXX Lib "vidalapi.dll" Alias "SempList_getItem" (list As Long, Index As Long) As Long
    ''' <summary>
    ''' The count and the Index taken by SempList_getItem are both 64-bit Long values. A caller
    ''' looping over items therefore compares like-sized values.
    ''' </summary>
    Private Declare Function SempList_getCount_XXX Lib "vidalapi.dll" Alias "SempList_getCount" (list As Long) As Long
    Private Declare Sub SempList_release_XXX Lib "vidalapi.dll" Alias "SempList_release" (list As Long)

    ' Import functions for CIM10
    Private Declare Function Cim10_getCode_XXX Lib "vidalapi.dll" Alias "Cim10_getCode" (instance As Long) As Long
    Private Declare Function Cim10_getId_XXX Lib "vidalapi.dll" Alias "Cim10_getId" (instance As Long) As Long
    Private Declare Function Cim10_getName_XXX Lib "vidalapi.dll" Alias "Cim10_getName" (instance As Long) As Long
    Private Declare Sub Cim10_release_XXX Lib "vidalapi.dll" Alias "Cim10_release" (instance As Long)

    ' Import functions for Cim10List
    Private Declare Function Cim10List_getItem_XXX Lib "vidalapi.dll" Alias "Cim10List_getItem" (list As Long, Index As Long) As Long
    Private Declare Function Cim10List_getCount_XXX Lib "vidalapi.dll" Alias "Cim10List_getCount" (list As Long) As Long
    Private Declare Sub Cim10List_release_XXX Lib "vidalapi.dll" Alias "Cim10List_release" (list As Long)


    ' Import functions for Saumon
    Private Declare Function Saumon_getCode_XXX Lib "vidalapi.dll" Alias "Saumon_getCode" (instance As Long) As Long
    Private Declare Function Saumon_getId_XXX Lib "vidalapi.dll" Alias "Saumon_getId" (instance As Long) As Long
    Private Declare Function Saumon_getName_XXX Lib "vidalapi.dll" Alias "Saumon_getName" (instance As Long) As Long
    Private Declare Sub Saumon_release_XXX Lib "vidalapi.dll" Alias "Saumon_release" (instance As Long)

    ' Import functions for SaumonList
    Private Declare Function SaumonList_getItem_XXX Lib "vidalapi.dll" Alias "SaumonList_getItem" (list As Long, Index As Long) As Long
    Private Declare Function SaumonList_getCount_XXX Lib "vidalapi.dll" Alias "SaumonList_getCount" (list As Long) As Long
    Private Declare Sub SaumonList_release_XXX Lib "vidalapi.dll" Alias "SaumonList_release" (list As Long)

    ''' <summary>
    ''' Every service function takes the vapi value as its first argument, ahead of the id, code or
    ''' name that selects the entity.
    ''' </summary>
    Private Declare Function SempService_getChildren_XXX Lib "vidalapi.dll" Alias "SempService_getChildren" (vapi As Long, sempId As Long) As Long
    Private Declare Function SempService_getParent_XXX Lib "vidalapi.dll" Alias "SempService_getParent" (vapi As Long, sempId As Long) As Long
    Private Declare Function SempService_getRootNode_XXX Lib "vidalapi.dll" Alias "SempService_getRootNode" (vapi As Long) As Long
    Private Declare Function SempService_searchById_XXX Lib "vidalapi.dll" Alias "SempService_searchById" (vapi As Long, sempId As Long) As Long
    ''' <summary>
    ''' A Declare with no Ansi, Unicode or Auto keyword marshals its String argument as an ANSI
    ''' string. Characters outside the current code page may therefore not survive the call.
    ''' </summary>
    Private Declare Function SempService_searchByName_XXX Lib "vidalapi.dll" Alias "SempService_searchByName" (vapi As Long, ByVal name As String) As Long
    Private Declare Function SempService_searchByProductId_XXX Lib "vidalapi.dll" Alias "SempService_searchByProductId" (vapi As Long, productId As Long) As Long
    Private Declare Function SaumonService_getChildren_XXX Lib "vidalapi.dll" Alias "SaumonService_getChildren" (vapi As Long, saumonId As Long) As Long
    Private Declare Function SaumonService_getParent_XXX Lib "vidalapi.dll" Alias "SaumonService_getParent" (vapi As Long, saumonId As Long) As Long
    Private Declare Function SaumonService_getRootNode_XXX Lib "vidalapi.dll" Alias "SaumonService_getRootNode" (vapi As Long) As Long
    Private Declare Function SaumonService_searchById_XXX Lib "vidalapi.dll" Alias "SaumonService_searchById" (vapi As Long, saumonId As Long) As Long
    Private Declare Function SaumonService_searchByName_XXX Lib "vidalapi.dll" Alias "SaumonService_searchByName" (vapi As Long, ByVal name As String) As Long
    ''' <summary>
    ''' The explicit ByVal on productId changes nothing, since ByVal is also the default used by the
    ''' other productId searches.
    ''' </summary>
    Private Declare Function SaumonService_searchByProductId_XXX Lib "vidalapi.dll" Alias "SaumonService_searchByProductId" (vapi As Long, ByVal productId As Long) As Long
    Private Declare Function Cim10Service_getChildren_XXX Lib "vidalapi.dll" Alias "Cim10Service_getChildren" (vapi As Long, cim10Id As Long) As Long
    Private Declare Function Cim10Service_getContraIndication_XXX Lib "vidalapi.dll" Alias "Cim10Service_getContraIndication" (vapi As Long, cim10Id As Long) As Long
    ''' <summary>
    ''' Although this service returns an indication group, the result is a bare Long rather than the
    ''' IndicationGroup structure declared above.
    ''' </summary>
    Private Declare Function Cim10Service_getIndicationGroup_XXX Lib "vidalapi.dll" Alias "Cim10Service_getIndicationGroup" (vapi As Long, cim10Id As Long) As Long
    Private Declare Function Cim10Service_getParent_XXX Lib "vidalapi.dll" Alias "Cim10Service_getParent" (vapi As Long, cim10Id As Long) As Long
    Private Declare Function Cim10Service_getRootNode_XXX Lib "vidalapi.dll" Alias "Cim10Service_getRootNode" (vapi As Long) As Long
    ''' <summary>
    ''' Cim10Service is the only service here that searches by a code string, and it sends that
    ''' string as ANSI in the same way as the name searches.
    ''' </summary>
    Private Declare Function Cim10Service_searchByCode_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchByCode" (vapi As Long, ByVal Code As String) As Long
    Private Declare Function Cim10Service_searchByContraIndicationId_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchByContraIndicationId" (vapi As Long, contraIndicationId As Long) As Long
    Private Declare Function Cim10Service_searchById_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchById" (vapi As Long, cim10Id As Long) As Long
    Private Declare Function Cim10Service_searchByIndicationGroupId_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchByIndicationGroupId" (vapi As Long, indicationGroupId As Long) As Long
    Private Declare Function Cim10Service_searchByName_XXX Lib "vidalapi.dll" Alias "Cim10Service_searchByName" (vapi As Long, ByVal name As String) As Long

End Module
