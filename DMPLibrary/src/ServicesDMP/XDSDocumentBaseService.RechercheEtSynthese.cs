/*
 * Builds parts of CDA documents in the hl7Uri namespace, and sends, and reads the answers to,
 * requests to the DMP registry and repository. The CDA builders take an XmlDocument and a parent
 * element and append the author, performer, addressees, treating doctor and table-shaped body
 * sections; the summary and test bodies all go through creerSectionTableau. On the registry side,
 * creerRequeteRecherche builds an XDS stored query, getListeDocuments sends it and
 * lireReponseRecherche turns the answer into tDocumentInfos entries. getDocument fetches one
 * document's content and changerStatutDocument submits a status change. Each SOAP method calls
 * loadCertificates(useCPS) first because it then uses authCertificate and signatureCertificate,
 * which that call loads.
 */
using System;
using System.Collections.Generic;
using System.Security.Cryptography.X509Certificates;
using System.Xml;
using DMPLibrary.DocumentRegistry_Service;
using DMPLibrary.DocumentRegistry_Service2;
using DMPLibrary.SoapService;
using DMPLibrary.Tools.CDAReader;
using DMPLibrary.VIHF;

namespace DMPLibrary.ServicesDMP
{
    /// <summary>
    /// The CDA header and body parts of the structured documents, the registry queries, the
    /// retrieval of a document and the change of a document's status.
    /// </summary>
    public partial class XDSDocumentBaseService : BaseService
    {
        /// <summary>
        /// Kinds of registry search (IHE XDS.b stored queries).
        /// </summary>
        public enum eTypeRequeteRechercheAttribut
        {
            /// <summary>
            /// Searches documents with FindDocuments, filtered only by patient, status, and
            /// optionally type and confidentiality; the dates are ignored.
            /// </summary>
            SansFiltre,
            /// <summary>
            /// Like SansFiltre, but dateDebut and dateFin also bound the documents' creation time.
            /// </summary>
            TypeRequeteRechercheFolder,
            /// <summary>
            /// Searches submission sets (FindSubmissionSets) by patient and status, with optional
            /// submission time bounds; codeTypeDoc and listeVisibilite are ignored.
            /// </summary>
            TypeRequeteRechercheSubmission,
            /// <summary>
            /// Gets one submission set and its contents (GetSubmissionSetAndContents) from the uuid
            /// alone; status, type, visibility and dates are not sent.
            /// </summary>
            TypeRequeteGetDocPourUnSubmission
        }

        /// <summary>
        /// Registry status URNs; they are const so that getLibelleStatut can switch on them.
        /// </summary>
        public const string statutApprouve = "urn:oasis:names:tc:ebxml-regrep:StatusType:Approved";
        public const string statutArchive = "urn:asip:ci-sis:2010:StatusType:Archived";
        public const string statutSupprime = "urn:asip:ci-sis:2010:StatusType:Deleted";
        public const string statutRemplace = "urn:oasis:names:tc:ebxml-regrep:StatusType:Deprecated";

        /// <summary>
        /// Label of a registry availability status, as the document lists show it; an unknown
        /// status is shown as it is.
        /// </summary>
        public static string getLibelleStatut(string status)
        {
            // The match is exact and case-sensitive, so a status that differs only in case falls
            // to default and is returned unchanged.
            switch (status)
            {
                case statutApprouve:
                    return "Actif";
                case statutArchive:
                    return "Archivé";
                case statutSupprime:
                    return "Supprimé";
                case statutRemplace:
                    return "Remplacé";
                default:
                    return status;
            }
        }

        /// <summary>
        /// File extension (with its dot) of a media type, the reverse of getTypeFromExtension;
        /// empty for a type the DMP does not take.
        /// </summary>
        public static string getExtensionFromType(string type)
        {
            // Exact, case-sensitive match: "application/PDF" or a type with parameters, such as
            // "text/plain; charset=utf-8", gives "".
            switch (type)
            {
                case "application/pdf":
                    return ".pdf";
                case "text/plain":
                    return ".txt";
                case "text/rtf":
                    return ".rtf";
                case "image/jpeg":
                    return ".jpg";
                case "image/tiff":
                    return ".tiff";
                default:
                    return "";
            }
        }

        //==========================================================================
        // Parts of the CDA documents
        //==========================================================================

