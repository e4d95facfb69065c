/*
 * Asks the DMP patient service whether a patient's record exists and what state it is in, and
 * submits a request to create a record, both as HL7 v3 messages sent over SOAP. The two operations
 * follow the same order of calls: load the certificates for card or non-card mode, build the VIHF,
 * build the HL7 message from the patientIns, sexePatient and nom_Usuel fields, open a
 * PatientSoapService with authCertificate, then send it with signatureCertificate. getInfosPatient
 * turns the PRPA_IN201308UV02 reply into a tInfosDMP value and reports failures through its
 * tErreursDMP instead of throwing. launchExample only prints and traces the acknowledgement. The
 * two static helpers turn the status enums into display text.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using DMPLibrary.Tools;
using System.IO;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography;
using System.Security.Policy;
using Microsoft.Web.Services3;
using System.ServiceModel;
using DMPLibrary.VIHF;
using DMPLibrary.SoapService;
using DMPLibrary.PatientsService;
using System.Diagnostics;

namespace DMPLibrary.ServicesDMP
{
    public partial class CreationPatient : BaseService
    {
        /// <summary>
        /// Closure details of a record. getInfosPatient fills them only when the patient status is
        /// "terminated". Both fields keep the strings exactly as the service sent them.
        /// </summary>
        public struct tFermeture
        {
            public string dateFermeture;
            public string raisonFermeture;
        };

        /// <summary>
        /// ACTIF is the first member and so the default value. A fresh tInfosDMP therefore reads
        /// ACTIF until getInfosPatient sets another status, which is why callers must check
        /// erreur.CodeErreur first.
        /// </summary>
        public enum tStatutDMP { ACTIF, SUPPRIME, NON_EXISTE };
        /// <summary>
        /// VALIDE is the first member, so it is what statutAutorisation holds when no AUTORISATION
        /// attention line sets it.
        /// </summary>
        public enum tStatutAutorisation { VALIDE, EXPIRE, INTERDIT, NON_EXISTE };

        /// <summary>
        /// Result of getInfosPatient, returned by value. statutDMP, infosFermeture and the
        /// authorisation fields only mean something when erreur.CodeErreur is "DMPOk".
        /// </summary>
        public struct tInfosDMP
        {
            public tErreursDMP erreur;
            public tStatutDMP statutDMP;
            public tFermeture infosFermeture;
            public tStatutAutorisation statutAutorisation;
            /// <summary>
            /// Set only from a STATUT_MT attention line on an active record; otherwise it stays
            /// false.
            /// </summary>
            public Boolean autorisationMedecinTraitant;
        }

        /// <summary>
        /// Any value outside the three declared members, for example an int cast to tStatutDMP,
        /// yields an empty string rather than an exception.
        /// </summary>
        public static string getTextFromStatut(tStatutDMP statutDmp)
        {
            switch (statutDmp)
            {
                case tStatutDMP.ACTIF:
                    return "DMP Patient actif";
                case tStatutDMP.SUPPRIME:
                    return "DMP Patient fermé";
                case tStatutDMP.NON_EXISTE:
                    return "Le DMP n'existe pas";
                default:
                    return "";
            }
        }

        /// <summary>
        /// As with getTextFromStatut, an undeclared enum value maps to an empty string.
        /// </summary>
        public static string getAutorisationText(tStatutAutorisation statutAutorisation)
        {
            switch (statutAutorisation)
            {
                case tStatutAutorisation.VALIDE:
                    return "Autorisation Valide";
                case tStatutAutorisation.NON_EXISTE:
                    return "Pas d'Autorisation existante";
                case tStatutAutorisation.INTERDIT:
                    return "Blocage d'Accès (PS uniquement)";
                case tStatutAutorisation.EXPIRE:
                    return "Autorisation Ayant Pris Fin";
                default:
                    return "";
            }
        }
   
        /// <summary>
        /// Sends the TEST_EXST query for this.patientIns and decodes the reply. The record status
        /// comes from queryResponseCode ("OK" or "NF"), then from the patient statusCode, and the
        /// authorisation details come from the reply's attention lines.
        /// </summary>
        public tInfosDMP getInfosPatient(Boolean useCPS)
        {
            tInfosDMP retour = new tInfosDMP();
            retour.erreur = new tErreursDMP();

            //Pour les tests avec la carte CPS, pour les tests sans la carte, il faudra changer la valeur
            Boolean isCertified = useCPS == false;
            
            // isCertified is true exactly when useCPS is false, and both flags go to getInfosDMP.
            // Every step from loading the certificates to reading the reply sits inside this try,
            // so a failure at any stage, including reading a reply element that is absent, ends as
            // DMPSystemError instead of propagating.
            try
            {
                //on rajoute les certificats    
                loadCertificates(useCPS);

                //on cree le VIHF
                Program.ts.TraceEvent(TraceEventType.Information, 0, "Creation de l'object VIHF");
                // The VIHF is built after loadCertificates, and it is passed to the service call
                // along with the signature certificate.
                VIHF.VIHF vihf = getVIHF();
                Console.WriteLine("VIHF cree");

                //on cree le message
                PRPA_IN201307UV02 request = getInfoDMP_Hl7V3Message(this.patientIns, this.sexePatient, this.nom_Usuel);

                //on cree le service
                PatientSoapService patSoapService = new PatientSoapService(authCertificate);
                Console.WriteLine("Service Patient cree");

                //on interroge le DMP
                PRPA_IN201308UV02 response = patSoapService.getInfosDMP(request, vihf, signatureCertificate, isCertified, useCPS);

                // The raw reply is serialized to reponseGetInfos.xml in the working directory
                // before it is interpreted. The file is overwritten on each call, and it holds the
                // reply even when the parsing below throws.
                System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(typeof(PRPA_IN201308UV02));
                using (System.IO.StreamWriter file = new System.IO.StreamWriter("reponseGetInfos.xml"))
                {
                    serializer.Serialize(file, response);
                }

                // Set before branching so only the error paths below need to overwrite it.
                retour.erreur.CodeErreur = "DMPOk";
                // A null queryResponseCode means the service rejected the query; erreur is set
                // to "DMPSystemError" so callers do not read the default ACTIF as a valid status.
                if (response.controlActProcess.queryAck.queryResponseCode == null)
                {
                    retour.erreur.CodeErreur = "DMPSystemError";
                    Console.WriteLine("Erreur de retour du service");
                    // Only the first acknowledgementDetail is read. If the rejection carries none,
                    // the indexing throws and the catch block writes the error text instead.
                    retour.erreur.LibelleErreur = "Erreur DMP : " + response.acknowledgement[0].acknowledgementDetail[0].code.code;
                    Console.WriteLine("Erreur DMP : " + response.acknowledgement[0].acknowledgementDetail[0].code.code);
                    Console.WriteLine(response.acknowledgement[0].acknowledgementDetail[0].text.Text[0]);
                }
                else if (response.controlActProcess.queryAck.queryResponseCode.code == "OK")
                {
                    Console.WriteLine("DMP existe");
                    // le compte existe deja :

                    // **CNDA - V2.6 - AJOUT - DMP_TP1_subject_registrationEvent_subject1_patient  TA-ANS-24 **
                    // Premier bloc - <patient datatype="PRPA_MT201303UV02.Patient">
                    PRPA_MT201303UV02Patient patient = response.controlActProcess.subject[0].registrationEvent.subject1.patient;
                    String patientInsc = patient.id[0].extension;
                    // "active" gives ACTIF plus authorisation details, "terminated" gives SUPPRIME
                    // plus closure details, and any other status is reported as DMPSystemError
                    // together with the code received.
                    if (patient.statusCode.code == "active")
                    {
                        //DMP Ouvert
                        retour.statutDMP = tStatutDMP.ACTIF;
                        Console.WriteLine(CreationPatient.getTextFromStatut(retour.statutDMP));

                        // Every attention line is visited in order, so a later line with the same
                        // keyword overwrites an earlier one. Keywords other than AUTORISATION and
                        // STATUT_MT are ignored.
                        for (int i = 0; i < response.attentionLine.Length; i++)
                        {
                            if (response.attentionLine[i].keyWordText.code == "AUTORISATION")
                            {
                                //Info Autorisation
                                CV cv = ((CV)response.attentionLine[i].value);
                                // If the code matches none of the four values, statutAutorisation
                                // keeps its previous value (VALIDE by default), and that value is
                                // still printed below.
                                if (cv.code == "VALIDE")
                                {
                                    //Page 58
                                    retour.statutAutorisation = tStatutAutorisation.VALIDE;
                                }
                                else if (cv.code == "EXPIRE")
                                {
                                    //Page 59
                                    retour.statutAutorisation = tStatutAutorisation.EXPIRE;
                                }
                                else if (cv.code == "INTERDIT")
                                {
                                    //Page 60
                                    retour.statutAutorisation = tStatutAutorisation.INTERDIT;
                                }
                                else if (cv.code == "NON_EXISTE")
                                {
                                    // **CNDA - V2.6 - AJOUT - DMP_TP1_attentionline_NONEXISTENT - TA-ANS-25 **
                                    retour.statutAutorisation = tStatutAutorisation.NON_EXISTE;
                                }
                                Console.WriteLine(CreationPatient.getAutorisationText(retour.statutAutorisation));
                            }
                            else if (response.attentionLine[i].keyWordText.code == "STATUT_MT")
                            {
                                //Info Autorisation MT
                                BL bl = ((BL)response.attentionLine[i].value);
                                if (bl.value == true)
                                {
                                    retour.autorisationMedecinTraitant = true;
                                    Console.WriteLine("Autorisation de type MT");
                                }
                                else
                                {
                                    retour.autorisationMedecinTraitant = false;
                                    Console.WriteLine("Autorisation Simple");
                                };
                            }
                        }
                    }
                    else if (patient.statusCode.code == "terminated")
                    {
                        //DMP fermé
                        retour.statutDMP = tStatutDMP.SUPPRIME;
                        Console.WriteLine(CreationPatient.getTextFromStatut(retour.statutDMP));
                        retour.infosFermeture = new tFermeture();
                        // The closure date comes from the first subject's
                        // registrationEvent.effectiveTime, and the reason from the first reasonOf
                        // entry's detectedIssueEvent code.
                        retour.infosFermeture.dateFermeture = response.controlActProcess.subject[0].registrationEvent.effectiveTime.value;
                        retour.infosFermeture.raisonFermeture = response.controlActProcess.reasonOf[0].detectedIssueEvent.code.code;
                        Console.WriteLine("Fermé le " + retour.infosFermeture.dateFermeture);
                        Console.WriteLine("Raison de la fermeture " + retour.infosFermeture.raisonFermeture);
                    }
                    else
                    {
                        //DMP Erreur
                       retour.erreur.CodeErreur = "DMPSystemError";
			// statutDMP is left at its default ACTIF on this path, so only CodeErreur marks the
			// result as unusable.
			retour.erreur.LibelleErreur = "code statut DMP inconnu : " + patient.statusCode.code;
                       Console.WriteLine("code statut DMP inconnu : " + patient.statusCode.code);
                    };
                }
                else if (response.controlActProcess.queryAck.queryResponseCode.code == "NF")
                {
                    //DMP Non trouvé le dossier n'existe pas
                    retour.statutDMP = tStatutDMP.NON_EXISTE;
                    // "NF" is a normal outcome. erreur stays "DMPOk", so a missing record comes
                    // back as a successful answer with NON_EXISTE, not as an error.
                    Console.WriteLine(CreationPatient.getTextFromStatut(retour.statutDMP));
                }
                else
                {
                    // Any response code other than "OK" or "NF" is reported with the code itself
                    // in LibelleErreur.
                    retour.erreur.CodeErreur = "DMPSystemError";
                    retour.erreur.LibelleErreur = "code inconnu : " + response.controlActProcess.queryAck.queryResponseCode.code;
                    Console.WriteLine("code inconnu : " + response.controlActProcess.queryAck.queryResponseCode.code);
                }              
            }
            catch (Exception e)
            { 
                // Overwrites any "DMPOk" already set in the try block. Fields set before the
                // exception, such as statutDMP, stay in the returned struct.
                retour.erreur.CodeErreur= "DMPSystemError";
                if (e.InnerException != null)
                {
                    // Only one level of inner exception is included. For example, outer message
                    // "A" with inner message "B" gives "A : B".
                    retour.erreur.LibelleErreur = e.Message + " : " + e.InnerException.Message;
                }
                else
                {
                    retour.erreur.LibelleErreur = e.Message;
                }
            
               return retour;             
            }

            return retour;
        }

        /// <summary>
        /// Runs the record-creation request for the current patient fields. Unlike getInfosPatient
        /// it also calls Load_XML before building the VIHF, has no try/catch so exceptions reach
        /// the caller, and returns nothing: the outcome is only written to the console and the
        /// trace source.
        /// </summary>
        public void launchExample(Boolean useCPS)
        {
            Console.WriteLine("\nDebut exemple de creation de patient");
            Program.ts.TraceEvent(TraceEventType.Information, 0, "Debut exemple de creation de patient");
       
           //Pour les tests avec la carte CPS, pour les tests sans la carte, il faudra changer la valeur
            Boolean isCertified = useCPS == false;

            //on charge les certificats
            loadCertificates(useCPS);

            //on charge le XML
            Load_XML();

            //on cree le VIHF
            Program.ts.TraceEvent(TraceEventType.Information, 0, "Creation de l'object VIHF");
            VIHF.VIHF vihf = getVIHF();
            Console.WriteLine("VIHF cree");

            //on cree le message
            PRPA_IN201311UV02 request = createPatientHl7V3Message(this.patientIns, this.sexePatient, nom_Usuel);

            //on cree le service
            PatientSoapService patSoapService = new PatientSoapService(authCertificate);
            Console.WriteLine("Service Patient cree");

            //on le rajoute dans l'ANS
            PRPA_IN201311UV02_ResponseType response=patSoapService.addPatient(request, vihf, signatureCertificate, isCertified, useCPS);

            // The reply's Item is either a PRPA_IN201312UV02 (accepted) or a PRPA_IN201313UV02
            // (refused). Any other type falls through with no output, and a null Item makes
            // GetType throw.
            if (response.Item.GetType()==typeof(PRPA_IN201312UV02)) 
            {
                PRPA_IN201312UV02 AckP = (PRPA_IN201312UV02)response.Item;
                Console.WriteLine("création réussie");
                Program.ts.TraceEvent(TraceEventType.Information, 0, "création réussie");
            }
            else if (response.Item.GetType() == typeof(PRPA_IN201313UV02)) 
            {
                // The error code and text come from the first acknowledgementDetail and are
                // written both to the console and to the trace at Error level.
                PRPA_IN201313UV02 AckN = (PRPA_IN201313UV02)response.Item;
                Console.WriteLine("création non réussie");
                Console.WriteLine("Code Erreur: "+AckN.acknowledgement[0].acknowledgementDetail[0].code.code);
                Console.WriteLine("Message Erreur: " + AckN.acknowledgement[0].acknowledgementDetail[0].text.Text[0]);
                Program.ts.TraceEvent(TraceEventType.Error, 0, "création non réussie");
                Program.ts.TraceEvent(TraceEventType.Error, 0, "Code Erreur: " + AckN.acknowledgement[0].acknowledgementDetail[0].code.code);
                Program.ts.TraceEvent(TraceEventType.Error, 0, "Message Erreur: " + AckN.acknowledgement[0].acknowledgementDetail[0].text.Text[0]);
            }


        }

        /// <summary>
        /// Builds the PRPA_IN201307UV02 existence query. Its patient parameter is patientIns under
        /// the oidINSC_Prod root, and the sender name is taken from lps_nom.
        /// </summary>
        public PRPA_IN201307UV02 getInfoDMP_Hl7V3Message(string patientIns, string sexePatient, string nom_Usuel)
        {
            PRPA_IN201307UV02 msg = new PRPA_IN201307UV02();

            msg.ITSVersion = "XML_1.0";
            // A new random UUID on every call keeps message ids distinct. creationTime is the
            // local date in yyyyMMdd form, with no time part.
            msg.id = new II() { root = "1.2.250.1.999.1.1.356.3", extension = UUID.randomUUID().getValue() };
            msg.creationTime = new TS() { value = DateTime.Now.ToString("yyyyMMdd") };
            msg.interactionId = new II() { root = "2.16.840.1.113883.1.6", extension = "PRPA_IN201307UV02" };
            // The three control codes are the same as in createPatientHl7V3Message.
            msg.processingCode = new CS() { code = "P" };
            msg.processingModeCode = new CS() { code = "T" };
            msg.acceptAckCode = new CS() { code = "AL" };

            // The sender device carries a fixed id root, and its software name comes from the
            // instance field lps_nom.
            msg.sender = new MCCI_MT000100UV01Sender()
            {
                typeCode = CommunicationFunctionType.SND,
                device = new MCCI_MT000100UV01Device()
                {
                    classCode = EntityClassDevice.DEV,
                    determinerCode = EntityDeterminerSpecific.INSTANCE,

                    id = new II[] { new II() { root = "1.2.250.1.999.1.1.356" } },
                    softwareName = new SC() { Text = new string[] { this.lps_nom } }
                }
            };

            // There is a single receiver, whose device is named "DMP" with a fixed id root.
            msg.receiver = new MCCI_MT000100UV01Receiver[] { new MCCI_MT000100UV01Receiver() {
                typeCode = CommunicationFunctionType.RCV,
                device = new MCCI_MT000100UV01Device()
                {
                    classCode = EntityClassDevice.DEV,
                    determinerCode = EntityDeterminerSpecific.INSTANCE,

                    id = new II[] { new II() { root = "1.2.250.1.213.4.1.1.1" } },
                    softwareName = new SC() {Text = new string[] { "DMP" }}
                }
            }
            };

            // The reason code TEST_EXST is what makes this an existence check. The query itself is
            // in queryByParameter, whose queryId root is lps_oid.
            msg.controlActProcess = new PRPA_IN201307UV02QUQI_MT021001UV01ControlActProcess()
            {
                classCode = ActClassControlAct.CACT,
                moodCode = x_ActMoodIntentEvent.EVN,
                reasonCode = new CE[] {
                    new CE()
                    {
                        code = "TEST_EXST",
                        codeSystem = "1.2.250.1.213.1.1.4.11",
                        displayName = "Test d'existence de dossier"
                    }
                },

                //  PRPA_MT201307UV02.QueryByParameter
                queryByParameter = new PRPA_MT201307UV02QueryByParameter()
                {
                    queryId = new II()
                    {
                        root = lps_oid
                    },

                    statusCode = new CS()
                    {
                        code = "new"
                    },

                    //  PRPA_MT201307UV02.QueryByParameter ->  PRPA_MT201307UV02.ParameterList
                    parameterList = new PRPA_MT201307UV02ParameterList()
                    {
                        patientIdentifier = new PRPA_MT201307UV02PatientIdentifier[]{new PRPA_MT201307UV02PatientIdentifier()
                        {
                            // The patient is identified only by the INS value. The semantics text
                            // "Patient.id" labels which patient attribute the value matches.
                            value = new II[]{new II()
                            {
                                root=oidINSC_Prod,
                                extension = patientIns
                            }},

                            //"semantics":"Patient.id"
                            semanticsText = new ST(){ Text = new string[] {"Patient.id"}}
                        }}
                    }
                }
            };

            return msg;
        }

        /// <summary>
        /// Builds the PRPA_IN201311UV02 creation request. Because the method is static it cannot
        /// read instance fields such as lps_nom, so the oidINSC_Prod and oidOrganisation it uses
        /// must be static members. Only patientIns, sexePatient and nom_Usuel come from the caller;
        /// every other demographic, contact, consent and author value is a literal.
        /// </summary>
        public static PRPA_IN201311UV02 createPatientHl7V3Message(string patientIns, string sexePatient, string nom_Usuel)
        {
            PRPA_IN201311UV02 msg = new PRPA_IN201311UV02();

            msg.ITSVersion = "XML_1.0";
            msg.id = new II() { root = "1.2.250.1.999.1.1.356.3", extension = UUID.randomUUID().getValue() };
            // Here creationTime is a fixed literal, whereas the query builder stamps the current
            // local date.
            msg.creationTime = new TS() { value = "20100528" };
            msg.interactionId = new II() { root = "2.16.840.1.113883.1.6", extension = "PRPA_IN201311UV02" };
            msg.processingCode = new CS() { code = "P" };
            msg.processingModeCode = new CS() { code = "T" };
            msg.acceptAckCode = new CS() { code = "AL" };

            // The sender's software name is a fixed literal here rather than lps_nom.
            msg.sender = new MCCI_MT000100UV01Sender()
            {
                typeCode = CommunicationFunctionType.SND,
                device = new MCCI_MT000100UV01Device()
                {
                    classCode = EntityClassDevice.DEV,
                    determinerCode = EntityDeterminerSpecific.INSTANCE,

                    id = new II[] { new II() { root = "1.2.250.1.999.1.1.356" } },
                    softwareName = new SC() { Text = new string[] { "IXRANIX" } }
                }
            };



            msg.receiver = new MCCI_MT000100UV01Receiver[] { new MCCI_MT000100UV01Receiver() {
                typeCode = CommunicationFunctionType.RCV,
                device = new MCCI_MT000100UV01Device()
                {
                    classCode = EntityClassDevice.DEV,
                    determinerCode = EntityDeterminerSpecific.INSTANCE,

                    id = new II[] { new II() { root = "1.2.250.1.213.4.1.1.1" } },
                    softwareName = new SC() {Text = new string[] { "DMP" }}
                }
            }
            };

            // The reason code CREA_RD uses the same code system as the query's TEST_EXST, and the
            // request's registrationRequest statusCode is "active".
            msg.controlActProcess = new PRPA_IN201311UV02MFMI_MT700721UV01ControlActProcess()
            {
                classCode = ActClassControlAct.CACT,
                moodCode = x_ActMoodIntentEvent.EVN,
                reasonCode = new CE[] { 
                    new CE()
                    {
                        code = "CREA_RD",
                        codeSystem = "1.2.250.1.213.1.1.4.11", //"Table7"
                        displayName = "Création de dossier"
                    } 
                },

                subject = new PRPA_IN201311UV02MFMI_MT700721UV01Subject1()
                {
                    typeCode = ActRelationshipHasSubject.SUBJ,
                    contextConductionInd = false,                    

                    registrationRequest = new PRPA_IN201311UV02MFMI_MT700721UV01RegistrationRequest()
                    {
                        classCode = ActClassRegistration.REG,
                        moodCode = ActMoodRequest.RQO,
                        statusCode = new CS() { code = "active" },

			              subject1 = new PRPA_IN201311UV02MFMI_MT700721UV01Subject2()
                        {
                            typeCode = ParticipationTargetSubject.SBJ,
                            patient = new PRPA_MT201301UV02Patient()
                            {
                                id = new II[] { new II() {
                                    // The patient id uses the same root and extension pairing as
                                    // getInfoDMP_Hl7V3Message, so a later getInfosPatient call
                                    // with the same patientIns targets the record created here.
                                    root = oidINSC_Prod,
                                    extension = patientIns
                                }},

                                classCode = RoleClassPatient.PAT,
                                statusCode = new CS() {code = "active"},

                                Item = new PRPA_MT201301UV02Person()
                                {
                                    classCode = EntityClass.PSN,
                                    determinerCode = EntityDeterminer.INSTANCE,
                                    administrativeGenderCode = new CE() {code = sexePatient},
                                    name = new PN[] { new PN()
                                    {
                                        // The name holds a prefix, two family parts and a given
                                        // name. Only the family part qualified BR takes nom_Usuel;
                                        // the part qualified SP and the other parts are literals.
                                        Items= new ENXP[] {  
                                            new enprefix() { Text = new string[] {"Mlle"} },
                                            new enfamily() { 
                                                Text = new string[] {nom_Usuel},
                                                qualifier = new EntityNamePartQualifier[1] {EntityNamePartQualifier.BR}                                          
                                            },
                                            new enfamily() { 
                                                Text = new string[] {"MARTINQUARANTESIX"},
                                                qualifier = new EntityNamePartQualifier[1] {EntityNamePartQualifier.SP}
                                            },
                                            new engiven() { Text = new string[] {"Mariequasix"} }
                                        }
                                    }},
                                    telecom = new TEL[] { new TEL() { use = new TelecommunicationAddressUse[] { TelecommunicationAddressUse.HP}, value="tel:0102030405"} },
			                        birthTime = new TS(){value="19760414"},

			                        addr = new AD[] { new AD(){ 
				                        // The address parts are literals: street line, postal
				                        // code, city and country.
				                        Items = new ADXP[]{
					                        new adxpstreetAddressLine(){Text=new string[]{"1, rue du Chat qui Peche"}},
					                        new adxppostalCode(){Text=new string[]{ "75005"}},
					                        new adxpcity(){Text=new string[]{ "Paris"}},
					                        new adxpcountry(){Text=new string[]{ "France"}}}
				                        }},

			                        contactParty = new PRPA_MT201301UV02ContactParty[] { new PRPA_MT201301UV02ContactParty()
			                        {
				                        // The contact party is coded CARTE_SESAM_VITALE and
				                        // carries its own person with family names qualified BR
				                        // and SP, like the patient's name.
				                        classCode = RoleClassContact.CON,
				                        code = new CE(){code="CARTE_SESAM_VITALE", codeSystem="1.2.250.1.213.4.1.2.5"},
				                        Item = new COCT_MT030207UV07Person()
				                        {
					                        name = new PN[]{ new PN()
					                        {
						                        Items = new ENXP[]{ 
							                        new enfamily(){ Text = new string[]{ "DURAND"},
                                                        qualifier = new EntityNamePartQualifier[1] {EntityNamePartQualifier.BR}                                                     
                                                    },
							                        new enfamily(){ Text = new string[]{ "MARTINQUARANTESIX"},
                                                        qualifier = new EntityNamePartQualifier[1] {EntityNamePartQualifier.SP}
                                                    },
							                        new engiven(){ Text = new string[]{ "Mariequasix"}}
						                        }
					                        }},
					                        birthTime = new TS(){value="780801"}
				                        }
			                        }},
                                },

                                providerOrganization = new COCT_MT150003UV03Organization() { classCode = EntityClassOrganization.ORG, determinerCode = EntityDeterminerSpecific.INSTANCE },
                                subjectOf = new PRPA_MT201301UV02Subject4[] {
			                        new PRPA_MT201301UV02Subject4(){
				                        // There are three administrative observations: consent to
				                        // opening the record (true, dated with the current UTC
				                        // date) and two oppositions (both false). valueSpecified =
				                        // true makes XmlSerializer emit each boolean, including
				                        // the false ones, which would otherwise be left out.
				                        typeCode = ParticipationTargetSubject.SBJ,
				                        administrativeObservation = new PRPA_MT201301UV02AdministrativeObservation()
				                        {
					                        classCode = ActClassObservation.OBS,
					                        moodCode = ActMood.EVN,
					                        code = new CD(){code="CONSENTEMENT_OUVERTURE_DMP", codeSystem="1.2.250.1.213.4.1.2.3", displayName="Consentement a l'ouverture du DMP"},
                                            value = new BL() { value = true, valueSpecified = true },
					                        effectiveTime = new SXCM_TS[]{ new SXCM_TS(){ value=DateTime.UtcNow.ToString("yyyyMMdd")} }
				                        }
			                        },
			                        new PRPA_MT201301UV02Subject4(){
				                        typeCode = ParticipationTargetSubject.SBJ,
				                        administrativeObservation = new PRPA_MT201301UV02AdministrativeObservation()
				                        {
					                        classCode = ActClassObservation.OBS,
					                        moodCode = ActMood.EVN,
					                        code = new CD(){code="OPPOSITION_BRIS_DE_GLACE", codeSystem="1.2.250.1.213.4.1.2.3", displayName="opposition au mode bris de glace"},
					                        value = new BL(){ value = false, valueSpecified = true}
				                        }
			                        },
			                        new PRPA_MT201301UV02Subject4(){
				                        typeCode = ParticipationTargetSubject.SBJ,
				                        administrativeObservation = new PRPA_MT201301UV02AdministrativeObservation()
				                        {
					                        classCode = ActClassObservation.OBS,
					                        moodCode = ActMood.EVN,
					                        code = new CD(){code="OPPOSITION_ACCES_URGENCE", codeSystem="1.2.250.1.213.4.1.2.3", displayName="opposition à l'accès au mode Urgence"},
					                        value = new BL(){ value = false, valueSpecified = true}
				                        }
			                        }
                                }
                            }
                        },

			            // Auteur de la requête
			            author = new MFMI_MT700721UV01Author2() { typeCode = ParticipationAuthorOriginator.AUT,
				            assignedEntity = new COCT_MT090003UV01AssignedEntity()
				            {
					            classCode = RoleClassAssignedEntity.ASSIGNED,
					            id = new II[] {new II(){root="1.2.250.1.71.4.2.1", extension="00B1022322" }},
					            code = new CE(){ code="G15_10/SM04", displayName="Cardiologie et maladies vasculaires (SM)" },
					
					            Item = new COCT_MT090003UV01Person()
					            { 
						            determinerCode = EntityDeterminerSpecific.INSTANCE, classCode = EntityClassPerson.PSN,
						            name = new EN[] {	new PN(){
                                            // The author's name parts (prefix, family, given) are
                                            // literals, like the author's id, specialty code and
                                            // represented organisation.
                                            Items=new ENXP[] {
								                                new enprefix() { Text=new string[] {"Dr."} },
								                                new enfamily() { Text=new string[]{ "CARDIO-CH2232"} },
								                                new engiven() { Text=new string[] {"FELIX"}} 
                                            }
                                        }
                                    }
				                },

                                representedOrganization = new COCT_MT150003UV03Organization() 
				                {
					                classCode = EntityClassOrganization.ORG, 
					                determinerCode = EntityDeterminerSpecific.INSTANCE,
						
					                id = new II[] {new II(){ root = oidOrganisation, extension = "00B102232200"}},
					                name = new ON[] {new ON(){ Text = new string[] {"Cabinet Dr. CARDIO-CH2232" }}},
						
					                contactParty = new COCT_MT150003UV03ContactParty[] { new COCT_MT150003UV03ContactParty() { classCode = RoleClassContact.CON, contactPerson = null }}
				                }
				            }
			            }
                    }
                }
            };


            // The message is returned unsent. launchExample passes it to
            // PatientSoapService.addPatient.
            return msg;
        }
    }
}
