/*
 * Builds HL7 CDA XML documents: a child-measurements document carrying vital signs, and a
 * vaccination note. It also holds the element helpers and the header and patient sections they
 * share. Each public builder makes a fresh XmlDocument and sets _butCDA. It gets the root element
 * from creerDocumentCommun, then appends participant, document reference, optional related
 * document, componentOf and a body section in that order. The root is attached to the document
 * only at the end. The helpers read instance and static fields of the service (document type code,
 * OIDs, identifiers, patient identity) and write child elements in the HL7 namespace held in
 * hl7Uri.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;
using DMPLibrary.Tools.CDAReader;
using DMPLibrary.Tools;
using DMPLibrary.VIHF;

namespace DMPLibrary.ServicesDMP
{
    public partial class XDSDocumentBaseService : BaseService
    {
        #region Traitement au long cours
        /// <summary>
        /// Returns a complete CDA document whose body is the vital-signs section built from
        /// synthese.signesVitaux. Sibling order under the root follows the call order below, so
        /// reordering the calls reorders the serialized XML. _butCDA is set before
        /// creerDocumentCommun runs, so the same pourVaccin value applies here as for the
        /// vaccination note.
        /// </summary>
        public System.Xml.XmlDocument creerDocumentMesuresDeLEnfant(clPathologies synthese, DateTime dateEnvoi, List<annuaireSante> destinataires = null)
        {
            XmlDocument document = new XmlDocument();

            _butCDA = butCDA.pourVaccin;
            XmlElement eltDoc = creerDocumentCommun(document, dateEnvoi, destinataires);
            creerParticipant(document, eltDoc);

            // The author type stays empty unless the user is a physician and has profession code
            // "10", in which case it becomes "DR"; the value is passed straight to
            // creerReferenceDocument.
            string typeAuteur = "";
            if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10") // pour medecin
            {
                typeAuteur = "DR";
            }
            creerReferenceDocument(document, eltDoc, typeAuteur);

            // A related-document element is added only when a previous instance id is present, so
            // an empty ancienneInstanceDocumentId produces a first-version document. A null value
            // would throw here, because Length is read directly.
            if (this.ancienneInstanceDocumentId.Length > 0)
                creerRelatedDocument(document, eltDoc);


            creerComponentOf(document, eltDoc);

            ajouterSignesVitaux(document, eltDoc, synthese);
            // The root is appended only after every section has been added to it, so the document
            // has no element until this point.
            document.AppendChild(eltDoc);
            return document;
        }

        /// <summary>
        /// Linear search that returns the etat of the first entry whose codePatho equals code
        /// exactly, or an empty string when none matches. With duplicate codes, later entries are
        /// ignored, so the narrative table shows only the first value.
        /// </summary>
        string getSigneVital(string code, List<clUnePathologie> signesVitaux)
        {
            foreach (clUnePathologie unSigne in signesVitaux)
            {
                if (unSigne.codePatho == code)
                    return unSigne.etat;
            }
            return "";
        }
        
        /// <summary>
        /// Adds component/structuredBody/component/section to bodyElt. The section holds a
        /// human-readable table and a structured organizer. The table always has three rows, one
        /// each for weight, height and head circumference, even when a value is missing. The
        /// organizer gets one observation for every list entry whose code is one of the three, so
        /// duplicates give several observations but one table row. indexReferenceText is raised
        /// once for the table and once for each observation. Three matching entries therefore raise
        /// it by 4.
        /// </summary>
        void ajouterSignesVitaux(XmlDocument document, XmlElement bodyElt, clPathologies synthese)
        {
            _ = AuthentificationUtil.AuthentificationUtil_instance.profession == "10"; // pour medecin

            XmlElement componentElt = document.CreateElement("component", hl7Uri);
            XmlElement structuredBodyElt = document.CreateElement("structuredBody", hl7Uri);
            XmlElement structureBodyComponentElt = document.CreateElement("component", hl7Uri);
            XmlElement sectionElt = document.CreateElement("section", hl7Uri);
            // The four templateId elements are appended before the code, title and text, and the
            // serialized order follows the append order.
            XmlElement templateIdElt = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.16");
            sectionElt.AppendChild(templateIdElt);
            templateIdElt = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.3.25");
            sectionElt.AppendChild(templateIdElt);
            templateIdElt = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.1.5.3.2");
            sectionElt.AppendChild(templateIdElt);
            templateIdElt = creerTemplateIdElement(document, "1.2.250.1.213.1.1.2.75");
            sectionElt.AppendChild(templateIdElt);


            creerCodeElement(document, sectionElt, "8716-3", "Signes vitaux", "2.16.840.1.113883.6.1", "LOINC");

            XmlElement titleElt = document.CreateElement("title", hl7Uri);
            titleElt.InnerText = "Signes vitaux";
            sectionElt.AppendChild(titleElt);

            XmlElement textElt = document.CreateElement("text", hl7Uri);

            XmlElement tableElt = document.CreateElement("table", hl7Uri);
            XmlElement theadElt = document.CreateElement("thead", hl7Uri);
            XmlElement trElt = document.CreateElement("tr", hl7Uri);
            createBasicSubElement(document, trElt, "th", "Mesures", "center");
            theadElt.AppendChild(trElt);
            tableElt.AppendChild(theadElt);
            // Counted once for the narrative table, before any observation increments it.
            this.indexReferenceText += 1;
            XmlElement tbodyElt = document.CreateElement("tbody", hl7Uri);
            XmlElement tdElt;
            XmlAttribute xmlAtt;
            XmlElement contentElt;

            #region poids
            // Each row pairs a label cell with a content element whose ID attribute is a fixed
            // anchor ("poids", "taille", "crane"). The observations below point at these anchors
            // through their text/reference values.
            trElt = document.CreateElement("tr", hl7Uri);
            createBasicSubElement(document, trElt, "td", "Poids", "");
            tdElt = document.CreateElement("td", hl7Uri);
            contentElt = document.CreateElement("content", hl7Uri);
            xmlAtt = document.CreateAttribute("ID");
            xmlAtt.Value = "poids";
            contentElt.Attributes.Append(xmlAtt);
            // A decimal comma becomes a dot, so an etat of "3,5" is shown as "3.5". A missing code
            // leaves the cell's content empty.
            contentElt.InnerText = getSigneVital("29463-7", synthese.signesVitaux).Replace(",", ".");
            tdElt.AppendChild(contentElt);
            trElt.AppendChild(tdElt);
            tbodyElt.AppendChild(trElt);
            #endregion

            #region taille
            trElt = document.CreateElement("tr", hl7Uri);
            createBasicSubElement(document, trElt, "td", "Taille", "");
            tdElt = document.CreateElement("td", hl7Uri);
            contentElt = document.CreateElement("content", hl7Uri);
            xmlAtt = document.CreateAttribute("ID");
            xmlAtt.Value = "taille";
            contentElt.Attributes.Append(xmlAtt);
            // Same lookup and comma-to-dot conversion as the weight row, using code 8302-2 and the
            // anchor "taille".
            contentElt.InnerText = getSigneVital("8302-2", synthese.signesVitaux).Replace(",", ".");
            tdElt.AppendChild(contentElt);
            trElt.AppendChild(tdElt);
            tbodyElt.AppendChild(trElt);
            #endregion
            #region perimetre cranien
            trElt = document.CreateElement("tr", hl7Uri);
            createBasicSubElement(document, trElt, "td", "Périmètre crânien", "");
            tdElt = document.CreateElement("td", hl7Uri);
            contentElt = document.CreateElement("content", hl7Uri);
            xmlAtt = document.CreateAttribute("ID");
            xmlAtt.Value = "crane";
            contentElt.Attributes.Append(xmlAtt);
            // Same lookup and comma-to-dot conversion, using code 8287-5 and the anchor "crane".
            contentElt.InnerText = getSigneVital("8287-5", synthese.signesVitaux).Replace(",", ".");
            tdElt.AppendChild(contentElt);
            trElt.AppendChild(tdElt);
            tbodyElt.AppendChild(trElt);
            #endregion

            tableElt.AppendChild(tbodyElt);

            textElt.AppendChild(tableElt);

            sectionElt.AppendChild(textElt);


            // The entry wraps one organizer that groups every matching observation; it is appended
            // to the section after the narrative text.
            XmlElement entryElt = document.CreateElement("entry", hl7Uri); // preparation
            XmlElement organizerElt = document.CreateElement("organizer", hl7Uri);
            XmlAttribute att2 = document.CreateAttribute("classCode");
            att2.Value = "CLUSTER";
            organizerElt.Attributes.Append(att2);
            att2 = document.CreateAttribute("moodCode");
            att2.Value = "EVN";
            organizerElt.Attributes.Append(att2);
            XmlElement templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.32");
            organizerElt.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.35");
            organizerElt.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.4.13.1");
            organizerElt.AppendChild(templateId);
            templateId = creerTemplateIdElement(document, "1.2.250.1.213.1.1.3.49");
            organizerElt.AppendChild(templateId);
            creerCodeElement(document, organizerElt, "85353-1", "Signes vitaux", "2.16.840.1.113883.6.1", "LOINC");
            // The organizer date comes from the local clock when the document is built, formatted
            // as eight digits (year, month, day), not from any date in synthese.
            XmlElement organizerEffectiveElt = creerEffectiveTime(document, System.DateTime.Now.ToString("yyyyMMdd"), "", false);
            XmlElement statusCodeElt = document.CreateElement("statusCode", hl7Uri);
            att2 = document.CreateAttribute("code");
            att2.Value = "completed";
            statusCodeElt.Attributes.Append(att2);
            // The status is appended before the effectiveTime element, even though effectiveTime
            // was created first, so the XML has statusCode before effectiveTime.
            organizerElt.AppendChild(statusCodeElt);
            organizerElt.AppendChild(organizerEffectiveElt);

            // Only the three codes shown in the table produce observations; every other entry in
            // signesVitaux is skipped.
            foreach (clUnePathologie signeVital in synthese.signesVitaux)
            {
                if (signeVital.codePatho == "29463-7" || signeVital.codePatho == "8302-2" || signeVital.codePatho == "8287-5")
                {
                    XmlElement componentElt2 = document.CreateElement("component", hl7Uri);
                    att2 = document.CreateAttribute("typeCode");
                    att2.Value = "COMP";
                    componentElt2.Attributes.Append(att2);

                    XmlElement observation = document.CreateElement("observation", hl7Uri);
                    att2 = document.CreateAttribute("classCode");
                    att2.Value = "OBS";
                    observation.Attributes.Append(att2);
                    att2 = document.CreateAttribute("moodCode");
                    att2.Value = "EVN";
                    observation.Attributes.Append(att2);
                    XmlElement templateId2 = creerTemplateIdElement(document, "2.16.840.1.113883.10.20.1.31");
                    observation.AppendChild(templateId2);
                    XmlElement templateId2b = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.4.13");
                    observation.AppendChild(templateId2b);
                    XmlElement templateId2c = creerTemplateIdElement(document, "1.3.6.1.4.1.19376.1.5.3.1.4.13.2");
                    observation.AppendChild(templateId2c);
                    XmlElement templateId2d = creerTemplateIdElement(document, "1.2.250.1.213.1.1.3.50");
                    observation.AppendChild(templateId2d);
                    // The code and display name come from the list entry itself, while the code
                    // system is fixed to the LOINC OID.
                    creerCodeElement(document, observation, signeVital.codePatho, signeVital.nomPatho, "2.16.840.1.113883.6.1", "LOINC");

                    XmlElement textElt2 = document.CreateElement("text", hl7Uri);
                    XmlElement referenceElt = document.CreateElement("reference", hl7Uri);
                    XmlAttribute att2b = document.CreateAttribute("value");
                    // The reference value is "#" plus the anchor ID of the matching table row, for
                    // example "#poids" for 29463-7. This links each observation to its narrative
                    // cell.
                    switch (signeVital.codePatho)
                    {
                        case "29463-7":
                            att2b.Value = "#poids";
                            break;
                        case "8302-2":
                            att2b.Value = "#taille";
                            break;
                        case "8287-5":
                            att2b.Value = "#crane";
                            break;
                        default:
                            att2b.Value = "#unknown";
                            break;
                    
                    }
                    // Counted once for each emitted observation, so the total increase depends on
                    // how many matching entries the list holds.
                    this.indexReferenceText += 1;
                    referenceElt.Attributes.Append(att2b);
                    textElt2.AppendChild(referenceElt);
                    observation.AppendChild(textElt2);

                    statusCodeElt = document.CreateElement("statusCode", hl7Uri);
                    att2 = document.CreateAttribute("code");
                    att2.Value = "completed";
                    statusCodeElt.Attributes.Append(att2);
                    observation.AppendChild(statusCodeElt);
                    // Both date arguments are empty here, unlike the organizer, which receives
                    // today's date.
                    XmlElement effectiveElt = creerEffectiveTime(document, "", "", false);
                    observation.AppendChild(effectiveElt);

                    XmlElement valueElt = document.CreateElement("value", hl7Uri);
                    // The attribute is created with the XML Schema instance namespace, so "xsi"
                    // maps to that URI when serialized. PQ marks the value as a physical quantity.
                    att2 = document.CreateAttribute("xsi:type", "http://www.w3.org/2001/XMLSchema-instance");
                    att2.Value = "PQ";
                    valueElt.Attributes.Append(att2);
                    att2 = document.CreateAttribute("value");
                    // Uses the same comma-to-dot conversion as the table. It reads etat from this
                    // entry, so each duplicate keeps its own value here.
                    att2.Value = signeVital.etat.Replace(",",".");
                    valueElt.Attributes.Append(att2);
                    observation.AppendChild(valueElt);

                    componentElt2.AppendChild(observation);
                    organizerElt.AppendChild(componentElt2);
                }

            }
            entryElt.AppendChild(organizerElt);

            sectionElt.AppendChild(entryElt);

            // The wrappers are assembled from the inside out and hung under bodyElt last.
            structureBodyComponentElt.AppendChild(sectionElt);
            structuredBodyElt.AppendChild(structureBodyComponentElt);
            componentElt.AppendChild(structuredBodyElt);
            bodyElt.AppendChild(componentElt);
        }

        /// <summary>
        /// Same assembly sequence as creerDocumentMesuresDeLEnfant, including the "DR" author rule
        /// and the conditional related document. Only the body differs: ajoutNoteDeVaccination
        /// fills it from donneesVaccination.
        /// </summary>
        public System.Xml.XmlDocument creerDocumentNoteDeVaccination(clTraitementAuLongCours donneesVaccination, System.DateTime dateEnvoi, List<annuaireSante> destinataires = null)
        {
            XmlDocument document = new XmlDocument();

            _butCDA = butCDA.pourVaccin;
            XmlElement eltDoc = creerDocumentCommun(document, dateEnvoi, destinataires);
            creerParticipant(document, eltDoc);

            string typeAuteur = "";
            if (AuthentificationUtil.AuthentificationUtil_instance.estMedecin && AuthentificationUtil.AuthentificationUtil_instance.profession == "10") // pour medecin
            {
                typeAuteur = "DR";
            }
            creerReferenceDocument(document, eltDoc, typeAuteur);

            if (this.ancienneInstanceDocumentId.Length > 0)
                creerRelatedDocument(document, eltDoc);


            creerComponentOf(document, eltDoc);

            ajoutNoteDeVaccination(document, eltDoc, donneesVaccination);
            document.AppendChild(eltDoc);
            return document;
        }
        #endregion
        /// <summary>
        /// Appends a td cell with an ID attribute set to reference and with value as its text. An
        /// align attribute is added only when alignement is not empty, so the default "" leaves the
        /// cell unaligned.
        /// </summary>
        private void creerContentIdTd(XmlDocument document, XmlElement parentElt, string reference, string value, string alignement = "")
        {
            XmlAttribute att;
            XmlElement elt = document.CreateElement("td", hl7Uri);
            if (alignement.Length > 0)
            {
                att = document.CreateAttribute("align");
                att.Value = alignement;
                elt.Attributes.Append(att);
            }
            att = document.CreateAttribute("ID");
            att.Value = reference;
            elt.Attributes.Append(att);
            elt.InnerText = value;
            parentElt.AppendChild(elt);
        }
        /// <summary>
        /// Appends a coded element, named "code" unless nomElement says otherwise. code,
        /// displayName and codeSystemName each become attributes only when not empty. codeSystem is
        /// always written, even when empty. A null string for any of the three optional values
        /// throws, because Length is read.
        /// </summary>
        private void creerCodeElement(XmlDocument document, XmlElement parentElt, string code, string displayName, string codeSystem, string codeSystemName, string nomElement = "code")
        {
            XmlAttribute att;
            XmlElement elt = document.CreateElement(nomElement, hl7Uri);
            if (code.Length > 0)
            {
                att = document.CreateAttribute("code");
                att.Value = code;
                elt.Attributes.Append(att);
            }
            if (displayName.Length > 0)
            {
                att = document.CreateAttribute("displayName");
                att.Value = displayName;
                elt.Attributes.Append(att);
            }

            att = document.CreateAttribute("codeSystem");
            att.Value = codeSystem;
            elt.Attributes.Append(att);

            if (codeSystemName.Length > 0)
            {
                att = document.CreateAttribute("codeSystemName");
                att.Value = codeSystemName;
                elt.Attributes.Append(att);
            }
            parentElt.AppendChild(elt);
        }

        /// <summary>
        /// Gets a Role from creerRoleDeTableEtCode using a table file name and a code. It copies
        /// that Role's code, displayName and codeSystem into the new element without checking them.
        /// codeSystemName, in contrast, is added only when not empty.
        /// </summary>
        private void creerCodeElementRole(XmlDocument document, XmlElement parentElt, string nomElement, string table, string code, string codeSystemName)
        {
            XmlAttribute att;
            Role unRole = creerRoleDeTableEtCode(table, code);
            XmlElement elt = document.CreateElement(nomElement, hl7Uri);

            att = document.CreateAttribute("code");
            att.Value = unRole.code;
            elt.Attributes.Append(att);

            att = document.CreateAttribute("displayName");
            att.Value = unRole.displayName;
            elt.Attributes.Append(att);

            att = document.CreateAttribute("codeSystem");
            att.Value = unRole.codeSystem;
            elt.Attributes.Append(att);

            if (codeSystemName.Length > 0)
            {
                att = document.CreateAttribute("codeSystemName");
                att.Value = codeSystemName;
                elt.Attributes.Append(att);
            }
            parentElt.AppendChild(elt);

        }
        /// <summary>
        /// Returns a detached templateId element with only a root attribute; the caller must append
        /// it where it belongs.
        /// </summary>
        private XmlElement creerTemplateIdElement(XmlDocument document, string rootId)
        {
            XmlAttribute att;
            XmlElement elt = document.CreateElement("templateId", hl7Uri);
            att = document.CreateAttribute("root");
            att.Value = rootId;
            elt.Attributes.Append(att);
            return elt;
        }
        /// <summary>
        /// Same as creerTemplateIdElement but the element is named id; it is also returned
        /// unattached.
        /// </summary>
        private XmlElement creerIdElement(XmlDocument document, string rootId)
        {
            XmlAttribute att;
            XmlElement elt = document.CreateElement("id", hl7Uri);
            att = document.CreateAttribute("root");
            att.Value = rootId;
            elt.Attributes.Append(att);
            return elt;
        }
        /// <summary>
        /// Writes the CDA header elements straight under eltDoc in a fixed order: realmCode,
        /// typeId, the templateIds, id, code, title, effectiveTime, confidentialityCode,
        /// languageCode, optional setId, optional versionNumber. Their position among the root's
        /// other children depends on when the caller invokes this method.
        /// </summary>
        private void creerEntete(XmlDocument document, XmlElement eltDoc, bool pourMssante = false)
        {


            XmlAttribute att;

            XmlElement elt;
            elt = document.CreateElement("realmCode", hl7Uri);
            att = document.CreateAttribute("code");
            att.Value = "FR";
            elt.Attributes.Append(att);
            eltDoc.AppendChild(elt);
            elt = document.CreateElement("typeId", hl7Uri);
            att = document.CreateAttribute("root");
            att.Value = "2.16.840.1.113883.1.3";
            elt.Attributes.Append(att);
            att = document.CreateAttribute("extension");
            att.Value = "POCD_HD000040";
            elt.Attributes.Append(att);
            eltDoc.AppendChild(elt);

            elt = document.CreateElement("templateId", hl7Uri);
            att = document.CreateAttribute("root");
            att.Value = "2.16.840.1.113883.2.8.2.1";
            elt.Attributes.Append(att);
            att = document.CreateAttribute("assigningAuthorityName");
            att.Value = "HL7 France";
            elt.Attributes.Append(att);
            eltDoc.AppendChild(elt);

            elt = document.CreateElement("templateId", hl7Uri);
            att = document.CreateAttribute("root");
            att.Value = "1.2.250.1.213.1.1.1.1";
            elt.Attributes.Append(att);
            att = document.CreateAttribute("assigningAuthorityName");
            att.Value = "Cadre InteropASIP";
            elt.Attributes.Append(att);
            eltDoc.AppendChild(elt);
            // Exactly one branch runs, chosen by codeTypeDocument. Any value not listed, including
            // an empty string, gets the generic IHE XDS-SD templateId.
            if (codeTypeDocument == "SYNTH")
            {
                elt = document.CreateElement("templateId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = "1.2.250.1.213.1.1.1.13";
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
            }
            else if (codeTypeDocument == "60591-5") // Note d'evenement indesirable
            {
                elt = document.CreateElement("templateId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = "2.16.840.1.113883.10.22.1.1";
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
                elt = document.CreateElement("templateId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = "1.2.250.1.213.1.1.1.51";
                elt.Attributes.Append(att);
                att = document.CreateAttribute("extension");
                att.Value = "2024.01";
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
            }
            else if (codeTypeDocument == "87273-9") // Prescription de medicaments
            {
                elt = document.CreateElement("templateId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = "1.3.6.1.4.1.19376.1.5.3.1.1.18.1.2";
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
                elt = document.CreateElement("templateId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = "1.2.250.1.213.1.1.1.46";
                elt.Attributes.Append(att);
                att = document.CreateAttribute("extension");
                att.Value = "2021.01"; // 31/10/2022 : erreur sur l'extension : "2025.01"; au lieu de 2021-01
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
            }
            else if (codeTypeDocument == "96173-0")
            {
                elt = document.CreateElement("templateId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = "1.2.250.1.213.1.1.1.59";
                elt.Attributes.Append(att);
                att = document.CreateAttribute("extension");
                att.Value = "2024.01";
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
            }
            else
            {
                elt = document.CreateElement("templateId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = "1.3.6.1.4.1.19376.1.2.20"; // IHE XDS-SD
                elt.Attributes.Append(att);
                att = document.CreateAttribute("assigningAuthorityName");
                att.Value = "IHE XDS-SD"; // IHE XDS-SD
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
            }

            // Both forms join lps_oid, documentOid and instanceDocumentId with a ".1" suffix but
            // split them differently. With lps_oid "A", documentOid "B" and instanceDocumentId
            // "7", pourMssante gives root "A.B.7.1" with no extension. The default gives root
            // "A.B" with extension "7.1".
            if (pourMssante)
            {
                XmlElement eltId = document.CreateElement("id", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = lps_oid + "." + documentOid + "." + instanceDocumentId + ".1";
                eltId.Attributes.Append(att);
                eltDoc.AppendChild(eltId);
            }
            else
            {
                XmlElement eltId = document.CreateElement("id", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = lps_oid + "." + documentOid;
                eltId.Attributes.Append(att);
                att = document.CreateAttribute("extension");
                att.Value = instanceDocumentId + ".1";
                eltId.Attributes.Append(att);

                eltDoc.AppendChild(eltId);
            }

            // The document type code is written only when codeTypeDocument is set. Its display
            // name and code system come from the JDV_J66 table lookup.
            if (codeTypeDocument.Length > 0)
                creerCodeElementRole(document, eltDoc, "code", "JDV_J66-TypeCode-DMP.xml", codeTypeDocument, "LOINC");

            XmlElement titleElt = document.CreateElement("title", hl7Uri);
            titleElt.InnerText = this.titreDocument;
            eltDoc.AppendChild(titleElt);

            XmlElement effectiveTimeElt = document.CreateElement("effectiveTime", hl7Uri);
            att = document.CreateAttribute("value");
            // The header date is taken as-is from temps_cda, which must already be in the format
            // the document needs.
            att.Value = temps_cda;
            effectiveTimeElt.Attributes.Append(att);
            eltDoc.AppendChild(effectiveTimeElt);

            // Confidentiality is always "N", resolved through the JDV_J58 table, with no
            // codeSystemName attribute.
            creerCodeElementRole(document, eltDoc, "confidentialityCode", "JDV_J58-ConfidentialityCode-DMP.xml", "N", "");
            XmlElement languageCodeElt = document.CreateElement("languageCode", hl7Uri);
            att = document.CreateAttribute("code");
            att.Value = "fr-FR";
            languageCodeElt.Attributes.Append(att);
            eltDoc.AppendChild(languageCodeElt);
            // setId is emitted only for document type 60591-5, and it carries only a root: the
            // same lps_oid.documentOid value as the id root in the non-MSSanté case.
            if (codeTypeDocument == "60591-5")
            {
                elt = document.CreateElement("setId", hl7Uri);
                att = document.CreateAttribute("root");
                att.Value = lps_oid + "." + documentOid;
                elt.Attributes.Append(att);
                eltDoc.AppendChild(elt);
            } // On ne peut pas copier un  setId.extension
            // A version number of 0 or less leaves the element out entirely.
            if (numeroVersion > 0)
            {
                XmlElement versionNumberElt = document.CreateElement("versionNumber", hl7Uri);
                att = document.CreateAttribute("value");
                att.Value = numeroVersion.ToString();
                versionNumberElt.Attributes.Append(att);
                eltDoc.AppendChild(versionNumberElt);
            }
        }


        /// <summary>
        /// Appends a recordTarget/patientRole/patient block to eltDoc. It uses instance fields and
        /// static BaseService fields for identifiers, address, phones, names, sex, birth date and
        /// birthplace. Optional data gets either a NASK nullFlavor or no element at all.
        /// </summary>
        private void creerPatient(XmlDocument document, XmlElement eltDoc)
        { // Patient
            XmlAttribute att;
            XmlElement recordTargetElt = document.CreateElement("recordTarget", hl7Uri);
            XmlElement patientRoleElt = document.CreateElement("patientRole", hl7Uri);

            // The classCode attribute is set only for SYNTH documents.
            if (codeTypeDocument == "SYNTH")
            {
                att = document.CreateAttribute("classCode");
                att.Value = "PAT";
                patientRoleElt.Attributes.Append(att);
            }
            XmlElement idElt;
            // The older INS identifier is written first, and only when one is present, with the
            // INSC production OID as root.
            if (this.patientInsOld.Length > 0)
            {
                idElt = document.CreateElement("id", hl7Uri);
                att = document.CreateAttribute("extension");
                att.Value = this.patientInsOld;
                idElt.Attributes.Append(att);
                att = document.CreateAttribute("root");
                att.Value = BaseService.oidINSC_Prod;
                idElt.Attributes.Append(att);
                patientRoleElt.AppendChild(idElt);
            }

            idElt = document.CreateElement("id", hl7Uri);
            att = document.CreateAttribute("extension");
            att.Value = BaseService.NIR_Assure;
            idElt.Attributes.Append(att);
            att = document.CreateAttribute("root");
            // The NIR identifier's root is the patient-specific OID when one is set, otherwise the
            // default NIR OID.
            if (BaseService._oidNIRPatient.Length > 0)
                att.Value = BaseService._oidNIRPatient;
            else
                att.Value = BaseService.oidNIR;
            idElt.Attributes.Append(att);
            patientRoleElt.AppendChild(idElt);
            idElt = document.CreateElement("id", hl7Uri);
            att = document.CreateAttribute("extension");
            // The local identifier joins the software instance and patient id around ".2.", so
            // instance "3" and patient 42 give extension "3.2.42" under root lps_oid.
            att.Value = this.instanceLogiciel + ".2." + this.patient_id;
            idElt.Attributes.Append(att);
            att = document.CreateAttribute("root");
            att.Value = BaseService.lps_oid;
            idElt.Attributes.Append(att);
            patientRoleElt.AppendChild(idElt);

            XmlElement addrElt;
            // An empty city marks the whole address as not asked (NASK) and ignores street number,
            // street and postal code.
            if (BaseService.ville.Length == 0)
            {
                addrElt = document.CreateElement("addr", hl7Uri);
                att = document.CreateAttribute("nullFlavor");
                att.Value = "NASK";
                addrElt.Attributes.Append(att);
                patientRoleElt.AppendChild(addrElt);
            }
            else
            {
                addrElt = document.CreateElement("addr", hl7Uri);
                XmlElement streetAddressLineElt = document.CreateElement("streetAddressLine", hl7Uri);
                att = document.CreateAttribute("mediaType");
                att.Value = "text/plain";
                streetAddressLineElt.Attributes.Append(att);
                streetAddressLineElt.InnerText = numeroRue + " " + rue;
                // Both parts are joined with a space, so when both are empty the text is a single
                // space, which has length 1; that line is then left out.
                if (streetAddressLineElt.InnerText.Length > 1) // pas d adresse renseigné
                    addrElt.AppendChild(streetAddressLineElt);

                streetAddressLineElt = document.CreateElement("streetAddressLine", hl7Uri);
                att = document.CreateAttribute("mediaType");
                att.Value = "text/plain";
                streetAddressLineElt.Attributes.Append(att);
                streetAddressLineElt.InnerText = BaseService.codePostal + " " + BaseService.ville;
                // Inside this branch the city is non-empty, so the postal-code line always passes
                // this check.
                if (streetAddressLineElt.InnerText.Length > 1) // pas d adresse renseigné
                    addrElt.AppendChild(streetAddressLineElt);

                patientRoleElt.AppendChild(addrElt);
            }
            // With no phone numbers a single NASK telecom is written. Otherwise there is one
            // telecom per number, in list order.
            if (this.telsPatient.Count == 0)
            {
                XmlElement telecomElt = document.CreateElement("telecom", hl7Uri);
                att = document.CreateAttribute("nullFlavor");
                att.Value = "NASK";
                telecomElt.Attributes.Append(att);
                patientRoleElt.AppendChild(telecomElt);
            }
            else
            {
                for (int i = 0; i < this.telsPatient.Count; i++)
                {
                    XmlElement telecomElt = document.CreateElement("telecom", hl7Uri);
                    att = document.CreateAttribute("value");
                    // Spaces are stripped from the number only, not from the prefix, so "06 12 34"
                    // becomes "tel : 061234".
                    att.Value = "tel : " + this.telsPatient[i].Replace(" ", "");
                    telecomElt.Attributes.Append(att);
                    patientRoleElt.AppendChild(telecomElt);
                }
            }

            XmlElement patientElt = document.CreateElement("patient", hl7Uri);

            XmlElement nameElt = document.CreateElement("name", hl7Uri);

            // The same first name is written twice: once plain and once with qualifier BR.
            XmlElement givenElt = document.CreateElement("given", hl7Uri);
            givenElt.InnerText = this.prenom_Beneficiaire;

            nameElt.AppendChild(givenElt);
            XmlElement givenElt2 = document.CreateElement("given", hl7Uri);

            att = document.CreateAttribute("qualifier");
            att.Value = "BR"; // pas PrenomUsuel
            givenElt2.Attributes.Append(att);
            givenElt2.InnerText = this.prenom_Beneficiaire;
            nameElt.AppendChild(givenElt2);

            // A null or empty family name is replaced by the usual name. The replacement is stored
            // back into the field, so it persists after this call.
            if (this.nom_Famille == null)
                this.nom_Famille = this.nom_Usuel;
            else if (this.nom_Famille.Length == 0)
                this.nom_Famille = this.nom_Usuel;
            givenElt = document.CreateElement("family", hl7Uri);
            att = document.CreateAttribute("qualifier");
            att.Value = "BR"; // "SP" si usuel
            givenElt.Attributes.Append(att);
            givenElt.InnerText = this.nom_Famille;
            nameElt.AppendChild(givenElt);

            patientElt.AppendChild(nameElt);


            XmlElement genderElt = document.CreateElement("administrativeGenderCode", hl7Uri);
            att = document.CreateAttribute("code");
            att.Value = this.sexePatient;
            genderElt.Attributes.Append(att);
            att = document.CreateAttribute("codeSystem");
            att.Value = "2.16.840.1.113883.5.1";
            genderElt.Attributes.Append(att);
            patientElt.AppendChild(genderElt);

            XmlElement timeElt = document.CreateElement("birthTime", hl7Uri);
            att = document.CreateAttribute("value");// #date_Naissance = yyyymmdd
            // Only the first eight characters are used. A date_Naissance shorter than eight
            // characters makes Substring throw.
            att.Value = BaseService.date_Naissance.Substring(0, 8);
            timeElt.Attributes.Append(att);
            patientElt.AppendChild(timeElt);

            // The birthplace block is built only when at least one of the three values is present.
            // Inside it, city, postalCode and county are each added only when non-empty, in that
            // order.
            if (this.villeNaissance.Length > 0 || this.codeLieuDeNaissance.Length > 0 || this.codePostalNaissance.Length > 0)
            {
                XmlElement birthPlaceRoleElt = document.CreateElement("birthplace", hl7Uri);
                XmlElement placeRoleElt = document.CreateElement("place", hl7Uri);
                XmlElement addrRoleElt = document.CreateElement("addr", hl7Uri);
                if (this.villeNaissance.Length > 0)
                {
                    XmlElement cityElt = document.CreateElement("city", hl7Uri);
                    cityElt.InnerText = villeNaissance;
                    addrRoleElt.AppendChild(cityElt);
                }
                if (this.codePostalNaissance.Length > 0)
                {
                    XmlElement postElt = document.CreateElement("postalCode", hl7Uri);
                    postElt.InnerText = codePostalNaissance;
                    addrRoleElt.AppendChild(postElt);
                }
                if (this.codeLieuDeNaissance.Length > 0)
                {
                    XmlElement countyElt = document.CreateElement("county", hl7Uri);
                    countyElt.InnerText = codeLieuDeNaissance;
                    addrRoleElt.AppendChild(countyElt);
                }
                placeRoleElt.AppendChild(addrRoleElt);
                birthPlaceRoleElt.AppendChild(placeRoleElt);
                patientElt.AppendChild(birthPlaceRoleElt);
            }

            // The blocks are assembled from the inside out, and recordTarget is attached to the
            // root last.
            patientRoleElt.AppendChild(patientElt);
            recordTargetElt.AppendChild(patientRoleElt);
            eltDoc.AppendChild(recordTargetElt);
        }
    }
}