        /// <summary>
        /// An element with a text, and an align attribute when alignement is not empty (table cells).
        /// </summary>
        private XmlElement createBasicSubElement(XmlDocument document, XmlElement parentElt, string nomElement, string texte, string alignement)
        {
            // Every element is created in the HL7 namespace so that it belongs to the CDA document
            // rather than to the default namespace.
            XmlElement elt = document.CreateElement(nomElement, hl7Uri);
            // alignement must not be null; only an empty string leaves out the attribute, as the
            // callers pass for everything but table headers.
            if (alignement.Length > 0)
            {
                XmlAttribute att = document.CreateAttribute("align");
                att.Value = alignement;
                elt.Attributes.Append(att);
            }
            // InnerText escapes markup characters, so a text such as "a<b" is stored as text, not
            // parsed as XML.
            elt.InnerText = texte;
            parentElt.AppendChild(elt);
            return elt;
        }

        /// <summary>
        /// An effectiveTime element (not appended): a value when only low is given, else a low/high
        /// interval; with neither, an unknown time (nullFlavor UNK). With avecHigh, an empty high
        /// repeats low.
        /// </summary>
        private XmlElement creerEffectiveTime(XmlDocument document, string low, string high, bool avecHigh)
        {
            // The element is returned unattached; the caller must append it where the CDA needs
            // it.
            XmlElement effectiveTimeElt = document.CreateElement("effectiveTime", hl7Uri);
            // Example: low "" and high "" give nullFlavor="UNK" with no value or interval.
            if (low.Length == 0 && high.Length == 0)
            {
                effectiveTimeElt.SetAttribute("nullFlavor", "UNK");
                return effectiveTimeElt;
            }
            // Example: low L, high "" and avecHigh false give value=L; with avecHigh true they
            // give low=L and high=L, a zero-length interval.
            if (high.Length == 0 && !avecHigh)
            {
                effectiveTimeElt.SetAttribute("value", low);
                return effectiveTimeElt;
            }
            XmlElement lowElt = document.CreateElement("low", hl7Uri);
            lowElt.SetAttribute("value", low);
            effectiveTimeElt.AppendChild(lowElt);
            XmlElement highElt = document.CreateElement("high", hl7Uri);
            // An empty high repeats low; when both are set, each keeps its own value.
            highElt.SetAttribute("value", high.Length > 0 ? high : low);
            effectiveTimeElt.AppendChild(highElt);
            return effectiveTimeElt;
        }

        /// <summary>
        /// "DR" prefix for an authenticated doctor of profession 10, as the rest of the class does.
        /// </summary>
        private static string getPrefixeAuteur()
        {
            // Both conditions must hold; a doctor of any other profession, or a non-doctor with
            // profession "10", gets an empty prefix.
            if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10")
                return "DR";
            return "";
        }

        /// <summary>
        /// The author of the document (the practitioner set on this service), with the usual prefix,
        /// and the practitioner's address and phone (adresseMedecin, telMedecin) when they are set.
        /// </summary>
        private void creerAuteur(XmlDocument document, XmlElement eltDoc)
        {
            // The three-argument overload is expected to append the author element last, with
            // assignedAuthor as its last child; the code below relies on that shape.
            creerAuteur(document, eltDoc, getPrefixeAuteur());
            // Taking LastChild twice reaches the assignedAuthor just written, not an earlier
            // author already in the document.
            XmlElement assignedAuthorElt = (XmlElement)eltDoc.LastChild.LastChild;
            foreach (XmlNode node in assignedAuthorElt.ChildNodes)
            {
                XmlElement elt = (XmlElement)node;
                // The address element starts with nullFlavor; that attribute is removed before a
                // real value is added, because a null-flavoured element must not also hold data.
                if (elt.LocalName == "addr" && adresseMedecin.Length > 0)
                {
                    elt.RemoveAttribute("nullFlavor");
                    createBasicSubElement(document, elt, "streetAddressLine", adresseMedecin, "");
                }
                if (elt.LocalName == "telecom" && telMedecin.Length > 0)
                {
                    elt.RemoveAttribute("nullFlavor");
                    // Spaces are stripped from the number, so "12 34 56" becomes "tel:123456".
                    elt.SetAttribute("value", "tel:" + telMedecin.Replace(" ", ""));
                }
            }
        }

