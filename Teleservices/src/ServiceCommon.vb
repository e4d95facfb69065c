Option Compare Text
Imports System.IO
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' What every SOAP teleservice of the health insurance (INSi, IMTi, DMTi, ADRi, HRi, ApCV) shares:
''' the caller's identity (card holder, patient), the SOAP header blocks (LPS and BAM contexts,
''' security header, message id), the client setup and the trace files written in TLSI.
''' </summary>
Public Module ServiceCommon

    ''' <summary>
    ''' Namespaces used by the header classes' XmlType and XmlRoot attributes. MessageXml reads the
    ''' root namespace back from XmlRoot, so changing one of these changes the namespace of every
    ''' element written for that header.
    ''' </summary>
    Public Const NS_LPS As String = "urn:siram:lps"
    Public Const NS_BAM As String = "urn:siram:bam:ctxbam"
    Public Const NS_WSSE As String = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd"
    Public Const NS_WSA As String = "http://www.w3.org/2005/08/addressing"

    ' Card holder (CPS) making the call
    Public id_National As String = ""
    Public type_Id_National As String = ""
    Public identifiant_Type As String = ""
    Public cle_Identifiant_Type As String = ""
    Public Code_specialite As String = ""
    Public numserie As String = ""
    Public compteur As String = ""
    ''' <summary>
    ''' Certificate for the TLS client connection. When it is set and the endpoint uses a
    ''' BasicHttpBinding, common_service_initialization switches the transport client credential
    ''' type to Certificate. Left at Nothing, the binding is not touched.
    ''' </summary>
    Public certificatMTLS As X509Certificate2 = Nothing

    ' Patient the call is about
    Public NIR_Assure As String = ""
    Public Cle_NIR_Assure As String = ""
    Public NIR_Beneficiaire As String = ""
    Public Cle_NIR_Beneficiaire As String = ""
    Public Date_Naissance As String = ""
    ''' <summary>
    ''' Defaults to "1". InitialiserStructureTeleservice and InitialiserServiceDeStructure put "1"
    ''' back whenever the value is empty, so the BAM Rang is "1" unless something sets it otherwise.
    ''' </summary>
    Public rang As String = "1"
    Public nom_usuel As String = ""
    Public nom_patronymique As String = ""
    Public prenom_beneficiaire As String = ""
    Public date_Certification_NIR As String = ""
    Public prenom_usuel As String = ""
    ''' <summary>
    ''' Only overwritten by InitialiserServiceDeStructure when the new value is non-empty, so the
    ''' regime, caisse and centre of one patient carry over to the next patient when the next one
    ''' has none. Create_Bam omits each of them that is empty.
    ''' </summary>
    Public Code_Regime As String = ""
    Public Code_Caisse As String = ""
    Public Code_Centre As String = ""

    ' Software instance
    Public Numerodinstancelps As String = ""
    Public versiontc As String = ""

    ''' <summary>
    ''' Released by release_tlsi_mutex, which ignores the error raised when the calling thread does
    ''' not own it.
    ''' </summary>
    Private mutexTlsi As New Threading.Mutex()

