// Stand-in for the ESYA certificate wrapper that a card returns.
using System.Security.Cryptography.X509Certificates;

namespace tr.gov.tubitak.uekae.esya.api.crypto.util
{
    public class ECertificate
    {
        private readonly X509Certificate2 certificate;

        public ECertificate(X509Certificate2 certificate)
        {
            this.certificate = certificate;
        }

        public X509Certificate2 asX509Certificate2()
        {
            return certificate;
        }
    }
}