        /// <summary>
        /// As the 4-argument form. With medecinEffectuantActe, when the user is not a doctor and a
        /// performing practitioner is set (ident/nom/prenom_medecin_effectuant_acte), that
        /// practitioner is named in place of the user.
        /// </summary>
        private void creerAssignedEntity(XmlDocument document, XmlElement eltDoc, string prefixAuteur, bool bCreerOrganisation, bool medecinEffectuantActe)
        {
            // The base overload is expected to append the assignedEntity as eltDoc's last child;
            // the replacement below edits that element.
            creerAssignedEntity(document, eltDoc, prefixAuteur, bCreerOrganisation);
            // The user is kept as performer when the flag is off, when the user is a doctor, or
            // when no performer surname is set; a first name or id alone is not enough.
            if (!medecinEffectuantActe || AuthentificationUtil.AuthentificationUtil_instance.estMedecin || nom_medecin_effectuant_acte.Length == 0)
                return;
            XmlElement assignedEntityElt = (XmlElement)eltDoc.LastChild;
            foreach (XmlNode node in assignedEntityElt.ChildNodes)
            {
                // With an empty performer id, the id written by the base overload stays as it is,
                // while the name is still replaced.
                if (node.LocalName == "id" && ident_medecin_effectuant_acte.Length > 0)
                    ((XmlElement)node).SetAttribute("extension", ident_medecin_effectuant_acte);
                if (node.LocalName == "assignedPerson")
                {
                    // The name is taken to be the first child of assignedPerson; only its given
                    // and family parts are overwritten, other parts are left as they are.
                    foreach (XmlNode part in node.FirstChild.ChildNodes)
                    {
                        if (part.LocalName == "given")
                            part.InnerText = prenom_medecin_effectuant_acte;
                        if (part.LocalName == "family")
                            part.InnerText = nom_medecin_effectuant_acte;
                    }
                }
            }
        }

        /// <summary>
        /// The addressees of the document (informationRecipient), one per entry: national id,
        /// secure mail address and name as known.
        /// </summary>
        private void creerInformationRecipient(XmlDocument document, XmlElement eltDoc, List<annuaireSante> destinataires)
        {
            // An empty list adds nothing; each addressee adds its own informationRecipient in list
            // order.
            foreach (annuaireSante dest in destinataires)
            {
                XmlElement recipientElt = document.CreateElement("informationRecipient", hl7Uri);
                recipientElt.SetAttribute("typeCode", "PRCP");
                XmlElement intendedElt = document.CreateElement("intendedRecipient", hl7Uri);
                XmlElement idElt = document.CreateElement("id", hl7Uri);
                if (dest.idNational.Length > 0)
                {
                    idElt.SetAttribute("root", oidGestionDePersonnes);
                    // The extension joins the id type and the id with no separator, for example
                    // type "8" and id "123" give "8123".
                    idElt.SetAttribute("extension", dest.typeIdNational + dest.idNational);
                }
                else
                {
                    // Without a national id the id element is still written, but with nullFlavor
                    // UNK, so every recipient keeps an id.
                    idElt.SetAttribute("nullFlavor", "UNK");
                }
                intendedElt.AppendChild(idElt);
                // The telecom is left out entirely when there is no secure mail address.
                if (dest.mailMsSante.Length > 0)
                {
                    XmlElement telecomElt = document.CreateElement("telecom", hl7Uri);
                    telecomElt.SetAttribute("value", "mailto:" + dest.mailMsSante);
                    intendedElt.AppendChild(telecomElt);
                }
                // When either name part is set, both given and family are written, so one of them
                // may be empty.
                if (dest.nom.Length > 0 || dest.prenom.Length > 0)
                {
                    // In CDA the person inside intendedRecipient is itself an element named
                    // informationRecipient, hence the same name as the outer element.
                    XmlElement personElt = document.CreateElement("informationRecipient", hl7Uri);
                    XmlElement nameElt = document.CreateElement("name", hl7Uri);
                    createBasicSubElement(document, nameElt, "given", dest.prenom, "");
                    createBasicSubElement(document, nameElt, "family", dest.nom, "");
                    personElt.AppendChild(nameElt);
                    intendedElt.AppendChild(personElt);
                }
                recipientElt.AppendChild(intendedElt);
                eltDoc.AppendChild(recipientElt);
            }
        }

