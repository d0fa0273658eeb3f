/*
 * Sends invoices, e-archive invoices and despatches from the main menu's outgoing lists to a
 * portal process, then checks the portal's log, the saved XML and the numbering. GonderimOrtami is
 * an xUnit class fixture: it is built once for all tests here. It starts the portal, builds the
 * schema with sistemGuncelle and enters three customers. Before each test, the test-class
 * constructor restores the frmGiris statics, clears the invoice details, the ZZZ_FISNO numbers and
 * the portal log, starts closing message boxes, and shows a new menu. Each test opens a list
 * through a navigation link, ticks rows, presses send and compares the results.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;

namespace EFatura.Tests
{
    /// <summary>
    /// The SQL Server stand-in with the program's own schema (sistemGuncelle) and the portal stand-in
    /// on free loopback ports; company DEMO with the portal user's VKN and GIB series ABC / IRS.
    /// </summary>
    public sealed class GonderimOrtami : IDisposable
    {
        public readonly SqlSunucusu Db = new SqlSunucusu();
        /// <summary>
        /// Unique folder names per fixture, so runs do not share the portal's files or the
        /// program's saved XML.
        /// </summary>
        public readonly string Portal = Path.Combine(Path.GetTempPath(), "edm-" + Guid.NewGuid().ToString("N"));
        public readonly string Klasor = Path.Combine(Path.GetTempPath(), "efatura-gidecek-" + Guid.NewGuid().ToString("N"));
        readonly Process servis;
        readonly string adres;

        public GonderimOrtami()
        {
            // Starts the portal process; adres receives its address, which Ayarla hands to the
            // program.
            servis = Ortam.PortalBaslat(Portal, out adres);
            Ayarla();
            // Runs after Ayarla, which calls Db.Baglan and sets the company and folders the
            // program reads.
            new sistemTanimlamalari().sistemGuncelle(false);
            Db.Calistir("DELETE FROM ZZZ_EFATURA_CARI_HESAPLAR");
            // Two e-invoice customers, of types TICARI and TEMEL, with mailboxes, and one EARSIV
            // customer with an empty mailbox.
            Db.Calistir("INSERT INTO ZZZ_EFATURA_CARI_HESAPLAR (MUSTERIKODU, EFATURA, EFATURATIPI, POSTAKUTUSU) VALUES ('120.01.001', 1, 'TICARI', 'urn:mail:defaultpk@ornek-firma.example'), ('120.01.002', 1, 'TEMEL', 'urn:mail:faturapk@ege-gida.example'), ('120.02.001', 0, 'EARSIV', '')");
        }

        /// <summary>What login (firmaBilgileriYukle) would have set for company DEMO.</summary>
        public void Ayarla()
        {
            Db.Baglan();
            frmGiris.sirketKodu = "DEMO";
            frmGiris.bulunulanDirectory = Klasor;
            frmGiris.bizimVergiNoTCKimlikNo = "1234567801";
            frmGiris.bizimFirmaAdi = "ÖRNEK FİRMA A.Ş.";
            frmGiris.bizimIl = "İstanbul";
            frmGiris.bizimIlceSemt = "Kadıköy";
            frmGiris.bizimGibSeriEFatura = "ABC";
            frmGiris.bizimGibSeriIrsaliye = "IRS";
            frmGiris.gondericiBirimPostaKutusu = "urn:mail:defaultgb@ornek-firma.example";
            frmGiris.portalUser = "portal";
            frmGiris.portalSifre = "portal123";
            frmGiris.portalUrl = adres;
            frmGiris.portalUrlIrsaliye = adres + "irsaliye";
        }

        public void Dispose()
        {
            // The process is killed and awaited before its folder is deleted below.
            servis.Kill();
            servis.WaitForExit();
            Db.Dispose();
            Directory.Delete(Portal, true);
            // without MONO_IOMAP the program's "\\" paths are file names in the temp folder
            foreach (string e in Directory.GetFileSystemEntries(Path.GetTempPath(), Path.GetFileName(Klasor) + "*"))
            {
                if (Directory.Exists(e)) Directory.Delete(e, true); else File.Delete(e);
            }
        }
    }

    public class GidecekFaturalarTests : IClassFixture<GonderimOrtami>, IDisposable
    {
        readonly GonderimOrtami o;
        readonly frmAnaMenuDevex menu = new frmAnaMenuDevex();
        readonly Timer mesajKapat = new Timer { Interval = 100 };

        public GidecekFaturalarTests(GonderimOrtami o)
        {
            this.o = o;
            // The frmGiris statics are shared with other test classes; AnaMenuTests, for one,
            // points bulunulanDirectory elsewhere. So they are set again before every test.
            o.Ayarla();
            o.Db.Calistir("DELETE FROM ZZZ_E_FATURA_DETAYLARI");
            o.Db.Calistir("DELETE FROM ZZZ_FISNO");
            // belgeler.txt is the portal's log of received documents. Deleting it starts every
            // test from an empty list of sent documents.
            File.Delete(Path.Combine(o.Portal, "belgeler.txt"));
            // The outcome boxes clsEFatura shows are closed as they come.
            mesajKapat.Tick += (s, e) =>
            {
                // Runs on the UI thread during the modal loop of each box. Setting DialogResult
                // closes the box, so a send returns without waiting for a click.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name.Contains("MessageBox")).ToList()) f.DialogResult = DialogResult.OK;
            };
            mesajKapat.Start();
            menu.Show();
        }

        public void Dispose()
        {
            mesajKapat.Dispose();
            menu.Dispose();
        }

        gidecekFaturalar Ac(string link)
        {
            LinkLabel l = (LinkLabel)menu.Controls.Find(link, true)[0];
            Ortam.Cagir(l, "OnLinkClicked", new LinkLabelLinkClickedEventArgs(l.Links[0]));
            // Single() throws unless the link left exactly one screen in panelMain.
            return (gidecekFaturalar)Ortam.Alan<Control>(menu, "panelMain").Controls.Cast<Control>().Single();
        }

        static DataTable Liste(gidecekFaturalar ekran)
        {
            return (DataTable)Ortam.Alan<DevExpress.XtraGrid.GridControl>(ekran, "gridListe").DataSource;
        }

        static string[] Numaralar(gidecekFaturalar ekran)
        {
            // object + string concatenates, e.g. "A" and 1001 give "A1001".
            return Liste(ekran).Rows.Cast<DataRow>().Select(r => r["EVRAKSERI"] + "" + r["EVRAKSIRA"]).ToArray();
        }

        static void Gonder(gidecekFaturalar ekran, params int[] satirlar)
        {
            // Rows are ticked in the view's order, which is the order the grid shows. With no
            // indexes, the send runs with nothing ticked.
            foreach (int i in satirlar) Liste(ekran).DefaultView[i]["islem"] = "true";
            Ortam.Cagir(ekran, "btnGonder_Click", null, EventArgs.Empty);
        }

        // Portal's outgoing documents: ID;KIND;RECEIVER_VKN, in the order sent.
        string[] PortaldakiGidenler()
        {
            string dosya = Path.Combine(o.Portal, "belgeler.txt");
            if (!File.Exists(dosya)) return new string[0];
            // Skips # and empty lines, keeps the documents whose field 3 is our own tax number,
            // and returns fields 1, 2 and 5.
            return File.ReadAllLines(dosya).Where(s => !s.StartsWith("#") && s != "").Select(s => s.Split(';'))
                .Where(b => b[3] == "1234567801").Select(b => b[1] + ";" + b[2] + ";" + b[5]).ToArray();
        }

        string Dosya(string klasor, string belgeNo)
        {
            // Backslash path as the program builds it, e.g.
            // Klasor\GidenFaturalar\DEMO\ABC2024000000001.xml.
            return o.Klasor + "\\" + klasor + "\\DEMO\\" + belgeNo + ".xml";
        }

        [Fact]
        public void EFaturaKayitliMusterilerinFaturalariniSiraliNumaraylaGonderir()
        {
            gidecekFaturalar ekran = Ac("navGonderilecekEfaturalar");
            Assert.Equal(new[] { "A1001", "A1002", "A1003" }, Numaralar(ekran));
            Assert.Equal("Gönderilecek Faturalarımız", Ortam.Alan<Control>(ekran, "groupControl1").Text);

            // Nothing ticked, so nothing reaches the portal.
            Gonder(ekran);
            Assert.Empty(PortaldakiGidenler());

            Gonder(ekran, 0, 1);
            // Numbers are series + year + nine-digit sequence, counting from 1 because ZZZ_FISNO
            // was cleared.
            Assert.Equal(new[] { "ABC2024000000001;FATURA;1234567801", "ABC2024000000002;FATURA;3334445556" }, PortaldakiGidenler());
            Assert.True(File.Exists(Dosya("GidenFaturalar", "ABC2024000000001")));
            Assert.Equal("TEMELFATURA", XDocument.Parse(File.ReadAllText(Dosya("GidenFaturalar", "ABC2024000000002"))).Root.Elements().First(e => e.Name.LocalName == "ProfileID").Value);
            // Sent rows leave the list.
            Assert.Equal(new[] { "A1003" }, Numaralar(ekran));
        }

        // A click on a row's Seç box shows it ticked, and only the ticked row goes.
        [Fact]
        public void TiklananKutuIsaretliGorunurYalnizIsaretliGider()
        {
            gidecekFaturalar ekran = Ac("navGonderilecekEfaturalar");
            DataGridView tablo = Ortam.Alan<Control>(ekran, "gridListe").Controls.OfType<DataGridView>().Single();
            // Column 0, row 1: one click ticks only the second row.
            Ortam.Cagir(tablo, "OnCellContentClick", new DataGridViewCellEventArgs(0, 1));
            Assert.Equal(new object[] { false, true, false }, tablo.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[0].Value));

            Ortam.Cagir(ekran, "btnGonder_Click", null, EventArgs.Empty);
            Assert.Equal(new[] { "ABC2024000000001;FATURA;3334445556" }, PortaldakiGidenler());
        }

        [Fact]
        public void EArsivDigerMusterilerinFaturalariniPostaKutusuzGonderir()
        {
            gidecekFaturalar ekran = Ac("navGonderilecekEArsivlFaturalari");
            Assert.Equal(new[] { "B2001", "B2002" }, Numaralar(ekran));

            Gonder(ekran, 1);
            // The e-archive row goes as FATURA to the third customer, with no mailbox.
            Assert.Equal(new[] { "ABC2024000000001;FATURA;12345678901" }, PortaldakiGidenler());
            XElement fatura = XDocument.Parse(File.ReadAllText(Dosya("GidenFaturalar", "ABC2024000000001"))).Root;
            Assert.Equal("EARSIVFATURA", fatura.Elements().First(e => e.Name.LocalName == "ProfileID").Value);
            // Opening the list again shows only the unsent B2001.
            Assert.Equal(new[] { "B2001" }, Numaralar(Ac("navGonderilecekEArsivlFaturalari")));
        }

        [Fact]
        public void EIrsaliyeGonderilirPortalinReddettigiListedeKalirNumaraHarcamaz()
        {
            gidecekFaturalar ekran = Ac("navGonderilecekERısaliyeler");
            Assert.Equal(new[] { "IR501", "IR502" }, Numaralar(ekran));

            // 502's customer has no e-invoice mailbox: the portal refuses it.
            Gonder(ekran, 0, 1);
            Assert.Equal(new[] { "IRS2024000000001;IRSALIYE;1234567801" }, PortaldakiGidenler());
            Assert.Equal("DespatchAdvice", XDocument.Parse(File.ReadAllText(Dosya("GidenIrsaliyeler", "IRS2024000000001"))).Root.Name.LocalName);
            Assert.Equal(new[] { "IR502" }, Numaralar(ekran));
            // The test expects 2 after a single accepted despatch numbered 1.
            Assert.Equal(2, new clsTicariSistem().sonGibKaldigiSira("IRS", eIslemBelgeSenaryoTipi.EIRSALIYE));
        }

        [Fact]
        public void NumaraSeriVeBelgeTuruneGoreSonKayittanDevamEder()
        {
            // Only the first row matches series ABC, type FATURA and company DEMO. Its 41 makes
            // the next numbers 42 and 43, while 99, 500 and 700 differ in type, series or company.
            o.Db.Calistir("INSERT INTO ZZZ_FISNO (FISNO, EVRAKSERI, EVRAKTIPI, SIRKETKODU) VALUES (41, 'ABC', 'FATURA', 'DEMO'), (99, 'ABC', 'IRSALIYE', 'DEMO'), (500, 'XYZ', 'FATURA', 'DEMO'), (700, 'ABC', 'FATURA', 'IST2')");
            Gonder(Ac("navGonderilecekEfaturalar"), 2);
            Gonder(Ac("navGonderilecekEArsivlFaturalari"), 0);
            // The e-invoice and e-archive lists share one ABC FATURA counter: 42 for the first
            // send, 43 for the second.
            Assert.Equal(new[] { "ABC2024000000042;FATURA;1234567801", "ABC2024000000043;FATURA;5556667778" }, PortaldakiGidenler());
        }

        [Fact]
        public void IkiKdvOranliFaturaninXmliOranBasinaToplamVerir()
        {
            // Maps the unit ADET to code C62, asserted on the first line below.
            new clsTicariSistem().sqlCalistirAnaDataBase("INSERT INTO ZZZ_EFATURA_STOK_BIRIMLERI (unit_ismi, unit_UC_kod) VALUES ('ADET', 'C62')", false);
            gidecekFaturalar ekran = Ac("navGonderilecekEfaturalar");
            DataRow belge = Liste(ekran).Rows[0];
            DataTable musteri = new DataTable();
            using (var c = new System.Data.SqlClient.SqlConnection(frmGiris.connStringTicariSistem))
                new System.Data.SqlClient.SqlDataAdapter("SELECT * FROM MUSTERI WHERE MUSTERIKODU='120.01.001'", c).Fill(musteri);
            XElement f = XElement.Parse(ekran.faturaXml(belge, musteri.Rows[0], "ABC2024000000001", "E7B1C2D3-0000-4000-8000-000000000001", new DateTime(2024, 3, 1)));
            // e returns the first child with that local name, ignoring namespaces, and throws if
            // there is none; d returns its text.
            Func<XElement, string, XElement> e = (x, ad) => x.Elements().First(c => c.Name.LocalName == ad);
            Func<XElement, string, string> d = (x, ad) => e(x, ad).Value;

            Assert.Equal("TICARIFATURA", d(f, "ProfileID"));
            Assert.Equal("Mart siparişi", d(f, "Note"));
            Assert.Equal("2", d(f, "LineCountNumeric"));
            XElement vergi = e(f, "TaxTotal");
            // 193.00 = 2.00 + 191.00, i.e. 1% of 200.00 plus 20% of 955.00.
            Assert.Equal("193.00", d(vergi, "TaxAmount"));
            Assert.Equal(new[] { "1.00 200.00 2.00", "20.00 955.00 191.00" },
                vergi.Elements().Where(x => x.Name.LocalName == "TaxSubtotal").Select(x => d(x, "Percent") + " " + d(x, "TaxableAmount") + " " + d(x, "TaxAmount")));
            XElement toplam = e(f, "LegalMonetaryTotal");
            // 1155.00 = 955.00 + 200.00 before tax, and 1348.00 = 1155.00 + 193.00 with tax.
            Assert.Equal(new[] { "1155.00", "1155.00", "1348.00", "1348.00" }, toplam.Elements().Select(x => x.Value));

            XElement[] satirlar = f.Elements().Where(x => x.Name.LocalName == "InvoiceLine").ToArray();
            Assert.Equal("C62", e(satirlar[0], "InvoicedQuantity").Attribute("unitCode").Value);
            Assert.Equal("955.00", d(satirlar[0], "LineExtensionAmount"));
            Assert.Equal("95.50000", d(e(satirlar[0], "Price"), "PriceAmount"));
            Assert.Equal("191.00", d(e(satirlar[0], "TaxTotal"), "TaxAmount"));
            // the customer's own code for STK001 (MULTIKOD_TANIMLARI)
            Assert.Equal("ORN-A4", d(e(e(satirlar[0], "Item"), "BuyersItemIdentification"), "ID"));
            // The second line's item has no code from the customer, so no BuyersItemIdentification
            // element is written.
            Assert.Empty(e(satirlar[1], "Item").Elements().Where(x => x.Name.LocalName == "BuyersItemIdentification"));
            Assert.Equal("1.00", d(e(e(satirlar[1], "TaxTotal"), "TaxSubtotal"), "Percent"));
        }
    }
}
