using System;
using System.Data;
using System.IO;
using System.ServiceModel;
using System.Threading;
using System.Windows.Forms;
using EFatura.EDMEfatura;

namespace EFatura
{
    /// <summary>
    /// Client of the integrator's e-invoice portal (the EFaturaEDMPort contract). login opens a
    /// channel to frmGiris.portalUrl (despatches: portalUrlIrsaliye) and keeps the session it gets;
    /// every later call uses that session until logout ends it.
    /// </summary>
    public class clsEFatura
    {
        private ChannelFactory<EFaturaEDMPort> portalFabrika;
        private EFaturaEDMPort portal;
        private string oturumNo = "";

        public bool login(string kullaniciAdi, string sifre, eIslemBelgeSenaryoTipi belgeTipi)
        {
            // An open session is closed first, so one instance holds one session at a time.
            if (portal != null) logout(belgeTipi);
            string adres = belgeTipi == eIslemBelgeSenaryoTipi.EIRSALIYE ? frmGiris.portalUrlIrsaliye : frmGiris.portalUrl;
            try
            {
                BasicHttpBinding binding = new BasicHttpBinding();
                binding.MaxReceivedMessageSize = int.MaxValue;
                if (adres.StartsWith("https", StringComparison.OrdinalIgnoreCase)) binding.Security.Mode = BasicHttpSecurityMode.Transport;
                portalFabrika = new ChannelFactory<EFaturaEDMPort>(binding, new EndpointAddress(adres));
                portal = portalFabrika.CreateChannel();
                LoginRequest istek = new LoginRequest { USER_NAME = kullaniciAdi, PASSWORD = sifre };
                oturumNo = portalCagir(() => portal.Login(new EDM_LoginRequestMessage { LoginRequest = istek })).LoginResponse.SESSION_ID;
                return true;
            }
            catch (Exception ex)
            {
                kapat();
                MessageBox.Show("Portala giriş yapılamadı: " + hataMetni(ex));
                return false;
            }
        }

        public void logout(eIslemBelgeSenaryoTipi belgeTipi)
        {
            if (portal == null) return;
            try
            {
                portalCagir(() => portal.Logout(new EDM_LogoutRequestMessage { LogoutRequest = new LogoutRequest { SESSION_ID = oturumNo } }));
            }
            catch
            {
                // The session ends with the channel either way.
            }
            kapat();
        }

        /// <summary>
        /// Returns {VKN, mailbox alias, title, type, registration time} of the registered
        /// taxpayer with this VKN/TCKN, or five empty strings when there is none (or no session).
        /// </summary>
        public string[] musteriEfaturaMukellefimi(string vergiNumarasi)
        {
            string[] sonuc = new string[] { "", "", "", "", "" };
            USER[] bulunanlar = mukellefAra(new USER { IDENTIFIER = vergiNumarasi });
            if (bulunanlar.Length > 0)
            {
                USER m = bulunanlar[0];
                sonuc = new string[] { m.IDENTIFIER ?? "", m.ALIAS ?? "", m.TITLE ?? "", m.TYPE ?? "", m.REGISTER_TIME ?? "" };
            }
            return sonuc;
        }

        /// <summary>
        /// The registered taxpayers whose title contains the text, one row per mailbox, in the
        /// columns VERGINUMARASI, UNVAN, POSTAKUTUSU, TIPI, KAYITZAMANI. The caller always passes
        /// 1 as the second argument; nothing here depends on it.
        /// </summary>
        public DataTable mukellefDoldurGridListe(string unvan, int sayfa)
        {
            DataTable liste = new DataTable();
            liste.Columns.Add("VERGINUMARASI", typeof(string));
            liste.Columns.Add("UNVAN", typeof(string));
            liste.Columns.Add("POSTAKUTUSU", typeof(string));
            liste.Columns.Add("TIPI", typeof(string));
            liste.Columns.Add("KAYITZAMANI", typeof(string));
            foreach (USER m in mukellefAra(new USER { TITLE = unvan }))
            {
                liste.Rows.Add(m.IDENTIFIER, m.TITLE, m.ALIAS, m.TYPE, m.REGISTER_TIME);
            }
            return liste;
        }

