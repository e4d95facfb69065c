/*
 * Tests the lookup helpers of XDSDocumentBaseService, which map extensions to MIME types and
 * statuses to labels. They also test the conversion of a CreationPatient.tInfosDMP into the
 * program's own tInfosDMP, and how StreamUtil picks a text encoding from the byte-order mark.
 */
using System.IO;
using System.Text;
using DMPLibrary.ServicesDMP;
using DMPLibrary.Tools;
using Xunit;

namespace DMPLibrary.Tests
{
    public class CorrespondancesTests
    {
        /// <summary>
        /// Each row is checked in both directions, so these five pairs must map one to one.
        /// </summary>
        [Theory]
        [InlineData(".pdf", "application/pdf")]
        [InlineData(".txt", "text/plain")]
        [InlineData(".rtf", "text/rtf")]
        [InlineData(".jpg", "image/jpeg")]
        [InlineData(".tiff", "image/tiff")]
        public void extension_et_type_se_correspondent(string extension, string type)
        {
            Assert.Equal(type, XDSDocumentBaseService.getTypeFromExtension(extension));
            Assert.Equal(extension, XDSDocumentBaseService.getExtensionFromType(type));
        }

        [Fact]
        public void type_ou_statut_inconnu()
        {
            // Unknown inputs give an empty string, not null, and the upper-case ".PDF" shows that
            // the extension lookup is case-sensitive.
            Assert.Equal("", XDSDocumentBaseService.getExtensionFromType("application/zip"));
            Assert.Equal("", XDSDocumentBaseService.getTypeFromExtension(".PDF"));
            Assert.Equal("Actif", XDSDocumentBaseService.getLibelleStatut(XDSDocumentBaseService.statutApprouve));
            Assert.Equal("Supprimé", XDSDocumentBaseService.getLibelleStatut(XDSDocumentBaseService.statutSupprime));
            // An unknown status is returned unchanged as its own label.
            Assert.Equal("urn:autre", XDSDocumentBaseService.getLibelleStatut("urn:autre"));
        }

        [Fact]
        public void statuts_du_dossier_dans_les_termes_du_programme()
        {
            CreationPatient.tInfosDMP reponse = new CreationPatient.tInfosDMP();
            reponse.erreur = new tErreursDMP() { CodeErreur = "DMPOk" };
            reponse.statutDMP = CreationPatient.tStatutDMP.SUPPRIME;
            reponse.statutAutorisation = CreationPatient.tStatutAutorisation.EXPIRE;
            reponse.infosFermeture.dateFermeture = "20260101";

            // The assignment relies on a conversion from the service type, which maps SUPPRIME to
            // Ferme and EXPIRE to expire and copies the closing information.
            tInfosDMP infos = reponse;

            Assert.Equal(tStatutDMP.Ferme, infos.statutDMP);
            Assert.Equal(tStatutAutorisation.expire, infos.statutAutorisation);
            Assert.Equal("20260101", infos.infosFermeture.dateFermeture);
            // The program shows the texts of CreationPatient for its own values.
            Assert.Equal("Le DMP n'existe pas", CreationPatient.getTextFromStatut((CreationPatient.tStatutDMP)(int)tStatutDMP.dmpNonCree));
            // The casts through int assume both enums give the same numeric values to these
            // members.
            Assert.Equal("DMP Patient actif", CreationPatient.getTextFromStatut((CreationPatient.tStatutDMP)(int)tStatutDMP.dmpAutorise));
            Assert.Equal("Autorisation Valide", CreationPatient.getAutorisationText((CreationPatient.tStatutAutorisation)(int)tStatutAutorisation.en_vigueur));
        }

        [Fact]
        public void texte_lu_selon_son_marqueur_d_encodage()
        {
            // The Latin-1 bytes carry no mark and the UTF-8 bytes start with the preamble; the
            // test expects both to decode to the same text.
            byte[] latin1 = Encoding.GetEncoding("iso-8859-1").GetBytes("Hémoglobine");
            byte[] utf8 = Encoding.UTF8.GetPreamble();
            utf8 = Concat(utf8, Encoding.UTF8.GetBytes("Hémoglobine"));
            Assert.Equal("Hémoglobine", StreamUtil.GetStandardStringFromStream(new MemoryStream(latin1), false));
            Assert.Equal("Hémoglobine", StreamUtil.GetStandardStringFromStream(new MemoryStream(utf8), false));
        }

        private static byte[] Concat(byte[] a, byte[] b)
        {
            byte[] r = new byte[a.Length + b.Length];
            a.CopyTo(r, 0);
            b.CopyTo(r, a.Length);
            return r;
        }
    }
}
