using System;
using System.Collections.Generic;

namespace DMPLibrary.Tools.CDAReader
{
    /// <summary>
    /// A person named in a CDA document (patient, author, sampler...).
    /// </summary>
    public class clUnePersonne
    {
        /// <summary>
        /// Identifier (extension) and the OID of its issuer (root).
        /// </summary>
        public string id = "";
        public string idOrganisation = "";
        /// <summary>
        /// Birth name, first given name and all given names (space separated).
        /// </summary>
        public string nom = "";
        public string prenom = "";
        public string prenoms = "";
        public string nomUtilise = "";
        public string prenomUtilise = "";
        public string sexe = "";
        /// <summary>
        /// Birth date as dd/MM/yyyy, and the INSEE code of the birth place.
        /// </summary>
        public string dateNaissanceStr = "";
        public string lieuNaissance = "";
    }

    /// <summary>
    /// One unit in which a lab variable can be given.
    /// </summary>
    public class uneUniteVariable
    {
        public short numForme = 0;
        public string valeurVariable = "";
        public string uniteVariable = "";
        public string lowRef = "";
        public string highRef = "";
    }

    /// <summary>
    /// A lab result (biology variable) of a CDA document.
    /// </summary>
    public class var_biologie
    {
        /// <summary>
        /// LOINC code and label of the analysis.
        /// </summary>
        public string codeVariable = "";
        public string libelleVariable = "";
        /// <summary>
        /// The result, in each unit it is given in.
        /// </summary>
        public List<uneUniteVariable> uniteVariable = new List<uneUniteVariable>();
    }

    /// <summary>
    /// The content of a CDA document as the program uses it.
    /// </summary>
    public class CDAFile
    {
        public string idCDARoot = "";
        public string idCDAExtension = "";
        /// <summary>
        /// Type of document (LOINC or DMP code of the header's code).
        /// </summary>
        public string codeTypeCDA = "";
        public string titre = "";
        public DateTime dateCDA;
        public clUnePersonne patient;
        public List<var_biologie> variables = new List<var_biologie>();
        /// <summary>
        /// Time of the specimen collection, as the CDA writes it (yyyyMMddHHmmss...).
        /// </summary>
        public string datePrelevement = "";
        public clUnePersonne personnePrelevement;
        public clPathologies pathologies;
        /// <summary>
        /// The embedded file of an unstructured document and its media type; null for a structured
        /// one, whose narrative is in contenuHTML.
        /// </summary>
        public byte[] contenuFichier;
        public string typeFichier = "";
        public string contenuHTML = "";
    }

    /// <summary>
    /// The XDM metadata (METADATA.XML) that comes with a CDA document in a secure message.
    /// </summary>
    public class CDAMetadonnees
    {
        /// <summary>
        /// uniqueId, patientId and title of the document entry.
        /// </summary>
        public string uniqueId = "";
        public string patientId = "";
        public string titre = "";
    }
}
