/*
 * Turns a CDA R2 XML document into a CDAFile, and an XDM METADATA.XML into a CDAMetadonnees.
 * getBinaryFileFromCDA loads the XML, checks the root, and reads the header fields and the
 * patient. It then takes either the embedded file of a nonXMLBody or, for a structuredBody, an
 * HTML page built from the section narratives plus the lab observations, and finally the
 * collection time. The small helpers enfant, enfants, chemin and attribut return null or ""
 * instead of throwing, so a missing element anywhere along a path simply leaves a field empty.
 * createFichierTempFromCDA chains the reader with a write to the temp folder.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Xml;
using Microsoft.VisualBasic.CompilerServices;

namespace DMPLibrary.Tools.CDAReader
{
    /// <summary>
    /// Reading of CDA R2 documents (HL7 France / CI-SIS): header, patient, embedded file or
    /// narrative, lab results. A standard module, so that Visual Basic callers name its functions
    /// through the namespace (DMPLibrary.Tools.CDAReader.getBinaryFileFromCDA).
    /// </summary>
    [StandardModule]
    public static class CDAReader
    {
        /// <summary>
        /// Every element lookup through enfant, enfants and the tag searches compares against this
        /// namespace, so same-named elements in other namespaces are not read.
        /// </summary>
        public const string hl7Uri = "urn:hl7-org:v3";

        // Roots of the national health identifiers (INS): NIR and NIA, production and test.
        private static readonly string[] oidsINS = { "1.2.250.1.213.1.4.8", "1.2.250.1.213.1.4.9", "1.2.250.1.213.1.4.10", "1.2.250.1.213.1.4.11", "1.2.250.1.213.1.4.2" };

        /// <summary>
        /// First direct child element with this local name in the HL7 namespace; grandchildren are
        /// not searched. A null parent gives null, which lets calls be nested without checks.
        /// </summary>
        private static XmlElement enfant(XmlElement parent, string nom)
        {
            if (parent == null)
                return null;
            foreach (XmlNode node in parent.ChildNodes)
            {
                if (node.NodeType == XmlNodeType.Element && node.LocalName == nom && node.NamespaceURI == hl7Uri)
                    return (XmlElement)node;
            }
            return null;
        }

        /// <summary>
        /// All direct HL7 children with this name, in document order; an empty list, never null,
        /// for a null parent.
        /// </summary>
        private static List<XmlElement> enfants(XmlElement parent, string nom)
        {
            List<XmlElement> liste = new List<XmlElement>();
            if (parent == null)
                return liste;
            foreach (XmlNode node in parent.ChildNodes)
            {
                if (node.NodeType == XmlNodeType.Element && node.LocalName == nom && node.NamespaceURI == hl7Uri)
                    liste.Add((XmlElement)node);
            }
            return liste;
        }

        /// <summary>
        /// Follows the names one level at a time; once a step finds nothing, every later step
        /// receives null and the result is null.
        /// </summary>
        private static XmlElement chemin(XmlElement parent, params string[] noms)
        {
            XmlElement elt = parent;
            foreach (string nom in noms)
                elt = enfant(elt, nom);
            return elt;
        }

        private static string attribut(XmlElement elt, string nom)
        {
            // "" both for a missing element and for a missing attribute, since GetAttribute also
            // returns "" when the attribute is absent.
            return elt == null ? "" : elt.GetAttribute(nom);
        }

        /// <summary>
        /// A CDA time (yyyyMMdd[HHmm[ss]][+zzzz]) as a local date; DateTime.MinValue when it does
        /// not read.
        /// </summary>
        public static DateTime lireDateCDA(string valeur)
        {
            // Fewer than eight characters cannot hold yyyyMMdd, so the value is treated as
            // unreadable.
            if (string.IsNullOrEmpty(valeur) || valeur.Length < 8)
                return DateTime.MinValue;
            string chiffres = valeur;
            string zone = "";
            // The search starts past index 0 in effect (signe > 0), and the date digits contain no
            // sign, so the first '+' or '-' marks the zone.
            int signe = valeur.IndexOfAny(new char[] { '+', '-' });
            if (signe > 0)
            {
                chiffres = valeur.Substring(0, signe);
                zone = valeur.Substring(signe);
            }
            // Fractional seconds such as ".123" are dropped; the zone has already been split off,
            // so only the digits before the point remain.
            int point = chiffres.IndexOf('.');
            if (point > 0)
                chiffres = chiffres.Substring(0, point);
            // Missing time parts become zeros and anything past seconds is cut: a 12-digit
            // yyyyMMddHHmm gains "00" seconds, and an 8-digit date reads as midnight.
            chiffres = chiffres.PadRight(14, '0').Substring(0, 14);
            DateTime date;
            if (!DateTime.TryParseExact(chiffres, "yyyyMMddHHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, out date))
                return DateTime.MinValue;
            // Only a full ±HHmm zone is applied; any other length leaves the date as written, with
            // unspecified kind and no conversion.
            if (zone.Length == 5)
            {
                int heures, minutes;
                if (int.TryParse(zone.Substring(1, 2), out heures) && int.TryParse(zone.Substring(3, 2), out minutes))
                {
                    TimeSpan decalage = new TimeSpan(heures, minutes, 0);
                    if (zone[0] == '-')
                        decalage = decalage.Negate();
                    // With zone "+0100" the offset is one hour and the moment is converted to this
                    // machine's local time; "-0500" negates the span to minus five hours.
                    return new DateTimeOffset(date, decalage).LocalDateTime;
                }
            }
            return date;
        }

        /// <summary>
        /// The patient of the header (recordTarget/patientRole); null when there is none.
        /// </summary>
        private static clUnePersonne lirePatient(XmlElement racine)
        {
            XmlElement patientRole = chemin(racine, "recordTarget", "patientRole");
            if (patientRole == null)
                return null;
            clUnePersonne personne = new clUnePersonne();
            // Prefers the first id whose root is one of the INS roots and whose extension is
            // non-empty. Otherwise it takes the first id of any kind; with no id at all, both
            // fields stay "".
            List<XmlElement> ids = enfants(patientRole, "id");
            XmlElement idChoisi = null;
            foreach (XmlElement id in ids)
            {
                if (Array.IndexOf(oidsINS, id.GetAttribute("root")) >= 0 && id.GetAttribute("extension").Length > 0)
                {
                    idChoisi = id;
                    break;
                }
            }
            if (idChoisi == null && ids.Count > 0)
                idChoisi = ids[0];
            personne.id = attribut(idChoisi, "extension");
            personne.idOrganisation = attribut(idChoisi, "root");

            XmlElement patient = enfant(patientRole, "patient");
            // Every name element is read. The first family without an SP or CL qualifier becomes
            // nom, and the last qualified family becomes nomUtilise.
            foreach (XmlElement name in enfants(patient, "name"))
            {
                List<string> prenoms = new List<string>();
                foreach (XmlElement family in enfants(name, "family"))
                {
                    string qualifier = family.GetAttribute("qualifier");
                    if (qualifier == "SP" || qualifier == "CL")
                        personne.nomUtilise = family.InnerText.Trim();
                    else if (personne.nom.Length == 0)
                        personne.nom = family.InnerText.Trim();
                }
                // Given names qualified CL go to prenomUtilise (the last one wins); the others are
                // kept once each, in order, without duplicates.
                foreach (XmlElement given in enfants(name, "given"))
                {
                    string qualifier = given.GetAttribute("qualifier");
                    if (qualifier == "CL")
                        personne.prenomUtilise = given.InnerText.Trim();
                    else if (!prenoms.Contains(given.InnerText.Trim()))
                        prenoms.Add(given.InnerText.Trim());
                }
                // Only the first name element that has unqualified given names sets prenom and
                // prenoms; later name elements cannot replace them.
                if (prenoms.Count > 0 && personne.prenom.Length == 0)
                {
                    personne.prenom = prenoms[0];
                    personne.prenoms = string.Join(" ", prenoms.ToArray());
                }
            }
            // When only a used family name was given, it also serves as the birth name.
            if (personne.nom.Length == 0)
                personne.nom = personne.nomUtilise;
            personne.sexe = attribut(enfant(patient, "administrativeGenderCode"), "code");
            string naissance = attribut(enfant(patient, "birthTime"), "value");
            // Rearranges the yyyyMMdd start of the value into dd/MM/yyyy by substrings, without
            // checking that the digits form a valid date; any time part is dropped.
            if (naissance.Length >= 8)
                personne.dateNaissanceStr = naissance.Substring(6, 2) + "/" + naissance.Substring(4, 2) + "/" + naissance.Substring(0, 4);
            XmlElement county = chemin(patient, "birthplace", "place", "addr", "county");
            if (county != null)
                personne.lieuNaissance = county.InnerText.Trim();
            return personne;
        }

        /// <summary>
        /// Text with the markup characters escaped (the page is UTF-8, other characters stay).
        /// </summary>
        private static string echapper(string texte)
        {
            // The ampersand is replaced first, so the "&" of the entities added afterwards is not
            // escaped a second time.
            return texte.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("\"", "&quot;");
        }

        /// <summary>
        /// The narrative block of a section as HTML.
        /// </summary>
        private static void narratifEnHTML(XmlNode node, StringBuilder html)
        {
            // Recursive walk: text and CDATA are escaped and copied. Comments and other
            // non-element nodes are skipped, and each element becomes an HTML tag that wraps its
            // converted children.
            foreach (XmlNode fils in node.ChildNodes)
            {
                if (fils.NodeType == XmlNodeType.Text || fils.NodeType == XmlNodeType.CDATA)
                {
                    html.Append(echapper(fils.Value));
                    continue;
                }
                if (fils.NodeType != XmlNodeType.Element)
                    continue;
                string balise;
                // The CDA attributes of the elements are not carried over; only listType is read,
                // to choose between ol and ul. Unknown elements become span, so their text still
                // shows.
                switch (fils.LocalName)
                {
                    case "paragraph": balise = "p"; break;
                    case "content": balise = "span"; break;
                    case "list": balise = ((XmlElement)fils).GetAttribute("listType") == "ordered" ? "ol" : "ul"; break;
                    case "item": balise = "li"; break;
                    case "table":
                    case "thead":
                    case "tbody":
                    case "tfoot":
                    case "tr":
                    case "th":
                    case "td":
                    case "caption":
                    case "sub":
                    case "sup":
                        balise = fils.LocalName; break;
                    // br becomes an empty tag and its children, if any, are not visited.
                    case "br":
                        html.Append("<br/>");
                        continue;
                    default: balise = "span"; break;
                }
                html.Append("<").Append(balise).Append(balise == "table" ? " border=\"1\">" : ">");
                narratifEnHTML(fils, html);
                html.Append("</").Append(balise).Append(">");
            }
        }

        /// <summary>
        /// Each component/section adds its title as a heading and its text block as a div, then
        /// recurses into that section's own components.
        /// </summary>
        private static void lireSectionsHTML(XmlElement parent, StringBuilder html, int niveau)
        {
            foreach (XmlElement component in enfants(parent, "component"))
            {
                XmlElement section = enfant(component, "section");
                if (section == null)
                    continue;
                XmlElement title = enfant(section, "title");
                if (title != null)
                    html.Append("<h").Append(niveau).Append(">").Append(echapper(title.InnerText)).Append("</h").Append(niveau).Append(">");
                XmlElement text = enfant(section, "text");
                if (text != null)
                {
                    html.Append("<div>");
                    narratifEnHTML(text, html);
                    html.Append("</div>");
                }
                // Nested sections go one heading level deeper, capped at 6 because HTML has only
                // h1 to h6: starting from 2, the fifth nesting level and all deeper ones use h6.
                lireSectionsHTML(section, html, Math.Min(niveau + 1, 6));
            }
        }

        /// <summary>
        /// The lab results of the body: every observation with a code and a value.
        /// </summary>
        private static List<var_biologie> lireResultats(XmlElement corps)
        {
            List<var_biologie> resultats = new List<var_biologie>();
            // GetElementsByTagName searches every descendant in document order, so observations
            // nested inside organizers or other observations are all collected.
            foreach (XmlNode node in corps.GetElementsByTagName("observation", hl7Uri))
            {
                XmlElement observation = (XmlElement)node;
                XmlElement code = enfant(observation, "code");
                XmlElement value = enfant(observation, "value");
                // Observations without a coded code or without a value element are skipped.
                if (code == null || value == null || code.GetAttribute("code").Length == 0)
                    continue;
                // Each observation gives one variable with exactly one unit entry; numForme is
                // left at 0.
                var_biologie variable = new var_biologie();
                variable.codeVariable = code.GetAttribute("code");
                variable.libelleVariable = code.GetAttribute("displayName");
                uneUniteVariable unite = new uneUniteVariable();
                // The value comes from the value attribute (a physical quantity) first, then from
                // displayName, then from code (a coded result), and last from the element's text.
                if (value.HasAttribute("value"))
                    unite.valeurVariable = value.GetAttribute("value");
                else if (value.HasAttribute("displayName"))
                    unite.valeurVariable = value.GetAttribute("displayName");
                else if (value.HasAttribute("code"))
                    unite.valeurVariable = value.GetAttribute("code");
                else
                    unite.valeurVariable = value.InnerText.Trim();
                unite.uniteVariable = value.GetAttribute("unit");
                // When there is no reference range, range is null and both bounds come back "".
                XmlElement range = chemin(observation, "referenceRange", "observationRange", "value");
                unite.lowRef = attribut(enfant(range, "low"), "value");
                unite.highRef = attribut(enfant(range, "high"), "value");
                variable.uniteVariable.Add(unite);
                resultats.Add(variable);
            }
            return resultats;
        }

        /// <summary>
        /// Time of the specimen collection: the first procedure of the body with a time, else the
        /// start of the documented service event.
        /// </summary>
        private static string lireDatePrelevement(XmlElement racine, XmlElement corps)
        {
            // The raw CDA time string is returned, not parsed. A null body, as with a nonXMLBody
            // document, goes straight to the header's service event.
            if (corps != null)
            {
                foreach (XmlNode node in corps.GetElementsByTagName("procedure", hl7Uri))
                {
                    XmlElement effectiveTime = enfant((XmlElement)node, "effectiveTime");
                    if (effectiveTime == null)
                        continue;
                    // A single value is preferred to the start of an interval; a procedure whose
                    // effectiveTime has neither is passed over in favour of the next procedure.
                    if (effectiveTime.GetAttribute("value").Length > 0)
                        return effectiveTime.GetAttribute("value");
                    string low = attribut(enfant(effectiveTime, "low"), "value");
                    if (low.Length > 0)
                        return low;
                }
            }
            XmlElement serviceTime = chemin(racine, "documentationOf", "serviceEvent", "effectiveTime");
            if (serviceTime != null)
            {
                if (serviceTime.GetAttribute("value").Length > 0)
                    return serviceTime.GetAttribute("value");
                return attribut(enfant(serviceTime, "low"), "value");
            }
            return "";
        }

        /// <summary>
        /// Reads a CDA document from the stream (from its current position): header, patient,
        /// embedded file or narrative and lab results. Null when the stream holds no CDA document.
        /// </summary>
        public static CDAFile getBinaryFileFromCDA(Stream flux)
        {
            XmlDocument doc = new XmlDocument();
            // With no resolver, DTDs and external entities referenced by the document are not
            // fetched.
            doc.XmlResolver = null;
            try
            {
                doc.Load(flux);
            }
            catch (XmlException)
            {
                // Only malformed XML gives null. Other failures, such as a read error on the
                // stream, propagate to the caller.
                return null;
            }
            XmlElement racine = doc.DocumentElement;
            // A well-formed XML whose root is not the HL7 ClinicalDocument also gives null.
            if (racine == null || racine.LocalName != "ClinicalDocument" || racine.NamespaceURI != hl7Uri)
                return null;

            CDAFile cda = new CDAFile();
            XmlElement id = enfant(racine, "id");
            cda.idCDARoot = attribut(id, "root");
            cda.idCDAExtension = attribut(id, "extension");
            cda.codeTypeCDA = attribut(enfant(racine, "code"), "code");
            XmlElement title = enfant(racine, "title");
            if (title != null)
                cda.titre = title.InnerText.Trim();
            cda.dateCDA = lireDateCDA(attribut(enfant(racine, "effectiveTime"), "value"));
            cda.patient = lirePatient(racine);

            XmlElement component = enfant(racine, "component");
            XmlElement nonXML = enfant(component, "nonXMLBody");
            XmlElement structure = enfant(component, "structuredBody");
            // The two kinds of body are checked separately. contenuFichier stays null unless a
            // nonXMLBody text was found, and createFichierTempFromCDA relies on that null to
            // choose HTML.
            if (nonXML != null)
            {
                XmlElement text = enfant(nonXML, "text");
                if (text != null)
                {
                    cda.typeFichier = text.GetAttribute("mediaType");
                    // Base64 text is decoded, and invalid Base64 throws FormatException out of
                    // this method. Any other representation keeps the text itself, stored as UTF-8
                    // bytes.
                    if (text.GetAttribute("representation") == "B64")
                        cda.contenuFichier = Convert.FromBase64String(text.InnerText.Trim());
                    else
                        cda.contenuFichier = Encoding.UTF8.GetBytes(text.InnerText);
                }
            }
            if (structure != null)
            {
                StringBuilder html = new StringBuilder();
                // The title is escaped both in the page title and in the h1, so the section
                // headings start at h2.
                html.Append("<html><head><meta charset=\"utf-8\"/><title>").Append(echapper(cda.titre)).Append("</title></head><body>");
                html.Append("<h1>").Append(echapper(cda.titre)).Append("</h1>");
                lireSectionsHTML(structure, html, 2);
                html.Append("</body></html>");
                cda.contenuHTML = html.ToString();
                // Lab results are read only from a structured body; for a nonXMLBody the list
                // stays empty.
                cda.variables = lireResultats(structure);
            }
            cda.datePrelevement = lireDatePrelevement(racine, structure);
            return cda;
        }

        /// <summary>
        /// Reads the XDM metadata of a document (METADATA.XML, an ebXML submission): uniqueId,
        /// patientId and title of its document entry. Null when the stream holds no XML.
        /// </summary>
        public static CDAMetadonnees getBinaryFileFromCDAMetaData(Stream flux)
        {
            XmlDocument doc = new XmlDocument();
            doc.XmlResolver = null;
            try
            {
                doc.Load(flux);
            }
            catch (XmlException)
            {
                return null;
            }
            CDAMetadonnees meta = new CDAMetadonnees();
            // Namespaces are ignored: every element of the document is visited and matched by
            // local name only.
            foreach (XmlNode node in doc.GetElementsByTagName("*"))
            {
                XmlElement elt = (XmlElement)node;
                if (elt.LocalName == "ExternalIdentifier")
                {
                    string schema = elt.GetAttribute("identificationScheme");
                    // Each ExternalIdentifier with one of these two schemes overwrites the field,
                    // so the last matching one in document order wins.
                    if (schema == "urn:uuid:2e82c1f6-a085-4c72-9da3-8640a32e42ab")
                        meta.uniqueId = elt.GetAttribute("value");
                    else if (schema == "urn:uuid:58a6f841-87b3-4a3e-92fd-a8ffeff98427")
                        meta.patientId = elt.GetAttribute("value");
                }
                else if (elt.LocalName == "ExtrinsicObject" && meta.titre.Length == 0)
                {
                    foreach (XmlNode fils in elt.ChildNodes)
                    {
                        if (fils.LocalName == "Name")
                        {
                            foreach (XmlNode ls in ((XmlElement)fils).GetElementsByTagName("*"))
                                if (ls.LocalName == "LocalizedString")
                                    meta.titre = ((XmlElement)ls).GetAttribute("value");
                        }
                    }
                }
            }
            return meta;
        }

        /// <summary>
        /// Writes the document carried by a CDA (its embedded file, or its narrative as HTML) to a new
        /// temporary file with the matching extension and returns its path; empty when the bytes
        /// hold no CDA.
        /// </summary>
        public static string createFichierTempFromCDA(byte[] bytes)
        {
            CDAFile cda;
            // The whole document is parsed in memory; the stream is closed before any file is
            // written.
            using (MemoryStream ms = new MemoryStream(bytes))
            {
                cda = getBinaryFileFromCDA(ms);
            }
            if (cda == null)
                return "";
            // "N" formats the Guid as 32 hex digits without hyphens, so each call gets a new name
            // in the temp folder. The file is not deleted here.
            string nom = Path.Combine(Path.GetTempPath(), "CDA_" + Guid.NewGuid().ToString("N"));
            // A null contenuFichier means the document had no embedded file, so the HTML narrative
            // is written; for a nonXMLBody document that HTML is "".
            if (cda.contenuFichier == null)
            {
                nom += ".html";
                File.WriteAllText(nom, cda.contenuHTML, Encoding.UTF8);
            }
            else
            {
                // The extension comes from the media type of the embedded file; when that lookup
                // returns an empty string, ".bin" is used.
                string extension = DMPLibrary.ServicesDMP.XDSDocumentBaseService.getExtensionFromType(cda.typeFichier);
                nom += extension.Length > 0 ? extension : ".bin";
                File.WriteAllBytes(nom, cda.contenuFichier);
            }
            return nom;
        }
    }
}
