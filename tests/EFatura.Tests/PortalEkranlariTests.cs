/*
 * Drives the manual-sending screen and the customers screen from a shown main menu against the
 * shared database and the portal process, then checks the database and the files the portal
 * writes. The fixture starts the portal once on a copy of its sample data, builds the program's
 * tables and stores company DEMO's definitions with the portal's address. A new main menu and a
 * timer that closes message boxes are made for every test, and each box's text is appended to
 * mesaj. The constructor also loads the company information into the frmGiris statics and clears
 * the customer marks, so each test starts from the same customers.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid;
using Xunit;

namespace EFatura.Tests
{
    /// <summary>
    /// The SQL Server stand-in with the program's own schema and the portal stand-in in its own
    /// process with its sample users and taxpayers, each on a free loopback port.
    /// </summary>
    public sealed class PortalOrtami : IDisposable
    {
        public readonly SqlSunucusu Db = new SqlSunucusu();
        /// <summary>
        /// A folder unique to this fixture, so the copied sample files never meet an earlier run's
        /// copies.
        /// </summary>
        public readonly string Portal = Path.Combine(Path.GetTempPath(), "edm-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Set by PortalBaslat once the process answers; it ends with a slash, as the stored URLs
        /// below rely on.
        /// </summary>
        public readonly string Adres;
        readonly Process servis;

        public PortalOrtami()
        {
            // Started first, because the definitions written below contain its port.
            servis = Ortam.PortalBaslat(Portal, out Adres);
            new sistemTanimlamalari().sistemGuncelle(false);
            clsTicariSistem.sistemParametreKaydet("EFATURAEARSIV", "EVET", "DEMO");
            // Company DEMO's definitions, with the portal stand-in's address and user.
            clsTicariSistem.sistemParametreKaydet("PORTALEPOSTA", "urn:mail:defaultpk@ornek-firma.example", "DEMO");
            // The e-irsaliye address is the same base with irsaliye appended.
            Db.Calistir("INSERT INTO ZZZ_E_FATURA_TANIMLARI (SIRKETKODU, VERGINUMARASI, KULLANICIADI, SIFRE, URL, URLIRSALIYE) VALUES ('DEMO', '1234567801', 'portal', 'portal123', '" + Adres + "', '" + Adres + "irsaliye')");
        }

        public void Dispose()
        {
            // WaitForExit makes sure the process is gone before the database is disposed.
            servis.Kill();
            servis.WaitForExit();
            Db.Dispose();
        }
    }

    public class PortalEkranlariTests : IClassFixture<PortalOrtami>, IDisposable
    {
        readonly PortalOrtami o;
        /// <summary>
        /// A fresh menu for each test, because xUnit makes a new instance per test.
        /// </summary>
        readonly frmAnaMenuDevex menu = new frmAnaMenuDevex();
        readonly Timer mesajKapat = new Timer { Interval = 100 };
        /// <summary>
        /// Collects the text of every box a test triggers, in order.
        /// </summary>
        string mesaj = "";

        public PortalEkranlariTests(PortalOrtami o)
        {
            this.o = o;
            o.Db.Baglan();
            frmGiris.sirketKodu = "DEMO";
            // Puts the portal user and password into the frmGiris statics, which
            // PortalinReddettigiGirisVeGonderimKullaniciyaSoylenir changes and then sets back.
            using (frmGiris giris = new frmGiris()) giris.firmaBilgileriYukle();
            o.Db.Calistir("DELETE FROM ZZZ_EFATURA_CARI_HESAPLAR");
            // Customers not yet marked: every one but 120.01.001. The portal knows 3334445556 (120.01.002).
            o.Db.Calistir("UPDATE MUSTERI SET EFATURA=0, EFATURATIPI='' WHERE MUSTERIKODU<>'120.01.001'");
            // The outcome boxes the screens show are read and closed as they come.
            mesajKapat.Tick += (s, e) =>
            {
                // Matches any form whose type name contains MessageBox, so more box types are
                // caught than in the login tests.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name.Contains("MessageBox")).ToList())
                {
                    mesaj += f.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).GetValue(f);
                    // Setting DialogResult on a form shown modally closes it and lets the blocked
                    // handler go on.
                    f.DialogResult = DialogResult.OK;
                }
            };
            mesajKapat.Start();
            // Shown so the menu's controls exist and Controls.Find can reach its links.
            menu.Show();
        }

        public void Dispose()
        {
            mesajKapat.Dispose();
            menu.Dispose();
        }

        T Ac<T>(string link) where T : Control
        {
            // Searches child controls too and takes the first link with that name.
            LinkLabel l = (LinkLabel)menu.Controls.Find(link, true)[0];
            // OnLinkClicked is protected, so the non-public lookup in Ortam.Cagir finds it; the
            // screen then opens as it would for a real click.
            Ortam.Cagir(l, "OnLinkClicked", new LinkLabelLinkClickedEventArgs(l.Links[0]));
            // Lets pending messages run so the opened screen is added before the panel is read.
            Application.DoEvents();
            return (T)Ortam.Alan<Control>(menu, "panelMain").Controls.Cast<Control>().Single();
        }

        static DataTable Tablo(Control ekran, string grid)
        {
            return (DataTable)Ortam.Alan<GridControl>(ekran, grid).DataSource;
        }

        static void SatirSec(Control ekran, string grid, int satir)
        {
            DataGridView tablo = Ortam.Alan<GridControl>(ekran, grid).Controls.OfType<DataGridView>().Single();
            // Selects the given row in column 0, which is where the click handlers read the
            // current row from.
            tablo.CurrentCell = tablo[0, satir];
        }

        // The first row's columns joined with |, or "" when there is none.
        static string Oku(string sql)
        {
            using (var c = new SqlConnection(frmGiris.connStringTicariSistem))
            {
                c.Open();
                // Convert.ToString turns a bit into True or False and a null into an empty string;
                // the customer check below expects True|2.
                SqlDataReader r = new SqlCommand(sql, c).ExecuteReader();
                return r.Read() ? string.Join("|", Enumerable.Range(0, r.FieldCount).Select(i => Convert.ToString(r[i]))) : "";
            }
        }

        string[] PortaldakiBelgeler()
        {
            string dosya = Path.Combine(o.Portal, "belgeler.txt");
            // The portal writes this file only once something is recorded, so no file means no
            // documents.
            return File.Exists(dosya) ? File.ReadAllLines(dosya) : new string[0];
        }

        [Fact]
        public void VergiNumarasiSorgusuMukellefiGosterirBulunamayanTabloyuBirakir()
        {
            manuelGondermeSorgula ekran = Ac<manuelGondermeSorgula>("navManuel");
            TextEdit vkn = Ortam.Alan<TextEdit>(ekran, "txtVergiNumarasi");
            // Nine digits find nobody, and the grid is left without a data source.
            vkn.Text = "333444555";
            Ortam.Cagir(ekran, "btnVNSorgula_Click", null, EventArgs.Empty);
            Assert.Null(Tablo(ekran, "gridControl1"));

            vkn.Text = "3334445556";
            Ortam.Cagir(ekran, "btnVNSorgula_Click", null, EventArgs.Empty);
            DataTable bulunan = Tablo(ekran, "gridControl1");
            // The found taxpayer is one row of five columns.
            Assert.Equal(new object[] { "3334445556", "EGE GIDA SANAYİ A.Ş.", "urn:mail:defaultpk@ege-gida.example", "OZEL", "2021-03-15T14:20:00" }, bulunan.Rows.Cast<DataRow>().Single().ItemArray);

            vkn.Text = "9999999999";
            Ortam.Cagir(ekran, "btnVNSorgula_Click", null, EventArgs.Empty);
            // An unknown number leaves the previous table in place and does not clear it.
            Assert.Same(bulunan, Tablo(ekran, "gridControl1"));
        }

        [Fact]
        public void UnvanSorgusuEslesenleriListelerSatirEtiketleriDoldurur()
        {
            manuelGondermeSorgula ekran = Ac<manuelGondermeSorgula>("navManuel");
            // With two letters no query result is bound; five letters list both matching
            // taxpayers.
            Ortam.Alan<TextEdit>(ekran, "txtUnvan").Text = "fi";
            Ortam.Cagir(ekran, "btnUnvanSorgula_Click", null, EventArgs.Empty);
            Assert.Null(Tablo(ekran, "gridControl1"));

            Ortam.Alan<TextEdit>(ekran, "txtUnvan").Text = "firma";
            Ortam.Cagir(ekran, "btnUnvanSorgula_Click", null, EventArgs.Empty);
            Assert.Equal(new[] { "1234567801", "1234567807" }, Tablo(ekran, "gridControl1").Rows.Cast<DataRow>().Select(r => r["VERGINUMARASI"]));

            // Row 1 is the second match, whose details the click copies into the labels.
            SatirSec(ekran, "gridControl1", 1);
            Ortam.Cagir(ekran, "gridControl1_Click", null, EventArgs.Empty);
            Assert.Equal("1234567807", Ortam.Alan<Label>(ekran, "lblVergiNumarasi").Text);
            Assert.Equal("TEST FİRMA LTD. ŞTİ.", Ortam.Alan<Label>(ekran, "lblUnvan").Text);
            Assert.Equal("urn:mail:testpk@test-firma.example", Ortam.Alan<Label>(ekran, "lblPostaKutusu").Text);
        }

        [Fact]
        public void SecilenMukellefinPostaKutusunaUblDosyasiGonderilir()
        {
            string ubl = Path.Combine(o.Portal, "gonderilecek.xml");
            // A minimal invoice with the profile, number, UUID and date fields the portal records.
            File.WriteAllText(ubl, "<Invoice xmlns=\"urn:oasis:names:specification:ubl:schema:xsd:Invoice-2\" xmlns:cbc=\"urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2\">"
                + "<cbc:ProfileID>TEMELFATURA</cbc:ProfileID><cbc:ID>ABC2024000000777</cbc:ID><cbc:UUID>7d2f0c1e-0000-4000-8000-000000000777</cbc:UUID><cbc:IssueDate>2024-05-02</cbc:IssueDate></Invoice>");
            manuelGondermeSorgula ekran = Ac<manuelGondermeSorgula>("navManuel");
            // Sending before any query: no row is selected and no box appears.
            Ortam.Cagir(ekran, "btnUBLTRGonder_Click", null, EventArgs.Empty);
            Assert.Equal("", mesaj);   // no row to send to yet
            Ortam.Alan<TextEdit>(ekran, "txtUnvan").Text = "ege";
            Ortam.Cagir(ekran, "btnUnvanSorgula_Click", null, EventArgs.Empty);
            // Row 1 of the results for ege is the recipient the recorded line below names.
            SatirSec(ekran, "gridControl1", 1);
            Ortam.Alan<TextEdit>(ekran, "txtUBLTr").Text = ubl;
            Ortam.Cagir(ekran, "btnUBLTRGonder_Click", null, EventArgs.Empty);

            // The portal records each document as one line of fields separated by semicolons.
            Assert.Contains("7d2f0c1e-0000-4000-8000-000000000777;ABC2024000000777;FATURA;1234567801;urn:mail:defaultpk@ornek-firma.example;3334445556;urn:mail:faturapk@ege-gida.example;2024-05-02;SEND;SUCCEED", PortaldakiBelgeler());
            // The portal keeps the sent file unchanged, named by its UUID.
            Assert.Equal(File.ReadAllText(ubl), File.ReadAllText(Path.Combine(o.Portal, "belgeler", "7d2f0c1e-0000-4000-8000-000000000777.xml")));
            Assert.StartsWith("Fatura gönderildi.", mesaj);
        }

        [Fact]
        public void PortalinReddettigiGirisVeGonderimKullaniciyaSoylenir()
        {
            manuelGondermeSorgula ekran = Ac<manuelGondermeSorgula>("navManuel");
            // A wrong password must make the query fail with the portal's code in the box.
            frmGiris.portalSifre = "yanlis";
            Ortam.Alan<TextEdit>(ekran, "txtVergiNumarasi").Text = "3334445556";
            Ortam.Cagir(ekran, "btnVNSorgula_Click", null, EventArgs.Empty);
            Assert.Null(Tablo(ekran, "gridControl1"));
            Assert.StartsWith("Portala giriş yapılamadı: 2005", mesaj);

            frmGiris.portalSifre = "portal123";
            // Set only for this send and cleared in finally, so the other tests run without it.
            frmGiris.testIcinmi = true;
            mesaj = "";
            int belgeler = PortaldakiBelgeler().Length;
            Ortam.Cagir(ekran, "btnVNSorgula_Click", null, EventArgs.Empty);
            SatirSec(ekran, "gridControl1", 0);
            // A file that is not an invoice is sent, and the portal refuses it.
            Ortam.Alan<TextEdit>(ekran, "txtUBLTr").Text = Path.Combine(o.Portal, "mukellefler.txt");
            try
            {
                Ortam.Cagir(ekran, "btnUBLTRGonder_Click", null, EventArgs.Empty);
            }
            finally
            {
                frmGiris.testIcinmi = false;
            }
            Assert.StartsWith("Fatura gönderilemedi: 1000", mesaj);
            // The refused send adds nothing to the portal's records.
            Assert.Equal(belgeler, PortaldakiBelgeler().Length);
        }

        [Fact]
        public void GibSorgusuListelenenMusterileriMukellefOlupOlmadiklarinaGoreIsaretler()
        {
            musteriler ekran = Ac<musteriler>("navMusteriler");
            Ortam.Cagir(ekran, "btnListele_Click", null, EventArgs.Empty);
            // The three customers the constructor cleared are listed; 120.01.001 keeps its mark
            // and stays out.
            Assert.Equal(new[] { "120.01.002", "120.02.001", "120.02.002" }, Tablo(ekran, "gridListe").Rows.Cast<DataRow>().Select(r => r["MUSTERIKODU"]));

            // Each listed customer is marked from the portal's answer: a known taxpayer as
            // e-fatura with its mailbox, the others as e-arşiv.
            Ortam.Cagir(ekran, "btnGIBPortaldanSorgula_Click", null, EventArgs.Empty);
            Assert.Equal("1|TEMEL|urn:mail:defaultpk@ege-gida.example|3334445556", Oku("SELECT EFATURA, EFATURATIPI, POSTAKUTUSU, VERGINUMARASI FROM ZZZ_EFATURA_CARI_HESAPLAR WHERE MUSTERIKODU='120.01.002'"));
            Assert.Equal("0|EARSIV|12345678901", Oku("SELECT EFATURA, EFATURATIPI, VERGINUMARASI FROM ZZZ_EFATURA_CARI_HESAPLAR WHERE MUSTERIKODU='120.02.002'"));
            Assert.Equal("True|2", Oku("SELECT EFATURA, EFATURATIPI FROM MUSTERI WHERE MUSTERIKODU='120.01.002'"));   // 2 lists as TEMEL
            Assert.Equal("False", Oku("SELECT EFATURA FROM MUSTERI WHERE MUSTERIKODU='120.02.002'"));
        }

        [Fact]
        public void IslemYapSeciliMusterilerinPostaKutusunuYazarKayitsiziEArsivYapar()
        {
            musteriler ekran = Ac<musteriler>("navMusteriler");
            Ortam.Cagir(ekran, "btnListele_Click", null, EventArgs.Empty);
            // The rows to process are chosen through the islem column, set as a string.
            Tablo(ekran, "gridListe").Rows[0]["islem"] = "true";
            Tablo(ekran, "gridListe").Rows[2]["islem"] = "true";

            Ortam.Cagir(ekran, "btnIslemYap_Click", null, EventArgs.Empty);
            Assert.Equal("1|urn:mail:defaultpk@ege-gida.example|3334445556", Oku("SELECT EFATURA, POSTAKUTUSU, VERGINUMARASI FROM ZZZ_EFATURA_CARI_HESAPLAR WHERE MUSTERIKODU='120.01.002'"));
            Assert.Equal("0|EARSIV|", Oku("SELECT EFATURA, EFATURATIPI, POSTAKUTUSU FROM ZZZ_EFATURA_CARI_HESAPLAR WHERE MUSTERIKODU='120.02.002'"));
            // An unselected customer gets no record.
            Assert.Equal("", Oku("SELECT MUSTERIKODU FROM ZZZ_EFATURA_CARI_HESAPLAR WHERE MUSTERIKODU='120.02.001'"));
            // The processed e-fatura customer leaves the list; the e-arşiv one stays on it.
            Assert.Equal(new[] { "120.02.001", "120.02.002" }, Tablo(ekran, "gridListe").Rows.Cast<DataRow>().Select(r => r["MUSTERIKODU"]));
        }

        [Fact]
        public void KarsiKodTanimiSeciliMusterininKodlariniKaydeder()
        {
            musteriler ekran = Ac<musteriler>("navMusteriler");
            Ortam.Cagir(ekran, "btnListele_Click", null, EventArgs.Empty);
            // Row 2 is customer 120.02.002, whose codes are expected below.
            SatirSec(ekran, "gridListe", 2);
            // The matching dialog blocks the handler, so a timer fills and saves it once it opens.
            Timer diyalog = new Timer { Interval = 100 };
            diyalog.Tick += (s, e) =>
            {
                frmMusteriEsleme f = Application.OpenForms.OfType<frmMusteriEsleme>().FirstOrDefault();
                if (f == null) return;
                diyalog.Stop();
                // Three rows typed as a user does: click the empty last row, then a key starts each
                // cell's edit and Tab moves on, from a row's last cell to the next row.
                DataGridView g = Ortam.Alan<DataGridView>(f, "gridEslesme");
                string[] degerler = { "STK001", "YLM-1", "Kağıt (Ali Yılmaz)", "STK002", "YLM-2", "Kalem", "STK003", "YLM-3", "Silgi" };
                // The empty last row, where a new entry starts.
                g.CurrentCell = g[0, g.Rows.Count - 1];
                foreach (string deger in degerler)
                {
                    g.BeginEdit(true);
                    g.EditingControl.Text = deger;
                    Ortam.Cagir(g, "ProcessDialogKey", Keys.Tab);
                }
                Ortam.Cagir(f, "btnKaydet_Click", null, EventArgs.Empty);
                f.Close();
            };
            diyalog.Start();
            // Opens the dialog; the timer above types the rows and closes it.
            Ortam.Cagir(ekran, "seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem_Click", null, EventArgs.Empty);

            clsTicariSistem ticari = new clsTicariSistem();
            Assert.Equal("YLM-1", ticari.karsiStokKodu("STK001", "120.02.002"));
            Assert.Equal("Kağıt (Ali Yılmaz)", ticari.karsiStokAdi("STK001", "120.02.002"));
            Assert.Equal("YLM-2", ticari.karsiStokKodu("STK002", "120.02.002"));
            Assert.Equal("Silgi", ticari.karsiStokAdi("STK003", "120.02.002"));
            // One stored row for each of the three typed entries.
            Assert.Equal("3", Oku("SELECT COUNT(*) FROM MULTIKOD_TANIMLARI WHERE mcod_carikod='120.02.002'"));
            // Another customer's code for the same stock item is not touched.
            Assert.Equal("ORN-A4", ticari.karsiStokKodu("STK001", "120.01.001"));
        }
    }
}