        /// <summary>
        /// The practitioner taking part as the patient's treating doctor (participant INF, function
        /// PCP), from the practitioner set on this service.
        /// </summary>
        private void creerParticipant(XmlDocument document, XmlElement eltDoc)
        {
            XmlElement participantElt = document.CreateElement("participant", hl7Uri);
            participantElt.SetAttribute("typeCode", "INF");
            // Function code PCP from the HL7 ParticipationFunction code system marks the treating
            // doctor's role.
            creerCodeElement(document, participantElt, "PCP", "Médecin traitant", "2.16.840.1.113883.5.88", "ParticipationFunction", "functionCode");
            XmlElement timeElt = document.CreateElement("time", hl7Uri);
            // The participation time is the service's temps_cda value.
            timeElt.SetAttribute("value", temps_cda);
            participantElt.AppendChild(timeElt);

            XmlElement associatedEntityElt = document.CreateElement("associatedEntity", hl7Uri);
            associatedEntityElt.SetAttribute("classCode", "PROV");
            XmlElement idElt = document.CreateElement("id", hl7Uri);
            idElt.SetAttribute("root", oidGestionDePersonnes);
            // The id type and the id are joined with no separator, as for the recipients.
            idElt.SetAttribute("extension", type_Id_National + id_National);
            associatedEntityElt.AppendChild(idElt);
            XmlElement personElt = document.CreateElement("associatedPerson", hl7Uri);
            XmlElement nameElt = document.CreateElement("name", hl7Uri);
            createBasicSubElement(document, nameElt, "given", prenom_Usuel_medecin, "");
            createBasicSubElement(document, nameElt, "family", nom_Patronymique_medecin, "");
            personElt.AppendChild(nameElt);
            associatedEntityElt.AppendChild(personElt);
            participantElt.AppendChild(associatedEntityElt);
            eltDoc.AppendChild(participantElt);
        }

        /// <summary>
        /// A section of a structured body: templates, LOINC code, title and a table of rows in its
        /// narrative text. Returns the section (appended to structuredBodyElt).
        /// </summary>
        private XmlElement creerSectionTableau(XmlDocument document, XmlElement structuredBodyElt, string[] templates, string codeLoinc, string titre, string[] entetes, List<string[]> lignes)
        {
            // The section is wrapped in a component; the component is appended to the body but the
            // section is returned, so callers can add more to the section itself.
            XmlElement componentElt = document.CreateElement("component", hl7Uri);
            XmlElement sectionElt = document.CreateElement("section", hl7Uri);
            foreach (string template in templates)
                sectionElt.AppendChild(creerTemplateIdElement(document, template));
            // The LOINC code system OID, so codeLoinc must be a LOINC code.
            creerCodeElement(document, sectionElt, codeLoinc, titre, "2.16.840.1.113883.6.1", "LOINC");
            createBasicSubElement(document, sectionElt, "title", titre, "");
            XmlElement textElt = document.CreateElement("text", hl7Uri);
            // An empty list gives a single "Aucune donnée" paragraph instead of an empty table.
            if (lignes.Count == 0)
            {
                createBasicSubElement(document, textElt, "paragraph", "Aucune donnée", "");
            }
            else
            {
                XmlElement tableElt = document.CreateElement("table", hl7Uri);
                XmlElement theadElt = document.CreateElement("thead", hl7Uri);
                XmlElement trElt = document.CreateElement("tr", hl7Uri);
                // Header cells are centred; data cells get no align attribute.
                foreach (string entete in entetes)
                    createBasicSubElement(document, trElt, "th", entete, "center");
                theadElt.AppendChild(trElt);
                tableElt.AppendChild(theadElt);
                XmlElement tbodyElt = document.CreateElement("tbody", hl7Uri);
                foreach (string[] ligne in lignes)
                {
                    trElt = document.CreateElement("tr", hl7Uri);
                    // Cells are written as given; the row length is not checked against the number
                    // of headers.
                    foreach (string cellule in ligne)
                        createBasicSubElement(document, trElt, "td", cellule, "");
                    tbodyElt.AppendChild(trElt);
                }
                tableElt.AppendChild(tbodyElt);
                textElt.AppendChild(tableElt);
            }
            sectionElt.AppendChild(textElt);
            componentElt.AppendChild(sectionElt);
            structuredBodyElt.AppendChild(componentElt);
            return sectionElt;
        }

        /// <summary>
        /// Three cells per pathology, matching the three headers used by callers; a null list gives
        /// no rows, so its section shows "Aucune donnée".
        /// </summary>
        private static List<string[]> lignesPathologies(List<clUnePathologie> liste)
        {
            List<string[]> lignes = new List<string[]>();
            if (liste != null)
                foreach (clUnePathologie p in liste)
                    lignes.Add(new string[] { p.nomPatho, p.codePatho, p.etat });
            return lignes;
        }

