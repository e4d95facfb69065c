Imports IxraNix
Imports System.Runtime.InteropServices

Namespace Global.MSXML2
    '''<summary>
    '''The IXMLDOMNode interface is the primary interface into the Document Object Model (DOM). It contains the primitives to navigate the tree, and edit the document, i.e. add, remove, reorganize and rename nodes in the DOM.
    ''' 
    '''The IXMLDOMNode is based upon the W3C DOM, and re-architects portions of the DOM to consider the COM environment. Enhancements relating to ease-of-use, performance, and the W3C schema recommendation, specifically those related to data types, were made.
    ''' 
    '''There are 12 types of nodes in the object model. Each is represented by a specific interface.
    '''Interface
    '''Description
    '''IXMLDOMAttribute
    '''Represents an attribute.
    '''IXMLDOMCDATASection
    '''Represents an XML CData section.
    '''IXMLDOMComment
    '''Represents an XML comment, such as &lt;!-- … --&gt;.
    '''IXMLDOMDocument
    '''The root node of the object model. The tree can be assembled starting from the Document.
    '''IXMLDOMDocumentFragment
    '''A temporary tree object that can be used to hold a portion of an XML document.
    '''IXMLDOMElement
    '''Represents an element. Elements often contain sub-elements, attributes, or both. This is typically the employed vehicle to get data in and out of an XML document.
    '''IXMLDOMEntityReference
    '''Represents an entity reference, such as: &amp;num;
    '''IXMLDOMNotation
    '''Represents a notation in the document type declaration, e.g. &lt;!NOTATION…&gt;. Refer to XML 1.0 Specification for details.
    '''IXMLDOMProcessingInstruction
    '''Represents a processing instruction, in this way, preserving it in the tree. Parsers are not required to report these; therefore, this may not be present in the tree.
    '''IXMLDOMText
    '''Represents the textual content of an element or attribute.
    '''IXMLDOMNode
    '''The primary data type for the entire Document Object Model.
    ''' 
    '''The Microsoft Implementation
    ''' 
    '''The IXMLDOMNode interface is the primary interface into the Document Object Model (DOM). It contains the primitives to navigate the tree, and edit the document, i.e. add, remove, reorganize and rename nodes in the DOM.
    ''' 
    '''The IXMLDOMNode is based upon the W3C DOM, and re-architects portions of the DOM to consider the COM environment. Enhancements relating to ease-of-use, performance, and the W3C schema recommendation, specifically those related to data types, were made.
    ''' 
    '''There are 12 types of nodes in the object model. Each is represented by a specific interface.
    '''Interface
    '''Description
    '''IXMLDOMAttribute
    '''Represents an attribute.
    '''IXMLDOMCDATASection
    '''Represents an XML CData section.
    '''IXMLDOMComment
    '''Represents an XML comment, such as &lt;!-- … --&gt;.
    '''IXMLDOMDocument
    '''The root node of the object model. The tree can be assembled starting from the Document.
    '''IXMLDOMDocumentFragment
    '''A temporary tree object that can be used to hold a portion of an XML document.
    '''IXMLDOMElement
    '''Represents an element. Elements often contain sub-elements, attributes, or both. This is typically the employed vehicle to get data in and out of an XML document.
    '''IXMLDOMEntityReference
    '''Represents an entity reference, such as: &amp;num;
    '''IXMLDOMNotation
    '''Represents a notation in the document type declaration, e.g. &lt;!NOTATION…&gt;. Refer to XML 1.0 Specification for details.
    '''IXMLDOMProcessingInstruction
    '''Represents a processing instruction, in this way, preserving it in the tree. Parsers are not required to report these; therefore, this may not be present in the tree.
    '''IXMLDOMText
    '''Represents the textual content of an element or attribute.
    '''IXMLDOMNode
    '''The primary data type for the entire Document Object Model.
    '''</summary>
    <ComImport, Guid("2933BF80-7B36-11D2-B20E-00C04F983E60"), TypeIdentifier>
    Public Interface IXMLDOMNode
        ''' <summary>
        ''' The Guid and the TypeIdentifier attribute make this interface equivalent to the MSXML
        ''' IXMLDOMNode interface, so the DispId values must equal MSXML's dispatch ids. Only the
        ''' members declared here can be called through this type.
        ''' </summary>
        <DispId(7)>
        ReadOnly Property childNodes As <MarshalAs(UnmanagedType.Interface)> IXMLDOMNodeList
        ''' <summary>
        ''' Following standard DOM behaviour, a node that is already in the tree is moved rather
        ''' than copied. The returned node is the one that was appended.
        ''' </summary>
        <DispId(&H10)>
        Function appendChild(<[In], MarshalAs(UnmanagedType.Interface)> ByVal newChild As IXMLDOMNode) As <MarshalAs(UnmanagedType.Interface)> IXMLDOMNode
        ''' <summary>
        ''' The value crosses as a BSTR. Reading it returns the text of this node and all its
        ''' descendants. Assigning it replaces all child content with a single text node.
        ''' </summary>
        <DispId(&H18)>
        Property [text] As <MarshalAs(UnmanagedType.BStr)> String
        ''' <summary>
        ''' This is the node name without any namespace prefix. For example, "x:item" gives "item".
        ''' </summary>
        <DispId(&H22)>
        ReadOnly Property baseName As <MarshalAs(UnmanagedType.BStr)> String
    End Interface
End Namespace
