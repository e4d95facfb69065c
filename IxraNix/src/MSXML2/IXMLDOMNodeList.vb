Imports IxraNix
Imports System.Collections
Imports System.Runtime.InteropServices


Namespace Global.MSXML2
    '''<summary>
    '''An object representation of a node, such as the root element or an attribute.
    ''' 
    '''The Microsoft Implementation
    ''' 
    '''The IXMLDOMNodeList interface provides the properties and methods for accessing a list of nodes.
    '''</summary>
    <ComImport, Guid("2933BF82-7B36-11D2-B20E-00C04F983E60"), TypeIdentifier>
    Public Interface IXMLDOMNodeList
        Inherits IEnumerable
        ''' <summary>
        ''' The index is zero-based, so valid positions run from 0 to length - 1. MSXML returns
        ''' Nothing for an index outside that range.
        ''' </summary>
        <DispId(&H0)>
        Default ReadOnly Property item(<[In]> ByVal index As Integer) As <MarshalAs(UnmanagedType.Interface)> IXMLDOMNode
        <DispId(&H4A)>
        ReadOnly Property length As Integer
    End Interface
End Namespace