        /// <summary>
        /// Sends the UBL file to the receiver's mailbox and tells the user the outcome. Returns
        /// whether the portal took the document. The last two arguments are not used here.
        /// </summary>
        public bool sendInvoiceOrDespatch(string gonderenVkn, string gonderenPostaKutusu, string aliciVkn, string aliciPostaKutusu, string dosyaYolu, eIslemBelgeSenaryoTipi belgeTipi, string p7, bool p8)
        {
            string belgeAdi = belgeTipi == eIslemBelgeSenaryoTipi.EIRSALIYE ? "İrsaliye" : "Fatura";
            try
            {
                if (portal == null) throw new InvalidOperationException("portal oturumu açık değil.");
                SendInvoiceRequest istek = new SendInvoiceRequest
                {
                    SESSION_ID = oturumNo,
                    SENDER = new PARTY { IDENTIFIER = gonderenVkn, ALIAS = gonderenPostaKutusu },
                    RECEIVER = new PARTY { IDENTIFIER = aliciVkn, ALIAS = aliciPostaKutusu },
                    INVOICE = new INVOICE[] { new INVOICE { CONTENT = File.ReadAllBytes(dosyaYolu) } }
                };
                INVOICE gonderilen = portalCagir(() => portal.SendInvoice(new EDM_SendInvoiceRequestMessage { SendInvoiceRequest = istek })).SendInvoiceResponse.INVOICE[0];
                MessageBox.Show(belgeAdi + " gönderildi.\nBelge No: " + gonderilen.ID + "\nETTN: " + gonderilen.UUID + "\nDurum: " + gonderilen.STATUS);
                return true;
            }
            catch (Exception ex)
            {
                MessageBox.Show(belgeAdi + " gönderilemedi: " + hataMetni(ex));
                return false;
            }
        }

        /// <summary>
        /// The company's documents of this direction ("IN": addressed to it, "OUT": sent by it) and
        /// kind that the portal holds, each with its number, date, parties, amount and state; with
        /// icerikle, also their UBL content. Tells the user when the portal can't be asked and
        /// returns none.
        /// </summary>
        public INVOICE[] gelenGidenBelgeler(string gelenGidenFaturaYonu, eIslemBelgeSenaryoTipi belgeTipi, bool icerikle)
        {
            try
            {
                if (portal == null) throw new InvalidOperationException("portal oturumu açık değil.");
                GetInvoiceRequest istek = new GetInvoiceRequest
                {
                    SESSION_ID = oturumNo,
                    INVOICE_SEARCH_KEY = new GetInvoiceRequestINVOICE_SEARCH_KEY { DIRECTION = gelenGidenFaturaYonu, TYPE = belgeTipi == eIslemBelgeSenaryoTipi.EIRSALIYE ? "IRSALIYE" : "FATURA" },
                    HEADER_ONLY = icerikle ? "N" : "Y"
                };
                return portalCagir(() => portal.GetInvoice(new EDM_GetInvoiceRequestMessage { GetInvoiceRequest = istek })).GetInvoiceResponse.INVOICE ?? new INVOICE[0];
            }
            catch (Exception ex)
            {
                MessageBox.Show("Portaldan belgeler alınamadı: " + hataMetni(ex));
                return new INVOICE[0];
            }
        }

        private USER[] mukellefAra(USER aranan)
        {
            if (portal == null) return new USER[0];
            try
            {
                CheckUserRequest istek = new CheckUserRequest { SESSION_ID = oturumNo, USER = aranan };
                return portalCagir(() => portal.CheckUser(new EDM_CheckUserRequestMessage { CheckUserRequest = istek })).CheckUserResponse.USER ?? new USER[0];
            }
            catch
            {
                // A failed query counts as no match; the callers have no error path.
                return new USER[0];
            }
        }

        /// <summary>
        /// Makes one portal call with no synchronization context. Under Mono the HTTP client may
        /// post its completion to the WinForms context of this thread, which is blocked waiting
        /// for it, and the call then hangs until its timeout.
        /// </summary>
        private static T portalCagir<T>(Func<T> cagri)
        {
            SynchronizationContext baglam = SynchronizationContext.Current;
            SynchronizationContext.SetSynchronizationContext(null);
            try
            {
                return cagri();
            }
            finally
            {
                SynchronizationContext.SetSynchronizationContext(baglam);
            }
        }

        private static string hataMetni(Exception ex)
        {
            FaultException<REQUEST_ERRORType> portalHatasi = ex as FaultException<REQUEST_ERRORType>;
            if (portalHatasi != null && portalHatasi.Detail != null)
                return portalHatasi.Detail.ERROR_CODE + " " + portalHatasi.Detail.ERROR_SHORT_DES;
            return ex.Message;
        }

        private void kapat()
        {
            if (portalFabrika != null) portalFabrika.Abort();
            portalFabrika = null;
            portal = null;
            oturumNo = "";
        }
    }
}
