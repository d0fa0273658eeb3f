// Stand-in for the ESYA example's e-invoice signer (working replacement): signs a UBL invoice in place with an
// enveloped XML signature made with the card's certificate and key, put in the invoice's
// ext:UBLExtensions/ext:UBLExtension/ext:ExtensionContent, and checks such a signature.
using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography.Xml;
using System.Windows.Forms;
using System.Xml;
using tr.gov.tubitak.uekae.esya.api.cmssignature.example.util;

namespace tr.gov.tubitak.uekae.esya.api.xades.example.efatura
{
    public class EFatura
    {
        private const string Ext = "urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2";

        public string faturaFileName;

        public string singedInvoiceFileName
        {
            get { return faturaFileName; }
        }

        public void signEFatura(string smartCardName, string pin)
        {
            X509Certificate2 cert = SmartCardManager.getInstance(smartCardName).login(pin);
            XmlDocument doc = new XmlDocument { PreserveWhitespace = true };
            doc.Load(faturaFileName);

            XmlNamespaceManager ns = new XmlNamespaceManager(doc.NameTable);
            ns.AddNamespace("ext", Ext);
            XmlNode content = doc.SelectSingleNode("/*/ext:UBLExtensions/ext:UBLExtension/ext:ExtensionContent", ns);
            if (content == null)
            {
                XmlNode extensions = doc.SelectSingleNode("/*/ext:UBLExtensions", ns)
                    ?? doc.DocumentElement.PrependChild(doc.CreateElement("ext", "UBLExtensions", Ext));
                content = extensions.AppendChild(doc.CreateElement("ext", "UBLExtension", Ext))
                    .AppendChild(doc.CreateElement("ext", "ExtensionContent", Ext));
            }
            // A signature made earlier is replaced.
            while (content.HasChildNodes)
                content.RemoveChild(content.FirstChild);

            // The signature is plain XML-DSig (RSA-SHA256, enveloped transform, certificate in
            // KeyInfo) with no XAdES qualifying properties such as signing time or
            // signing-certificate digest, which the ESYA XAdES library adds to the e-invoice
            // signatures it makes.
            SignedXml signed = new SignedXml(doc) { SigningKey = cert.PrivateKey };
            signed.SignedInfo.SignatureMethod = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256";
            Reference reference = new Reference("") { DigestMethod = "http://www.w3.org/2001/04/xmlenc#sha256" };
            reference.AddTransform(new XmlDsigEnvelopedSignatureTransform());
            signed.AddReference(reference);
            signed.KeyInfo.AddClause(new KeyInfoX509Data(cert));
            signed.ComputeSignature();
            content.AppendChild(doc.ImportNode(signed.GetXml(), true));
            doc.Save(singedInvoiceFileName);
        }

        // Shows the result in a message box when a window is open, else on the console.
        public bool validate()
        {
            XmlDocument doc = new XmlDocument { PreserveWhitespace = true };
            doc.Load(singedInvoiceFileName);
            XmlElement signature = (XmlElement)doc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)[0];
            bool valid = false;
            if (signature != null)
            {
                SignedXml signed = new SignedXml(doc);
                signed.LoadXml(signature);
                X509Certificate2 cert = signed.KeyInfo.OfType<KeyInfoX509Data>()
                    .SelectMany(d => d.Certificates.Cast<X509Certificate2>()).FirstOrDefault();
                valid = cert != null && signed.CheckSignature(cert, true);
            }
            string result = (valid ? "İmza geçerli: " : "İmza geçersiz: ") + Path.GetFileName(singedInvoiceFileName);
            if (Application.OpenForms.Count > 0)
                MessageBox.Show(result);
            else
                Console.WriteLine(result);
            return valid;
        }
    }
}
