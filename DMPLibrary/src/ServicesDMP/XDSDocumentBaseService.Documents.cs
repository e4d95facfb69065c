/*
 * Builds HL7 CDA clinical documents as XmlDocument objects and the ebXML registry objects
 * (extrinsic objects, classifications, slots, external identifiers) that describe them for an XDS
 * submission. Each public builder sets _butCDA and calls creerDocumentCommun for the shared
 * header. It then adds participant, related-document or reference-document and componentOf parts,
 * then one body builder, and only at the end appends the ClinicalDocument root to the XmlDocument.
 * The builders share instance state: _butCDA, temps_cda, indexReferenceText, the previous and
 * current document ids, and the performing doctor's names. They also read the AuthentificationUtil
 * singleton for the signed-in user. The static helpers fill registry types, and each localized
 * string is tagged "FR" and "UTF8".
 */
using DMPLibrary;
using DMPLibrary.ServicesDMP;
using DMPLibrary.Tools;
using DMPLibrary.Tools.CDAReader;
using DMPLibrary.VIHF;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Cryptography.Xml;
using System.Text;
using System.Windows;
using System.Windows.Forms;
using System.Xml;
using DMPLibrary.DocumentRegistry_Service2;

namespace DMPLibrary.ServicesDMP
{
    public partial class XDSDocumentBaseService:BaseService
    {
        /// <summary>
        /// Same as the four-argument overload, plus a Name made of one French UTF8 localized string
        /// holding name.
        /// </summary>
        private static ExternalIdentifierType createExternalIdentifier(string id, string identificationScheme, string registryObject, string value, string name)
        {
            ExternalIdentifierType externalIdentifierType = XDSDocumentBaseService.createExternalIdentifier(id, identificationScheme, registryObject, value);
            externalIdentifierType.Name = XDSDocumentBaseService.createInternationalStringType(name, "FR", "UTF8");
            return externalIdentifierType;
        }

        /// <summary>
        /// Sets only the four identifier fields. Name stays unset, which is the difference from the
        /// overload that takes a name.
        /// </summary>
        private static ExternalIdentifierType createExternalIdentifier(string id, string identificationScheme, string registryObject, string value)
        {
            ExternalIdentifierType externalIdentifierType = new ExternalIdentifierType();
            externalIdentifierType.id = id;
            externalIdentifierType.identificationScheme = identificationScheme;
            externalIdentifierType.registryObject = registryObject;
            externalIdentifierType.value = value;
            return externalIdentifierType;
        }

        /// <summary>
        /// Looks up table and code through BaseService.creerRoleDeTableEtCode. When the lookup
        /// gives a role, a single "codingScheme" slot carries role.codeSystem, and the role's
        /// displayName becomes the Name if present. When it gives null, the classification keeps
        /// only its scheme, object, id and code.
        /// </summary>
        private static ClassificationType createClassification(string classificationScheme, string classifiedObject, string id, string table, string code)
        {
            ClassificationType cl = createClassificationScheme(classificationScheme, classifiedObject, id, code);
            Role role = BaseService.creerRoleDeTableEtCode(table, code);
            if(role!=null)
            {
                cl.Slot = new SlotType1[]{createSlot("codingScheme",role.codeSystem )};
                if (role.displayName != null)
                    cl.Name = createInternationalStringType(role.displayName, "FR", "UTF8");
            }
            return cl;

        }

        /// <summary>
        /// The caller supplies the slot array, which is assigned as is rather than copied, and an
        /// optional display name. A null name leaves Name unset.
        /// </summary>
        private static ClassificationType createClassification(string classificationScheme, string classifiedObject, string id, string nodeRepresentation, SlotType1[] slots, string name)
        {
            ClassificationType cl = createClassificationScheme(classificationScheme, classifiedObject, id, nodeRepresentation);
            cl.Slot = slots;
            if (name != null)
                cl.Name = createInternationalStringType(name, "FR", "UTF8");
            return cl;
        }

        /// <summary>
        /// Fills classificationScheme, in contrast to createClassificationNode, which fills
        /// classificationNode. A null nodeRepresentation leaves that field unset instead of writing
        /// null.
        /// </summary>
        private static ClassificationType createClassificationScheme(string classificationScheme, string classifiedObject, string id, string nodeRepresentation)
        {
            ClassificationType cl = new ClassificationType();
            cl.classificationScheme = classificationScheme;
            cl.classifiedObject = classifiedObject;
            cl.id = id;
            if (nodeRepresentation != null)
                cl.nodeRepresentation = nodeRepresentation;
            return cl;
        }

        /// <summary>
        /// Node variant of createClassificationScheme: the same fields, but the first argument goes
        /// into classificationNode.
        /// </summary>
        private static ClassificationType createClassificationNode(string classificationNode, string classifiedObject, string id, string nodeRepresentation)
        {
            ClassificationType cl = new ClassificationType();
            cl.classificationNode = classificationNode;
            cl.classifiedObject = classifiedObject;
            cl.id = id;
            if (nodeRepresentation != null)
                cl.nodeRepresentation = nodeRepresentation;
            return cl;
        }

