/*
 * Checks that SoapServiceBase.createHeader carries the action and the practitioner's token. The
 * first header entry holds the action text, and the third holds the Security element with the SAML
 * assertion. A second call with an undefined purpose of use shows that the attribute is then left
 * out.
 */
using System.Web.Services.Protocols;
using System.Xml;
using DMPLibrary.SoapService;
using Xunit;

namespace DMPLibrary.Tests
{
    public class EnteteSoapTests
    {
        [Fact]
        public void createHeader_porte_action_et_VIHF_du_praticien()
        {
            VIHF.VIHF vihf = new VIHF.VIHF();
            vihf.NameId = "810001234567";
            vihf.Identifiant_Structure = "123456789";
            vihf.Ressource_Id = "2800175123456^^^&1.2.250.1.213.1.4.2&ISO^INS-C";
            vihf.purposeOfuse = new VIHF.PurposeOfUse(VIHF.tPurposeOfUse.BrizDeGlace);
            vihf.addRole(new VIHF.Role("10", "Médecin", "1.2.250.1.71.1.2.7"));

            SoapUnknownHeader[] entetes = SoapServiceBase.createHeader("urn:ihe:iti:2007:RegistryStoredQuery", vihf, null, false, false);

            Assert.Equal("urn:ihe:iti:2007:RegistryStoredQuery", entetes[0].Element.InnerText);
            XmlElement securite = entetes[2].Element;
            Assert.Equal("Security", securite.LocalName);
            XmlNamespaceManager ns = new XmlNamespaceManager(securite.OwnerDocument.NameTable);
            // The assertion is saml2-prefixed, while Role and PurposeOfUse are in the HL7 v3
            // namespace without a prefix, so both need a bound prefix for XPath.
            ns.AddNamespace("saml2", VIHF.VIHF.samlUri);
            ns.AddNamespace("hl7", "urn:hl7-org:v3");
            Assert.Equal("810001234567", securite.SelectSingleNode("saml2:Assertion/saml2:Subject/saml2:NameID", ns).InnerText);
            Assert.Equal("123456789", securite.SelectSingleNode("//saml2:Attribute[@Name='Identifiant_Structure']/saml2:AttributeValue", ns).InnerText);
            Assert.Equal(vihf.Ressource_Id, securite.SelectSingleNode("//saml2:Attribute[@Name='urn:oasis:names:tc:xacml:2.0:resource:resource-id']/saml2:AttributeValue", ns).InnerText);
            Assert.Equal("10", ((XmlElement)securite.SelectSingleNode("//hl7:Role", ns)).GetAttribute("code"));
            // BrizDeGlace maps to the code "BRIS_DE_GLACE" through PurposeOfUse.code.
            Assert.Equal("BRIS_DE_GLACE", ((XmlElement)securite.SelectSingleNode("//hl7:PurposeOfUse", ns)).GetAttribute("code"));
            // A normal access without a purpose to send leaves the attribute out.
            vihf.purposeOfuse = new VIHF.PurposeOfUse(VIHF.tPurposeOfUse.NON_DEFINI);
            securite = SoapServiceBase.createHeader("a", vihf, null, false, false)[2].Element;
            Assert.Null(securite.SelectSingleNode("//hl7:PurposeOfUse", ns));
        }
    }
}
