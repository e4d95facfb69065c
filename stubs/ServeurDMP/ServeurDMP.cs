// Stand-in for the DMP (Dossier Médical Partagé, the French shared medical record) web services, which can't be
// had here: a small SOAP 1.2 server on 127.0.0.1 (HttpListener) answering the calls that DMPLibrary makes, at the
// addresses the program's app.config names (DMP.patients, DMP.patientsSpecific, DMP.registry, DMP.repository,
// DMP.repositoryCPE). It reads and writes with DMPLibrary's own message types and keeps its store in a folder per
// patient (INS): dossier.xml (the record: status, authorisation, identity, submission sets and document entries)
// and the documents' contents. The records that exist at the start come from patients.txt beside this file.
//   mono ServeurDMP.exe [port] [store folder] [patients file]
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography.Xml;
using System.Text;
using System.Threading;
using System.Xml;
using System.Xml.Serialization;
using DMPLibrary.DocumentRegistry_Service;
using DMPLibrary.DocumentRegistry_Service2;
using DMPLibrary.PatientsService;
using DMPLibrary.PatientsSpecificService;
using RegistryResponseType = DMPLibrary.DocumentRegistry_Service2.RegistryResponseType;

namespace ServeurDMP
{
    public class Serveur
    {
        const string soap12 = "http://www.w3.org/2003/05/soap-envelope";
        const string rim = "urn:oasis:names:tc:ebxml-regrep:xsd:rim:3.0";
        const string statutApprouve = "urn:oasis:names:tc:ebxml-regrep:StatusType:Approved";
        const string statutRemplace = "urn:oasis:names:tc:ebxml-regrep:StatusType:Deprecated";
        const string schemaUniqueId = "urn:uuid:2e82c1f6-a085-4c72-9da3-8640a32e42ab";
        const string schemaPatientDoc = "urn:uuid:58a6f841-87b3-4a3e-92fd-a8ffeff98427";
        const string schemaPatientLot = "urn:uuid:6b5aea1a-874d-4603-a4bc-96a0a7b38446";
        const string schemaType = "urn:uuid:f0306f51-975f-434e-a61c-c59651d33983";
        const string schemaConfidentialite = "urn:uuid:f4f85eac-e6cb-4883-b524-f2705394840f";
        public const string idRepository = "1.2.250.1.213.1.1.9.1";

        readonly HttpListener ecoute = new HttpListener();
        readonly string dossier;
        readonly object verrou = new object();