#Region "Blocs d'en-tête SOAP"

    ''' <summary>
    ''' A message part that writes and reads its own XML as its XmlSerializer attributes describe it
    ''' (Mono's WCF ignores XmlSerializerFormat and would write and read the parts as data contracts):
    ''' attributes, text, elements in the order of the fields, any other element into the XmlAnyElement field.
    ''' </summary>
    Public MustInherit Class MessageXml
        Implements IXmlSerializable

        ''' <summary>
        ''' Takes the namespace from the XmlRoot of the concrete subclass (Me.GetType()), so
        ''' ContexteBAM gives NS_BAM. A subclass with no XmlRoot, or with an XmlRoot that has no
        ''' namespace, gets "", and its child elements are then written unqualified.
        ''' </summary>
        Private Function espaceDeNoms() As String
            Dim t As XmlRootAttribute = Attribute.GetCustomAttribute(Me.GetType(), GetType(XmlRootAttribute))
            Return If(t Is Nothing OrElse t.Namespace Is Nothing, "", t.Namespace)
        End Function

        ''' <summary>
        ''' ReadXml also uses this name to match incoming local names. Renaming a field therefore
        ''' changes its name on the wire in both directions, unless the field carries an XmlElement
        ''' with an ElementName.
        ''' </summary>
        Private Shared Function nomElement(ByVal f As Reflection.FieldInfo) As String
            Dim e As XmlElementAttribute = Attribute.GetCustomAttribute(f, GetType(XmlElementAttribute))
            Return If(e Is Nothing OrElse String.IsNullOrEmpty(e.ElementName), f.Name, e.ElementName)
        End Function

        ''' <summary>
        ''' Dates are written with RoundtripKind, so a Temps taken from UtcNow gets a trailing "Z".
        ''' Every other value uses the invariant culture, so numbers never take a decimal comma from
        ''' the user's settings.
        ''' </summary>
        Private Shared Function texte(ByVal v As Object) As String
            If TypeOf v Is Date Then Return XmlConvert.ToString(CDate(v), XmlDateTimeSerializationMode.RoundtripKind)
            Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Returning Nothing is the usual IXmlSerializable answer here. No schema is published for
        ''' these parts.
        ''' </summary>
        Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function

        ''' <summary>
        ''' The caller writes the enclosing element, and this method writes only its attributes and
        ''' content. Attributes are written in a first pass because an XmlWriter rejects attributes
        ''' once child content has started.
        ''' </summary>
        Public Sub WriteXml(ByVal w As XmlWriter) Implements IXmlSerializable.WriteXml
            Dim ns As String = espaceDeNoms()
            Dim champs As Reflection.FieldInfo() = Me.GetType().GetFields()
            For Each f As Reflection.FieldInfo In champs
                Dim a As XmlAttributeAttribute = Attribute.GetCustomAttribute(f, GetType(XmlAttributeAttribute))
                ' The name comes from AttributeName when one is given, otherwise from the field
                ' name, so Nature="CTXLPS" and Version come out with these exact names. A
                ' value-type field is boxed here, so it is never Nothing and is always written.
                If a IsNot Nothing AndAlso f.GetValue(Me) IsNot Nothing Then w.WriteAttributeString(If(String.IsNullOrEmpty(a.AttributeName), f.Name, a.AttributeName), texte(f.GetValue(Me)))
            Next
            For Each f As Reflection.FieldInfo In champs
                Dim v As Object = f.GetValue(Me)
                ' Fields already written as attributes are skipped. A Nothing field produces no
                ' element at all, not an empty one.
                If v Is Nothing OrElse f.IsDefined(GetType(XmlAttributeAttribute), False) Then Continue For
                If f.IsDefined(GetType(XmlTextAttribute), False) Then
                    w.WriteString(texte(v))
                ElseIf f.IsDefined(GetType(XmlAnyElementAttribute), False) Then
                    ' The XmlAnyElement field must hold an XmlElement(). Each element is copied as
                    ' it is, with its own namespace.
                    For Each e As XmlElement In CType(v, XmlElement())
                        e.WriteTo(w)
                    Next
                ElseIf f.FieldType.IsArray Then
                    ' An array gives one sibling element per item, all with the field's name and
                    ' no wrapper element. Two strings "a" and "b" give <X>a</X><X>b</X>.
                    For Each e As Object In CType(v, Array)
                        ecrire(w, nomElement(f), ns, e)
                    Next
                Else
                    ecrire(w, nomElement(f), ns, v)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Strings, primitives and dates become text elements. Any other object goes through a new
        ''' XmlSerializer whose root is renamed to the field's element name in the message
        ''' namespace. The LPS field of ContexteLPS is written this way as an LPS element, with
        ''' LPSType's members laid out by XmlSerializer from their attributes.
        ''' </summary>
        Private Shared Sub ecrire(ByVal w As XmlWriter, ByVal nom As String, ByVal ns As String, ByVal v As Object)
            If v Is Nothing Then Exit Sub
            If TypeOf v Is String OrElse v.GetType().IsPrimitive OrElse TypeOf v Is Date Then
                w.WriteElementString(nom, ns, texte(v))
            Else
                Dim ser As New XmlSerializer(v.GetType(), New XmlRootAttribute(nom) With {.Namespace = ns})
                ser.Serialize(w, v)
            End If
        End Sub

        ''' <summary>
        ''' The reader arrives on the part's own start element. Child elements are matched to fields
        ''' by local name only, whatever their namespace. Attributes on the part's own element are
        ''' not read, so fields such as Nature keep their initializer values.
        ''' </summary>
        Public Sub ReadXml(ByVal r As XmlReader) Implements IXmlSerializable.ReadXml
            Dim champs As Reflection.FieldInfo() = Me.GetType().GetFields()
            Dim any As Reflection.FieldInfo = Array.Find(champs, Function(c) c.IsDefined(GetType(XmlAnyElementAttribute), False))
            Dim autres As New List(Of XmlElement)
            Dim doc As New XmlDocument
            ' An empty element is consumed and every field keeps its default. The XmlAnyElement
            ' field is not assigned in this case and stays Nothing.
            If r.IsEmptyElement Then
                r.Read()
                Exit Sub
            End If
            r.ReadStartElement()
            r.MoveToContent()
            ' Text, whitespace and comments are stepped over. The loop ends at the part's end tag,
            ' or at EOF.
            While r.NodeType <> XmlNodeType.EndElement AndAlso Not r.EOF
                If r.NodeType <> XmlNodeType.Element Then
                    r.Read()
                Else
                    Dim nom As String = r.LocalName
                    ' The any field is left out of the match. Under Option Compare Text the =
                    ' comparison ignores case, so an <id> element fills Id.
                    Dim f As Reflection.FieldInfo = Array.Find(champs, Function(c) c IsNot any AndAlso nomElement(c) = nom)
                    If f Is Nothing Then
                        ' ReadNode consumes the whole unmatched element, children included, and
                        ' leaves the reader after it. No separate Read is needed.
                        autres.Add(CType(doc.ReadNode(r), XmlElement))
                    Else
                        Dim t As Type = If(f.FieldType.IsArray, f.FieldType.GetElementType(), f.FieldType)
                        Dim v As Object
                        ' Strings are read as element content. Other types, such as Date or nested
                        ' classes, are deserialized with the root renamed to the incoming name and
                        ' namespace, so they map whatever namespace the sender used.
                        If t Is GetType(String) Then
                            v = r.ReadElementContentAsString()
                        Else
                            v = New XmlSerializer(t, New XmlRootAttribute(nom) With {.Namespace = r.NamespaceURI}).Deserialize(r)
                        End If
                        ' An array field grows by one slot per matching element, copying the old
                        ' items each time. Three <X> elements give arrays of length 1, then 2,
                        ' then 3, in document order.
                        If f.FieldType.IsArray Then
                            Dim ancien As Array = f.GetValue(Me)
                            Dim nouveau As Array = Array.CreateInstance(t, If(ancien Is Nothing, 0, ancien.Length) + 1)
                            If ancien IsNot Nothing Then ancien.CopyTo(nouveau, 0)
                            nouveau.SetValue(v, nouveau.Length - 1)
                            v = nouveau
                        End If
                        f.SetValue(Me, v)
                    End If
                End If
                ' Skips whitespace so the loop test sees the next element or the end tag.
                r.MoveToContent()
            End While
            ' Set after the loop. When no element was unmatched, the field gets an empty array,
            ' not Nothing.
            If any IsNot Nothing Then any.SetValue(Me, autres.ToArray())
            ' Consumes the closing tag so the caller's reader continues after this part.
            r.ReadEndElement()
        End Sub
    End Class

    ''' <summary>
    ''' A plain XmlSerializer type, not a MessageXml, so it is written and read through
    ''' XmlSerializer by ecrire and ReadXml. CreateContexteLPS replaces the default Version with its
    ''' versionLogiciel.
    ''' </summary>
    <XmlType([Namespace]:=NS_LPS)>
    Public Class LPSType
        <XmlAttribute()> Public ID As String
        <XmlAttribute()> Public Nature As String = "CTXLPS"
        <XmlAttribute()> Public Version As String = "01_02"
        Public IDAM As IDAMType
        Public Instance As String
        Public Nom As String
        Public Version_LPS As String
        Public Editeur As String
    End Class

    <XmlType([Namespace]:=NS_LPS)>
    Public Class IDAMType
        ''' <summary>
        ''' Produces &lt;IDAM R="4"&gt;value&lt;/IDAM&gt;: R as an attribute and Value as the
        ''' element's text.
        ''' </summary>
        <XmlAttribute("R")> Public R As String = "4"
        <XmlText()> Public Value As String
    End Class

    ''' <summary>
    ''' LPS context header: which software, which instance, for which card holder.
    ''' </summary>
    <XmlRoot("ContexteLPS", [Namespace]:=NS_LPS)>
    Public Class ContexteLPS
        Inherits MessageXml
        ''' <summary>
        ''' The outer header carries its own Version ("01_00"), separate from the one on the inner
        ''' LPS element. Temps is a Date, so it is always written.
        ''' </summary>
        <XmlAttribute()> Public Nature As String = "CTXLPS"
        <XmlAttribute()> Public Version As String = "01_00"
        Public Id As String
        Public Temps As Date
        Public Emetteur As String
        Public LPS As LPSType
    End Class

    ''' <summary>
    ''' Used both for the insured person (ASSURE/Id) and for the beneficiary (BENEFICIAIRE/Nir). A
    ''' Cle of Nothing omits the key element.
    ''' </summary>
    <XmlType([Namespace]:=NS_BAM)>
    Public Class IdType
        Public Nir As String
        Public Cle As String
    End Class

    <XmlType([Namespace]:=NS_BAM)>
    Public Class AssureType
        Public Id As IdType
    End Class

    <XmlType([Namespace]:=NS_BAM)>
    Public Class BeneficiaireBamType
        ''' <summary>
        ''' Create_Bam leaves Nir at Nothing when no beneficiary NIR is known. It leaves
        ''' DateNaissance at Nothing unless it was asked for the birth date.
        ''' </summary>
        Public Nir As IdType
        Public DateNaissance As String
        Public Rang As String
    End Class

    <XmlType([Namespace]:=NS_BAM)>
    Public Class Couverture
        Public ASSURE As AssureType
        Public BENEFICIAIRE As BeneficiaireBamType
        Public GrandRegime As String
        Public Organisme As String
        Public CodeCentre As String
    End Class

    ''' <summary>
    ''' BAM context header: the patient's coverage as read from the Vitale card.
    ''' </summary>
    <XmlRoot("ContexteBAM", [Namespace]:=NS_BAM)>
    Public Class ContexteBAM
        Inherits MessageXml
        ''' <summary>
        ''' Attribute on the ContexteBAM element itself.
        ''' </summary>
        <XmlAttribute()> Public Version As String = "01_02"
        Public Id As String
        Public Temps As Date
        Public Emetteur As String
        Public COUVERTURE As Couverture
    End Class

    ''' <summary>
    ''' WS-Security header; the assertion that proves the card holder's identity is added by the
    ''' client's message inspector.
    ''' </summary>
    <XmlType([Namespace]:=NS_WSSE), XmlRoot("Security", [Namespace]:=NS_WSSE)>
    Public Class SecurityHeaderType
        ''' <summary>
        ''' A plain XmlSerializer type. Any holds whatever elements are placed in the header, each
        ''' written with its own namespace.
        ''' </summary>
        <XmlAnyElement()> Public Any As XmlElement()
    End Class

    <XmlRoot("MessageID", [Namespace]:=NS_WSA)>
    Public Class AttributedURIType
        Inherits MessageXml
        ''' <summary>
        ''' Written as the text of the element: &lt;MessageID&gt;uuid:…&lt;/MessageID&gt; in the
        ''' addressing namespace.
        ''' </summary>
        <XmlText()> Public Value As String
    End Class