        /// <summary>
        /// The values array becomes the slot's value list directly, so later changes by the caller
        /// to that array show through. A null name leaves the slot unnamed.
        /// </summary>
        public static SlotType1 createSlot(string name, string[] values)
        {
            SlotType1 slotType1 = new SlotType1();
            if (name != null)
                slotType1.name = name;
            slotType1.ValueList = new ValueListType();
            slotType1.ValueList.Value = values;
            return slotType1;

        }

        /// <summary>
        /// Wraps the single value in a one-element array, so a null value gives a list holding one
        /// null entry rather than an empty list.
        /// </summary>
        public static SlotType1 createSlot(string name, string value)
        {
            return createSlot(name, new string[] { value });

        }

        /// <summary>
        /// Always produces exactly one LocalizedString. Every caller in this class passes "FR" and
        /// "UTF8".
        /// </summary>
        private static InternationalStringType createInternationalStringType(string value, string lang, string charset)
        {
            InternationalStringType intST = new InternationalStringType();
            intST.LocalizedString = new LocalizedStringType[1];
            intST.LocalizedString[0] = new LocalizedStringType();
            intST.LocalizedString[0].charset = charset;
            intST.LocalizedString[0].lang = lang;
            intST.LocalizedString[0].value = value;
            return intST;
        }


        /// <summary>
        /// The status is always the ebRIM "Approved" status. Name and Description are always
        /// created, so a null name or description still yields a LocalizedString whose value is
        /// null.
        /// </summary>
        private static ExtrinsicObjectType createExtrinsicObject(string id, string mimeType, string objectType, SlotType1[] slots, string name, string description, ClassificationType[] classifications, ExternalIdentifierType[] externalIdentifiers)
        {

            ExtrinsicObjectType eo = new ExtrinsicObjectType();
            eo.id = id;
            eo.mimeType = mimeType;
            eo.objectType = objectType;
            eo.status = "urn:oasis:names:tc:ebxml-regrep:StatusType:Approved";
            eo.Slot = slots;
            eo.Name = XDSDocumentBaseService.createInternationalStringType(name, "FR", "UTF8");
            eo.Description = XDSDocumentBaseService.createInternationalStringType(description, "FR", "UTF8");
            eo.Classification = classifications;
            eo.ExternalIdentifier = externalIdentifiers;
            return eo;
        }

        /// <summary>
        /// Canonicalizes the whole document with XML C14N including comments, then digests the
        /// canonical bytes with SHA-1. The result is 20 bytes, and any change to content or
        /// comments changes it.
        /// </summary>
        public static byte[] getHashFromNode(XmlDocument doc)
        {
            XmlDsigC14NWithCommentsTransform transform = new XmlDsigC14NWithCommentsTransform();
            transform.LoadInput(doc);
            return transform.GetDigestedOutput(SHA1.Create());
        }

        /// <summary>
        /// Prepares the document and returns a detached ClinicalDocument root with all header parts
        /// filled in. Callers add their own parts and must AppendChild the returned element
        /// themselves, after the XML declaration inserted here.
        /// </summary>
        public XmlElement creerDocumentCommun(XmlDocument document, System.DateTime dateEnvoi, List<annuaireSante> destinataires = null, Boolean pourMssante = false)
        {

            // When no performing doctor is set, both the first and last name are taken from the
            // signed-in user. prenom_medecin_effectuant_acte must not be null, since Length is
            // read on it.
            if (this.prenom_medecin_effectuant_acte.Length == 0)
            {
                this.prenom_medecin_effectuant_acte = AuthentificationUtil.AuthentificationUtil_instance.prenom_Usuel_medecin;
                this.nom_medecin_effectuant_acte = AuthentificationUtil.AuthentificationUtil_instance.nom_Patronymique_medecin;
            }

            // Create Element root of Document CDA "Clinical Document Architecture"
            XmlDeclaration xmlDeclaration = document.CreateXmlDeclaration("1.0", "UTF-8", "yes");
            // Add declaration, required by schema. 

            XmlElement oldDocumentElement = document.DocumentElement;
            // For a fresh document DocumentElement is null, so InsertBefore places the declaration
            // as the first child. The root is only appended later by the caller, so it follows the
            // declaration.
            document.InsertBefore(xmlDeclaration, oldDocumentElement);
            // The root is in the hl7Uri namespace, and every element the builders create uses that
            // same namespace so that the tree serializes without prefixes.
            XmlElement eltDoc = document.CreateElement("ClinicalDocument", BaseService.hl7Uri);
            // Declares the xsi prefix on the root, and the xsi:type attributes created further
            // down (such as the rank value) resolve against it.
            XmlAttribute att = document.CreateAttribute("xmlns:xsi");
            att.Value = "http://www.w3.org/2001/XMLSchema-instance";
            eltDoc.Attributes.Append(att);

            // Local time formatted to the second, followed by the offset. zz writes the signed
            // hour offset and the literal "00" fills the minutes, so a +02 zone ends in "+0200".
            // Any minutes part of the offset is not written.
            this.temps_cda = dateEnvoi.ToLocalTime().ToString("yyyyMMddHHmmsszz00");
            // Reset to 1 for each new document. Body builders such as ajoutNoteDeVaccination take
            // and increment it.
            this.indexReferenceText = 1;
            // The header parts are added in a fixed order: header, patient, author, custodian,
            // optional recipients, then authenticator. This sets their order inside
            // ClinicalDocument.
            creerEntete(document, eltDoc, pourMssante);
            creerPatient(document, eltDoc);
            creerAuteur(document, eltDoc);
            creerCustodian(document, eltDoc);
            if (destinataires != null)
                creerInformationRecipient(document, eltDoc, destinataires);
            string roleReference = "";
            // "DR" is passed only when the user is flagged as a doctor and the profession code
            // equals "10". Otherwise the authenticator gets an empty role reference.
            if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10")
            {
                roleReference = "DR";
            }
            creerAuthenticator(document, eltDoc, roleReference);
            return eltDoc;
        }

