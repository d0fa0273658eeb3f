// EdmServis: stand-in for the integrator's e-invoice web service (the EFaturaEDMPort contract that clsEFatura
// calls), so the program can run and be tested on this machine. It is not the real service: a SOAP 1.1 server
// over HTTP on 127.0.0.1 that answers the operations clsEFatura calls (LoginRequest, LogoutRequest,
// CheckUserRequest, SendInvoiceRequest, GetInvoiceRequest) from the files in its data folder; any other operation gets a fault.
//   mono EdmServis.exe PORT DATAFOLDER
// Data folder (lines starting with # are comments; files are read on every request, so edits apply at once):
//   kullanicilar.txt   portal users, one a line:              USER;PASSWORD;company VKN
//   mukellefler.txt    registered taxpayers, one mailbox a line: VKN;ALIAS;TITLE;TYPE;REGISTER_TIME
//   belgeler.txt       documents held, one a line:            UUID;ID;KIND;SENDER_VKN;SENDER_ALIAS;RECEIVER_VKN;RECEIVER_ALIAS;ISSUE_DATE;STATUS;SUBSTATUS[;ARCHIVED]
//   belgeler\UUID.xml  their UBL content
// SendInvoice appends to belgeler.txt; lines may also be added or their status changed by hand, as a counterparty
// or the tax office would. A user's outgoing documents are those whose SENDER_VKN is its company's VKN, its
// incoming ones those whose RECEIVER_VKN is. KIND is FATURA or IRSALIYE. STATUS: outgoing SEND (SUBSTATUS SUCCEED,
// WAIT_APPLICATION_RESPONSE, FAILED...), ACCEPTED or REJECTED by the receiver; incoming RECEIVE, ACCEPT or REJECT
// (our answer). ARCHIVED Y puts a document in the archive.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace EdmServis
{
    public class Servis
    {
        static readonly XNamespace S = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace T = "http://tempuri.org/";

        readonly string klasor;
        readonly HttpListener dinleyici = new HttpListener();
        readonly Dictionary<string, string[]> oturumlar = new Dictionary<string, string[]>();
        readonly Dictionary<string, Func<XElement, XElement>> islemler;

        public static void Main(string[] args)
        {
            new Servis(int.Parse(args[0]), args[1]);
            Console.WriteLine("EdmServis: http://127.0.0.1:" + args[0] + "/ data " + Path.GetFullPath(args[1]));
            Thread.Sleep(Timeout.Infinite);
        }

        public Servis(int port, string veriKlasoru)
        {
            klasor = Path.GetFullPath(veriKlasoru);
            Directory.CreateDirectory(Path.Combine(klasor, "belgeler"));
            islemler = new Dictionary<string, Func<XElement, XElement>>
            {
                { "LoginRequest", Login },
                { "LogoutRequest", Logout },
                { "CheckUserRequest", CheckUser },
                { "SendInvoiceRequest", SendInvoice },
                { "GetInvoiceRequest", GetInvoice },
            };
            dinleyici.Prefixes.Add("http://127.0.0.1:" + port + "/");
            dinleyici.Start();
            new Thread(Dinle) { IsBackground = true }.Start();
        }

        public void Durdur()
        {
            dinleyici.Close();
        }

        void Dinle()
        {
            while (dinleyici.IsListening)
            {
                HttpListenerContext baglam;
                try { baglam = dinleyici.GetContext(); }
                catch (Exception) { return; }
                Cevapla(baglam);
            }
        }

        void Cevapla(HttpListenerContext baglam)
        {
            string islem = (baglam.Request.Headers["SOAPAction"] ?? "").Trim('"');
            XElement cevap;
            int durum = 200;
            try
            {
                Func<XElement, XElement> islev;
                if (!islemler.TryGetValue(islem, out islev)) throw new PortalHatasi(1000, "Desteklenmeyen işlem: " + islem);
                cevap = islev(XDocument.Load(baglam.Request.InputStream).Root.Element(S + "Body").Elements().First());
            }
            catch (Exception ex)
            {
                durum = 500;
                PortalHatasi h = ex as PortalHatasi ?? new PortalHatasi(1000, ex.Message);
                cevap = new XElement(S + "Fault", new XElement("faultcode", "soap:" + (h.Kod == 1000 ? "Server" : "Client")),
                    new XElement("faultstring", h.Message),
                    new XElement("detail", new XElement(T + "RequestFault", new XElement(T + "ERROR_CODE", h.Kod), new XElement(T + "ERROR_SHORT_DES", h.Message))));
            }
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") + " " + islem + " " + durum);
            XElement zarf = new XElement(S + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", S), new XElement(S + "Body", cevap));
            byte[] govde = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?>" + zarf.ToString(SaveOptions.DisableFormatting));
            baglam.Response.StatusCode = durum;
            baglam.Response.ContentType = "text/xml; charset=utf-8";
            baglam.Response.ContentLength64 = govde.Length;
            baglam.Response.OutputStream.Write(govde, 0, govde.Length);
            baglam.Response.Close();
        }

        XElement Login(XElement istek)
        {
            string kullanici = Deger(istek, "USER_NAME");
            string[] k = Satirlar("kullanicilar.txt").FirstOrDefault(s => s.Length >= 3 && s[0] == kullanici && s[1] == Deger(istek, "PASSWORD"));
            if (k == null) throw new PortalHatasi(2005, "Kullanıcı adı veya şifre hatalı: " + kullanici);
            string oturum = Guid.NewGuid().ToString("N");
            oturumlar[oturum] = k;
            return new XElement(T + "LoginResponse", new XElement(T + "SESSION_ID", oturum));
        }

        XElement Logout(XElement istek)
        {
            Kullanici(istek);
            oturumlar.Remove(Deger(istek, "SESSION_ID"));
            return new XElement(T + "LogoutResponse");
        }

        // Looks up taxpayers by exact VKN/TCKN, or else by a part of the title (either case, Turkish letters).
        XElement CheckUser(XElement istek)
        {
            Kullanici(istek);
            string vkn = Deger(istek, "USER", "IDENTIFIER").Trim();
            CultureInfo tr = new CultureInfo("tr-TR");
            string unvan = Deger(istek, "USER", "TITLE").Trim().ToUpper(tr);
            IEnumerable<string[]> bulunan = Satirlar("mukellefler.txt").Where(m => m.Length >= 5
                && (vkn != "" ? m[0] == vkn : unvan != "" && m[2].ToUpper(tr).Contains(unvan)));
            return new XElement(T + "CheckUserResponse", bulunan.Select(m => new XElement(T + "USER",
                new XElement(T + "IDENTIFIER", m[0]), new XElement(T + "ALIAS", m[1]), new XElement(T + "TITLE", m[2]),
                new XElement(T + "TYPE", m[3]), new XElement(T + "REGISTER_TIME", m[4]))));
        }

        // Stores each UBL document (Invoice or DespatchAdvice) sent from the user's company to a registered mailbox
        // (an e-Arşiv invoice, ProfileID EARSIVFATURA, to anyone).
        XElement SendInvoice(XElement istek)
        {
            string[] k = Kullanici(istek);
            string gonderenVkn = Deger(istek, "SENDER", "IDENTIFIER"), gonderenPk = Deger(istek, "SENDER", "ALIAS");
            string aliciVkn = Deger(istek, "RECEIVER", "IDENTIFIER"), aliciPk = Deger(istek, "RECEIVER", "ALIAS");
            if (gonderenVkn != k[2]) throw new PortalHatasi(2020, "Gönderici VKN kullanıcının firmasına ait değil: " + gonderenVkn);
            XElement cevap = new XElement(T + "SendInvoiceResponse");
            foreach (XElement belge in istek.Elements().Where(e => e.Name.LocalName == "INVOICE"))
            {
                byte[] icerik = Convert.FromBase64String(Deger(belge, "CONTENT"));
                XElement ubl = XDocument.Load(new MemoryStream(icerik)).Root;
                string tur = ubl.Name.LocalName == "Invoice" ? "FATURA" : ubl.Name.LocalName == "DespatchAdvice" ? "IRSALIYE" : "";
                string uuid = Deger(ubl, "UUID");
                if (tur == "") throw new PortalHatasi(2040, "Belge UBL faturası veya irsaliyesi değil: " + ubl.Name.LocalName);
                if (uuid == "") throw new PortalHatasi(2041, "Belgede UUID (ETTN) yok");
                if (Satirlar("belgeler.txt").Any(b => b[0] == uuid)) throw new PortalHatasi(2050, "Bu ETTN ile gönderilmiş bir belge var: " + uuid);
                // An e-Arşiv invoice goes to a receiver with no mailbox; the others need a registered one.
                if (Deger(ubl, "ProfileID") != "EARSIVFATURA" && !Satirlar("mukellefler.txt").Any(m => m.Length >= 2 && m[0] == aliciVkn && m[1] == aliciPk))
                    throw new PortalHatasi(2030, "Alıcı posta kutusu kayıtlı değil: " + aliciVkn + " " + aliciPk);
                string altDurum = Deger(ubl, "ProfileID") == "TICARIFATURA" ? "WAIT_APPLICATION_RESPONSE" : "SUCCEED";
                File.WriteAllBytes(Path.Combine(klasor, "belgeler", uuid + ".xml"), icerik);
                File.AppendAllText(Path.Combine(klasor, "belgeler.txt"), string.Join(";", uuid, Deger(ubl, "ID"), tur,
                    gonderenVkn, gonderenPk, aliciVkn, aliciPk, Deger(ubl, "IssueDate"), "SEND", altDurum) + "\n");
                cevap.Add(new XElement(T + "INVOICE", new XElement(T + "ID", Deger(ubl, "ID")), new XElement(T + "UUID", uuid), new XElement(T + "STATUS", "SEND")));
            }
            return cevap;
        }

        // The user's company's documents of one direction (IN: received, OUT: sent) and kind, with their state, the
        // parties' titles and the amount from the UBL file, and the file itself unless HEADER_ONLY is Y.
        XElement GetInvoice(XElement istek)
        {
            string[] k = Kullanici(istek);
            bool gelen = Deger(istek, "INVOICE_SEARCH_KEY", "DIRECTION") == "IN";
            string tur = Deger(istek, "INVOICE_SEARCH_KEY", "TYPE");
            bool icerikle = Deger(istek, "HEADER_ONLY") != "Y";
            XElement cevap = new XElement(T + "GetInvoiceResponse");
            foreach (string[] b in Satirlar("belgeler.txt").Where(b => b.Length >= 10 && b[2] == tur && b[gelen ? 5 : 3] == k[2]))
            {
                string dosya = Path.Combine(klasor, "belgeler", b[0] + ".xml");
                XElement ubl = File.Exists(dosya) ? XDocument.Load(dosya).Root : new XElement("yok");
                XElement basliklar = new XElement(T + "HEADER", new XElement(T + "SENDER", b[3]), new XElement(T + "RECEIVER", b[5]),
                    new XElement(T + "SUPPLIER", Unvan(ubl, "SupplierParty")), new XElement(T + "CUSTOMER", Unvan(ubl, "CustomerParty")),
                    new XElement(T + "ISSUE_DATE", b[7]), new XElement(T + "PAYABLE_AMOUNT", Deger(ubl, "LegalMonetaryTotal", "PayableAmount")),
                    new XElement(T + "SUBSTATUS", b[9]), new XElement(T + "ARCHIVED", b.Length > 10 && b[10] == "Y" ? "true" : "false"));
                XElement belge = new XElement(T + "INVOICE", new XElement(T + "ID", b[1]), new XElement(T + "UUID", b[0]), new XElement(T + "STATUS", b[8]), basliklar);
                if (icerikle && File.Exists(dosya)) belge.Add(new XElement(T + "CONTENT", Convert.ToBase64String(File.ReadAllBytes(dosya))));
                cevap.Add(belge);
            }
            return cevap;
        }

        // The name of the UBL party whose element ends so (AccountingSupplierParty, DespatchSupplierParty...), or "".
        static string Unvan(XElement ubl, string taraf)
        {
            XElement p = ubl.Elements().FirstOrDefault(e => e.Name.LocalName.EndsWith(taraf));
            return p == null ? "" : Deger(p, "Party", "PartyName", "Name").Trim();
        }

        // The users line of the request's session.
        string[] Kullanici(XElement istek)
        {
            string[] k;
            if (!oturumlar.TryGetValue(Deger(istek, "SESSION_ID"), out k)) throw new PortalHatasi(2010, "Oturum geçersiz");
            return k;
        }

        // The text of the child element reached by these local names, or "".
        static string Deger(XElement e, params string[] yol)
        {
            foreach (string ad in yol)
            {
                e = e?.Elements().FirstOrDefault(c => c.Name.LocalName == ad);
            }
            return e?.Value ?? "";
        }

        IEnumerable<string[]> Satirlar(string dosya)
        {
            string yol = Path.Combine(klasor, dosya);
            if (!File.Exists(yol)) return new string[0][];
            return File.ReadAllLines(yol, Encoding.UTF8).Where(s => s.Trim() != "" && !s.StartsWith("#")).Select(s => s.Split(';')).ToList();
        }
    }

    public class PortalHatasi : Exception
    {
        public readonly int Kod;

        public PortalHatasi(int kod, string mesaj) : base(mesaj)
        {
            Kod = kod;
        }
    }
}