        /// <summary>
        /// Four cells per treatment, in the order of the "Médicament, Code, Début, Voie" headers; a
        /// null list gives no rows.
        /// </summary>
        private static List<string[]> lignesTraitements(List<clTraitementAuLongCours> liste)
        {
            List<string[]> lignes = new List<string[]>();
            if (liste != null)
                foreach (clTraitementAuLongCours t in liste)
                    lignes.Add(new string[] { t.medicament, t.code, t.dateDebut, t.route });
            return lignes;
        }

        /// <summary>
        /// The structured body of a summary: pathologies, allergies, treatments, and the vital
        /// signs when there are some.
        /// </summary>
        private XmlElement creerCorpsSynthese(XmlDocument document, XmlElement eltDoc, clPathologies synthese)
        {
            // Three sections are written in call order: pathologies, allergies, then long-term
            // treatments. The structured body is returned so that ajoutDocumentIPS can append more
            // sections after them.
            XmlElement componentElt = document.CreateElement("component", hl7Uri);
            XmlElement structuredBodyElt = document.CreateElement("structuredBody", hl7Uri);
            creerSectionTableau(document, structuredBodyElt, new string[] { "1.3.6.1.4.1.19376.1.5.3.1.3.6" }, "11450-4", "Pathologies en cours",
                new string[] { "Pathologie", "Code", "Etat" }, lignesPathologies(synthese.pathologies));
            // Allergies use the same row builder as pathologies, so each row holds an allergy's
            // name, code and state.
            creerSectionTableau(document, structuredBodyElt, new string[] { "1.3.6.1.4.1.19376.1.5.3.1.3.13" }, "48765-2", "Allergies et intolérances",
                new string[] { "Allergie", "Code", "Etat" }, lignesPathologies(synthese.allergies));
            creerSectionTableau(document, structuredBodyElt, new string[] { "1.3.6.1.4.1.19376.1.5.3.1.3.19" }, "10160-0", "Traitements au long cours",
                new string[] { "Médicament", "Code", "Début", "Voie" }, lignesTraitements(synthese.traitements));
            componentElt.AppendChild(structuredBodyElt);
            eltDoc.AppendChild(componentElt);
            return structuredBodyElt;
        }

        /// <summary>
        /// Body of the medical summary (VSM).
        /// </summary>
        private void ajoutDocumentSynthese(XmlDocument document, XmlElement eltDoc, clPathologies synthese)
        {
            // The medical summary body stops after the three sections of creerCorpsSynthese; its
            // return value is not used.
            creerCorpsSynthese(document, eltDoc, synthese);
        }

        /// <summary>
        /// Body of the patient summary (IPS): the summary's sections and the vital signs.
        /// </summary>
        private void ajoutDocumentIPS(XmlDocument document, XmlElement eltDoc, clPathologies synthese)
        {
            // The vital signs section is appended after the three summary sections, so it comes
            // fourth in the body.
            XmlElement structuredBodyElt = creerCorpsSynthese(document, eltDoc, synthese);
            // Vital signs also reuse the pathology row builder: each measure gives name, code and
            // state, shown under "Mesure, Code, Valeur".
            creerSectionTableau(document, structuredBodyElt, new string[] { "1.3.6.1.4.1.19376.1.5.3.1.3.25" }, "8716-3", "Signes vitaux",
                new string[] { "Mesure", "Code", "Valeur" }, lignesPathologies(synthese.signesVitaux));
        }

        /// <summary>
        /// Body of a rapid diagnostic test report: one row per test.
        /// </summary>
        private void ajoutDocumentTROD(XmlDocument document, XmlElement eltDoc, List<clTROD> trod)
        {
            // Unlike the summaries, this body has a single results section.
            XmlElement componentElt = document.CreateElement("component", hl7Uri);
            XmlElement structuredBodyElt = document.CreateElement("structuredBody", hl7Uri);
            List<string[]> lignes = new List<string[]>();
            // One row per test, in list order; an empty list gives the "Aucune donnée" paragraph.
            foreach (clTROD t in trod)
                lignes.Add(new string[] { t.date, t.libelle, t.code, t.resultat });
            creerSectionTableau(document, structuredBodyElt, new string[] { "1.3.6.1.4.1.19376.1.3.3.2.1" }, "30954-2", "Résultats",
                new string[] { "Date", "Test", "Code", "Résultat" }, lignes);
            componentElt.AppendChild(structuredBodyElt);
            eltDoc.AppendChild(componentElt);
        }

        //==========================================================================
        // Registry: search, retrieval, status change
        //==========================================================================