        /// <summary>
        /// Builds a CDA whose body comes from ajoutDocumentTROD. It sets _butCDA first so that code
        /// reading it, such as the manufacturedProduct template choice in ajoutNoteDeVaccination,
        /// sees this document's kind.
        /// </summary>
        public XmlDocument creerDocumentTROD(List<clTROD> trod, System.DateTime dateEnvoi, List<annuaireSante> destinataires = null)
        {
            var document = new XmlDocument();
            _butCDA = butCDA.pourTROD;
            XmlElement eltDoc = this.creerDocumentCommun(document, dateEnvoi, destinataires);
            this.creerParticipant(document, eltDoc);
            // A non-empty previous instance id means the new document replaces an earlier one, so
            // it gets a related-document part instead of a reference-document part. The two are
            // mutually exclusive here.
            if (this.ancienneInstanceDocumentId.Length > 0)
            {
                this.creerRelatedDocument(document, eltDoc);
            }
            else
            {
                string roleReference = "";
                if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10")
                {
                    roleReference = "DR";
                }
                this.creerReferenceDocument(document, eltDoc, roleReference);
            }

            this.creerComponentOf(document, eltDoc);
            ajoutDocumentTROD(document, eltDoc, trod);
            // The root is attached only after every part has been added, so it comes after the XML
            // declaration inserted by creerDocumentCommun.
            document.AppendChild(eltDoc);
            return document;
        }

        /// <summary>
        /// Same sequence as creerDocumentTROD, with _butCDA set to pourIPS and the body built by
        /// ajoutDocumentIPS from the synthese data.
        /// </summary>
        public XmlDocument creerDocumentIPS(clPathologies synthese, System.DateTime dateEnvoi, List<annuaireSante> destinataires = null)
        {
            var document = new XmlDocument();

            _butCDA = butCDA.pourIPS;
            XmlElement eltDoc = this.creerDocumentCommun(document, dateEnvoi, destinataires);
            this.creerParticipant(document, eltDoc);
            if (this.ancienneInstanceDocumentId.Length > 0)
            {
                this.creerRelatedDocument(document, eltDoc);
            }
            else
            {
                string roleReference = "";
                if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10")
                {
                    roleReference = "DR";
                }
                this.creerReferenceDocument(document, eltDoc, roleReference);
            }

            this.creerComponentOf(document, eltDoc);
            ajoutDocumentIPS(document, eltDoc, synthese);
            document.AppendChild(eltDoc);
            return document;
        }

        /// <summary>
        /// Same sequence as creerDocumentIPS, with _butCDA set to pourSynthese and the body built
        /// by ajoutDocumentSynthese.
        /// </summary>
        public XmlDocument creerDocumentSynthese(clPathologies synthese, System.DateTime dateEnvoi, List<annuaireSante> destinataires = null)
        {
            var document = new XmlDocument();
            _butCDA = butCDA.pourSynthese;
            XmlElement eltDoc = creerDocumentCommun(document, dateEnvoi, destinataires);
            this.creerParticipant(document, eltDoc);
            if (this.ancienneInstanceDocumentId.Length > 0)
            {
                this.creerRelatedDocument(document, eltDoc);
            }
            else
            {
                string roleReference = "";
                if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10")
                {
                    roleReference = "DR";
                }
                this.creerReferenceDocument(document, eltDoc, roleReference);
            }
            this.creerComponentOf(document, eltDoc);
            ajoutDocumentSynthese(document, eltDoc, synthese);
            document.AppendChild(eltDoc);
            return (document);
        }

