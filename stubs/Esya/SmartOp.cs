// Stand-in for the ESYA smart card operations (device stand-in): the card readers are the cards in the card
// folder, one "<terminal>.p12" file (PKCS#12, password = PIN) per terminal, with "<terminal>.cer" beside it,
// the certificate a card hands out without a PIN. The folder is $ESYA_CARDS, else "cards" next to the exe.
using System;
using System.IO;
using System.Linq;

namespace tr.gov.tubitak.uekae.esya.api.smartcard.pkcs11
{
    public class SmartOp
    {
        internal static string cardFolder()
        {
            string folder = Environment.GetEnvironmentVariable("ESYA_CARDS");
            return string.IsNullOrEmpty(folder) ? Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cards") : folder;
        }

        internal static string cardFile(string terminal, string extension)
        {
            return Path.Combine(cardFolder(), terminal + extension);
        }

        public static string[] getCardTerminals()
        {
            if (!Directory.Exists(cardFolder()))
                return new string[0];
            return Directory.GetFiles(cardFolder(), "*.p12").Select(Path.GetFileNameWithoutExtension).OrderBy(t => t).ToArray();
        }
    }
}
