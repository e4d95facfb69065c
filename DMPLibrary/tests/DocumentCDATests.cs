/*
 * Builds CDA documents and XDS-b submissions with an Alimentation filled by TestData, then reads
 * them back through CDAReader or XPath. It also parses a registry query response and a lab-result
 * CDA. TestData.creerAlimentation writes the value-set tables first, because the builders look up
 * display names and code systems in them. createXDSb is called only after initialiserVariablesXDS,
 * and the archiving case sets infosDocument before building.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using DMPLibrary.DocumentRegistry_Service2;
using DMPLibrary.ServicesDMP;
using DMPLibrary.Tools.CDAReader;
using Xunit;

namespace DMPLibrary.Tests
{
    public class DocumentCDATests
    {
        /// <summary>
        /// XPath 1.0 cannot match default-namespace elements without a prefix, so h and rim are
        /// bound here for HL7 v3 and ebRIM nodes.
        /// </summary>
        private static XmlNamespaceManager espaces(XmlDocument doc)
        {
            XmlNamespaceManager ns = new XmlNamespaceManager(doc.NameTable);
            ns.AddNamespace("h", "urn:hl7-org:v3");
            ns.AddNamespace("rim", "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0");
            return ns;
        }

        [Fact]
        public void loadCDADocument_embarque_le_fichier_avec_patient_auteur_et_destinataire()
        {
            // The file sits in the base directory under a fixed name, which the XDS test writes
            // again with the same content.
            string chemin = TestData.ecrireFichier("compte-rendu.txt", "Examen clinique normal.");
            Alimentation alim = TestData.creerAlimentation(chemin);
            List<annuaireSante> destinataires = new List<annuaireSante>();
            // The expected recipient id is typeIdNational followed by idNational: "8" +
            // "10009876543" gives "810009876543".
            destinataires.Add(new annuaireSante() { idNational = "10009876543", typeIdNational = "8", nom = "PETIT", mailMsSante = "petit@medecin.mssante.fr" });
            // Written with spaces; the test expects the author telecom as "tel:" followed by the
            // digits only.
            alim.telMedecin = "01 02 03 04 05";

            // A fixed UTC instant keeps the generated document repeatable.
            XmlDocument doc = alim.loadCDADocument(chemin, new DateTime(2026, 12, 14, 10, 30, 0, DateTimeKind.Utc), destinataires, false);

            // Read back through the library's own CDA reader, as the program does with received documents.
            CDAFile cda;
            // The document goes round through its OuterXml as UTF-8 bytes, as a received stream
            // would.
            using (MemoryStream ms = new MemoryStream(Encoding.UTF8.GetBytes(doc.OuterXml)))
                cda = CDAReader.getBinaryFileFromCDA(ms);
            Assert.NotNull(cda);
            Assert.Equal("Consultation du 14/12", cda.titre);
            Assert.Equal("11488-4", cda.codeTypeCDA);
            // Expected as instanceDocumentId "1234" with ".1" appended.
            Assert.Equal("1234.1", cda.idCDAExtension);
            Assert.Equal("2800175123456", cda.patient.id);
            Assert.Equal("MARTIN", cda.patient.nom);
            Assert.Equal("Lucie", cda.patient.prenom);
            Assert.Equal("F", cda.patient.sexe);
            // The stored birth date is yyyyMMdd, and the reader gives it back as dd/MM/yyyy.
            Assert.Equal("15/01/1980", cda.patient.dateNaissanceStr);
            // The MIME type comes from the .txt extension, and the embedded bytes must decode back
            // to the file's text.
            Assert.Equal("text/plain", cda.typeFichier);
            Assert.Equal("Examen clinique normal.", Encoding.UTF8.GetString(cda.contenuFichier));

            XmlNamespaceManager ns = espaces(doc);
            XmlElement code = (XmlElement)doc.SelectSingleNode("/h:ClinicalDocument/h:code", ns);
            // The display name comes from the J66 table that TestData writes, not from the service
            // fields.
            Assert.Equal("Compte rendu de consultation", code.GetAttribute("displayName"));
            XmlElement auteur = (XmlElement)doc.SelectSingleNode("/h:ClinicalDocument/h:author/h:assignedAuthor", ns);
            Assert.Equal("810001234567", ((XmlElement)auteur.SelectSingleNode("h:id", ns)).GetAttribute("extension"));
            // The J56 key is built from profession and savoir-faire: "G15_" + "10" + "/" + "SM54"
            // gives "G15_10/SM54", the concept TestData writes.
            Assert.Equal("Médecine générale (SM)", ((XmlElement)auteur.SelectSingleNode("h:code", ns)).GetAttribute("displayName"));
            Assert.Equal("DURAND", auteur.SelectSingleNode("h:assignedPerson/h:name/h:family", ns).InnerText);
            Assert.Equal("tel:0102030405", ((XmlElement)auteur.SelectSingleNode("h:telecom", ns)).GetAttribute("value"));
            Assert.Equal("Cabinet DURAND", doc.SelectSingleNode("/h:ClinicalDocument/h:custodian//h:name", ns).InnerText);
            XmlElement destinataire = (XmlElement)doc.SelectSingleNode("/h:ClinicalDocument/h:informationRecipient/h:intendedRecipient", ns);
            Assert.Equal("810009876543", ((XmlElement)destinataire.SelectSingleNode("h:id", ns)).GetAttribute("extension"));
            Assert.Equal("mailto:petit@medecin.mssante.fr", ((XmlElement)destinataire.SelectSingleNode("h:telecom", ns)).GetAttribute("value"));
        }

        [Fact]
        public void creerDocumentSynthese_structure_les_pathologies_et_traitements()
        {
            Alimentation alim = TestData.creerAlimentation("");
            // Replacing the type code after creerAlimentation makes the builder produce a
            // synthesis; no file path is given because the content is structured.
            alim.codeTypeDocument = "SYNTH";
            clPathologies synthese = new clPathologies();
            synthese.pathologies.Add(new clUnePathologie() { codePatho = "E11", nomPatho = "Diabète de type 2", etat = "actif" });
            synthese.traitements.Add(new clTraitementAuLongCours() { medicament = "METFORMINE 500 mg", code = "3400930000000", dateDebut = "20250101" });

            XmlDocument doc = alim.creerDocumentSynthese(synthese, new DateTime(2026, 12, 14, 10, 30, 0, DateTimeKind.Utc), null);

            XmlNamespaceManager ns = espaces(doc);
            // The synthesis is expected to carry a participant whose function code is PCP.
            Assert.Equal("PCP", ((XmlElement)doc.SelectSingleNode("/h:ClinicalDocument/h:participant/h:functionCode", ns)).GetAttribute("code"));
            CDAFile cda;
            using (MemoryStream ms = new MemoryStream(Encoding.UTF8.GetBytes(doc.OuterXml)))
                cda = CDAReader.getBinaryFileFromCDA(ms);
            Assert.Equal("SYNTH", cda.codeTypeCDA);
            Assert.Equal("MARTIN", cda.patient.nom);
            // A synthesis embeds no file; its pathologies and treatments appear as table cells in
            // the HTML body.
            Assert.Null(cda.contenuFichier);
            Assert.Contains("<td>Diabète de type 2</td>", cda.contenuHTML);
            Assert.Contains("<td>METFORMINE 500 mg</td>", cda.contenuHTML);
        }

        [Fact]
        public void createXDSb_decrit_le_document_et_change_son_statut()
        {
            string chemin = TestData.ecrireFichier("compte-rendu.txt", "Examen clinique normal.");
            Alimentation alim = TestData.creerAlimentation(chemin);
            // Must run before createXDSb, which reads the variables it sets.
            alim.initialiserVariablesXDS(false);
            alim.codeMaladieCIM10 = "E11";

            // The request is serialised to XML so it can be checked with XPath like the message
            // that is sent.
            XmlDocument soumission = serialiser(alim.createXDSb(alim.identifiant_structure, XDSDocumentBaseService.eChangeAttribut.Change_Rien));
            XmlNamespaceManager ns = espaces(soumission);
            // Every id of the submission is its own: the registry refuses a submission that names one twice.
            Assert.Empty(soumission.SelectNodes("//@id").Cast<XmlAttribute>().GroupBy(id => id.Value).Where(g => g.Count() > 1).Select(g => g.Key));
            // One submission set and three associations are expected for a single document.
            Assert.Equal(1, soumission.SelectNodes("//rim:RegistryPackage", ns).Count);
            Assert.Equal(3, soumission.SelectNodes("//rim:Association", ns).Count);
            XmlElement document = (XmlElement)soumission.SelectSingleNode("//rim:ExtrinsicObject[@id='Document01']", ns);
            // The identification and classification schemes are matched as literal UUID strings,
            // so the generated submission must use exactly these values.
            Assert.Equal(alim.getPatientXDSId(false), ((XmlElement)document.SelectSingleNode(
                "rim:ExternalIdentifier[@identificationScheme='urn:uuid:58a6f841-87b3-4a3e-92fd-a8ffeff98427']", ns)).GetAttribute("value"));
            Assert.Equal(alim.documentCDA_OID, ((XmlElement)document.SelectSingleNode(
                "rim:ExternalIdentifier[@identificationScheme='urn:uuid:2e82c1f6-a085-4c72-9da3-8640a32e42ab']", ns)).GetAttribute("value"));
            Assert.Equal("11488-4", ((XmlElement)document.SelectSingleNode(
                "rim:Classification[@classificationScheme='urn:uuid:f0306f51-975f-434e-a61c-c59651d33983']", ns)).GetAttribute("nodeRepresentation"));
            Assert.Equal("urn:ihe:iti:xds-sd:text:2008", ((XmlElement)document.SelectSingleNode(
                "rim:Classification[@classificationScheme='urn:uuid:a09d5840-386c-46f2-b5ad-9c3699a4309d']", ns)).GetAttribute("nodeRepresentation"));
            // The second sourcePatientInfo value carries the birth date in yyyyMMdd form after
            // "PID-7|".
            Assert.Equal("PID-7|19800115", document.SelectSingleNode("rim:Slot[@name='sourcePatientInfo']/rim:ValueList/rim:Value[2]", ns).InnerText);

            // The archive change targets an existing entry, so its registry uuid and current
            // status must be set first.
            alim.infosDocument.uuid = "urn:uuid:0b8f6e1c-2d4a-4e59-9a63-5b1f4c7d2e10";
            alim.infosDocument.status = XDSDocumentBaseService.statutApprouve;
            XmlDocument archivage = serialiser(alim.createXDSb(alim.identifiant_structure, XDSDocumentBaseService.eChangeAttribut.Change_Archiver));
            XmlElement association = (XmlElement)archivage.SelectSingleNode("//rim:Association", ns);
            Assert.Equal("urn:ihe:iti:2010:AssociationType:UpdateAvailabilityStatus", association.GetAttribute("associationType"));
            Assert.Equal(alim.infosDocument.uuid, association.GetAttribute("targetObject"));
            Assert.Equal(XDSDocumentBaseService.statutArchive, association.SelectSingleNode("rim:Slot[@name='NewStatus']/rim:ValueList/rim:Value", ns).InnerText);
            // A status change sends only the association, with no document metadata.
            Assert.Null(archivage.SelectSingleNode("//rim:ExtrinsicObject", ns));
        }

        /// <summary>
        /// Deserialising the same XmlSerializer output into an XmlDocument lets the tests query it.
        /// </summary>
        private static XmlDocument serialiser(SubmitObjectsRequest request)
        {
            XmlSerializer serializer = new XmlSerializer(typeof(SubmitObjectsRequest));
            StringBuilder sb = new StringBuilder();
            using (StringWriter writer = new StringWriter(sb))
                serializer.Serialize(writer, request);
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(sb.ToString());
            return doc;
        }

        [Fact]
        public void lireReponseRecherche_lit_documents_et_lots_du_registre()
        {
            // Holds one document and one submission set; the two confidentiality classifications
            // share one scheme, and the test expects MASQUE_PS rather than N as the visibility.
            string xml = "<AdhocQueryResponse xmlns=\"urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0\" xmlns:rim=\"urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0\" status=\"urn:oasis:names:tc:ebxml-regrep:ResponseStatusType:Success\">"
                + "<rim:RegistryObjectList>"
                + "<rim:ExtrinsicObject id=\"urn:uuid:d1\" status=\"urn:asip:ci-sis:2010:StatusType:Archived\" mimeType=\"text/xml\">"
                + "<rim:Slot name=\"creationTime\"><rim:ValueList><rim:Value>20261214103000</rim:Value></rim:ValueList></rim:Slot>"
                + "<rim:Slot name=\"repositoryUniqueId\"><rim:ValueList><rim:Value>1.2.250.1.213.1.1.9</rim:Value></rim:ValueList></rim:Slot>"
                + "<rim:Name><rim:LocalizedString value=\"Consultation\"/></rim:Name>"
                + "<rim:Classification classificationScheme=\"urn:uuid:41a5887f-8865-4c09-adf7-e362475b143a\" nodeRepresentation=\"11\"/>"
                + "<rim:Classification classificationScheme=\"urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f\" nodeRepresentation=\"N\"/>"
                + "<rim:Classification classificationScheme=\"urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f\" nodeRepresentation=\"MASQUE_PS\"/>"
                + "<rim:Classification classificationScheme=\"urn:uuid:f0306f51-975f-434e-a61c-c59651d33983\" nodeRepresentation=\"11488-4\"/>"
                + "<rim:ExternalIdentifier identificationScheme=\"urn:uuid:2e82c1f6-a085-4c72-9da3-8640a32e42ab\" value=\"1.2.3.4.1\"/>"
                + "</rim:ExtrinsicObject>"
                + "<rim:RegistryPackage id=\"urn:uuid:p1\"/>"
                + "</rim:RegistryObjectList></AdhocQueryResponse>";
            AdhocQueryResponse reponse;
            // The root name and query namespace are given explicitly so the serializer accepts
            // this root.
            using (StringReader reader = new StringReader(xml))
                reponse = (AdhocQueryResponse)new XmlSerializer(typeof(AdhocQueryResponse), new XmlRootAttribute("AdhocQueryResponse") { Namespace = "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0" }).Deserialize(reader);

            List<XDSDocumentBaseService.tDocumentInfos> liste = XDSDocumentBaseService.lireReponseRecherche(reponse);

            // The submission set becomes a second entry, labelled "Lot" in classeDeDocument.
            Assert.Equal(2, liste.Count);
            XDSDocumentBaseService.tDocumentInfos doc = liste[0];
            Assert.Equal("urn:uuid:d1", doc.uuid);
            Assert.Equal("Consultation", doc.nomDocument);
            Assert.Equal("11", doc.classeDeDocument);
            Assert.Equal("11488-4", doc.codeTypeDeDocument);
            Assert.Equal("MASQUE_PS", doc.visibilite);
            Assert.Equal("1.2.3.4.1", doc.oid);
            Assert.Equal("1.2.250.1.213.1.1.9", doc.repositoryId);
            // creationTime, given as yyyyMMddHHmmss, is expected back as a UTC DateTime.
            Assert.Equal(new DateTime(2026, 12, 14, 10, 30, 0, DateTimeKind.Utc), doc.dateCreation);
            Assert.Equal("Archivé", XDSDocumentBaseService.getLibelleStatut(doc.status));
            Assert.Equal("Lot", liste[1].classeDeDocument);
        }

        [Fact]
        public void getBinaryFileFromCDA_lit_les_resultats_de_biologie()
        {
            // One section with a single observation, its value, unit and reference range, and a
            // sampling time on the linked procedure.
            string xml = "<ClinicalDocument xmlns=\"urn:hl7-org:v3\"><title>Biologie</title><effectiveTime value=\"20261201083000+0100\"/>"
                + "<component><structuredBody><component><section><title>Hématologie</title><text><paragraph>Résultats</paragraph></text>"
                + "<entry><act><entryRelationship><procedure><effectiveTime value=\"20261201073000\"/></procedure></entryRelationship>"
                + "<entryRelationship><observation><code code=\"718-7\" displayName=\"Hémoglobine\"/><value value=\"13.5\" unit=\"g/dL\"/>"
                + "<referenceRange><observationRange><value><low value=\"12\"/><high value=\"16\"/></value></observationRange></referenceRange>"
                + "</observation></entryRelationship></act></entry></section></component></structuredBody></component></ClinicalDocument>";
            CDAFile cda;
            using (MemoryStream ms = new MemoryStream(Encoding.UTF8.GetBytes(xml)))
                cda = CDAReader.getBinaryFileFromCDA(ms);

            Assert.Null(cda.contenuFichier);
            Assert.Contains("<h2>Hématologie</h2>", cda.contenuHTML);
            // The sampling time is kept as the raw string of the procedure's effectiveTime.
            Assert.Equal("20261201073000", cda.datePrelevement);
            // The offset is honoured: 08:30 at +01:00 is 07:30 UTC, then shown in the machine's
            // local time.
            Assert.Equal(new DateTimeOffset(2026, 12, 1, 8, 30, 0, TimeSpan.FromHours(1)).LocalDateTime, cda.dateCDA);
            // One observation gives exactly one variable, with its value and range in the first
            // unit entry.
            var_biologie hb = Assert.Single(cda.variables);
            Assert.Equal("718-7", hb.codeVariable);
            Assert.Equal("13.5", hb.uniteVariable[0].valeurVariable);
            Assert.Equal("g/dL", hb.uniteVariable[0].uniteVariable);
            Assert.Equal("12", hb.uniteVariable[0].lowRef);
            Assert.Equal("16", hb.uniteVariable[0].highRef);

            // A root other than ClinicalDocument gives null rather than an exception.
            using (MemoryStream ms = new MemoryStream(Encoding.UTF8.GetBytes("<autre/>")))
                Assert.Null(CDAReader.getBinaryFileFromCDA(ms));
        }
    }
}