        /// <summary>
        /// Wraps a document taken from path as an unstructured body. Unlike the structured
        /// builders, it adds no participant and passes pourMssante through to the header.
        /// </summary>
        public XmlDocument loadCDADocument(string path, System.DateTime dateEnvoi, List<annuaireSante> destinataires = null, bool pourMssante = false)
        {

            XmlDocument document = new XmlDocument();
            _butCDA = butCDA.standard;
            XmlElement eltDoc = creerDocumentCommun(document, dateEnvoi, destinataires, pourMssante);

            string roleReference = "";
            if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10")
            {
                roleReference = "DR";
            }
            // The reference document is always added here, and the related document is added as
            // well, not instead, when a previous instance id exists. This differs from the
            // structured builders.
            this.creerReferenceDocument(document, eltDoc, roleReference);
            if (this.ancienneInstanceDocumentId.Length > 0)
            {
                this.creerRelatedDocument(document, eltDoc);
            }

            this.creerComponentOf(document, eltDoc);
            this.ajoutDocumentNonStructure(document, eltDoc, path);
            document.AppendChild(eltDoc);
            return document;
        }

        /// <summary>
        /// MD5 yields exactly the 16 bytes a Guid needs, so the same input string always maps to
        /// the same Guid. The text is encoded with Encoding.Default, so the result depends on the
        /// platform's default encoding for non-ASCII input.
        /// </summary>
        public static Guid GuidFromString(string input)
        {
            using (MD5 provider = MD5.Create())
            {
                return new Guid(provider.ComputeHash(Encoding.Default.GetBytes(input))
                    );
            };

        }