        /// <summary>
        /// Value list of a stored-query slot: ('a','b').
        /// </summary>
        private static string listeRequete(List<string> valeurs)
        {
            // Each value is wrapped in single quotes without escaping. Example: ["A","B"] gives
            // "('A','B')", and an empty list gives "()".
            List<string> quotees = new List<string>();
            foreach (string v in valeurs)
                quotees.Add("'" + v + "'");
            return "(" + string.Join(",", quotees.ToArray()) + ")";
        }

        /// <summary>
        /// The stored query for a search of the current patient's record (patientIns).
        /// </summary>
        public AdhocQueryRequest creerRequeteRecherche(eTypeRequeteRechercheAttribut typeRequete, string codeTypeDoc, List<string> listeStatut,
            List<string> listeVisibilite, string uuid, string dateDebut, string dateFin, ResponseOptionTypeReturnType typeRetour)
        {
            List<SlotType1> slots = new List<SlotType1>();
            string idRequete;
            // The search kind chooses the stored query id and its slots; SansFiltre and
            // TypeRequeteRechercheFolder both reach the last branch.
            if (typeRequete == eTypeRequeteRechercheAttribut.TypeRequeteGetDocPourUnSubmission)
            {
                idRequete = "urn:uuid:e8e3cb2c-e39c-46b9-99e4-c12f57260b83";    // GetSubmissionSetAndContents
                // Only the submission set's uuid is sent, quoted as a single value.
                slots.Add(createSlot("$XDSSubmissionSetEntryUUID", "'" + uuid + "'"));
            }
            else if (typeRequete == eTypeRequeteRechercheAttribut.TypeRequeteRechercheSubmission)
            {
                idRequete = "urn:uuid:f26abbcb-ac74-4422-8a30-edb644bbc1a9";    // FindSubmissionSets
                slots.Add(createSlot("$XDSSubmissionSetPatientId", "'" + getPatientXDSId(false) + "'"));
                // listeStatut is read for both search kinds and must not be null there.
                slots.Add(createSlot("$XDSSubmissionSetStatus", listeRequete(listeStatut)));
                if (dateDebut != null && dateDebut.Length > 0)
                    slots.Add(createSlot("$XDSSubmissionSetSubmissionTimeFrom", dateDebut));
                if (dateFin != null && dateFin.Length > 0)
                    slots.Add(createSlot("$XDSSubmissionSetSubmissionTimeTo", dateFin));
            }
            else
            {
                idRequete = "urn:uuid:14d4debf-8f97-4251-9a74-a90016b0af0d";    // FindDocuments
                slots.Add(createSlot("$XDSDocumentEntryPatientId", "'" + getPatientXDSId(false) + "'"));
                slots.Add(createSlot("$XDSDocumentEntryStatus", listeRequete(listeStatut)));
                if (codeTypeDoc != null && codeTypeDoc.Length > 0)
                {
                    // The code system is looked up in the DMP type-code value set so that the slot
                    // holds code^^system. Example: code X with system S gives ('X^^S').
                    Role type = creerRoleDeTableEtCode("JDV_J66-TypeCode-DMP.xml", codeTypeDoc);
                    slots.Add(createSlot("$XDSDocumentEntryTypeCode", "('" + codeTypeDoc + "^^" + type.codeSystem + "')"));
                }
                // Confidentiality filtering is optional; a null or empty list sends no slot.
                if (listeVisibilite != null && listeVisibilite.Count > 0)
                    slots.Add(createSlot("$XDSDocumentEntryConfidentialityCode", listeRequete(listeVisibilite)));
                // Creation time bounds only apply to this kind; for SansFiltre the dates are
                // ignored.
                if (typeRequete == eTypeRequeteRechercheAttribut.TypeRequeteRechercheFolder)
                {
                    if (dateDebut != null && dateDebut.Length > 0)
                        slots.Add(createSlot("$XDSDocumentEntryCreationTimeFrom", dateDebut));
                    if (dateFin != null && dateFin.Length > 0)
                        slots.Add(createSlot("$XDSDocumentEntryCreationTimeTo", dateFin));
                }
            }

            AdhocQueryRequest request = new AdhocQueryRequest();
            request.ResponseOption = new ResponseOptionType();
            // typeRetour chooses between object references and full objects in the answer;
            // composed objects are asked for in all cases.
            request.ResponseOption.returnType = typeRetour;
            request.ResponseOption.returnComposedObjects = true;
            request.AdhocQuery = new AdhocQueryType();
            request.AdhocQuery.id = idRequete;
            request.AdhocQuery.Slot = slots.ToArray();
            return request;
        }