#End Region


    ''' <summary>
    ''' Patient data of beneficiary benec of the Vitale card last read (or, without the card,
    ''' of the module's current patient fields).
    ''' </summary>
    Public Function InitialiserStructureTeleservice(ByVal benec As Integer, ByVal useVitale As Boolean) As AppelTeleserviceStructure
        ' The card branch is taken only when useVitale is set and card fields exist. Otherwise the
        ' module's current patient fields are copied. p.useVitale still records what was asked
        ' for.
        Dim p As New AppelTeleserviceStructure
        p.useVitale = useVitale
        If useVitale AndAlso VITALE.assure.Fields IsNot Nothing Then
            Dim immat As String = champ(VITALE.assure, VITALE_NUMERO_IMMAT)
            ' The first 13 characters are the NIR. A number of 15 characters or more gives its key
            ' from characters 14 and 15. A 13-character number takes its key from the separate
            ' VITALE_CLE_MATRICULE field instead.
            p.nirAssure = Left(immat, 13)
            p.cle_nir_assure = If(immat.Length >= 15, immat.Substring(13, 2), champ(VITALE.assure, VITALE_CLE_MATRICULE))
            p.codeRegime = champ(VITALE.assure, VITALE_CODE_REGIME)
            p.caisse = champ(VITALE.assure, VITALE_CAISSE_GESTIONNAIRE)
            p.centre = champ(VITALE.assure, VITALE_CENTRE_GESTIONNAIRE)
            ' When benec is outside the card's list of beneficiaries, only the insured person's
            ' data is filled. The names, birth date and beneficiary NIR stay unset, and rang falls
            ' back to "1" further down.
            If VITALE.benef IsNot Nothing AndAlso benec >= 0 AndAlso benec < VITALE.benef.Length Then
                Dim b As SSVBloc = VITALE.benef(benec)
                p.nomUsuel = champ(b, VITALE_NOM_USUEL)
                p.nomPatronymique = champ(b, VITALE_NOM_PATRO)
                p.prenom = champ(b, VITALE_PRENOM)
                p.dateCertificationNir = champ(b, VITALE_DATE_NIR_CERTIFIE)
                p.dateNaissance = champ(b, VITALE_DATE_NAISSANCE)
                p.rang = champ(b, VITALE_RANG_GEMELLAIRE)
                Dim nirBen As String = champ(b, VITALE_NIR_CERTIFIE)
                ' A certified NIR shorter than 13 characters leaves the beneficiary NIR and key
                ' unset. When a 13-character NIR comes with no key anywhere, the key is computed
                ' from it by getCleNir.
                If nirBen.Length >= 13 Then
                    p.nir_beneficiaire = Left(nirBen, 13)
                    p.cle_nir_beneficiaire = If(nirBen.Length >= 15, nirBen.Substring(13, 2), champ(b, VITALE_CLE_NIR_CERTIFIE))
                    If p.cle_nir_beneficiaire.Length = 0 Then p.cle_nir_beneficiaire = fonctionsCommunes.getCleNir(p.nir_beneficiaire)
                End If
            End If
        Else
            p.nirAssure = NIR_Assure
            p.cle_nir_assure = Cle_NIR_Assure
            p.nir_beneficiaire = NIR_Beneficiaire
            p.cle_nir_beneficiaire = Cle_NIR_Beneficiaire
            p.dateNaissance = Date_Naissance
            p.rang = rang
            p.nomUsuel = nom_usuel
            p.nomPatronymique = nom_patronymique
            p.prenom = prenom_beneficiaire
            p.dateCertificationNir = date_Certification_NIR
        End If
        ' Both branches can leave rang empty, for example when the card field is blank.
        If String.IsNullOrEmpty(p.rang) Then p.rang = "1"
        Return p
    End Function

    ''' <summary>
    ''' Returns "" for a missing field array, an index out of range, or a Nothing field, so callers
    ''' can read .Length without a null check. Values are trimmed.
    ''' </summary>
    Private Function champ(ByVal b As SSVBloc, ByVal i As Integer) As String
        If b.Fields Is Nothing OrElse i < 0 OrElse i >= b.Fields.Length OrElse b.Fields(i) Is Nothing Then Return ""
        Return Trim(b.Fields(i))
    End Function

    ''' <summary>
    ''' Makes p the patient of the next call.
    ''' </summary>
    Public Sub InitialiserServiceDeStructure(ByVal p As AppelTeleserviceStructure)
        ' A Nothing p leaves the current patient untouched.
        If p Is Nothing Then Exit Sub
        ' Identity fields are always replaced, even by empty values. The regime, caisse and centre
        ' below are replaced only when non-empty. A structure built from the module fields never
        ' sets them, so the current codes stay.
        NIR_Assure = fonctionsCommunes.videsinothing(p.nirAssure)
        Cle_NIR_Assure = fonctionsCommunes.videsinothing(p.cle_nir_assure)
        NIR_Beneficiaire = fonctionsCommunes.videsinothing(p.nir_beneficiaire)
        Cle_NIR_Beneficiaire = fonctionsCommunes.videsinothing(p.cle_nir_beneficiaire)
        Date_Naissance = fonctionsCommunes.videsinothing(p.dateNaissance)
        rang = If(String.IsNullOrEmpty(p.rang), "1", p.rang)
        nom_usuel = fonctionsCommunes.videsinothing(p.nomUsuel)
        nom_patronymique = fonctionsCommunes.videsinothing(p.nomPatronymique)
        prenom_beneficiaire = fonctionsCommunes.videsinothing(p.prenom)
        date_Certification_NIR = fonctionsCommunes.videsinothing(p.dateCertificationNir)
        If Not String.IsNullOrEmpty(p.codeRegime) Then Code_Regime = p.codeRegime
        If Not String.IsNullOrEmpty(p.caisse) Then Code_Caisse = p.caisse
        If Not String.IsNullOrEmpty(p.centre) Then Code_Centre = p.centre
    End Sub

    ''' <summary>
    ''' The identifier of this installation, kept in the ini ([general] instanceLPS); made once.
    ''' </summary>
    Public Function getInstanceTransCAM(ByVal ini As String) As String
        ' The buffer holds 255 characters, and the API returns how many it copied, which Left
        ' keeps. A missing key or file gives 0. A new GUID is then written back, so later calls
        ' reuse the same identifier.
        Dim valeur As String = Space(255)
        Dim n As Integer = DeclareCS32.GetPrivateProfileString("general", "instanceLPS", "", valeur, 255, ini)
        valeur = Left(valeur, n)
        If valeur.Length = 0 Then
            valeur = Guid.NewGuid().ToString()
            DeclareCS32.WritePrivateProfileString("general", "instanceLPS", valeur, ini)
        End If
        Return valeur
    End Function

    Public Function CreateMessageID() As AttributedURIType
        Dim id As New AttributedURIType
        ' A new GUID on each call, with the "uuid:" prefix, so every message gets its own
        ' identifier.
        id.Value = "uuid:" & Guid.NewGuid().ToString()
        Return id
    End Function

    ''' <summary>
    ''' ID, Nom and Editeur all receive editeur. Version_LPS receives versionIdam, while the Version
    ''' attribute receives versionLogiciel. Instance is Numerodinstancelps, which stays empty until
    ''' common_service_initialization has loaded it, so that call has to come first.
    ''' </summary>
    Public Function CreateContexteLPS(ByVal idPS As String, ByVal editeur As String, ByVal idam As String, ByVal versionIdam As String, ByVal versionLogiciel As String) As ContexteLPS
        Dim ctx As New ContexteLPS
        ctx.Id = Guid.NewGuid().ToString()
        ctx.Temps = DateTime.UtcNow
        ctx.Emetteur = idPS
        ctx.LPS = New LPSType
        ctx.LPS.ID = editeur
        ctx.LPS.IDAM = New IDAMType
        ctx.LPS.IDAM.Value = idam
        ctx.LPS.Version_LPS = versionIdam
        ctx.LPS.Nom = editeur
        ctx.LPS.Editeur = editeur
        ctx.LPS.Version = versionLogiciel
        ctx.LPS.Instance = Numerodinstancelps
        Return ctx
    End Function

    ''' <summary>
    ''' Reads the module's patient fields, so InitialiserServiceDeStructure has to set the patient
    ''' first. Empty strings are turned into Nothing so their elements are left out rather than
    ''' written empty. BENEFICIAIRE is always created, with at least Rang.
    ''' </summary>
    Public Function Create_Bam(ByVal idPS As String, ByVal avecDateNaissance As Boolean) As ContexteBAM
        Dim bam As New ContexteBAM
        bam.Id = Guid.NewGuid().ToString()
        bam.Temps = DateTime.UtcNow
        bam.Emetteur = idPS
        bam.COUVERTURE = New Couverture
        bam.COUVERTURE.ASSURE = New AssureType
        bam.COUVERTURE.ASSURE.Id = New IdType
        bam.COUVERTURE.ASSURE.Id.Nir = NIR_Assure
        bam.COUVERTURE.ASSURE.Id.Cle = If(String.IsNullOrEmpty(Cle_NIR_Assure), Nothing, Cle_NIR_Assure)
        bam.COUVERTURE.BENEFICIAIRE = New BeneficiaireBamType
        If Not String.IsNullOrEmpty(NIR_Beneficiaire) Then
            bam.COUVERTURE.BENEFICIAIRE.Nir = New IdType
            bam.COUVERTURE.BENEFICIAIRE.Nir.Nir = NIR_Beneficiaire
            bam.COUVERTURE.BENEFICIAIRE.Nir.Cle = If(String.IsNullOrEmpty(Cle_NIR_Beneficiaire), Nothing, Cle_NIR_Beneficiaire)
        End If
        ' A card date "19850312" becomes "1985-03-12".
        If avecDateNaissance Then bam.COUVERTURE.BENEFICIAIRE.DateNaissance = GetDateText_YYYY_MM_DD_FromXMLDate(Date_Naissance)
        bam.COUVERTURE.BENEFICIAIRE.Rang = rang
        bam.COUVERTURE.GrandRegime = If(String.IsNullOrEmpty(Code_Regime), Nothing, Code_Regime)
        bam.COUVERTURE.Organisme = If(String.IsNullOrEmpty(Code_Caisse), Nothing, Code_Caisse)
        bam.COUVERTURE.CodeCentre = If(String.IsNullOrEmpty(Code_Centre), Nothing, Code_Centre)
        Return bam
    End Function

    ''' <summary>
    ''' Prepares a client of a teleservice: address (url when given), TLS client certificate, and
    ''' the card holder and patient of the call. False when the card holder is unknown.
    ''' </summary>
    Public Function common_service_initialization(ByVal useVitale As Boolean, ByVal identifiant As String, ByVal specialite As String, ByVal idNational As String,
                                                  ByVal numeroSerie As String, ByVal compteurCarte As String, ByVal resCPS As String, ByVal resVitale As String,
                                                  ByVal endpoint As ServiceEndpoint, ByVal url As String, ByVal contexteAuth As String) As Boolean
        Try
            ' An empty card holder identifier returns False before the endpoint or any module
            ' field is changed.
            If String.IsNullOrEmpty(idNational) Then Return False
            If endpoint IsNot Nothing Then
                ' The endpoint keeps its configured address unless a url is given.
                If Not String.IsNullOrEmpty(url) Then endpoint.Address = New EndpointAddress(url)
                ' The inspector keeps the request and answer (and passes the call to the Pro Santé
                ' Connect proxy when the access is delegated); callers read it as the last behavior.
                If Not endpoint.EndpointBehaviors.Contains(GetType(MessageInspector)) Then
                    endpoint.EndpointBehaviors.Add(New MessageInspector())
                End If
                ' Only the credential type is set here. Other binding types are left as they are.
                If TypeOf endpoint.Binding Is BasicHttpBinding AndAlso certificatMTLS IsNot Nothing Then
                    CType(endpoint.Binding, BasicHttpBinding).Security.Transport.ClientCredentialType = HttpClientCredentialType.Certificate
                End If
            End If
            ' Serial number, counter and specialty are replaced only by non-empty values, so the
            ' earlier values stay otherwise.
            If Not String.IsNullOrEmpty(numeroSerie) Then numserie = numeroSerie
            If Not String.IsNullOrEmpty(compteurCarte) Then compteur = compteurCarte
            If Not String.IsNullOrEmpty(specialite) Then Code_specialite = specialite
            ' The installation identifier is read from the ini, or created there, only once per
            ' process.
            If String.IsNullOrEmpty(Numerodinstancelps) Then Numerodinstancelps = getInstanceTransCAM(structures_publiques_generales.tcecini)
            Return True
        Catch ex As Exception
            OutilsCommunication.Log("common_service_initialization : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes obj as XML into the TLSI trace file (folder created when missing).
    ''' </summary>
    Public Sub SerializeToFile(ByVal chemin As String, ByVal obj As Object, ByVal espaceDeNoms As String)
        ' A Nothing object writes nothing. File.Create replaces an existing trace. Errors are
        ' logged, not thrown, so a failed trace does not stop the call.
        If obj Is Nothing Then Exit Sub
        Try
            Dim dossier As String = Path.GetDirectoryName(chemin)
            If Not String.IsNullOrEmpty(dossier) AndAlso Not Directory.Exists(dossier) Then Directory.CreateDirectory(dossier)
            Using fichier As FileStream = File.Create(chemin)
                Dim ser As New XmlSerializer(obj.GetType(), espaceDeNoms)
                ser.Serialize(fichier, obj)
            End Using
        Catch ex As Exception
            OutilsCommunication.Log("SerializeToFile " & chemin & " : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike SerializeToFile, serialization errors reach the caller here.
    ''' </summary>
    Public Function SerializeContenuToString(ByVal obj As Object, ByVal espaceDeNoms As String) As String
        If obj Is Nothing Then Return ""
        Dim ser As New XmlSerializer(obj.GetType(), espaceDeNoms)
        Using sw As New StringWriter()
            ser.Serialize(sw, obj)
            Return sw.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Text of a SOAP fault, with its code in code (the detail's code element when there is one).
    ''' </summary>
    Public Function GetMessageFault(ByVal fault As FaultException, ByRef code As String) As String
        ' The code starts as "err", then becomes the SOAP subcode name when there is one. Next,
        ' every detail element whose local name contains "code", and which has text, overwrites
        ' it, so the last one in document order wins. The message follows the same rule for names
        ' containing "message" or "libelle". A detail
        ' <erreur><code>X1</code><libelle>Y</libelle></erreur> gives code "X1" and message "Y".
        code = "err"
        If fault Is Nothing Then Return ""
        Dim message As String = fault.Message
        Try
            If fault.Code IsNot Nothing AndAlso fault.Code.SubCode IsNot Nothing Then code = fault.Code.SubCode.Name
            Dim mf As Channels.MessageFault = fault.CreateMessageFault()
            If mf.HasDetail Then
                Using r As XmlReader = mf.GetReaderAtDetailContents()
                    Dim doc As New XmlDocument
                    doc.Load(r)
                    For Each n As XmlNode In doc.GetElementsByTagName("*")
                        ' ToLower is needed because String.Contains compares ordinally, and Option
                        ' Compare Text has no effect on it.
                        If n.LocalName.ToLower().Contains("code") AndAlso n.InnerText.Length > 0 Then code = n.InnerText
                        If n.LocalName.ToLower().Contains("message") OrElse n.LocalName.ToLower().Contains("libelle") Then
                            If n.InnerText.Length > 0 Then message = n.InnerText
                        End If
                    Next
                End Using
            End If
        Catch
        End Try
        Return message
    End Function

    ''' <summary>
    ''' Closes a WCF client, or aborts it when it is faulted or when Close throws.
    ''' </summary>
    Friend Sub fermerClientWcf(client As ICommunicationObject)
        ' Close on a faulted channel would throw, so it is aborted directly. A Close that fails,
        ' for example on a timeout, also falls back to Abort, so the client is always released.
        If client.State = CommunicationState.Faulted Then
            client.Abort()
        Else
            Try
                client.Close()
            Catch
                client.Abort()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the text of a card reader error code: a negative one other than -4 (no more group, which
    ''' ends every read of a card's groups); zero and the positive codes are the groups' types.
    ''' </summary>
    Public Sub TrapError(ByVal codeErreur As Integer)
        ' Codes of zero or above, and -4, return without logging or showing anything. The popup
        ' appears only when the library object exists; the log line is written either way.
        If codeErreur >= 0 OrElse codeErreur = -4 Then Exit Sub
        OutilsCommunication.Log("Erreur lecteur " & codeErreur)
        If structures_publiques_generalesVB.teleservices_librairie IsNot Nothing Then
            structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Erreur du lecteur de cartes : " & codeErreur, PopupErreurType.Erreur, "")
        End If
    End Sub

    ''' <summary>
    ''' "dd/MM/yyyy" (text or date) as "yyyy-MM-dd".
    ''' </summary>
    Public Function GetDateText_YYYY_MM_DD_From_DD_MM_YYYY(ByVal dateJJMMAAAA As Object) As String
        ' A date value is formatted directly. Text is split by position when its third character
        ' is "/", so "12/03/1985" gives "1985-03-12". Other text is parsed in fr-FR, so "1/3/1985"
        ' gives "1985-03-01". Text that cannot be parsed comes back trimmed and otherwise
        ' unchanged.
        If TypeOf dateJJMMAAAA Is Date Then Return CDate(dateJJMMAAAA).ToString("yyyy-MM-dd")
        Dim s As String = Trim(CStr(dateJJMMAAAA))
        If s.Length >= 10 AndAlso s.Substring(2, 1) = "/" Then Return s.Substring(6, 4) & "-" & s.Substring(3, 2) & "-" & s.Substring(0, 2)
        Dim d As Date
        If Date.TryParse(s, Globalization.CultureInfo.GetCultureInfo("fr-FR"), Globalization.DateTimeStyles.None, d) Then Return d.ToString("yyyy-MM-dd")
        Return s
    End Function

    ''' <summary>
    ''' A birth date as the card holds it ("yyyyMMdd") or as typed ("dd/MM/yyyy") as "yyyy-MM-dd".
    ''' Lunar dates (day or month above the calendar) pass unchanged.
    ''' </summary>
    Public Function GetDateText_YYYY_MM_DD_FromXMLDate(ByVal dateXml As String) As String
        ' Both patterns are split by position only, with no calendar check. "19850312" and
        ' "12/03/1985" both give "1985-03-12". Anything else comes back trimmed.
        Dim s As String = Trim(fonctionsCommunes.videsinothing(dateXml))
        If s.Length = 8 AndAlso IsNumeric(s) Then Return s.Substring(0, 4) & "-" & s.Substring(4, 2) & "-" & s.Substring(6, 2)
        If s.Length >= 10 AndAlso s.Substring(2, 1) = "/" Then Return s.Substring(6, 4) & "-" & s.Substring(3, 2) & "-" & s.Substring(0, 2)
        Return s
    End Function

    ''' <summary>
    ''' A date typed "dd/MM/yyyy" (or held "yyyyMMdd") as "yyyyMMdd", the form every caller reads
    ''' (the INSi search inserts the dashes itself).
    ''' </summary>
    Public Function getXMLDateFromText(ByVal texte As String, ByVal separateurs As Boolean) As String
        ' Removes the dashes from the yyyy-MM-dd form, so "12/03/1985" gives "19850312" and an
        ' 8-digit input comes back as it was.
        Return GetDateText_YYYY_MM_DD_FromXMLDate(texte).Replace("-", "")
    End Function

    Public Sub release_tlsi_mutex()
        Try
            ' ReleaseMutex throws when the calling thread does not own the mutex. The exception is
            ' ignored, so a call without a matching wait has no effect.
            mutexTlsi.ReleaseMutex()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure a Vitale card has been read (resVitale holds its data); False otherwise.
    ''' </summary>
    Public Function initialiser_carte_vitale(ByRef resVitale As String, ByRef compteurCarte As String) As Boolean
        ' Empty card data returns False and changes nothing. An empty counter is filled from the
        ' module's compteur.
        If String.IsNullOrEmpty(resVitale) Then Return False
        If String.IsNullOrEmpty(compteurCarte) Then compteurCarte = compteur
        Return True
    End Function

    ''' <summary>
    ''' True when the card holder's assertion saved in TLSI is for idPS and still valid.
    ''' </summary>
    Public Function IsAssertionPsValide(ByVal idPS As String) As Boolean
        Try
            Dim fichier As String = CommonServices.cheminInstanceApplication & "/TLSI/assertionPS.xml"
            If Not File.Exists(fichier) Then Return False
            Dim doc As New XmlDocument
            doc.Load(fichier)
            ' A plain text match anywhere in the saved XML, attributes included.
            If Not doc.OuterXml.Contains(idPS) Then Return False
            ' The first element with NotOnOrAfter decides, and the assertion is valid only while
            ' that moment is still ahead of now in UTC. A value Date.Parse cannot read ends in the
            ' Catch and gives False.
            For Each n As XmlNode In doc.GetElementsByTagName("*")
                If n.Attributes IsNot Nothing AndAlso n.Attributes("NotOnOrAfter") IsNot Nothing Then
                    Return Date.Parse(n.Attributes("NotOnOrAfter").Value).ToUniversalTime() > DateTime.UtcNow
                End If
            Next
            Return False
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The card handles to use when the ini names none: the reader whose serial number is
    ''' serialCPS (or "CPS") for the health professional card, the one whose serial is
    ''' serialVitale (or "Log_SV") for the Vitale card, as the card library names its readers.
    ''' </summary>
    Public Sub GetDefaultCards(ByRef cpsDefaut As String, ByRef vitaleDefaut As String, ByVal serialCPS As String, ByVal serialVitale As String)
        ' Each handle keeps the given serial, or takes the fixed name when the serial is empty.
        cpsDefaut = If(String.IsNullOrEmpty(serialCPS), "CPS", serialCPS)
        vitaleDefaut = If(String.IsNullOrEmpty(serialVitale), "Log_SV", serialVitale)
    End Sub

    ''' <summary>
    ''' Decodes a MIME encoded-word body: "Q" (quoted-printable, "_" for space) or "B" (base64).
    ''' </summary>
    Public Function DecodeQuotedPrintablesWithEncodingSimple(ByVal enc As Encoding, ByVal texte As String, ByVal mode As String) As String
        If texte Is Nothing Then Return ""
        ' Under Option Compare Text, "b" also selects base64, and "q" also turns "_" into a space.
        ' Text that is not valid base64 is returned as it was.
        If mode = "B" Then
            Try
                Return enc.GetString(Convert.FromBase64String(texte))
            Catch
                Return texte
            End Try
        End If
        ' Bytes are collected first and decoded together, so a multi-byte character split over
        ' several =XX escapes decodes correctly. With UTF-8, "caf=C3=A9" gives "café".
        Dim octets As New List(Of Byte)
        Dim i As Integer = 0
        While i < texte.Length
            Dim c As Char = texte(i)
            ' "=" followed by two hex digits becomes one byte.
            If c = "="c AndAlso i + 2 < texte.Length + 0 AndAlso i + 2 <= texte.Length - 1 AndAlso Uri.IsHexDigit(texte(i + 1)) AndAlso Uri.IsHexDigit(texte(i + 2)) Then
                octets.Add(Convert.ToByte(texte.Substring(i + 1, 2), 16))
                i += 3
            ElseIf c = "="c AndAlso i + 1 < texte.Length AndAlso (texte(i + 1) = vbCr OrElse texte(i + 1) = vbLf) Then
                i += If(i + 2 < texte.Length AndAlso texte(i + 1) = vbCr AndAlso texte(i + 2) = vbLf, 3, 2)
            ElseIf c = "_"c AndAlso mode = "Q" Then
                octets.Add(32)
                i += 1
            Else
                ' Any other character is encoded again with enc, so characters already decoded
                ' stay valid in that encoding.
                octets.AddRange(enc.GetBytes(c.ToString()))
                i += 1
            End If
        End While
        Return enc.GetString(octets.ToArray())
    End Function

End Module