        /// <summary>
        /// Appends one component/structuredBody/section holding a vaccination note. Its narrative
        /// has a single-row table, and its coded entry is a substanceAdministration. The coded
        /// parts point back into the narrative through "#uuid-..." references to the IDs set on the
        /// row and cells. Each call adds its own separate component to eltDoc.
        /// </summary>
        private void ajoutNoteDeVaccination(XmlDocument document, XmlElement eltDoc, clTraitementAuLongCours donneesVaccination)
        {
            string roleReference = "";
            // Unlike creerDocumentCommun, only the profession code "10" is checked here, without
            // the estMedecin flag.
            if (AuthentificationUtil.AuthentificationUtil_instance.profession == "10")
            {
                roleReference = "DR";
            }

            XmlElement component;
            XmlElement structuredBody;
            XmlElement component2;
            XmlElement section;
            XmlElement templateId;
            XmlElement title;
            XmlAttribute val;

            XmlElement text;
            XmlElement list;
            XmlElement item;
            XmlElement content;
            XmlElement table;
            XmlElement thead;
            XmlElement tr;
            XmlElement tbody;
            XmlElement td;
            XmlElement entry;
            XmlElement substanceAdministration;
            XmlElement id;
            XmlElement st, ef, rc, ac, dq, consumable, manufacturedProduct, mmt, cmt, translation, name, lotNumberText, performer, entryRelationship, observation, value, entryRelationship2, act, rf, rfr, st_2;

            component = document.CreateElement("component", hl7Uri);

            structuredBody = document.CreateElement("structuredBody", hl7Uri);

            component2 = document.CreateElement("component", hl7Uri);

            section = document.CreateElement("section", hl7Uri);

            // Three section template ids are added in this order, before the section code and
            // title.
            templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.6");
            section.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.3.23");
            section.AppendChild(templateId);

            templateId = creerTemplateIdElement(document, "1.2.250.1.213.1.1.2.147");
            section.AppendChild(templateId);


            creerCodeElement(document, section, "11369-6", "Historique de vaccinations", "2.16.840.1.113883.6.1", "LOINC", "code");

            title = document.CreateElement("title", hl7Uri);
            title.InnerText = "Note de vaccination";
            section.AppendChild(title);

            text = document.CreateElement("text", hl7Uri);

            list = document.CreateElement("list", hl7Uri);

            // The narrative opens with a list whose one item shows the vaccine name in
            // BoldItalics.
            item = document.CreateElement("item", hl7Uri);

            content = document.CreateElement("content", hl7Uri);
            val = document.CreateAttribute("styleCode");
            val.Value = "BoldItalics";
            content.Attributes.Append(val);
            content.InnerText = donneesVaccination.medicament;


            item.AppendChild(content);
            list.AppendChild(item);
            text.AppendChild(list);


            table = document.CreateElement("table", hl7Uri);

            thead = document.CreateElement("thead", hl7Uri);

            tr = document.CreateElement("tr", hl7Uri);

            // The nine header columns must stay aligned with the nine cells added to the row
            // below: date, vaccine, type, lot, route, site, vaccinator, modified by, comment.
            createBasicSubElement(document, tr, "th", "Date de l'acte", "center");
            createBasicSubElement(document, tr, "th", "Nom du vaccin", "center");
            createBasicSubElement(document, tr, "th", "Type d'administration", "center");
            createBasicSubElement(document, tr, "th", "Numéro de lot", "center");
            createBasicSubElement(document, tr, "th", "Voie d'administration", "center");
            createBasicSubElement(document, tr, "th", "Site d'administration", "center");
            createBasicSubElement(document, tr, "th", "Vaccinateur", "center");
            createBasicSubElement(document, tr, "th", "Vaccin ajouté ou modifié par", "center");
            createBasicSubElement(document, tr, "th", "Commentaire", "center");

            thead.AppendChild(tr);
            table.AppendChild(thead);

            // Takes the current counter and advances it, so the next narrative built on the same
            // document gets the next value.
            int referenceindex = this.indexReferenceText;
            this.indexReferenceText++;

            tbody = document.CreateElement("tbody", hl7Uri);

            //ligne
            tr = document.CreateElement("tr", hl7Uri);
            // The row ID is "uuid-" plus an upper-case new Guid. The substanceAdministration text
            // reference points to it as "#" plus this value.
            val = document.CreateAttribute("ID");
            string referenceValeur = "uuid-" + Guid.NewGuid().ToString().ToUpper();
            val.Value = referenceValeur;
            tr.Attributes.Append(val);


            // dateDebut must start with yyyyMMdd and be at least 8 characters long, otherwise
            // Substring throws. Characters 7–8, 5–6 and 1–4 are rearranged into dd/MM/yyyy for
            // display.
            string dateJour = donneesVaccination.dateDebut.Substring(6, 2) + "/" + donneesVaccination.dateDebut.Substring(4, 2) + "/" + donneesVaccination.dateDebut.Substring(0, 4);
            createBasicSubElement(document, tr, "td", dateJour, "");


            // The vaccine cell gets its own ID so that manufacturedMaterial's originalText can
            // reference it.
            string referenceValeurMedic = "uuid-" + Guid.NewGuid().ToString().ToUpper();

            creerContentIdTd(document, tr, referenceValeurMedic, donneesVaccination.medicament, "");
            // A rank above zero is shown after the label, as in "Première vaccination - Rang : 2".
            // A rank of zero or below shows the bare label.
            if (donneesVaccination.rangVaccination > 0)
                createBasicSubElement(document, tr, "td", "Première vaccination - Rang : " + donneesVaccination.rangVaccination, "");
            else
                createBasicSubElement(document, tr, "td", "Première vaccination", "");
            createBasicSubElement(document, tr, "td", donneesVaccination.lotNumber, "");
            createBasicSubElement(document, tr, "td", donneesVaccination.route, "");
            // The administration-site cell gets its own ID, referenced from approachSiteCode's
            // originalText.
            string referenceValeurAdm = "uuid-" + Guid.NewGuid().ToString().ToUpper();

            creerContentIdTd(document, tr, referenceValeurAdm, donneesVaccination.regionAdministration, "left");

            // For a doctor, both the vaccinator and the "modified by" cell name the signed-in user
            // with a specialty label. Otherwise the vaccinator is the stored performing doctor and
            // the modifier is the signed-in user with the SECRETARIAT_MEDICAL label.
            if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin)
            {
                // The first lookup combines profession and savoirFaireRPPS. When that gives an
                // empty display name, the lookup is retried with the profession alone.
                Role role = creerRoleDeTableEtCode("JDV_J56-AuthorSpecialty-DMP.xml", "G15_" + AuthentificationUtil.AuthentificationUtil_instance.profession + "/" + AuthentificationUtil.AuthentificationUtil_instance.savoirFaireRPPS);
                if (role.displayName.Length == 0)
                    role = creerRoleDeTableEtCode("JDV_J56-AuthorSpecialty-DMP.xml", "G15_" + AuthentificationUtil.AuthentificationUtil_instance.profession);

                // Replace collapses " - " to "-", so a display name "A - B" is written as "A-B".
                createBasicSubElement(document, tr, "td", roleReference + " " + AuthentificationUtil.AuthentificationUtil_instance.nom_Patronymique_medecin + " " + AuthentificationUtil.AuthentificationUtil_instance.prenom_Usuel_medecin + "-" + role.displayName.Replace(" - ", "-"), "");
                createBasicSubElement(document, tr, "td", roleReference + " " + AuthentificationUtil.AuthentificationUtil_instance.nom_Patronymique_medecin + " " + AuthentificationUtil.AuthentificationUtil_instance.prenom_Usuel_medecin + "-" + role.displayName.Replace(" - ", "-"), "");
            }
            else
            {
                Role role = creerRoleDeTableEtCode("JDV_J56-AuthorSpecialty-DMP.xml", "SECRETARIAT_MEDICAL");
                createBasicSubElement(document, tr, "td", roleReference + " " + this.nom_medecin_effectuant_acte + " " + this.prenom_medecin_effectuant_acte, "");
                createBasicSubElement(document, tr, "td", AuthentificationUtil.AuthentificationUtil_instance.nom_Patronymique_medecin + " " + AuthentificationUtil.AuthentificationUtil_instance.prenom_Usuel_medecin + "-" + role.displayName.Replace(" - ", "-"), "");
            }
            string referenceValeurReaction = "uuid-" + Guid.NewGuid().ToString().ToUpper();

            // The comment cell carries an ID that the comment act's text reference points to.
            td = document.CreateElement("td", hl7Uri);
            val = document.CreateAttribute("ID");
            val.Value = referenceValeurReaction;
            td.Attributes.Append(val);
            td.InnerText = donneesVaccination.reactionEventuelle;
            tr.AppendChild(td);





