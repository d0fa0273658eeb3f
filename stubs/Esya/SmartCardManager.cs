// Stand-in for the ESYA example's smart card manager (device stand-in): one open card at a time, read from
// the card folder of SmartOp; the private key opens only with the right PIN, as on a card.
using System.IO;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using tr.gov.tubitak.uekae.esya.api.crypto.util;
using tr.gov.tubitak.uekae.esya.api.smartcard.pkcs11;

namespace tr.gov.tubitak.uekae.esya.api.cmssignature.example.util
{
    public class SmartCardManager
    {
        private static SmartCardManager instance;
        private readonly string terminal;

        private SmartCardManager(string terminal)
        {
            this.terminal = terminal;
        }

        public static SmartCardManager getInstance(string terminal)
        {
            if (instance == null || instance.terminal != terminal)
                instance = new SmartCardManager(terminal);
            return instance;
        }

        public static void reset()
        {
            instance = null;
        }

        public ECertificate getSignatureCertificate(bool checkQCStatement, bool checkBeforeUse)
        {
            return new ECertificate(new X509Certificate2(SmartOp.cardFile(terminal, ".cer")));
        }

        // The certificate with its private key, after logging in to the card with the PIN.
        internal X509Certificate2 login(string pin)
        {
            byte[] card = File.ReadAllBytes(SmartOp.cardFile(terminal, ".p12"));
            try
            {
                return new X509Certificate2(card, pin);
            }
            catch (CryptographicException e)
            {
                throw new CryptographicException("PIN yanlış: " + terminal, e);
            }
        }
    }
}