        private static string valeurSlot(XmlElement objet, string nomSlot)
        {
            // The first Slot with the wanted name that holds a Value wins; its first Value's text
            // is returned. Without one, the result is "".
            foreach (XmlNode slot in objet.ChildNodes)
            {
                if (slot.LocalName == "Slot" && ((XmlElement)slot).GetAttribute("name") == nomSlot)
                {
                    foreach (XmlNode value in ((XmlElement)slot).GetElementsByTagName("*"))
                        if (value.LocalName == "Value")
                            return value.InnerText;
                }
            }
            return "";
        }

        private static string texteLocalise(XmlElement objet, string nomElement)
        {
            foreach (XmlNode node in objet.ChildNodes)
            {
                if (node.LocalName == nomElement)
                {
                    // The value attribute of the first LocalizedString under the first matching
                    // element is returned, for example the Name or the Description; "" when there
                    // is none.
                    foreach (XmlNode ls in ((XmlElement)node).GetElementsByTagName("*"))
                        if (ls.LocalName == "LocalizedString")
                            return ((XmlElement)ls).GetAttribute("value");
                }
            }
            return "";
        }

        /// <summary>
        /// The documents, submission sets ("Lot") and associations ("Association") of a registry
        /// answer, read from the answer's RegistryObjectList.
        /// </summary>
        public static List<tDocumentInfos> lireReponseRecherche(AdhocQueryResponse response)
        {
            List<tDocumentInfos> liste = new List<tDocumentInfos>();
            // A missing answer or answer body gives an empty list rather than null.
            if (response == null || response.AllElements == null)
                return liste;
            foreach (XmlElement liste_objets in response.AllElements)
            {
                // Only RegistryObjectList elements carry results; any other top-level element is
                // skipped.
                if (liste_objets.LocalName != "RegistryObjectList")
                    continue;
                foreach (XmlNode node in liste_objets.ChildNodes)
                {
                    // Non-element children such as text or comments are skipped; each element
                    // child gives exactly one entry.
                    XmlElement objet = node as XmlElement;
                    if (objet == null)
                        continue;
                    tDocumentInfos infos = new tDocumentInfos();
                    infos.uuid = objet.GetAttribute("id");
                    infos.status = objet.GetAttribute("status");
                    infos.nomDocument = texteLocalise(objet, "Name");
                    infos.commentaireDocument = texteLocalise(objet, "Description");
                    // Submission sets, associations and bare object references keep only id,
                    // status, name and description; any other object is read as a document entry
                    // below.
                    if (objet.LocalName == "RegistryPackage")
                        infos.classeDeDocument = "Lot";
                    else if (objet.LocalName == "Association")
                        infos.classeDeDocument = "Association";
                    else if (objet.LocalName == "ObjectRef")
                        infos.classeDeDocument = "";
                    else
                    {
                        infos.hash = valeurSlot(objet, "hash");
                        int size;
                        // A missing or non-numeric size leaves infos.size as it was.
                        if (int.TryParse(valeurSlot(objet, "size"), out size))
                            infos.size = size;
                        infos.repositoryId = valeurSlot(objet, "repositoryUniqueId");
                        string creation = valeurSlot(objet, "creationTime");
                        DateTime date;
                        // The time is padded or cut to 14 digits and read as UTC. Example: 8
                        // digits get "000000" appended, giving midnight of that day; 12 digits get
                        // "00" seconds; fewer than 8 or unreadable values leave dateCreation
                        // unset.
                        if (creation.Length >= 8 && DateTime.TryParseExact(creation.PadRight(14, '0').Substring(0, 14), "yyyyMMddHHmmss",
                            System.Globalization.CultureInfo.InvariantCulture,
                            System.Globalization.DateTimeStyles.AssumeUniversal | System.Globalization.DateTimeStyles.AdjustToUniversal, out date))
                            infos.dateCreation = DateTime.SpecifyKind(date, DateTimeKind.Utc);
                        foreach (XmlNode fils in objet.ChildNodes)
                        {
                            XmlElement elt = fils as XmlElement;
                            if (elt == null)
                                continue;
                            if (elt.LocalName == "Classification")
                            {
                                // Each classification fills one field according to its scheme; a
                                // classification with any other scheme is ignored, and a later one
                                // of the same scheme overwrites an earlier one.
                                string schema = elt.GetAttribute("classificationScheme");
                                string code = elt.GetAttribute("nodeRepresentation");
                                if (schema == "urn:uuid:41a5887f-8865-4c09-adf7-e362475b143a")
                                    infos.classeDeDocument = code;
                                else if (schema == "urn:uuid:f0306f51-975f-434e-a61c-c59651d33983")
                                    infos.codeTypeDeDocument = code;
                                else if (schema == "urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f" && code != "N")
                                    infos.visibilite = code;
                                else if (schema == "urn:uuid:93606bcf-9494-43ec-9b4e-a7748d1a838d")
                                    infos.auteur = valeurSlot(elt, "authorPerson");
                            }
                            else if (elt.LocalName == "ExternalIdentifier"
                                && elt.GetAttribute("identificationScheme") == "urn:uuid:2e82c1f6-a085-4c72-9da3-8640a32e42ab")
                            {
                                // Only the external identifier with this scheme is kept; its value
                                // goes into both oid and externalId.
                                infos.oid = elt.GetAttribute("value");
                                infos.externalId = infos.oid;
                            }
                        }
                    }
                    // Entries with no author classification, including submission sets and
                    // associations, get "" rather than null.
                    if (infos.auteur == null)
                        infos.auteur = "";
                    liste.Add(infos);
                }
            }
            return liste;
        }