            tbody.AppendChild(tr);
            table.AppendChild(tbody);

            text.AppendChild(table);
            section.AppendChild(text);

            entry = document.CreateElement("entry", hl7Uri);


            substanceAdministration = document.CreateElement("substanceAdministration", hl7Uri);

            val = document.CreateAttribute("classCode");
            val.Value = "SBADM";
            substanceAdministration.Attributes.Append(val);
            val = document.CreateAttribute("moodCode");
            val.Value = "EVN";
            substanceAdministration.Attributes.Append(val);
            val = document.CreateAttribute("negationInd");
            val.Value = "false";
            substanceAdministration.Attributes.Append(val);


            templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.24");
            substanceAdministration.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.4.12");
            substanceAdministration.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.2.250.1.213.1.1.3.45");
            substanceAdministration.AppendChild(templateId);

            // The id root is a Guid derived from lps_oid plus a document identifier, so rebuilding
            // for the same document gives the same substanceAdministration id.
            id = document.CreateElement("id", hl7Uri);
            val = document.CreateAttribute("root");
            if (this.ancienneInstanceDocumentId.Length > 0)
            {
                string oid = this.ancienneInstanceDocumentId;
                // When replacing, ancienneInstanceDocumentId must be at least as long as lps_oid,
                // since Substring reads that many characters. If it starts with lps_oid, the
                // second-to-last dot segment is used, keeping only the part after '^'. For
                // example, "<lps_oid>.7^42.1" gives "42".
                if (ancienneInstanceDocumentId.Substring(0, BaseService.lps_oid.Length) == BaseService.lps_oid)
                {
                    string[] segments = this.ancienneInstanceDocumentId.Split('.');
                    oid = segments[segments.Length - 2];
                    if (oid.Contains("^"))
                        oid = oid.Split('^')[1];
                }
                val.Value = GuidFromString(BaseService.lps_oid + oid).ToString().ToUpper();
            }
            else
                val.Value = GuidFromString(BaseService.lps_oid + this.instanceDocumentId).ToString().ToUpper();
            id.Attributes.Append(val);
            substanceAdministration.AppendChild(id);

            // The substanceAdministration is coded with INITIMMUNIZ from HL7 ActCode, matching the
            // "Première vaccination" wording used in the table.
            creerCodeElement(document, substanceAdministration, "INITIMMUNIZ", "Première vaccination", "2.16.840.1.113883.5.4", "HL7:ActCode", "code");

            // The text holds only a reference to the table row's ID, not a copy of the row text.
            st = document.CreateElement("text", hl7Uri);

            rc = document.CreateElement("reference", hl7Uri);

            val = document.CreateAttribute("value");
            val.Value = "#" + referenceValeur;
            rc.Attributes.Append(val);

            st.AppendChild(rc);
            substanceAdministration.AppendChild(st);

            st = document.CreateElement("statusCode", hl7Uri);

            val = document.CreateAttribute("code");
            val.Value = "completed";
            st.Attributes.Append(val);
            substanceAdministration.AppendChild(st);

            ef = document.CreateElement("effectiveTime", hl7Uri);

            val = document.CreateAttribute("value");

            // Only the first 8 characters, the yyyyMMdd part, are kept. Shorter values are written
            // unchanged.
            if (donneesVaccination.dateDebut.Length > 8)
            {
                val.Value = donneesVaccination.dateDebut.Substring(0, 8);
            }
            else
            {
                val.Value = donneesVaccination.dateDebut;
            }

            ef.Attributes.Append(val);


            substanceAdministration.AppendChild(ef);


            rc = document.CreateElement("routeCode", hl7Uri);
            // An empty route gives nullFlavor="UNK" instead of a code. The route text itself is
            // used directly as the code.
            if (donneesVaccination.route.Length > 0)
            {
                val = document.CreateAttribute("code");
                val.Value = donneesVaccination.route;
                rc.Attributes.Append(val);

            }
            else
            {
                val = document.CreateAttribute("nullFlavor");
                val.Value = "UNK";
                rc.Attributes.Append(val);

            }

            substanceAdministration.AppendChild(rc);


            ac = document.CreateElement("approachSiteCode", hl7Uri);
            // A non-empty site gets a fixed code and codeSystem, with the free-text site as
            // displayName. An empty site gets nullFlavor="UNK".
            if (donneesVaccination.regionAdministration.Length > 0)
            {
                val = document.CreateAttribute("code");
                val.Value = "LD";
                ac.Attributes.Append(val);
                val = document.CreateAttribute("codeSystem");
                val.Value = "2.16.840.1.113883.5.1052";
                ac.Attributes.Append(val);
                val = document.CreateAttribute("codeSystemName");
                val.Value = "HumanSubstanceAdministrationSite";
                ac.Attributes.Append(val);
                val = document.CreateAttribute("displayName");
                val.Value = donneesVaccination.regionAdministration;
                ac.Attributes.Append(val);

            }
            else
            {
                val = document.CreateAttribute("nullFlavor");
                val.Value = "UNK";
                ac.Attributes.Append(val);

            }


