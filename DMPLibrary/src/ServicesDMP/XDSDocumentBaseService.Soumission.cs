/*
 * Builds the registry side of a DMP document submission and the CDA header parts that describe who
 * wrote, signed and keeps the document. initialiserVariablesXDS must run first: it derives the
 * author string and the document, submission-set and signature OIDs from the practitioner and
 * document fields, and createXDSb then assembles them into one SubmitObjectsRequest. That request
 * either registers a new document with its signature (optionally replacing an older one) or only
 * asks for a status change on an existing entry, depending on eChangeAttribut. The creer* XML
 * helpers append HL7 elements to a CDA document that the caller owns, reading the same shared
 * practitioner and structure fields and temps_cda. traiterErreurs turns the registry's answer into
 * a tErreursDMP.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Xml;
using DMPLibrary.DocumentRegistry_Service2;
using DMPLibrary.VIHF;

namespace DMPLibrary.ServicesDMP
{
    /// <summary>
    /// The XDS.b submission builders, the registry status helpers and the CDA header parts
    /// (author, custodian, authenticator, documentationOf, componentOf). Coded values are looked
    /// up in the .xml value-set tables.
    /// </summary>
    public partial class XDSDocumentBaseService : BaseService
    {
        /// <summary>
        /// Kind of change a submission carries; Change_Rien builds a full new-document submission,
        /// and every other value builds a single status-update association instead.
        /// </summary>
        public enum eChangeAttribut : int
        {
            /// <summary>
            /// New document, with its signature and the associations that tie them to the
            /// submission set.
            /// </summary>
            Change_Rien = 0,
            Change_MasquePS = 1,
            Change_DemasquePS = 2,
            Change_DemasquePatient = 3,
            Change_Archiver = 4,
            Change_Desarchiver = 5,
            Change_ArchiverPatient = 6,
            Change_DesarchiverPatient = 7,
            Change_Supprimer = 8,
            Change_SupprimerPatient = 9,
        }

        /// <summary>
        /// Registry facts about one document: hash and size go into the entries when a change is
        /// requested, uuid is the registry id that replacement and status-update associations point
        /// at, and status is the current status sent as OriginalStatus.
        /// </summary>
        public struct tDocumentInfos
        {
            public string hash;
            public int size;
            public string oid;
            public string uuid;
            public string status;
            // Read from the registry's answer (getListeDocuments) for the program's lists.
            public string nomDocument;
            public string commentaireDocument;
            public string codeTypeDeDocument;
            public string classeDeDocument;
            public string visibilite;
            public DateTime dateCreation;
            public string auteur;
            public string externalId;
            public string repositoryId;
        }

        //Ces variables seront initialisées après l'initialisation de la classe de base

        // Variables temporaires pour stocker le médecin
        public string authorPerson;
        /// <summary>
        /// Both hold the XCN string built by initialiserVariablesXDS, so the author and the legal
        /// authenticator are always the same practitioner.
        /// </summary>
        public string legalAuthenticator;

        // Variables temporaires pour stocker le document
        public string documentCDA_OID;
        /// <summary>
        /// The three OIDs share one prefix and differ only by their last arc (.1 document, .3
        /// submission set, .4 signature), which keeps them unique within one document instance.
        /// </summary>
        public string submissionSet_OID;       // Repertoire
        public string signature_OID;
        /// <summary>
        /// Timestamp written into every time element of the CDA header built below (author,
        /// legalAuthenticator, effectiveTime low and high).
        /// </summary>
        public string temps_cda;

        /// <summary>
        /// Set by Alimentation.initialiserService before this method runs; read for uuid, status,
        /// hash and size when building the request.
        /// </summary>
        public tDocumentInfos infosDocument;

        /// <summary>
        /// Must run before createXDSb and the CDA builders, because they read authorPerson,
        /// legalAuthenticator and the OIDs it sets; useCPS is not read here.
        /// </summary>
        public void initialiserVariablesXDS(bool useCPS)
        {
            // Doctors are written family name first, other professionals given name first; the
            // rest of the XCN value (the assigning authority OID and the IDNPS type) is the same
            // in both cases.
            if (estMedecin)
            {
                // For a doctor with type T, id N, family F and given G this gives
                // "TN^F^G^^^^^^&<oidGestionDePersonnes>&ISO^D^^^IDNPS".
                authorPerson = type_Id_National + id_National + "^" + nom_Patronymique_medecin + "^" + prenom_Usuel_medecin +
                      "^^^^^^&" + oidGestionDePersonnes + "&ISO^D^^^IDNPS";
            }
            else
            {
                authorPerson = type_Id_National + id_National + "^" + prenom_Usuel_medecin + "^" + nom_Patronymique_medecin +
                      "^^^^^^&" + oidGestionDePersonnes + "&ISO^D^^^IDNPS";
            }
            legalAuthenticator = authorPerson;
            documentCDA_OID = lps_oid + "." + documentOid + "." + instanceDocumentId + ".1";
            submissionSet_OID = lps_oid + "." + documentOid + "." + instanceDocumentId + ".3"; // Repertoire
            signature_OID = lps_oid + "." + documentOid + "." + instanceDocumentId + ".4";
            
            // Console echo of the identifiers for manual runs; the trace source is not written to
            // here.
            Console.Write("\nCreation du document");
            Console.Write("\nDocument OID : " + documentCDA_OID);
            Console.Write("\nLot OID : " + submissionSet_OID);
            Console.Write("\nSignature OID : " + signature_OID);
            Console.Write("\nINS du Patient : " + patientIns);
            Console.Write("\nTitre du document : " + titreDocument);
            Console.WriteLine("");
        }

        /// <summary>
        /// Returns DMPOk when the registry sent no error list or an empty one; otherwise each error
        /// is traced and printed, and the returned code and text are those of the last error in the
        /// list, since each pass overwrites them.
        /// </summary>
        public tErreursDMP traiterErreurs(RegistryResponseType response)
        {
            Program.ts.TraceEvent(TraceEventType.Information, 0, "Statut de la reponse: " + response.status);
            Console.WriteLine("Statut de la reponse: " + response.status);
            tErreursDMP infosErreurs = new tErreursDMP();
            infosErreurs.CodeErreur = "DMPOk";

            // A missing error list means success whatever the status string says.
            if (response.RegistryErrorList == null) return infosErreurs;            // Tout va bien, il n'y a aucune erreur
            for (int a = 0; a < response.RegistryErrorList.RegistryError.Length; a++)
            {
                Program.ts.TraceEvent(TraceEventType.Error, 0, "Probleme Value:" + response.RegistryErrorList.RegistryError[a].Value);
                Program.ts.TraceEvent(TraceEventType.Error, 0, "Probleme Code: " + response.RegistryErrorList.RegistryError[a].errorCode);
                Program.ts.TraceEvent(TraceEventType.Error, 0, "Probleme location: " + response.RegistryErrorList.RegistryError[a].location);
                Program.ts.TraceEvent(TraceEventType.Error, 0, "Probleme severity: " + response.RegistryErrorList.RegistryError[a].severity);
                Program.ts.TraceEvent(TraceEventType.Error, 0, "Probleme codeContext: " + response.RegistryErrorList.RegistryError[a].codeContext);

                Console.WriteLine("Probleme:");
                Console.WriteLine("Value: " + response.RegistryErrorList.RegistryError[a].Value);
                Console.WriteLine("Code: " + response.RegistryErrorList.RegistryError[a].errorCode);
                Console.WriteLine("location: " + response.RegistryErrorList.RegistryError[a].location);
                Console.WriteLine("severity: " + response.RegistryErrorList.RegistryError[a].severity);
                Console.WriteLine("codeContext: " + response.RegistryErrorList.RegistryError[a].codeContext);

                Console.WriteLine();

                // Overwritten on each iteration, so with errors E1 then E2 the caller receives
                // E2's errorCode and codeContext.
                infosErreurs.CodeErreur = response.RegistryErrorList.RegistryError[a].errorCode;
                infosErreurs.LibelleErreur = response.RegistryErrorList.RegistryError[a].codeContext;
            }
            if (response.RegistryErrorList.RegistryError.Length > 0)
            {
                return infosErreurs;
            }
            return infosErreurs;
        }

        //==========================================================================
        //
        // Méthodes de création XDS.b
        // 
        //==========================================================================
        private SlotType1[] creerBaseSlots(string Identifiant_Structure)
        {
            SlotType1 slotDoc0_10 = createSlot("authorPerson", authorPerson);                      // Médecin
            // The specialty is looked up in the author-specialty value set by the key "G15_" +
            // profession + "/" + savoirFaireRPPS, e.g. profession P and savoir-faire S give
            // "G15_P/S".
            Role role = creerRoleDeTableEtCode("JDV_J56-AuthorSpecialty-DMP.xml", "G15_" + profession + "/" + savoirFaireRPPS);
            SlotType1 slotDoc0_11 = createSlot("authorSpecialty", role.code + "^" + role.displayName + "^" + role.codeSystem);  // Savoir faire
            // XON value: structure name, the organisation OID as assigning authority, the IDNST
            // type, then the structure identifier passed in.
            SlotType1 slotDoc0_12 = createSlot("authorInstitution", nomStructure + "^^^^^&" + oidOrganisation + "&ISO^IDNST^^^" + Identifiant_Structure);     // Structure

            return new SlotType1[] { slotDoc0_10, slotDoc0_11, slotDoc0_12 };
        }

        /// <summary>
        /// Builds the registry entry of the signature document: 6 slots, or 8 when a change is
        /// requested, then 10 classifications (3 fixed, one per pam_list code, 5 more) and the
        /// patientId and uniqueId identifiers.
        /// </summary>
        private ExtrinsicObjectType creerSignature(string nom_signature, string Identifiant_Structure, DateTime dateEnvoi, eChangeAttribut changementAttributs)
        {
            // Slot 0 is always creationTime; a change request inserts hash and size at slots 1 and
            // 2, and offsetSlots moves the five following slots two places down to make room.
            int nombreElements = 6;
            int offsetSlots = 0;

            // The same timestamp is used for creation, service start and service stop.
            String serviceTime = dateEnvoi.ToString("yyyyMMddHHmmss");
            if (changementAttributs != eChangeAttribut.Change_Rien)
            {
                nombreElements += 2;
                offsetSlots = 2;
            }
            // With Change_Rien the array has indices 0..5; with any change, 0..7 and languageCode
            // lands at index 3.
            SlotType1[] slotsDoc0 = new SlotType1[nombreElements];							 // 6 slots + (2)
            slotsDoc0[0] = createSlot("creationTime", serviceTime);

            if (changementAttributs != eChangeAttribut.Change_Rien)
            {
                slotsDoc0[1] = createSlot("hash", "6CC2A95B261E11A0492F2BE97BEF118CB504D65A");
                slotsDoc0[2] = createSlot("size", Convert.ToString(infosDocument.size));
            }

            // Each of these indexes depends on offsetSlots, so a slot added above must raise
            // nombreElements and the offset together.
            slotsDoc0[1 + offsetSlots] = createSlot("languageCode", "art");
            slotsDoc0[2 + offsetSlots] = createSlot("legalAuthenticator", legalAuthenticator);
            slotsDoc0[3 + offsetSlots] = createSlot("serviceStartTime", serviceTime);
            slotsDoc0[4 + offsetSlots] = createSlot("serviceStopTime", serviceTime);
            slotsDoc0[5 + offsetSlots] = createSlot("sourcePatientId", getPatientXDSId(false));    // Format CX

            //--------------------------------------------------------
            //
            // Partie des slots communs
            //
            //--------------------------------------------------------
            SlotType1[] slotsAdd = creerBaseSlots(identifiant_structure);

            //--------------------------------------------------------
            //
            // Partie des classifications
            //
            //--------------------------------------------------------
            string[] pam_list = { "INVISIBLE_PATIENT", "MASQUE_PS" };
            // pam_list has two codes, so 10 entries: 0 to 2 fixed, 3 and 4 for the two
            // confidentiality codes, then 5 to 9 for the entries below, filling the array exactly.
            int nbClassifications = 8 + pam_list.Length;
            ClassificationType[] classification0 = new ClassificationType[nbClassifications];
            // The author classification carries the shared author slots and no coded value.
            classification0[0] = createClassification("urn:uuid:93606bcf-9494-43ec-9b4e-a7748d1a838d", nom_signature, "cla66",
                "", slotsAdd, null); // Format
            classification0[1] = createClassification("urn:uuid:41a5887f-8865-4c09-adf7-e362475b143a", nom_signature, "cla67",
                "urn:oid:1.3.6.1.4.1.19376.1.2.1.1.1", new SlotType1[] { createSlot("codingScheme", "URN") }, "Digital Signature"); // ClassCode
            classification0[2] = createClassification("urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f", nom_signature, "cla68",
                "JDV_J58-ConfidentialityCode-DMP.xml", "N");	// Confidentialite
            // Each extra confidentiality code gets its own classification id, cla16 and cla17 for
            // the two codes.
            for (int i = 0; i < pam_list.Length; i++)
                classification0[3 + i] = createClassification("urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f", nom_signature, "cla" + Convert.ToString(16 + i),
                    "JDV_J58-ConfidentialityCode-DMP.xml", pam_list[i]);

            // Indexes are written relative to pam_list.Length so that the list can grow without
            // overwriting these entries.
            classification0[3 + pam_list.Length] = createClassification("urn:uuid:2c6b8cb7-8b2a-4051-b291-b1ae6a575ef4", nom_signature, "cla69",
                "1.2.840.10065.1.12.1.14", new SlotType1[] { createSlot("codingScheme", "1.2.840.10065.1.12") }, "Source"); // Type Activite
            classification0[3 + pam_list.Length + 1] = createClassification("urn:uuid:a09d5840-386c-46f2-b5ad-9c3699a4309d", nom_signature, "cla70",
               "http://www.w3.org/2000/09/xmldsig#", new SlotType1[] { createSlot("codingScheme", "URN") }, "Default Signature Style"); //Format

            classification0[3 + pam_list.Length + 2] = createClassification("urn:uuid:f33fb8ac-18af-42cc-ae0e-ed0b0bdb91e1", nom_signature, "cla71",
                "JDV_J61-HealthcareFacilityTypeCode-DMP.xml", secteurActiviteRPPS);	// Secteur d'Activite
            classification0[3 + pam_list.Length + 3] = createClassification("urn:uuid:cccf5598-8b07-4b77-a05e-ae952c785ead", nom_signature, "cla72",
                "JDV_J62-PracticeSettingCode-DMP.xml", industryClassCode);	// practice setting
            // The uniqueId below is signature_OID, which is the value creerSignatureLot's manifest
            // does not use; the manifest refers to the document's uniqueId instead.
            classification0[3 + pam_list.Length + 4] = createClassification("urn:uuid:f0306f51-975f-434e-a61c-c59651d33983", nom_signature, "cla73",
                "E1762", new SlotType1[] { createSlot("codingScheme", "ASTM") }, "Full Document");     // Type
           
            //--------------------------------------------------------
            //
            // Partie des identifiants externes
            //
            //--------------------------------------------------------
            ExternalIdentifierType[] externalIdentifierDoc0 = new ExternalIdentifierType[]{
                createExternalIdentifier("ei27", "urn:uuid:58a6f841-87b3-4a3e-92fd-a8ffeff98427", nom_signature, getPatientXDSId(false), "XDSDocumentEntry.patientId"),
                createExternalIdentifier("ei28", "urn:uuid:2e82c1f6-a085-4c72-9da3-8640a32e42ab", nom_signature, signature_OID, "XDSDocumentEntry.uniqueId")
                };

            //--------------------------------------------------------
            //
            // Partie objet externe
            //
            //--------------------------------------------------------
            ExtrinsicObjectType doc0 = createExtrinsicObject(nom_signature, "text/xml", "urn:uuid:7edca82f-054d-47f2-a032-9b2a5b5186c1",
                slotsDoc0, "Source", null, classification0, externalIdentifierDoc0);								// Source, Description
            // Returned to createXDSb, which links it to the document with a signs association.
            return (doc0);
        }

        /// <summary>
        /// Builds the registry entry of the CDA document: 7 slots, or 9 when a change is requested,
        /// classifications whose positions shift with the optional visibility and CIM-10 entries,
        /// and the patientId and uniqueId identifiers.
        /// </summary>
        private ExtrinsicObjectType creerDocument(string nom_doc, string Identifiant_Structure, DateTime dateEnvoi, eChangeAttribut changementAttributs)
        {
            string serviceTime = dateEnvoi.ToString("yyyyMMddHHmmss");
            // Written as the last component of the PID-5 name; the patient's sex itself goes into
            // PID-8.
            string sexe_OID = "D";

            int nombreElements = 7;
            int offsetSlots = 0;

            // Same slot layout rule as creerSignature: hash and size take slots 1 and 2 and push
            // the rest two places down.
            if (changementAttributs!= eChangeAttribut.Change_Rien)
            {
                nombreElements += 2;
                offsetSlots = 2;
            }
            SlotType1[] slotsDoc1 = new SlotType1[nombreElements];							// 7 slots + 2 optionnel
            slotsDoc1[0] = createSlot("creationTime", serviceTime);

            if (changementAttributs != eChangeAttribut.Change_Rien)
            {
                // Unlike the signature, the document takes its hash from infosDocument.
                slotsDoc1[1] = createSlot("hash", infosDocument.hash);
                slotsDoc1[2] = createSlot("size", Convert.ToString(infosDocument.size));
            }

            slotsDoc1[1 + offsetSlots] = createSlot("languageCode", "fr-FR");
            slotsDoc1[2 + offsetSlots] = createSlot("legalAuthenticator", legalAuthenticator);
            slotsDoc1[3 + offsetSlots] = createSlot("serviceStartTime", serviceTime);
            slotsDoc1[4 + offsetSlots] = createSlot("serviceStopTime", serviceTime);
            slotsDoc1[5 + offsetSlots] = createSlot("sourcePatientId", getPatientXDSId(false));    // format CX
            // Three PID values: name, birth date cut to its first 8 characters (date_Naissance
            // must hold at least 8 or Substring throws), and sex.
            slotsDoc1[6 + offsetSlots] = createSlot("sourcePatientInfo", new string[] { "PID-5|" + nom_Usuel + "^" + prenom_Beneficiaire + "^^^^^" + sexe_OID,
                                                                "PID-7|" + date_Naissance.Substring(0, 8), "PID-8|" + sexePatient });

            //--------------------------------------------------------
            //
            // Partie des slots communs
            //
            //--------------------------------------------------------
            SlotType1[] slotsAdd = creerBaseSlots(Identifiant_Structure);

            //--------------------------------------------------------
            //
            // Partie des classifications
            //
            //--------------------------------------------------------
            int nbClassifications = 8 + visibiliteDocument.Length;
            // Sized as 8 plus the number of visibility codes, although only the first visibility
            // code is used below.
            ClassificationType[] classificationDoc1 = new ClassificationType[nbClassifications];
            classificationDoc1[0] = createClassification("urn:uuid:93606bcf-9494-43ec-9b4e-a7748d1a838d", nom_doc, "cla58", "",
                slotsAdd, null);								// Format
            classificationDoc1[1] = createClassification("urn:uuid:41a5887f-8865-4c09-adf7-e362475b143a", nom_doc, "cla59",
                "JDV_J57-ClassCode-DMP.xml", classeDocument);							// ClassCode
            classificationDoc1[2] = createClassification("urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f", nom_doc, "cla60",
                "JDV_J58-ConfidentialityCode-DMP.xml", "N");							// Confidentialite

            // offsetSlots is reused here as the shift of the classifications after index 2, no
            // longer as the slot shift.
            offsetSlots = 0;

            // Only visibiliteDocument[0] is sent; it takes index 3 and moves the following entries
            // one place down.
            if (visibiliteDocument.Length > 0)
            {
                classificationDoc1[3] = createClassification("urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f", nom_doc, "cla" + Convert.ToString(18),
                    "JDV_J58-ConfidentialityCode-DMP.xml", visibiliteDocument[0]);	// Confidentialite
                offsetSlots = 1;
            }

            // Without a CIM-10 code nothing is written at index 3 + offset and the later entries
            // move back one place instead.
            if (codeMaladieCIM10.Length == 0)
            {
                offsetSlots--;
            }
            else
            {
                // Worked case with one visibility code and a CIM-10 code: offset 1, CIM-10 at 4,
                // format at 5, sector at 6, practice setting at 7, type at 8, filling all 9
                // entries.
                classificationDoc1[3 + offsetSlots] = createClassification("urn:uuid:2c6b8cb7-8b2a-4051-b291-b1ae6a575ef4", nom_doc, "cla62",
                    codeMaladieCIM10, new SlotType1[] { createSlot("codingScheme", "2.16.840.1.113883.6.3") },
                    libelleMaladieCIM10); // Type Activite;
            }
            // The extension match is case-sensitive: ".PDF" or ".jpeg" gives an empty type and
            // throws here, after the slots have already been built.
            // A format set by the caller (xdsTypeDocumentForce, e.g. a medical summary) wins.
            string xdsType = xdsTypeDocumentForce.Length > 0 ? xdsTypeDocumentForce : getXDSTypeFromExtension(Path.GetExtension(documentPath));
            // Thrown out of createXDSb to the caller; Alimentation.envoyerDocument does not catch
            // it.
            if (xdsType.Length == 0)
                throw(new Exception("Type de document invalide : " + Path.GetExtension(documentPath) + "\nLes types acceptés sont : pdf, rtf, txt, jpg et tiff"));
            classificationDoc1[3 + offsetSlots + 1] = createClassification("urn:uuid:a09d5840-386c-46f2-b5ad-9c3699a4309d", nom_doc, "cla61",
                "JDV_J60-FormatCode-DMP.xml", xdsType);	// Format
           
            classificationDoc1[3 + offsetSlots + 2] = createClassification("urn:uuid:f33fb8ac-18af-42cc-ae0e-ed0b0bdb91e1", nom_doc, "cla63",
                "JDV_J61-HealthcareFacilityTypeCode-DMP.xml", secteurActiviteRPPS);	// Secteur d'Activite
            classificationDoc1[3 + offsetSlots + 3] = createClassification("urn:uuid:cccf5598-8b07-4b77-a05e-ae952c785ead", nom_doc, "cla64",
                "JDV_J62-PracticeSettingCode-DMP.xml", industryClassCode);	// practice setting
            // The document's type code comes from codeTypeDocument, while the signature's type is
            // the fixed ASTM "Full Document".
            classificationDoc1[3 + offsetSlots + 4] = createClassification("urn:uuid:f0306f51-975f-434e-a61c-c59651d33983", nom_doc, "cla65",
                "JDV_J66-TypeCode-DMP.xml", codeTypeDocument);

            //--------------------------------------------------------
            //
            // Partie des identifiants externes
            //
            //--------------------------------------------------------
            ExternalIdentifierType[] externalIdentifierDoc1 = new ExternalIdentifierType[]{
                createExternalIdentifier("ei25", "urn:uuid:58a6f841-87b3-4a3e-92fd-a8ffeff98427", nom_doc, getPatientXDSId(false), "XDSDocumentEntry.patientId"),
                createExternalIdentifier("ei26", "urn:uuid:2e82c1f6-a085-4c72-9da3-8640a32e42ab", nom_doc, documentCDA_OID, "XDSDocumentEntry.uniqueId")
                };
            //--------------------------------------------------------
            //
            // Partie objet externe
            //
            //--------------------------------------------------------
            ExtrinsicObjectType doc1 = createExtrinsicObject(nom_doc, "text/xml", "urn:uuid:7edca82f-054d-47f2-a032-9b2a5b5186c1",
                slotsDoc1, this.titreDocument, this.commentaireDocument, classificationDoc1, externalIdentifierDoc1);
            // Returned to createXDSb, which links it to the submission set with a HasMember
            // association.
            return (doc1);
        }

        /// <summary>
        /// Builds the submission set: its submission time, a fixed name and description, the shared
        /// author slots, the content type from typeActivite, and the patient, source and unique
        /// identifiers.
        /// </summary>
        private RegistryPackageType creerRegistryPackage(string nomLot, DateTime dateEnvoi)
        {
            //--------------------------------------------------------
            //
            // Partie des slots
            //
            //--------------------------------------------------------
            String serviceTime = dateEnvoi.ToString("yyyyMMddHHmmss");
            // Built by hand rather than with createSlot; a slot with a single value.
            SlotType1 slotRep2_1 = new SlotType1();
            slotRep2_1.name = "submissionTime";
            slotRep2_1.ValueList = new ValueListType();
            slotRep2_1.ValueList.Value = new string[] { serviceTime };

            RegistryPackageType rep2 = new RegistryPackageType();
            rep2.id = nomLot;
            rep2.Name = createInternationalStringType("Compte rendu", "FR", "UTF8");
            rep2.Description = createInternationalStringType("Compte rendu de test", "FR", "UTF8");
            rep2.Slot = new SlotType1[] { slotRep2_1 };

            //--------------------------------------------------------
            //
            // Partie des slots communs
            //
            //--------------------------------------------------------
            ClassificationType classification_Rep_4_3 = createClassificationScheme("urn:uuid:a7058bb9-b4e4-4307-ba5b-e3f0ab85e12d", nomLot, "cla55", "");
            // The author slots are attached to this classification instead of being passed in at
            // creation, unlike in creerDocument and creerSignature.
            classification_Rep_4_3.Slot = creerBaseSlots(identifiant_structure);
            ClassificationType classification_Rep_4_4 = createClassification("urn:uuid:aa543740-bdda-424e-8c96-df4873be8500", nomLot, "cla56", "JDV_J59-ContentTypeCode-DMP.xml", typeActivite);
            ClassificationType classification_Rep_4_5 = createClassificationNode("urn:uuid:a54d6aa5-d40d-43f9-88c5-b4633d873bdd", nomLot, "cla57", null);
            rep2.Classification = new ClassificationType[] { classification_Rep_4_3, classification_Rep_4_4, classification_Rep_4_5 };
            //--------------------------------------------------------
            //
            // Partie des identifiants externes
            //
            //--------------------------------------------------------
            ExternalIdentifierType[] externalIdentifier_rep2 = new ExternalIdentifierType[]{
                createExternalIdentifier("ei22", "urn:uuid:6b5aea1a-874d-4603-a4bc-96a0a7b38446", nomLot, getPatientXDSId(false), "XDSSubmissionSet.patientId"),
                createExternalIdentifier("ei23", "urn:uuid:554ac39e-e3fe-47fe-b233-965d2a147832", nomLot, lps_oid, "XDSSubmissionSet.sourceId"),
                createExternalIdentifier("ei24", "urn:uuid:96fdda7c-d067-4183-912e-bf5ee74998a8", nomLot, this.submissionSet_OID, "XDSSubmissionSet.uniqueId")
                };
            // sourceId is the software's root OID alone, while uniqueId is the submission set OID
            // built from it.
            rep2.ExternalIdentifier = externalIdentifier_rep2;

            return (rep2);
        }
        /*
         * Statut Original				urn:oasis:names:tc:ebxml-regrep:StatusType:Approved
         * Archiver						urn:asip:ci-sis:2010:StatusType:Archived
         * Supprimer					urn:asip:ci-sis:2010:StatusType:Deleted
         */
        public static int getNouveauStatus(eChangeAttribut changementAttributs)
        {
            if (changementAttributs == eChangeAttribut.Change_Archiver) return 2;
            if (changementAttributs == eChangeAttribut.Change_Desarchiver) return 1;
            if (changementAttributs == eChangeAttribut.Change_Supprimer) return 3;
            return 0;
        }
        /// <summary>
        /// Status URN sent as NewStatus in an UpdateAvailabilityStatus association; an empty string
        /// for every change other than archive, unarchive and delete.
        /// </summary>
        private string getNouveauStatusString(eChangeAttribut changementAttributs)
        {
            if (changementAttributs == eChangeAttribut.Change_Archiver) return "urn:asip:ci-sis:2010:StatusType:Archived";
            if (changementAttributs == eChangeAttribut.Change_Desarchiver) return "urn:oasis:names:tc:ebxml-regrep:StatusType:Approved";
            if (changementAttributs == eChangeAttribut.Change_Supprimer) return "urn:asip:ci-sis:2010:StatusType:Deleted";
            return "";
        }
        /// <summary>
        /// Status a document must have for the change to apply: archiving and deleting look for
        /// approved documents, unarchiving for archived ones; other changes give an empty string.
        /// </summary>
        public string getStatusAChercher(eChangeAttribut changementAttributs)
        {
            if (changementAttributs == eChangeAttribut.Change_Archiver) return "urn:oasis:names:tc:ebxml-regrep:StatusType:Approved";
            if (changementAttributs == eChangeAttribut.Change_Desarchiver) return "urn:asip:ci-sis:2010:StatusType:Archived";
            if (changementAttributs == eChangeAttribut.Change_Supprimer) return "urn:oasis:names:tc:ebxml-regrep:StatusType:Approved";
            return "";
        }

        /// <summary>
        /// Single entry point for a submission: call initialiserVariablesXDS first, and set
        /// infosDocument when replacing or changing the status of a document.
        /// </summary>
        public SubmitObjectsRequest createXDSb(string Identifiant_Structure, eChangeAttribut changementAttributs)
        {
            // Local ids that tie the objects together inside the request; the associations refer
            // to these, not to OIDs.
            string rep2_OID = "SubmissionSet01";
            string doc1_OID = "Document01";
            string doc0_OID = "Signature01";

            DateTime dateEnvoi1 = DateTime.UtcNow;
            // The signature and the submission set are stamped one second after the document.
            DateTime dateEnvoi0 = dateEnvoi1.AddSeconds((double)1.0f);           // On rajoute une seconde pour le document signature

            //--------------------------------------------------------
            //
            // Partie des objets enregistres
            //
            //--------------------------------------------------------
            int nbElements = 1;

            // For a new document: 1 + 5 = 6 objects, or 7 with a replaced document. For a status
            // change: 1 + 1 = 2, the package and one association.
            if (changementAttributs == eChangeAttribut.Change_Rien)
            {
                // RegistryPackage + Document + Signature + HasMember + signs + RPLC
                nbElements += 5;
                if (ancienneInstanceDocumentId.Length > 0)
                    nbElements++;	// Remplace
            } else
            {
                // RegistryPackage + AUS
                nbElements ++;
            }
            // index fills RegistryObjectList in order, and the count above must match the number
            // of assignments, or the array is left with a null slot or overflows.
            int index = 0;
            int memberCount = 1;
            SubmitObjectsRequest request = new SubmitObjectsRequest();
            request.RegistryObjectList = new IdentifiableType[nbElements];
            // The submission set is always first.
            request.RegistryObjectList[index++] = creerRegistryPackage(rep2_OID, dateEnvoi0);

            if (changementAttributs == eChangeAttribut.Change_Rien)
            {
                request.RegistryObjectList[index++] = creerDocument(doc1_OID, identifiant_structure, dateEnvoi1, changementAttributs);
                request.RegistryObjectList[index++] = creerSignature(doc0_OID, identifiant_structure, dateEnvoi0, changementAttributs);
                // The two HasMember associations put the document and the signature into the
                // submission set; the signs association goes from the signature to the submission
                // set.
                request.RegistryObjectList[index++] = createAssociation("urn:oasis:names:tc:ebxml-regrep:AssociationType:HasMember", "association" + memberCount++, rep2_OID, doc1_OID, new SlotType1[] { createSlot("SubmissionSetStatus", "Original") });
                request.RegistryObjectList[index++] = createAssociation("urn:oasis:names:tc:ebxml-regrep:AssociationType:HasMember", "association" + memberCount++, rep2_OID, doc0_OID, new SlotType1[] { createSlot("SubmissionSetStatus", "Original") });
                request.RegistryObjectList[index++] = createAssociation("urn:ihe:iti:2007:AssociationType:signs", "association" + memberCount++, doc0_OID, rep2_OID, new SlotType1[] { createSlot("SubmissionSetStatus", "Original") });
                // Replacement happens only when an older instance id is set; the RPLC association
                // then goes from the new document to the old document's registry uuid.
                if (ancienneInstanceDocumentId.Length > 0)
                {
                    string ancienDocumentOID = "urn:oid:" + lps_oid + "." + documentOid + "." + ancienneInstanceDocumentId;
                    ancienDocumentOID = infosDocument.uuid;
                    request.RegistryObjectList[index++] = createAssociation("urn:ihe:iti:2007:AssociationType:RPLC", "association" + memberCount++, doc1_OID, ancienDocumentOID, new SlotType1[] { createSlot("SubmissionSetStatus", "Original") });
                }
            } else
            {
                SlotType1[] updateSlots = new SlotType1[]
                {
                    createSlot("OriginalStatus", infosDocument.status),
                    createSlot("NewStatus", getNouveauStatusString(changementAttributs))
                };
                // The status change targets the existing entry by its registry uuid, with its
                // current status as OriginalStatus; with an unmapped change NewStatus is empty.
                request.RegistryObjectList[index++] = createAssociation("urn:ihe:iti:2010:AssociationType:UpdateAvailabilityStatus", "association" + memberCount++, rep2_OID, infosDocument.uuid, updateSlots);
            }

            return request;
        }

        /// <summary>
        /// Wraps an ebRIM association with its type, id, source, target and slots; all submission
        /// associations go through here.
        /// </summary>
        private static AssociationType1 createAssociation(string associationType, string id, string sourceObject, string targetObject, SlotType1[] slots)
        {
            AssociationType1 a = new AssociationType1();
            a.associationType = associationType;
            a.id = id;
            a.objectType = "urn:oasis:names:tc:ebxml-regrep:ObjectType:RegistryObject:Association";
            a.sourceObject = sourceObject;
            a.targetObject = targetObject;
            a.Slot = slots;
            return (a);
        }


        /// <summary>
        /// Appends a CDA author: unknown function code, time temps_cda, the practitioner's national
        /// id under the person-management OID, the specialty code from the same lookup key as
        /// creerBaseSlots, unasked address and phone, the name with prefixAuteur, and the
        /// represented structure.
        /// </summary>
        private void creerAuteur(XmlDocument document, XmlElement eltDoc, string prefixAuteur)
        {
            XmlAttribute attr;

            XmlElement authorElt = document.CreateElement("author", hl7Uri);
            XmlElement idElt = document.CreateElement("functionCode", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "UNK";
            idElt.Attributes.Append(attr);
            authorElt.AppendChild(idElt);
            idElt = document.CreateElement("time", hl7Uri);
            attr = document.CreateAttribute("value");
            attr.Value = temps_cda;
            idElt.Attributes.Append(attr);
            authorElt.AppendChild(idElt);

            // assignedAuthor
            XmlElement authorAssigneeElt = document.CreateElement("assignedAuthor", hl7Uri);
            idElt = document.CreateElement("id", hl7Uri);
            attr = document.CreateAttribute("root");
            attr.Value = oidGestionDePersonnes;
            idElt.Attributes.Append(attr);

            attr = document.CreateAttribute("extension");
            // The extension is the identifier type followed by the identifier, the same
            // concatenation that starts the XCN authorPerson string.
            attr.Value = type_Id_National + id_National;
            idElt.Attributes.Append(attr);
            authorAssigneeElt.AppendChild(idElt);

            creerCodeElementRole(document, authorAssigneeElt, "code", "JDV_J56-AuthorSpecialty-DMP.xml", "G15_" + profession + "/" + savoirFaireRPPS, "");

            idElt = document.CreateElement("addr", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "NASK";
            idElt.Attributes.Append(attr);
            authorAssigneeElt.AppendChild(idElt);
            idElt = document.CreateElement("telecom", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "NASK";
            idElt.Attributes.Append(attr);
            authorAssigneeElt.AppendChild(idElt);

            XmlElement assignedPersonElt = document.CreateElement("assignedPerson", hl7Uri);
            XmlElement nameElt = document.CreateElement("name", hl7Uri);
            XmlElement eltNom = document.CreateElement("given", hl7Uri);
            eltNom.InnerText = prenom_Usuel_medecin;
            nameElt.AppendChild(eltNom);

            eltNom = document.CreateElement("family", hl7Uri);
            eltNom.InnerText = nom_Patronymique_medecin;
            nameElt.AppendChild(eltNom);

            eltNom = document.CreateElement("prefix", hl7Uri);
            eltNom.InnerText = prefixAuteur;
            nameElt.AppendChild(eltNom);
            // The suffix element is always written empty.
            eltNom = document.CreateElement("suffix", hl7Uri);
            nameElt.AppendChild(eltNom);
            assignedPersonElt.AppendChild(nameElt);

            authorAssigneeElt.AppendChild(assignedPersonElt);

            // representedOrganization
            idElt = document.CreateElement("representedOrganization", hl7Uri);
            nameElt = document.CreateElement("id", hl7Uri);
            attr = document.CreateAttribute("root");
            attr.Value = oidOrganisation;
            nameElt.Attributes.Append(attr);

            attr = document.CreateAttribute("extension");
            attr.Value = identifiant_structure;
            nameElt.Attributes.Append(attr);
            idElt.AppendChild(nameElt);

            nameElt = document.CreateElement("name", hl7Uri);
            nameElt.InnerText = nomStructure;
            idElt.AppendChild(nameElt);
            authorAssigneeElt.AppendChild(idElt);

            authorElt.AppendChild(authorAssigneeElt);

            eltDoc.AppendChild(authorElt);
        }
        /// <summary>
        /// Appends id, name, telecom and addr of the practitioner's structure to eltDoc, which must
        /// be the organisation element itself; with classCode it also appends the practice-setting
        /// code from industryClassCode.
        /// </summary>
        private void creerOrganisation(XmlDocument document, XmlElement eltDoc, bool classCode)
        {
            XmlAttribute attr;
            XmlElement eltSubElement;

            eltSubElement = document.CreateElement("id", hl7Uri);
            attr = document.CreateAttribute("root");
            attr.Value = oidOrganisation;
                   eltSubElement.Attributes.Append(attr);

            attr = document.CreateAttribute("extension");
            attr.Value = identifiant_structure;
            eltSubElement.Attributes.Append(attr);

            attr = document.CreateAttribute("assigningAuthorityName");
            attr.Value = "GIP-CPS";
            eltSubElement.Attributes.Append(attr);
            eltDoc.AppendChild(eltSubElement);

            // name
            eltSubElement = document.CreateElement("name", hl7Uri);
            eltSubElement.InnerText = nomStructure;
            eltDoc.AppendChild(eltSubElement);

            eltSubElement = document.CreateElement("telecom", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "NASK";
            eltSubElement.Attributes.Append(attr);
            eltDoc.AppendChild(eltSubElement);

            eltSubElement = document.CreateElement("addr", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "NASK";
            eltSubElement.Attributes.Append(attr);
            eltDoc.AppendChild(eltSubElement);

            if (classCode)
            {
                creerCodeElementRole(document, eltDoc, "standardIndustryClassCode", "JDV_J62-PracticeSettingCode-DMP.xml", industryClassCode, "");
            }
        }

        /// <summary>
        /// Appends the custodian: the practitioner's own structure, without the practice-setting
        /// code.
        /// </summary>
        private void creerCustodian(XmlDocument document, XmlElement eltDoc)
        {
            XmlElement elt, subElt;
            elt = document.CreateElement("custodian", hl7Uri);

            subElt = document.CreateElement("assignedCustodian", hl7Uri);
            XmlElement subSubElt = document.CreateElement("representedCustodianOrganization", hl7Uri);
            creerOrganisation(document, subSubElt, false);
            subElt.AppendChild(subSubElt);
            elt.AppendChild(subElt);

            eltDoc.AppendChild(elt);
        }
        /// <summary>
        /// Appends an assignedEntity describing the signed-in practitioner, with the same id and
        /// name as creerAuteur; bCreerOrganisation adds the structure with its practice-setting
        /// code.
        /// </summary>
        private void creerAssignedEntity(XmlDocument document, XmlElement eltDoc, string prefixAuteur, bool bCreerOrganisation)
        {
            XmlAttribute attr;
            XmlElement assignedEntityElt = document.CreateElement("assignedEntity", hl7Uri);
            XmlElement idElt = document.CreateElement("id", hl7Uri);
            attr = document.CreateAttribute("root");
            attr.Value = oidGestionDePersonnes;
            idElt.Attributes.Append(attr);

            attr = document.CreateAttribute("extension");
            attr.Value = type_Id_National + id_National;
            idElt.Attributes.Append(attr);
            assignedEntityElt.AppendChild(idElt);

            idElt = document.CreateElement("addr", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "NASK";
            idElt.Attributes.Append(attr);
            assignedEntityElt.AppendChild(idElt);
            idElt = document.CreateElement("telecom", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "NASK";
            idElt.Attributes.Append(attr);
            assignedEntityElt.AppendChild(idElt);

            idElt = document.CreateElement("assignedPerson", hl7Uri);
            XmlElement nameElt = document.CreateElement("name", hl7Uri);
            XmlElement eltNom = document.CreateElement("given", hl7Uri);
            eltNom.InnerText = prenom_Usuel_medecin;
            nameElt.AppendChild(eltNom);

            eltNom = document.CreateElement("family", hl7Uri);
            eltNom.InnerText = nom_Patronymique_medecin;
            nameElt.AppendChild(eltNom);

            eltNom = document.CreateElement("prefix", hl7Uri);
            eltNom.InnerText = prefixAuteur;
            nameElt.AppendChild(eltNom);
            eltNom = document.CreateElement("suffix", hl7Uri);
            nameElt.AppendChild(eltNom);
            idElt.AppendChild(nameElt);

            assignedEntityElt.AppendChild(idElt);

            if (bCreerOrganisation)
            {
                // representedOrganization
                idElt = document.CreateElement("representedOrganization", hl7Uri);
                creerOrganisation(document, idElt, true);

                assignedEntityElt.AppendChild(idElt);
            }

            eltDoc.AppendChild(assignedEntityElt);
        }
        /// <summary>
        /// Appends the legalAuthenticator with time temps_cda, signature code "S" and the
        /// practitioner as assigned entity, without the structure.
        /// </summary>
        private void creerAuthenticator(XmlDocument document, XmlElement eltDoc, string prefixAuteur)
        {
            XmlAttribute attr;
            XmlElement authenticatorElt = document.CreateElement("legalAuthenticator", hl7Uri);
            XmlElement idElt = document.CreateElement("time", hl7Uri);
            attr = document.CreateAttribute("value");
            attr.Value = temps_cda;
            idElt.Attributes.Append(attr);
            authenticatorElt.AppendChild(idElt);

            idElt = document.CreateElement("signatureCode", hl7Uri);
            attr = document.CreateAttribute("code");
            attr.Value = "S";
            idElt.Attributes.Append(attr);
            authenticatorElt.AppendChild(idElt);

            creerAssignedEntity(document, authenticatorElt, prefixAuteur, false);

            eltDoc.AppendChild(authenticatorElt);
        }

        /// <summary>
        /// Appends an effectiveTime whose low, and high when showHigh is true, both equal
        /// temps_cda, so the interval covers a single instant.
        /// </summary>
        private void creerEffectiveTime(XmlDocument document, XmlElement eltDoc, bool showHigh)
        {
            XmlAttribute attr;
            XmlElement effectiveTimeElt = document.CreateElement("effectiveTime", hl7Uri);
            XmlElement idElt = document.CreateElement("low", hl7Uri);
            attr = document.CreateAttribute("value");
            attr.Value = temps_cda;
            idElt.Attributes.Append(attr);
            effectiveTimeElt.AppendChild(idElt);

            if (showHigh)
            {
                idElt = document.CreateElement("high", hl7Uri);
                attr = document.CreateAttribute("value");
                attr.Value = temps_cda;
                idElt.Attributes.Append(attr);
                effectiveTimeElt.AppendChild(idElt);
            }

            eltDoc.AppendChild(effectiveTimeElt);
        }

        /// <summary>
        /// Appends a relatedDocument of type RPLC whose parent id is the older instance under the
        /// root lps_oid + "." + documentOid; it is only meaningful when ancienneInstanceDocumentId
        /// is set.
        /// </summary>
        private void creerRelatedDocument(XmlDocument document, XmlElement eltDoc)
        {
            XmlAttribute attr;
            XmlElement relatedElt = document.CreateElement("relatedDocument", hl7Uri);
            attr = document.CreateAttribute("typeCode");
            attr.Value = "RPLC";
            relatedElt.Attributes.Append(attr);

            // parentDocument
            XmlElement parentElt = document.CreateElement("parentDocument", hl7Uri);
            XmlElement idElt = document.CreateElement("id", hl7Uri);
            attr = document.CreateAttribute("root");
            attr.Value = lps_oid+"."+documentOid;
                        idElt.Attributes.Append(attr);

            attr = document.CreateAttribute("extension");
            attr.Value = ancienneInstanceDocumentId;
            idElt.Attributes.Append(attr);
            parentElt.AppendChild(idElt);

            relatedElt.AppendChild(parentElt);

            eltDoc.AppendChild(relatedElt);
        }

        /// <summary>
        /// Appends documentationOf/serviceEvent: the CIM-10 code when there is one, a closed
        /// effectiveTime, and a PRF performer that is the practitioner with his structure.
        /// </summary>
        private void creerReferenceDocument(XmlDocument document, XmlElement eltDoc, string prefixAuteur)
        {
            XmlAttribute attr;
            XmlElement documentationOfElt = document.CreateElement("documentationOf", hl7Uri);
            XmlElement serviceEventElt = document.CreateElement("serviceEvent", hl7Uri);
            if (codeMaladieCIM10.Length > 0)
            {
                XmlElement codeElt = document.CreateElement("code", hl7Uri);
                attr = document.CreateAttribute("code");
                attr.Value = codeMaladieCIM10;
                codeElt.Attributes.Append(attr);

                attr = document.CreateAttribute("displayName");
                attr.Value = libelleMaladieCIM10;
                codeElt.Attributes.Append(attr);

                attr = document.CreateAttribute("codeSystem");
                // Same code system as the one given to the CIM-10 classification in creerDocument,
                // so the header and the registry entry agree.
                attr.Value = "2.16.840.1.113883.6.3";
                codeElt.Attributes.Append(attr);

                serviceEventElt.AppendChild(codeElt);
            }
            creerEffectiveTime(document, serviceEventElt, true);

            XmlElement performerElt = document.CreateElement("performer", hl7Uri);
            attr = document.CreateAttribute("typeCode");
            attr.Value = "PRF";
            performerElt.Attributes.Append(attr);

            XmlElement functionTimeElt = document.CreateElement("functionCode", hl7Uri);
            attr = document.CreateAttribute("nullFlavor");
            attr.Value = "UNK";
            functionTimeElt.Attributes.Append(attr);
            performerElt.AppendChild(functionTimeElt);

            creerAssignedEntity(document, performerElt, prefixAuteur, true);

            serviceEventElt.AppendChild(performerElt);
            documentationOfElt.AppendChild(serviceEventElt);
            eltDoc.AppendChild(documentationOfElt);
        }

        /// <summary>
        /// Appends componentOf/encompassingEncounter with only a low time and the facility type
        /// from secteurActiviteRPPS, looked up in the facility type value set.
        /// </summary>
        private void creerComponentOf(XmlDocument document, XmlElement eltDoc)
        {
            XmlElement componentOfElt = document.CreateElement("componentOf", hl7Uri);
            XmlElement encompassingEncounterElt = document.CreateElement("encompassingEncounter", hl7Uri);
            creerEffectiveTime(document, encompassingEncounterElt, false);

            XmlElement locationElt = document.CreateElement("location", hl7Uri);
            XmlElement healthCareFacilityElt = document.CreateElement("healthCareFacility", hl7Uri);
            creerCodeElementRole(document, healthCareFacilityElt, "code", "JDV_J61-HealthcareFacilityTypeCode-DMP.xml", secteurActiviteRPPS, "R02");
            locationElt.AppendChild(healthCareFacilityElt);

            encompassingEncounterElt.AppendChild(locationElt);
            componentOfElt.AppendChild(encompassingEncounterElt);

            eltDoc.AppendChild(componentOfElt);
        }

        /// <summary>
        /// Appends a nonXMLBody that carries the whole file at path as base64, with the media type
        /// taken from its extension; an extension missing from getTypeFromExtension gives an empty
        /// mediaType.
        /// </summary>
        private void ajoutDocumentNonStructure(XmlDocument document, XmlElement eltDoc, string path)
        {
            XmlAttribute attr;
            FileStream fs = File.Open(path, FileMode.Open, FileAccess.Read);
            // The whole file is read into memory before encoding.
            byte[] fileInBytes = getBytesFromStream(fs);
            
            XmlElement componentElt = document.CreateElement("component", hl7Uri);
            XmlElement nonXMLElt = document.CreateElement("nonXMLBody", hl7Uri);
            XmlElement textElt = document.CreateElement("text", hl7Uri);
            attr = document.CreateAttribute("mediaType");
            attr.Value = getTypeFromExtension(Path.GetExtension(path));
            textElt.Attributes.Append(attr);
            attr = document.CreateAttribute("representation");
            attr.Value = "B64";
            textElt.Attributes.Append(attr);
            textElt.InnerText = Convert.ToBase64String(fileInBytes);

            nonXMLElt.AppendChild(textElt);
            componentElt.AppendChild(nonXMLElt);
            eltDoc.AppendChild(componentElt);

            fs.Close();
        }


        /// <summary>
        /// Exact, case-sensitive match on the extension including its dot, as returned by
        /// Path.GetExtension; anything else, such as ".tif", gives "".
        /// </summary>
        public static string getXDSTypeFromExtension(string extension)
        {
            switch (extension)
            {
                case ".pdf":
                    return "urn:ihe:iti:xds-sd:pdf:2008";
                case ".txt":
                    return "urn:ihe:iti:xds-sd:text:2008";
                case ".rtf":
                    return "urn:ihe:iti-fr:xds-sd:rtf:2010";
                case ".jpg":
                    return "urn:ihe:iti-fr:xds-sd:jpeg:2010";
                case ".tiff":
                    return "urn:ihe:iti-fr:xds-sd:tiff:2010";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Same five extensions as getXDSTypeFromExtension, so an extension that gets an XDS format
        /// also gets a media type here.
        /// </summary>
        public static string getTypeFromExtension(string extension)
        {
            switch (extension)
            {
                case ".pdf":
                    return "application/pdf";
                case ".txt":
                    return "text/plain";
                case ".rtf":
                    return "text/rtf";
                case ".jpg":
                    return "image/jpeg";
                case ".tiff":
                    return "image/tiff";
                default:
                    return "";
            }
        }
    }
}