        /// <summary>
        /// Searches the current patient's record (see creerRequeteRecherche); the practitioner's
        /// certificates are loaded first.
        /// </summary>
        public List<tDocumentInfos> getListeDocuments(eTypeRequeteRechercheAttribut typeRequete, string codeTypeDoc, List<string> listeStatut,
            List<string> listeVisibilite, string uuid, string dateDebut, string dateFin, ResponseOptionTypeReturnType typeRetour)
        {
            // The certificates must be loaded before the service is built, because it takes
            // authCertificate and later signs with signatureCertificate.
            loadCertificates(useCPS);
            AdhocQueryRequest request = creerRequeteRecherche(typeRequete, codeTypeDoc, listeStatut, listeVisibilite, uuid, dateDebut, dateFin, typeRetour);
            DocumentUpdateSoapService service = new DocumentUpdateSoapService(authCertificate);
            // useCPS is passed both negated and as is, so the two flags are always opposite.
            AdhocQueryResponse response = service.GetDocumentSet(request, signatureCertificate, getVIHF(), !useCPS, useCPS);
            return lireReponseRecherche(response);
        }

        /// <summary>
        /// Content of the document uniqueId held by the repository repositoryId; null when the
        /// repository sends none.
        /// </summary>
        public byte[] getDocument(string uniqueId, string repositoryId)
        {
            // Certificates are loaded first, as in the other registry calls, because the service
            // and its header use them.
            loadCertificates(useCPS);
            AlimentationSoapService service = new AlimentationSoapService(authCertificate, estMedecin);
            // The header, signed with the loaded certificate and carrying the VIHF, must be
            // created before RetrieveDocumentSet is sent.
            service.creerHeader(signatureCertificate, getVIHF(), !useCPS, useCPS);
            RetrieveDocumentSetRequestTypeDocumentRequest requete = new RetrieveDocumentSetRequestTypeDocumentRequest();
            requete.RepositoryUniqueId = repositoryId;
            requete.DocumentUniqueId = uniqueId;
            RetrieveDocumentSetResponseType response = service.RetrieveDocumentSet(new RetrieveDocumentSetRequestTypeDocumentRequest[] { requete });
            // No answer or an empty document list gives null rather than an empty array.
            if (response == null || response.DocumentResponse == null || response.DocumentResponse.Length == 0)
                return null;
            // Only one document is asked for, so only the first response entry is read; any other
            // entry is ignored.
            return response.DocumentResponse[0].Document;
        }

        /// <summary>
        /// Changes the availability status of the document named by infosDocument (archive,
        /// unarchive, delete...) and returns the registry's outcome.
        /// </summary>
        public tErreursDMP changerStatutDocument(eChangeAttribut changement)
        {
            loadCertificates(useCPS);
            // The XDS variables are set up after the certificates and before createXDSb builds the
            // submission, which needs them.
            initialiserVariablesXDS(useCPS);
            SubmitObjectsRequest request = createXDSb(identifiant_structure, changement);
            DocumentUpdateSoapService service = new DocumentUpdateSoapService(authCertificate);
            DocumentRegistry_Service2.RegistryResponseType response = service.UpdateDocumentSet(request, signatureCertificate, getVIHF(), !useCPS, useCPS);
            // The registry answer is handed to traiterErreurs, whose result is what the caller
            // receives.
            return traiterErreurs(response);
        }
    }
}