            // The originalText reference to the site cell is added in both branches, so
            // approachSiteCode always points back to the narrative.
            rc = document.CreateElement("originalText", hl7Uri);

            rfr = document.CreateElement("reference", hl7Uri);
            val = document.CreateAttribute("value");
            val.Value = "#" + referenceValeurAdm;
            rfr.Attributes.Append(val);
            rc.AppendChild(rfr);
            ac.AppendChild(rc);

            substanceAdministration.AppendChild(ac);


            dq = document.CreateElement("doseQuantity", hl7Uri);

            val = document.CreateAttribute("value");
            // quantiteMin.ToString() follows the current culture, so a comma decimal separator is
            // replaced with a dot. For example, "0,5" is written as "0.5".
            val.Value = donneesVaccination.quantiteMin.ToString().Replace(",", ".");
            dq.Attributes.Append(val);

            substanceAdministration.AppendChild(dq);

            consumable = document.CreateElement("consumable", hl7Uri);

            val = document.CreateAttribute("typeCode");
            val.Value = "CSM";
            consumable.Attributes.Append(val);



            manufacturedProduct = document.CreateElement("manufacturedProduct", hl7Uri);

            val = document.CreateAttribute("classCode");
            val.Value = "MANU";
            manufacturedProduct.Attributes.Append(val);
            // IPS documents get three manufacturedProduct template ids. Other kinds get two, in
            // the reverse order of the IPS pair.
            if (_butCDA == butCDA.pourIPS)
            {
                templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.53");
                manufacturedProduct.AppendChild(templateId);
                templateId = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.4.7.2");
                manufacturedProduct.AppendChild(templateId);
                templateId = creerTemplateIdElement(document, "1.2.250.1.213.1.1.3.43");
                manufacturedProduct.AppendChild(templateId);
            }
            else
            {
                templateId = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.4.7.2");
                manufacturedProduct.AppendChild(templateId);
                templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.53");
                manufacturedProduct.AppendChild(templateId);
            }

            mmt = document.CreateElement("manufacturedMaterial", hl7Uri);

            // Leading zeros are stripped from every code, so "0012" becomes "12".
            creerCodeElement(document, mmt, donneesVaccination.code.TrimStart('0'), donneesVaccination.medicament, "1.2.250.1.213.2.3.1", "CIS", "code");

            // The ATC and CIP codes below are nested inside mmt's last child at this point,
            // meaning inside what the CIS creerCodeElement call appended.
            cmt = (XmlElement)mmt.LastChild;

            creerCodeElement(document, cmt, donneesVaccination.codeATC.TrimStart('0'), "", "2.16.840.1.113883.6.73", "ATC", "code");
            creerCodeElement(document, cmt, donneesVaccination.codeForme.TrimStart('0'), "", "1.2.250.1.213.2.3.2", "CIP", "code");

            rc = document.CreateElement("originalText", hl7Uri);
            rf = document.CreateElement("reference", hl7Uri);
            val = document.CreateAttribute("value");
            val.Value = "#" + referenceValeurMedic;
            rf.Attributes.Append(val);
            rc.AppendChild(rf);
            // mmt.FirstChild is still the element from the CIS code call, because name and
            // lotNumberText are appended only afterwards. originalText and both translations
            // therefore land inside that code element.
            mmt.FirstChild.AppendChild(rc);

            translation = document.CreateElement("translation", hl7Uri);
            val = document.CreateAttribute("codeSystemName");
            val.Value = "CIP";
            translation.Attributes.Append(val);
            val = document.CreateAttribute("codeSystem");
            val.Value = "1.2.250.1.213.2.3.3";
            translation.Attributes.Append(val);

            // The CIP translation carries no code, only nullFlavor="UNK".
            val = document.CreateAttribute("nullFlavor");
            val.Value = "UNK";
            translation.Attributes.Append(val);
            mmt.FirstChild.AppendChild(translation);


            // Every vaccine also gets the same ATC translation, J07 "Vaccins", whatever its own
            // ATC code is.
            translation = document.CreateElement("translation", hl7Uri);
            val = document.CreateAttribute("code");
            val.Value = "J07";
            translation.Attributes.Append(val);
            val = document.CreateAttribute("codeSystemName");
            val.Value = "ATC";
            translation.Attributes.Append(val);
            val = document.CreateAttribute("codeSystem");
            val.Value = "2.16.840.1.113883.6.73";
            translation.Attributes.Append(val);
            val = document.CreateAttribute("displayName");
            val.Value = "Vaccins";
            translation.Attributes.Append(val);
            mmt.FirstChild.AppendChild(translation);

            name = document.CreateElement("name", hl7Uri);
            name.InnerText = donneesVaccination.medicament;
            mmt.AppendChild(name);

