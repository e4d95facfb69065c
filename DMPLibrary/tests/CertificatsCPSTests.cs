using System;
using System.Diagnostics;
using System.IO;
using DMPLibrary.ServicesDMP;
using Xunit;

namespace DMPLibrary.Tests
{
    /// <summary>
    /// The test CPS card's certificates, put into Mono's store by stubs/cartes/certificats-cps.sh as the start puts
    /// them, loaded as the DMP services load them: the card's practitioner, and the authentication certificate the
    /// MSSanté sending presents.
    /// </summary>
    public class CertificatsCPSTests
    {
        [Fact]
        public void loadCertificates_donne_le_praticien_de_la_carte_CPS()
        {
            DirectoryInfo d = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            while (!File.Exists(Path.Combine(d.FullName, "stubs", "cartes", "certificats-cps.sh")))
                d = d.Parent;
            Process p = Process.Start(new ProcessStartInfo("sh", Path.Combine(d.FullName, "stubs", "cartes", "certificats-cps.sh")) { UseShellExecute = false });
            p.WaitForExit();
            Assert.Equal(0, p.ExitCode);

            BaseService service = new BaseService();
            service.loadCertificates(true);
            Assert.Equal("8", service.type_Id_National);
            Assert.Equal("99900012345", service.id_National);
            Assert.Equal("MEDECIN", service.nom_Patronymique_medecin);
            Assert.Equal("UTILISATEUR", service.prenom_Usuel_medecin);
            Assert.Equal("499900012", service.identifiant_structure);
            Assert.Equal("10", service.profession);
            Assert.Equal("SM54", service.savoirFaireRPPS);
            Assert.True(service.signatureCertificate.HasPrivateKey);
            Assert.Same(service.authCertificate, AuthentificationUtil.AuthentificationUtil_instance.authCertificate);
        }
    }
}