        public static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 8092;
            string dossier = args.Length > 1 ? args[1] : "dmp-serveur";
            string patients = args.Length > 2 ? args[2] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "patients.txt");
            Demarrer(port, dossier, patients);
            Console.WriteLine("Serveur DMP sur http://127.0.0.1:" + port + "/ (dossiers dans " + Path.GetFullPath(dossier) + ")");
            Thread.Sleep(Timeout.Infinite);
        }

        /// <summary>Starts the server; the records of the patients file that the store lacks are created.</summary>
        public static Serveur Demarrer(int port, string dossier, string fichierPatients)
        {
            Serveur s = new Serveur(dossier);
            if (File.Exists(fichierPatients))
                foreach (string ligne in File.ReadAllLines(fichierPatients))
                {
                    string[] c = ligne.Split(';');
                    if (ligne.StartsWith("#") || c.Length < 7 || File.Exists(s.fichierDossier(c[0]))) continue;
                    XmlDocument d = s.nouveauDossier(c[0], c[4], c[5], c[6]);
                    d.DocumentElement.SetAttribute("statut", c[1]);
                    d.DocumentElement.SetAttribute("autorisation", c[2]);
                    d.DocumentElement.SetAttribute("mt", c[3]);
                    s.enregistrer(c[0], d);
                }
            s.ecoute.Prefixes.Add("http://127.0.0.1:" + port + "/");
            s.ecoute.Start();
            new Thread(s.boucle) { IsBackground = true }.Start();
            return s;
        }

        public void Arreter() { ecoute.Close(); }

        Serveur(string dossier)
        {
            this.dossier = dossier;
            Directory.CreateDirectory(dossier);
        }

        void boucle()
        {
            while (ecoute.IsListening)
            {
                HttpListenerContext ctx;
                try { ctx = ecoute.GetContext(); } catch { return; }
                ThreadPool.QueueUserWorkItem(_ => traiter(ctx));
            }
        }

        void traiter(HttpListenerContext ctx)
        {
            string reponse;
            int code = 200;
            try
            {
                XmlDocument requete = new XmlDocument();
                requete.PreserveWhitespace = true;
                requete.Load(ctx.Request.InputStream);
                // Only the SOAP Body is read and the Header is ignored. The DMP services require a
                // VIHF authentication assertion in the WS-Security header and a WS-Addressing
                // action, and this stub checks neither.
                XmlElement corps = requete.GetElementsByTagName("Body", soap12).OfType<XmlElement>().First();
                XmlElement message = corps.ChildNodes.OfType<XmlElement>().First();
                lock (verrou)
                    reponse = repondre(message);
            }
            catch (Exception ex)
            {
                code = 500;
                reponse = "<soap:Fault xmlns:soap=\"" + soap12 + "\"><soap:Code><soap:Value>soap:Receiver</soap:Value></soap:Code><soap:Reason><soap:Text xml:lang=\"fr\">"
                    + echapperXml(ex.Message) + "</soap:Text></soap:Reason></soap:Fault>";
            }
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") + " " + ctx.Request.Url.AbsolutePath + " -> " + code);
            byte[] octets = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + soap12 + "\"><soap:Body>" + reponse + "</soap:Body></soap:Envelope>");
            ctx.Response.StatusCode = code;
            ctx.Response.ContentType = "application/soap+xml; charset=utf-8";
            ctx.Response.ContentLength64 = octets.Length;
            ctx.Response.OutputStream.Write(octets, 0, octets.Length);
            ctx.Response.Close();
        }

        static string echapperXml(string s) { return System.Security.SecurityElement.Escape(s); }

        string repondre(XmlElement message)
        {
            switch (message.LocalName)
            {
                case "PRPA_IN201307UV02": return statutPatient(lire<PRPA_IN201307UV02>(message));
                case "PRPA_IN201311UV02": return creerPatient(lire<PRPA_IN201311UV02>(message));
                case "listPatients": return listerPatients(message);
                case "AdhocQueryRequest": return rechercher(lire<AdhocQueryRequest>(message));
                case "SubmitObjectsRequest": return ecrire(majStatut(lire<SubmitObjectsRequest>(message)), "RegistryResponse", "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0");
                case "ProvideAndRegisterDocumentSetRequest": return ecrire(deposer(lire<ProvideAndRegisterDocumentSetRequestType>(message)), "RegistryResponse", "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0");
                case "RetrieveDocumentSetRequest": return ecrire(recuperer(message), "RetrieveDocumentSetResponse", "urn:ihe:iti:xds-b:2007");
            }
            throw new Exception("Opération inconnue du serveur DMP : " + message.LocalName);
        }

        static T lire<T>(XmlElement e)
        {
            return (T)new XmlSerializer(typeof(T), new XmlRootAttribute(e.LocalName) { Namespace = e.NamespaceURI }).Deserialize(new XmlNodeReader(e));
        }

        static string ecrire(object o, string nom, string ns)
        {
            StringBuilder sb = new StringBuilder();
            using (XmlWriter w = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true }))
                new XmlSerializer(o.GetType(), new XmlRootAttribute(nom) { Namespace = ns }).Serialize(w, o);
            return sb.ToString();
        }

        // ------------------------------------------------------------------ store

        string fichierDossier(string ins) { return Path.Combine(Path.Combine(dossier, ins), "dossier.xml"); }

        XmlDocument charger(string ins)
        {
            if (string.IsNullOrEmpty(ins) || !File.Exists(fichierDossier(ins))) return null;
            XmlDocument d = new XmlDocument();
            d.Load(fichierDossier(ins));
            return d;
        }

        XmlDocument nouveauDossier(string ins, string nom, string prenom, string naissance)
        {
            XmlDocument d = new XmlDocument();
            XmlElement r = d.CreateElement("dossier");
            r.SetAttribute("ins", ins);
            r.SetAttribute("statut", "active");
            r.SetAttribute("autorisation", "NON_EXISTE");
            r.SetAttribute("mt", "false");
            r.SetAttribute("nom", nom);
            r.SetAttribute("prenom", prenom);
            r.SetAttribute("naissance", naissance);
            r.SetAttribute("maj", maintenant());
            d.AppendChild(r);
            return d;
        }

        void enregistrer(string ins, XmlDocument d)
        {
            Directory.CreateDirectory(Path.Combine(dossier, ins));
            d.Save(fichierDossier(ins));
        }

        IEnumerable<XmlDocument> tousLesDossiers()
        {
            foreach (string rep in Directory.GetDirectories(dossier))
            {
                XmlDocument d = charger(Path.GetFileName(rep));
                if (d != null) yield return d;
            }
        }

        static string maintenant() { return DateTime.UtcNow.ToString("yyyyMMddHHmmss"); }

        /// <summary>The INS of an XDS patient id "ins^^^&amp;oid&amp;ISO^INS-C^^" (quoted or not).</summary>
        static string insDe(string idXds) { return idXds.Trim('\'', '(', ')').Split('^')[0]; }

        static string slot(XmlElement objet, string nom)
        {
            foreach (XmlElement s in objet.ChildNodes.OfType<XmlElement>())
                if (s.LocalName == "Slot" && s.GetAttribute("name") == nom)
                    return string.Join(",", s.GetElementsByTagName("Value", rim).OfType<XmlElement>().Select(v => v.InnerText));
            return "";
        }

        static string identifiant(XmlElement objet, string schema)
        {
            foreach (XmlElement e in objet.ChildNodes.OfType<XmlElement>())
                if (e.LocalName == "ExternalIdentifier" && e.GetAttribute("identificationScheme") == schema) return e.GetAttribute("value");
            return "";
        }

        static List<string> classifications(XmlElement objet, string schema)
        {
            return objet.ChildNodes.OfType<XmlElement>().Where(e => e.LocalName == "Classification" && e.GetAttribute("classificationScheme") == schema)
                .Select(e => e.GetAttribute("nodeRepresentation")).ToList();
        }

        static void ajouterSlot(XmlElement objet, string nom, string valeur)
        {
            XmlDocument d = objet.OwnerDocument;
            XmlElement s = d.CreateElement("rim", "Slot", rim);
            s.SetAttribute("name", nom);
            XmlElement l = d.CreateElement("rim", "ValueList", rim);
            XmlElement v = d.CreateElement("rim", "Value", rim);
            v.InnerText = valeur;
            l.AppendChild(v);
            s.AppendChild(l);
            objet.InsertBefore(s, objet.FirstChild);
        }

        // ------------------------------------------------------------------ patients

        string statutPatient(PRPA_IN201307UV02 requete)
        {
            string ins = requete.controlActProcess.queryByParameter.parameterList.patientIdentifier[0].value[0].extension;
            XmlDocument d = charger(ins);
            PRPA_IN201308UV02 r = new PRPA_IN201308UV02();
            r.id = new II { root = "1.2.250.1.213.4.1.1.1", extension = Guid.NewGuid().ToString() };
            r.creationTime = new TS { value = maintenant() };
            r.interactionId = new II { root = "2.16.840.1.113883.1.6", extension = "PRPA_IN201308UV02" };
            r.controlActProcess = new PRPA_IN201308UV02MFMI_MT700711UV01ControlActProcess();
            r.controlActProcess.queryAck = new MFMI_MT700711UV01QueryAck { queryId = requete.controlActProcess.queryByParameter.queryId, queryResponseCode = new CS { code = d == null ? "NF" : "OK" } };
            if (d != null)
            {
                XmlElement p = d.DocumentElement;
                r.controlActProcess.subject = new[] { new PRPA_IN201308UV02MFMI_MT700711UV01Subject1 { registrationEvent = new PRPA_IN201308UV02MFMI_MT700711UV01RegistrationEvent {
                    effectiveTime = new IVL_TS { value = p.GetAttribute("fermeture") },
                    subject1 = new PRPA_IN201308UV02MFMI_MT700711UV01Subject2 { patient = new PRPA_MT201303UV02Patient {
                        id = new[] { new II { root = "1.2.250.1.213.1.4.2", extension = ins } }, statusCode = new CS { code = p.GetAttribute("statut") } } } } } };
                if (p.GetAttribute("statut") == "terminated")
                    r.controlActProcess.reasonOf = new[] { new PRPA_IN201308UV02MFMI_MT700711UV01Reason { detectedIssueEvent = new MCAI_MT900001UV01DetectedIssueEvent { code = new CD { code = p.GetAttribute("raison") } } } };
                r.attentionLine = new[] {
                    new MCCI_MT000100UV01AttentionLine { keyWordText = new SC { code = "AUTORISATION" }, value = new CV { code = p.GetAttribute("autorisation") } },
                    new MCCI_MT000100UV01AttentionLine { keyWordText = new SC { code = "STATUT_MT" }, value = new BL { value = p.GetAttribute("mt") == "true", valueSpecified = true } } };
            }
            return ecrire(r, "PRPA_IN201308UV02", "urn:hl7-org:v3");
        }

        string creerPatient(PRPA_IN201311UV02 requete)
        {
            PRPA_MT201301UV02Patient patient = requete.controlActProcess.subject.registrationRequest.subject1.patient;
            string ins = patient.id[0].extension;
            PRPA_IN201311UV02_ResponseType r = new PRPA_IN201311UV02_ResponseType();
            MCCI_MT000300UV01Acknowledgement ack = new MCCI_MT000300UV01Acknowledgement { typeCode = new CS { code = "AA" } };
            if (charger(ins) != null)
            {
                ack.typeCode = new CS { code = "AE" };
                ack.acknowledgementDetail = new[] { new MCCI_MT000300UV01AcknowledgementDetail { code = new CE { code = "DMPAlreadyExists" }, text = new ED { Text = new[] { "Le patient a déjà un DMP" } } } };
                r.Item = new PRPA_IN201313UV02 { acknowledgement = new[] { ack } };
            }
            else
            {
                PRPA_MT201301UV02Person personne = patient.Item as PRPA_MT201301UV02Person;
                EN nom = personne != null && personne.name != null ? personne.name[0] : null;
                Func<Type, string> partie = t => nom == null || nom.Items == null ? "" : string.Join(" ", nom.Items.Where(i => i.GetType() == t).Select(i => string.Concat(i.Text ?? new string[0])));
                XmlDocument d = nouveauDossier(ins, partie(typeof(enfamily)), partie(typeof(engiven)), personne != null && personne.birthTime != null ? personne.birthTime.value : "");
                d.DocumentElement.SetAttribute("autorisation", "VALIDE");
                enregistrer(ins, d);
                r.Item = new PRPA_IN201312UV02 { acknowledgement = new[] { ack } };
            }
            return ecrire(r, "PRPA_IN201311UV02_Response", "urn:hl7-org:v3");
        }

        /// <summary>The records with a document added (LAST_DOCUMENT_DATE) or changed since the date.</summary>
        string listerPatients(XmlElement message)
        {
            string date = "", type = "";
            foreach (XmlElement e in message.ChildNodes.OfType<XmlElement>())
                if (e.LocalName == "date") date = e.InnerText; else if (e.LocalName == "dateType") type = e.InnerText;
            StringBuilder sb = new StringBuilder("<ps:listPatientsResponse xmlns:ps=\"urn:si-dmp-patients-specific\">");
            foreach (XmlDocument d in tousLesDossiers())
            {
                XmlElement p = d.DocumentElement;
                string derniereDate = type == "LAST_AUTO_UPDATE_DATE" ? p.GetAttribute("maj") : p.GetAttribute("depot");
                if (derniereDate.Length == 0 || string.CompareOrdinal(derniereDate, date) < 0) continue;
                PatientListData l = new PatientListData { patronymicalName = p.GetAttribute("nom"), firstName = p.GetAttribute("prenom"), dateOfBirth = p.GetAttribute("naissance"),
                    patientIdentifier = new[] { new PatientIdentifier { nationalId = p.GetAttribute("ins"), nationalIdType = "INS-C" } },
                    lastAccessDate = p.GetAttribute("maj"), lastAddDate = p.GetAttribute("depot"), lastUpdateDate = p.GetAttribute("maj"), MT = p.GetAttribute("mt") == "true" };
                sb.Append(ecrire(l, "patient", ""));
            }
            return sb.Append("</ps:listPatientsResponse>").ToString();
        }

        // ------------------------------------------------------------------ repository

        static RegistryResponseType erreur(string code, string texte)
        {
            return new RegistryResponseType { status = "urn:oasis:names:tc:ebxml-regrep:ResponseStatusType:Failure",
                RegistryErrorList = new RegistryErrorList { RegistryError = new[] { new RegistryError { errorCode = code, codeContext = texte, severity = "urn:oasis:names:tc:ebxml-regrep:ErrorSeverityType:Error" } } } };
        }

        static RegistryResponseType succes() { return new RegistryResponseType { status = "urn:oasis:names:tc:ebxml-regrep:ResponseStatusType:Success" }; }

        /// <summary>
        /// Provide and register: the submission set and its document entries go into the patient's record with
        /// new uuids, the status Approved and the repository's slots (hash, size, repositoryUniqueId); the signature
        /// document must be an XML signature, valid, whose references name the documents' SHA-1; an RPLC association
        /// deprecates the entry it replaces.
        /// </summary>
        RegistryResponseType deposer(ProvideAndRegisterDocumentSetRequestType requete)
        {
            XmlDocument soumission = new XmlDocument();
            soumission.LoadXml(ecrire(requete.SubmitObjectsRequest, "SubmitObjectsRequest", "urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0"));
            List<XmlElement> objets = soumission.DocumentElement.GetElementsByTagName("RegistryObjectList", rim)[0].ChildNodes.OfType<XmlElement>().ToList();
            XmlElement lot = objets.FirstOrDefault(o => o.LocalName == "RegistryPackage");
            if (lot == null) return erreur("XDSRegistryMetadataError", "Lot de soumission absent");
            string ins = insDe(identifiant(lot, schemaPatientLot));
            XmlDocument d = charger(ins);
            if (d == null) return erreur("XDSUnknownPatientId", "Le patient " + ins + " n'a pas de DMP");
            if (d.DocumentElement.GetAttribute("statut") != "active") return erreur("XDSUnknownPatientId", "Le DMP du patient " + ins + " est fermé");
            Dictionary<string, byte[]> contenus = (requete.Document ?? new ProvideAndRegisterDocumentSetRequestTypeDocument[0]).ToDictionary(c => c.id, c => c.Value);

            // The signature: an XML signature whose references are the documents (by their id in the submission).
            List<XmlElement> entrees = objets.Where(o => o.LocalName == "ExtrinsicObject").ToList();
            XmlElement entreeSignature = entrees.FirstOrDefault(o => classifications(o, "urn:uuid:41a5887f-8865-4c09-adf7-e362475b143a").Contains("urn:oid:1.3.6.1.4.1.19376.1.2.1.1.1"));
            if (entreeSignature == null || !contenus.ContainsKey(entreeSignature.GetAttribute("id"))) return erreur("XDSRegistryMetadataError", "Signature du lot absente");
            string refus = verifierSignature(contenus[entreeSignature.GetAttribute("id")], entrees.Where(o => o != entreeSignature).ToDictionary(o => identifiant(o, schemaUniqueId), o => contenus.ContainsKey(o.GetAttribute("id")) ? contenus[o.GetAttribute("id")] : null));
            if (refus != null) return erreur("XDSRegistryMetadataError", refus);

            // Every submitted object gets a fresh uuid, even one whose id is already a urn:uuid.
            // An IHE XDS.b registry replaces only symbolic ids and keeps uuids that the submitter
            // supplies.
            Dictionary<string, string> uuids = objets.ToDictionary(o => o.GetAttribute("id"), o => "urn:uuid:" + Guid.NewGuid());
            string heure = maintenant();
            lot.SetAttribute("id", uuids[lot.GetAttribute("id")]);
            lot.SetAttribute("status", statutApprouve);
            d.DocumentElement.AppendChild(d.ImportNode(lot, true));
            foreach (XmlElement e in entrees)
            {
                if (e == entreeSignature) continue;
                string id = e.GetAttribute("id");
                if (!contenus.ContainsKey(id)) return erreur("XDSMissingDocument", "Document absent : " + id);
                byte[] contenu = contenus[id];
                using (SHA1 sha = SHA1.Create())
                    ajouterSlot(e, "hash", BitConverter.ToString(sha.ComputeHash(contenu)).Replace("-", ""));
                ajouterSlot(e, "size", contenu.Length.ToString(CultureInfo.InvariantCulture));
                ajouterSlot(e, "repositoryUniqueId", idRepository);
                e.SetAttribute("id", uuids[id]);
                e.SetAttribute("status", statutApprouve);
                e.SetAttribute("lot", lot.GetAttribute("id"));
                File.WriteAllBytes(Path.Combine(Path.Combine(dossier, ins), uuids[id].Substring(9) + ".bin"), contenu);
                d.DocumentElement.AppendChild(d.ImportNode(e, true));
            }
            foreach (XmlElement a in objets.Where(o => o.LocalName == "Association" && o.GetAttribute("associationType") == "urn:ihe:iti:2007:AssociationType:RPLC"))
            {
                XmlElement ancien = entree(d, a.GetAttribute("targetObject"));
                if (ancien == null) return erreur("XDSRegistryMetadataError", "Document remplacé inconnu : " + a.GetAttribute("targetObject"));
                ancien.SetAttribute("status", statutRemplace);
            }
            d.DocumentElement.SetAttribute("depot", heure);
            d.DocumentElement.SetAttribute("maj", heure);
            enregistrer(ins, d);
            return succes();
        }

        /// <summary>Null when the signature is valid and each of its references is the SHA-1 of the document it names.</summary>
        static string verifierSignature(byte[] signature, Dictionary<string, byte[]> documents)
        {
            try
            {
                XmlDocument s = new XmlDocument();
                s.PreserveWhitespace = true;
                s.Load(new MemoryStream(signature));
                XmlElement sig = (XmlElement)s.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)[0];
                SignedXml verif = new SignedXml(s);
                verif.LoadXml(sig);
                X509Certificate2 certificat = verif.KeyInfo.OfType<KeyInfoX509Data>().SelectMany(k => k.Certificates.OfType<X509Certificate2>()).FirstOrDefault();
                if (certificat == null || !verif.CheckSignature(certificat, true)) return "Signature du lot invalide";
                if (!certificat.Extensions.OfType<X509KeyUsageExtension>().Any(k => (k.KeyUsages & X509KeyUsageFlags.NonRepudiation) != 0)) return "Le certificat de la signature n'est pas un certificat de signature";
                foreach (KeyValuePair<string, byte[]> doc in documents)
                {
                    XmlElement reference = s.GetElementsByTagName("Reference", SignedXml.XmlDsigNamespaceUrl).OfType<XmlElement>().FirstOrDefault(r => r.GetAttribute("URI") == doc.Key);
                    if (reference == null || doc.Value == null) return "Le document " + doc.Key + " n'est pas signé";
                    using (SHA1 sha = SHA1.Create())
                        if (reference.GetElementsByTagName("DigestValue", SignedXml.XmlDsigNamespaceUrl)[0].InnerText != Convert.ToBase64String(sha.ComputeHash(doc.Value)))
                            return "L'empreinte du document " + doc.Key + " ne correspond pas à la signature";
                }
                return null;
            }
            catch (Exception ex)
            {
                return "Signature du lot illisible : " + ex.Message;
            }
        }

        static XmlElement entree(XmlDocument d, string uuid)
        {
            return d.DocumentElement.ChildNodes.OfType<XmlElement>().FirstOrDefault(e => e.GetAttribute("id") == uuid);
        }

        RetrieveDocumentSetResponseType recuperer(XmlElement message)
        {
            RetrieveDocumentSetResponseType r = new RetrieveDocumentSetResponseType { RegistryResponse = new DMPLibrary.DocumentRegistry_Service.RegistryResponseType { status = "urn:oasis:names:tc:ebxml-regrep:ResponseStatusType:Success" } };
            List<RetrieveDocumentSetResponseTypeDocumentResponse> reponses = new List<RetrieveDocumentSetResponseTypeDocumentResponse>();
            foreach (XmlElement demande in message.ChildNodes.OfType<XmlElement>())
            {
                string uniqueId = demande.ChildNodes.OfType<XmlElement>().Where(e => e.LocalName == "DocumentUniqueId").Select(e => e.InnerText).FirstOrDefault();
                foreach (XmlDocument d in tousLesDossiers())
                {
                    XmlElement e = d.DocumentElement.ChildNodes.OfType<XmlElement>().FirstOrDefault(x => x.LocalName == "ExtrinsicObject" && identifiant(x, schemaUniqueId) == uniqueId);
                    if (e == null) continue;
                    reponses.Add(new RetrieveDocumentSetResponseTypeDocumentResponse { RepositoryUniqueId = idRepository, DocumentUniqueId = uniqueId, mimeType = e.GetAttribute("mimeType"),
                        Document = File.ReadAllBytes(Path.Combine(Path.Combine(dossier, d.DocumentElement.GetAttribute("ins")), e.GetAttribute("id").Substring(9) + ".bin")) });
                }
            }
            // This stub answers Success when at least one requested document is found and Failure
            // only when none is. The IHE Retrieve Document Set transaction answers PartialSuccess,
            // with an error for each missing document, when only some are found.
            if (reponses.Count == 0) r.RegistryResponse = new DMPLibrary.DocumentRegistry_Service.RegistryResponseType { status = "urn:oasis:names:tc:ebxml-regrep:ResponseStatusType:Failure" };
            r.DocumentResponse = reponses.ToArray();
            return r;
        }

        // ------------------------------------------------------------------ registry

        /// <summary>UpdateDocumentSet: each UpdateAvailabilityStatus association moves its entry from OriginalStatus to NewStatus.</summary>
        RegistryResponseType majStatut(SubmitObjectsRequest requete)
        {
            XmlDocument soumission = new XmlDocument();
            soumission.LoadXml(ecrire(requete, "SubmitObjectsRequest", "urn:oasis:names:tc:ebxml-regrep:xsd:lcm:3.0"));
            List<XmlElement> objets = soumission.DocumentElement.GetElementsByTagName("RegistryObjectList", rim)[0].ChildNodes.OfType<XmlElement>().ToList();
            XmlElement lot = objets.FirstOrDefault(o => o.LocalName == "RegistryPackage");
            string ins = lot == null ? "" : insDe(identifiant(lot, schemaPatientLot));
            XmlDocument d = charger(ins);
            if (d == null) return erreur("XDSUnknownPatientId", "Le patient " + ins + " n'a pas de DMP");
            foreach (XmlElement a in objets.Where(o => o.LocalName == "Association" && o.GetAttribute("associationType") == "urn:ihe:iti:2010:AssociationType:UpdateAvailabilityStatus"))
            {
                XmlElement e = entree(d, a.GetAttribute("targetObject"));
                if (e == null) return erreur("XDSMetadataUpdateError", "Document inconnu : " + a.GetAttribute("targetObject"));
                if (e.GetAttribute("status") != slot(a, "OriginalStatus")) return erreur("XDSMetadataUpdateError", "Le statut du document n'est pas " + slot(a, "OriginalStatus"));
                if (slot(a, "NewStatus").Length == 0) return erreur("XDSMetadataUpdateError", "Nouveau statut absent");
                e.SetAttribute("status", slot(a, "NewStatus"));
            }
            d.DocumentElement.SetAttribute("maj", maintenant());
            enregistrer(ins, d);
            return succes();
        }

        static List<string> valeursListe(string liste)
        {
            return liste.Trim('(', ')').Split(',').Select(v => v.Trim().Trim('\'')).Where(v => v.Length > 0).ToList();
        }

        static bool dansPeriode(string date, string debut, string fin)
        {
            if (debut.Length > 0 && string.CompareOrdinal(date, debut) < 0) return false;
            if (fin.Length > 0 && string.CompareOrdinal(date.Substring(0, Math.Min(date.Length, fin.Length)), fin) >= 0) return false;
            return true;
        }

        /// <summary>The stored queries FindDocuments, FindSubmissionSets and GetSubmissionSetAndContents.</summary>
        string rechercher(AdhocQueryRequest requete)
        {
            Dictionary<string, string> p = (requete.AdhocQuery.Slot ?? new SlotType1[0]).ToDictionary(s => s.name, s => s.ValueList.Value[0]);
            Func<string, string> param = n => p.ContainsKey(n) ? p[n] : "";
            List<XmlElement> trouves = new List<XmlElement>();
            string idRequete = requete.AdhocQuery.id;
            if (idRequete == "urn:uuid:e8e3cb2c-e39c-46b9-99e4-c12f57260b83")   // GetSubmissionSetAndContents
            {
                string uuid = param("$XDSSubmissionSetEntryUUID").Trim('\'');
                foreach (XmlDocument d in tousLesDossiers())
                {
                    XmlElement lot = entree(d, uuid);
                    if (lot == null) continue;
                    trouves.Add(lot);
                    // Only the submission set and its document entries are returned. The IHE
                    // GetSubmissionSetAndContents query also returns the set's folders and its
                    // HasMember associations.
                    trouves.AddRange(d.DocumentElement.ChildNodes.OfType<XmlElement>().Where(e => e.GetAttribute("lot") == uuid));
                }
            }
            else
            {
                bool lots = idRequete == "urn:uuid:f26abbcb-ac74-4422-8a30-edb644bbc1a9";   // FindSubmissionSets
                XmlDocument d = charger(insDe(param(lots ? "$XDSSubmissionSetPatientId" : "$XDSDocumentEntryPatientId")));
                if (d == null)
                    return ecrire(erreur("XDSUnknownPatientId", "Patient inconnu du DMP"), "AdhocQueryResponse", "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0");
                List<string> statuts = valeursListe(param(lots ? "$XDSSubmissionSetStatus" : "$XDSDocumentEntryStatus"));
                List<string> types = valeursListe(param("$XDSDocumentEntryTypeCode")).Select(t => t.Split('^')[0]).ToList();
                List<string> confidentialites = valeursListe(param("$XDSDocumentEntryConfidentialityCode")).Select(t => t.Split('^')[0]).ToList();
                foreach (XmlElement e in d.DocumentElement.ChildNodes.OfType<XmlElement>().Where(e => e.LocalName == (lots ? "RegistryPackage" : "ExtrinsicObject")))
                {
                    // An empty status list lets every entry through here. For FindDocuments and
                    // FindSubmissionSets, IHE makes the status parameter required, and a registry
                    // answers a query without it with an error.
                    if (statuts.Count > 0 && !statuts.Contains(e.GetAttribute("status"))) continue;
                    if (lots)
                    {
                        if (!dansPeriode(slot(e, "submissionTime"), param("$XDSSubmissionSetSubmissionTimeFrom"), param("$XDSSubmissionSetSubmissionTimeTo"))) continue;
                    }
                    else
                    {
                        if (types.Count > 0 && !classifications(e, schemaType).Any(types.Contains)) continue;
                        if (confidentialites.Count > 0 && !classifications(e, schemaConfidentialite).Any(confidentialites.Contains)) continue;
                        if (!dansPeriode(slot(e, "creationTime"), param("$XDSDocumentEntryCreationTimeFrom"), param("$XDSDocumentEntryCreationTimeTo"))) continue;
                    }
                    trouves.Add(e);
                }
            }
            XmlDocument r = new XmlDocument();
            XmlElement racine = r.CreateElement("query", "AdhocQueryResponse", "urn:oasis:names:tc:ebxml-regrep:xsd:query:3.0");
            racine.SetAttribute("status", "urn:oasis:names:tc:ebxml-regrep:ResponseStatusType:Success");
            XmlElement liste = r.CreateElement("rim", "RegistryObjectList", rim);
            foreach (XmlElement e in trouves)
            {
                if (requete.ResponseOption != null && requete.ResponseOption.returnType == ResponseOptionTypeReturnType.ObjectRef)
                {
                    XmlElement o = r.CreateElement("rim", "ObjectRef", rim);
                    o.SetAttribute("id", e.GetAttribute("id"));
                    liste.AppendChild(o);
                }
                else
                {
                    XmlElement copie = (XmlElement)r.ImportNode(e, true);
                    copie.RemoveAttribute("lot");
                    liste.AppendChild(copie);
                }
            }
            racine.AppendChild(liste);
            r.AppendChild(racine);
            return r.DocumentElement.OuterXml;
        }
    }
}