            lotNumberText = document.CreateElement("lotNumberText", hl7Uri);
            lotNumberText.InnerText = donneesVaccination.lotNumber;
            mmt.AppendChild(lotNumberText);

            manufacturedProduct.AppendChild(mmt);

            consumable.AppendChild(manufacturedProduct);
            substanceAdministration.AppendChild(consumable);

            performer = document.CreateElement("performer", hl7Uri);

            val = document.CreateAttribute("typeCode");
            val.Value = "PRF";
            performer.Attributes.Append(val);

            // The performer's assignedEntity uses the same roleReference computed at the start of
            // this method.
            creerAssignedEntity(document, performer, roleReference, true, true);
            substanceAdministration.AppendChild(performer);
            creerAuteur(document, substanceAdministration);
            // Takes the first descendant element named "author", which is expected to be the one
            // creerAuteur just added. If none exists, the indexer returns null and setting the
            // attributes throws.
            XmlElement pr = (XmlElement)substanceAdministration.GetElementsByTagName("author")[0];
            val = document.CreateAttribute("typeCode");
            val.Value = "AUT";
            pr.Attributes.Append(val);
            val = document.CreateAttribute("contextControlCode");
            val.Value = "OP";
            pr.Attributes.Append(val);


            //entry dans substanceAdministration
            entryRelationship = document.CreateElement("entryRelationship", hl7Uri);

            val = document.CreateAttribute("typeCode");
            val.Value = "SUBJ";
            entryRelationship.Attributes.Append(val);

            observation = document.CreateElement("observation", hl7Uri);

            val = document.CreateAttribute("classCode");
            val.Value = "OBS";
            observation.Attributes.Append(val);
            val = document.CreateAttribute("moodCode");
            val.Value = "EVN";
            observation.Attributes.Append(val);

            templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.46");
            observation.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.2.250.1.213.1.1.3.82");
            observation.AppendChild(templateId);

            creerCodeElement(document, observation, "30973-2", "Rang de la vaccination", "2.16.840.1.113883.6.1", "LOINC", "code");

            st_2 = document.CreateElement("statusCode", hl7Uri);
            observation.AppendChild(st_2);
            val = document.CreateAttribute("code");
            val.Value = "completed";
            st_2.Attributes.Append(val);

            value = document.CreateElement("value", hl7Uri);
            observation.AppendChild(value);
            // The prefixed attribute is bound to the XMLSchema-instance namespace, matching the
            // xmlns:xsi declared on the root, so it serializes as xsi:type="INT".
            val = document.CreateAttribute("xsi:type", "http://www.w3.org/2001/XMLSchema-instance");
            val.Value = "INT";
            value.Attributes.Append(val);
            val = document.CreateAttribute("value");
            // The rank is written even when it is zero, unlike the table, which then omits it.
            val.Value = Convert.ToString(donneesVaccination.rangVaccination);
            value.Attributes.Append(val);

            entryRelationship.AppendChild(observation);
            substanceAdministration.AppendChild(entryRelationship);

            //entry dans substanceAdministration

            entryRelationship2 = document.CreateElement("entryRelationship", hl7Uri);

            val = document.CreateAttribute("typeCode");
            val.Value = "SUBJ";
            entryRelationship2.Attributes.Append(val);

            act = document.CreateElement("act", hl7Uri);

            val = document.CreateAttribute("classCode");
            val.Value = "ACT";
            act.Attributes.Append(val);
            val = document.CreateAttribute("moodCode");
            val.Value = "EVN";
            act.Attributes.Append(val);

            templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.40");
            act.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.4.2");
            act.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.2.250.1.213.1.1.3.32");
            act.AppendChild(templateId);

            creerCodeElement(document, act, "48767-8", "Commentaire", "2.16.840.1.113883.6.1", "LOINC", "code");


            // The text holds the reaction text followed by a reference to the comment cell.
            st = document.CreateElement("text", hl7Uri);
            act.AppendChild(st);
            st.InnerText = donneesVaccination.reactionEventuelle;
            rf = document.CreateElement("reference", hl7Uri);
            // The reference is briefly appended to act. Appending it to st afterwards moves it, so
            // in the end it sits only inside text.
            act.AppendChild(rf);
            val = document.CreateAttribute("value");
            val.Value = "#" + referenceValeurReaction;
            rf.Attributes.Append(val);
            st.AppendChild(rf);

            st_2 = document.CreateElement("statusCode", hl7Uri);
            act.AppendChild(st_2);
            val = document.CreateAttribute("code");
            val.Value = "completed";
            st_2.Attributes.Append(val);

            entryRelationship2.AppendChild(act);
            substanceAdministration.AppendChild(entryRelationship2);


            // The tree is assembled from the inside out: entry into section, section into
            // component, then structuredBody and the outer component, which is attached to eltDoc
            // last.
            entry.AppendChild(substanceAdministration);
            section.AppendChild(entry);
            component2.AppendChild(section);
            structuredBody.AppendChild(component2);
            component.AppendChild(structuredBody);
            eltDoc.AppendChild(component);
        }
    }
}
