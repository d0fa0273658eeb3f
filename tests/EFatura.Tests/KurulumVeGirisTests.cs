/*
 * Drives the program's setup, login, user, settings, unit and update forms against a shared
 * database whose parameter table is dropped, and checks what they store. Private designer fields
 * and handlers are reached by reflection through Ortam. A handler is run while WinForms timers
 * close any message boxes it opens, collecting their texts, and act on the main menu once it
 * appears. frmGiris keeps the connection strings, company code and role in static fields that
 * every form reads, so the constructor resets them before each test and tests that change them
 * restore them in finally blocks. Most tests call Sema first, so the tables they use exist
 * whatever order the tests run in.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraNavBar;
using Xunit;

namespace EFatura.Tests
{
    /// <summary>
    /// First run, login, users, system settings and unit pairs on a fresh stand-in database: the ERP host's seed
    /// only (the stand-in fixture's parameter table is dropped, so the program's own start has to build the rest).
    /// </summary>
    public sealed class BosVeritabani : IDisposable
    {
        /// <summary>
        /// One server for the whole class: xUnit builds the fixture once and hands the same
        /// instance to every test.
        /// </summary>
        public readonly SqlSunucusu Db = new SqlSunucusu();

        public BosVeritabani()
        {
            // This drop has no IF EXISTS, unlike the ones in
            // AnaMenuIlkAcilistaSemayiKurarVersiyonuSaklar, so it relies on the table being in the
            // seed.
            Db.Calistir("DROP TABLE ZZZ_FATURA_PARAMETRELERI");
        }

        public void Dispose()
        {
            // Runs once, after the last test of the class.
            Db.Dispose();
        }
    }

    public class KurulumVeGirisTests : IClassFixture<BosVeritabani>
    {
        /// <summary>
        /// Borrowed from the fixture and not owned, so the class never disposes it.
        /// </summary>
        readonly SqlSunucusu db;

        public KurulumVeGirisTests(BosVeritabani bos)
        {
            db = bos.Db;
            // xUnit makes a new instance for every test, so this runs before each one; the
            // first-run test blanks the frmGiris connection strings and calls Baglan again in its
            // finally.
            db.Baglan();
            // Static and read by every form, so it is reset here in case an earlier test changed
            // it.
            frmGiris.sirketKodu = "DEMO";
            frmGiris.bulunulanDirectory = Path.Combine(Path.GetTempPath(), "efatura-test");
        }

        /// <summary>
        /// Thin shortcut that keeps call sites short; the lookup uses instance, non-public binding.
        /// </summary>
        static T Alan<T>(object nesne, string ad)
        {
            return Ortam.Alan<T>(nesne, ad);
        }

        // Runs a job while timers answer its message boxes and the main menu it opens (one timer each: a tick
        // handler that waits in a message box gets no further ticks); gives the boxes' texts.
        static List<string> Calistir(Action is_, Action<frmAnaMenuDevex> menude = null)
        {
            List<string> mesajlar = new List<string>();
            // Both timers tick every 100 ms on the UI thread while the job runs inside a modal box
            // or dialog.
            Timer kutular = new Timer { Interval = 100 }, menuler = new Timer { Interval = 100 };
            kutular.Tick += (s, e) =>
            {
                // The box type is matched by name. ToList copies the list first because closing a
                // form changes Application.OpenForms while it is being read.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    // The text comes from a private field of the box form, in the order the boxes
                    // were closed.
                    mesajlar.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(f));
                    f.Close();
                }
            };
            menuler.Tick += (s, e) =>
            {
                frmAnaMenuDevex menu = Application.OpenForms.OfType<frmAnaMenuDevex>().FirstOrDefault();
                if (menu != null)
                {
                    // Stopped before menude runs, so a later tick cannot enter the same menu again
                    // while menude is still working or showing its own boxes.
                    menuler.Stop();
                    menude(menu);
                    Ortam.MenuyuKapat(menu);
                }
            };
            kutular.Start();
            menuler.Start();
            // The job runs on the calling thread; the timers dispose in finally even if the job
            // throws.
            try { is_(); }
            finally { kutular.Dispose(); menuler.Dispose(); }
            return mesajlar;
        }

        /// <summary>
        /// Fills and submits the login form. The form is returned undisposed so a caller can still
        /// read its editors, for example the red colours after a wrong password.
        /// </summary>
        static frmGiris Giris(string kullanici, string sifre, Action<frmAnaMenuDevex> menude, List<string> mesajlar = null)
        {
            frmGiris giris = new frmGiris();
            Alan<TextEdit>(giris, "txtKullaniciAdi").Text = kullanici;
            Alan<TextEdit>(giris, "txtSifre").Text = sifre;
            Alan<ComboBoxEdit>(giris, "cmbSirket").Text = frmGiris.sirketKodu;   // as the form's load sets it
            List<string> gelen = Calistir(() => Ortam.Cagir(giris, "btnGiris_Click", giris, EventArgs.Empty), menude);
            // Boxes are added only when the caller passes a list; otherwise they are dropped.
            if (mesajlar != null) mesajlar.AddRange(gelen);
            return giris;
        }

        static void Sema()
        {
            // Runs sistemTanimlamalari's own update routine; tables such as
            // ZZZ_EFATURA_KULLANICILARI are only used after it has run.
            new sistemTanimlamalari().sistemGuncelle(false);
        }

        static Form Goster(Control ekran)
        {
            // A user control's load runs only once it sits on a shown form. Disposing this form in
            // the caller's using also disposes the control.
            Form f = new Form { Size = new System.Drawing.Size(1000, 700) };
            f.Controls.Add(ekran);
            f.Show();
            return f;
        }

        [Fact]
        public void IlkAcilistaKurulumEfaturaIniyiYazarOturumKurulumdakiSirkette()
        {
            // The ini file is expected beside the running executable, which is the test host here.
            string klasor = Path.GetDirectoryName(Application.ExecutablePath), ini = klasor + "\\Efatura.ini";
            // The real connection strings are kept so they can be typed into the setup form after
            // the statics are blanked.
            string ana = frmGiris.connStringTicariSistemAna, sirket = frmGiris.connStringTicariSistem, oturum = null;
            Sema();
            // The user that logs in once setup has stored the connection.
            db.Calistir("INSERT INTO ZZZ_EFATURA_KULLANICILARI (KULLANICIADI, SIFRE, YETKI, SIRKETKODU) VALUES ('ilk', 'i1', 'KULLANICI', 'DEMO')");
            string[] exeler = { klasor + "\\EFatura.exe", klasor + "\\EFaturaGiris.exe" };   // the update checks read their sizes
            foreach (string exe in exeler) File.WriteAllText(exe, "");
            // The setup form is expected to open while frmGiris_Load runs, so a timer waits for
            // it.
            Timer kurulumu = new Timer { Interval = 100 };
            kurulumu.Tick += (s, e) =>
            {
                frmKurulum kurulum = Application.OpenForms.OfType<frmKurulum>().FirstOrDefault();
                if (kurulum == null) return;
                // Stopped before filling, so a later tick cannot type the values and save a second
                // time.
                kurulumu.Stop();
                Alan<TextEdit>(kurulum, "txtAnaBaglanti").Text = ana;
                Alan<TextEdit>(kurulum, "txtSirketBaglanti").Text = sirket;
                Alan<TextEdit>(kurulum, "txtSirketKodu").Text = "DEMO";
                Ortam.Cagir(kurulum, "btnKaydet_Click", kurulum, EventArgs.Empty);
            };
            try
            {
                // All four statics are blank, the state in which the test expects the load to ask
                // for setup.
                frmGiris.connStringTicariSistemAna = frmGiris.connStringTicariSistem = frmGiris.sirketKodu = frmGiris.sirketKoduIni = "";
                kurulumu.Start();
                using (frmGiris giris = new frmGiris())
                {
                    Ortam.Cagir(giris, "frmGiris_Load", giris, EventArgs.Empty);
                    Alan<TextEdit>(giris, "txtKullaniciAdi").Text = "ilk";
                    Alan<TextEdit>(giris, "txtSifre").Text = "i1";
                    // The company code is read while the menu is open, so the check sees the
                    // session's value and not the one the finally block sets back.
                    Calistir(() => Ortam.Cagir(giris, "btnGiris_Click", giris, EventArgs.Empty), menu => oturum = frmGiris.sirketKodu);
                }
                Assert.Equal("DEMO", oturum);

                // Blanked again so the assertions below can only pass if iniDosyasiOku reads the
                // values from the file setup wrote.
                frmGiris.connStringTicariSistemAna = frmGiris.connStringTicariSistem = frmGiris.sirketKodu = frmGiris.sirketKoduIni = "";
                using (frmGiris giris = new frmGiris()) Ortam.Cagir(giris, "iniDosyasiOku", ini);
                Assert.Equal(ana, frmGiris.connStringTicariSistemAna);
                Assert.Equal(sirket, frmGiris.connStringTicariSistem);
                Assert.Equal("NORVELIA", frmGiris.ticariSistem);
                Assert.Equal("DEMO", frmGiris.sirketKodu);
            }
            finally
            {
                // Restores the files and statics for the tests that follow, whether or not the
                // assertions passed.
                kurulumu.Dispose();
                File.Delete(ini);
                foreach (string exe in exeler) File.Delete(exe);
                db.Baglan();
                frmGiris.sirketKodu = "DEMO";
            }
        }

        [Fact]
        public void AnaMenuIlkAcilistaSemayiKurarVersiyonuSaklar()
        {
            // IF EXISTS keeps these drops from failing when another test has already removed the
            // tables.
            db.Calistir("DROP TABLE IF EXISTS ZZZ_FATURA_PARAMETRELERI");
            db.Calistir("DROP TABLE IF EXISTS ZZZ_E_FATURA_TANIMLARI");
            db.Calistir("DROP TABLE IF EXISTS ZZZ_EFATURA_CARI_HESAP_HAREKETLERI");
            // Recreated with a single column, so the load must add SIRKETKODU to a table that
            // already exists instead of creating it.
            db.Calistir("CREATE TABLE ZZZ_EFATURA_CARI_HESAP_HAREKETLERI (MUSTERIKODU NVARCHAR(25))");
            using (frmAnaMenuDevex menu = new frmAnaMenuDevex())
            {
                // The load handler is called directly, without showing the menu.
                Ortam.Cagir(menu, "frmAnaMenuDevex_Load", menu, EventArgs.Empty);
            }
            clsTicariSistem ts = new clsTicariSistem();
            Assert.Equal("2018", clsTicariSistem.sistemParametreOku("VERSIYON", "DEMO"));
            Assert.True(ts.kolonVarmi("ZZZ_E_FATURA_TANIMLARI", "URLIRSALIYE"));
            Assert.True(ts.kolonVarmi("ZZZ_EFATURA_CARI_HESAP_HAREKETLERI", "SIRKETKODU"));
            Assert.True(ts.kolonVarmi("ZZZ_E_FATURA_DETAYLARI", "GIBSIRA"));
            // This column is checked through the main-database connection, not the company one.
            Assert.True(ts.kolonVarmiAnaDatabase("ZZZ_EFATURA_STOK_BIRIMLERI", "unit_UC_kod"));
        }

        [Fact]
        public void KullanicilardaEklenenYoneticiGirerYanlisSifreKirmiziKullaniciyaYetkiYok()
        {
            Sema();
            // Emptied so the grid holds exactly the two users added below.
            db.Calistir("DELETE FROM ZZZ_EFATURA_KULLANICILARI");
            using (Form f = Goster(new kullanicilar()))
            {
                kullanicilar k = (kullanicilar)f.Controls[0];
                // Each entry holds name, password and role, in that order.
                foreach (string[] kullanici in new[] { new[] { "yonetici", "gizli1", "ADMIN" }, new[] { "ayse", "gizli2", "KULLANICI" } })
                {
                    Alan<TextEdit>(k, "txtKullaniciAdi").Text = kullanici[0];
                    Alan<TextEdit>(k, "txtSifre").Text = kullanici[1];
                    Alan<ComboBoxEdit>(k, "cmbYetki").Text = kullanici[2];
                    Ortam.Cagir(k, "btnEkle_Click", k, EventArgs.Empty);
                }
                DataTable liste = (DataTable)Alan<DevExpress.XtraGrid.GridControl>(k, "gridKullanicilar").DataSource;
                // Rows come back in the order they were added.
                Assert.Equal(new[] { "yonetici", "ayse" }, liste.Rows.Cast<DataRow>().Select(r => (string)r["KULLANICIADI"]));
            }

            // a user without the ADMIN role
            List<string> mesajlar = new List<string>();
            // The handler gets a null sender and empty link arguments; only the role decides what
            // it does.
            Giris("ayse", "gizli2", menu => Ortam.Cagir(menu, "navSistemTanimlamalari_LinkClicked", null, new NavBarLinkEventArgs()), mesajlar);
            Assert.Equal("KULLANICI", frmGiris.yetki);
            // Exactly one box, so the settings screen was not opened.
            Assert.Equal(new[] { "Yetkiniz Yok" }, mesajlar);

            // the support user's name gives no rights of its own
            db.Calistir("INSERT INTO ZZZ_EFATURA_KULLANICILARI (KULLANICIADI, SIFRE, YETKI, SIRKETKODU) VALUES ('destekkullanici', 'd1', 'KULLANICI', 'DEMO')");
            // Cleared so only this login's boxes are compared.
            mesajlar.Clear();
            Giris("destekkullanici", "d1", menu =>
            {
                Ortam.Cagir(menu, "navSistemTanimlamalari_LinkClicked", null, new NavBarLinkEventArgs());
                Ortam.Cagir(menu, "navKullanicilar_LinkClicked", null, new NavBarLinkEventArgs());
            }, mesajlar);
            // One refusal for each of the two links.
            Assert.Equal(new[] { "Yetkiniz Yok", "Yetkiniz Yok" }, mesajlar);

            Control ekran = null;
            Giris("yonetici", "gizli1", menu =>
            {
                Ortam.Cagir(menu, "navSistemTanimlamalari_LinkClicked", null, new NavBarLinkEventArgs());
                // Single also checks that the panel holds exactly one screen.
                ekran = Alan<PanelControl>(menu, "panelMain").Controls.Cast<Control>().Single();
            });
            Assert.Equal("ADMIN", frmGiris.yetki);
            Assert.IsType<sistemTanimlamalari>(ekran);

            // A wrong password must not reach the menu; both editors turn red instead.
            frmGiris yanlis = Giris("yonetici", "gizli2", menu => Assert.Fail("wrong password opened the menu"));
            Assert.Equal(System.Drawing.Color.Red, Alan<TextEdit>(yanlis, "txtSifre").BackColor);
            Assert.Equal(System.Drawing.Color.Red, Alan<TextEdit>(yanlis, "txtKullaniciAdi").BackColor);
        }

        [Fact]
        public void KullaniciDegisenSifresiyleGirerSilinenGiremez()
        {
            Sema();
            db.Calistir("DELETE FROM ZZZ_EFATURA_KULLANICILARI");
            db.Calistir("INSERT INTO ZZZ_EFATURA_KULLANICILARI (KULLANICIADI, SIFRE, YETKI, SIRKETKODU) VALUES ('ali', 'eski', 'KULLANICI', 'DEMO'), ('veli', 'v1', 'KULLANICI', 'DEMO')");
            // Calls the private oturumAc directly to get its result without opening the menu.
            Func<string, string, bool> girer = (ad, sifre) =>
            {
                using (frmGiris giris = new frmGiris())
                {
                    Alan<TextEdit>(giris, "txtKullaniciAdi").Text = ad;
                    Alan<TextEdit>(giris, "txtSifre").Text = sifre;
                    return (bool)giris.GetType().GetMethod("oturumAc", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(giris, new object[] { ad, sifre });
                }
            };
            using (Form f = Goster(new kullanicilar()))
            {
                kullanicilar k = (kullanicilar)f.Controls[0];
                // The grid's first child control is used as the DataGridView whose current cell
                // the click handler reads.
                DataGridView tablo = (DataGridView)Alan<DevExpress.XtraGrid.GridControl>(k, "gridKullanicilar").Controls[0];
                // Row 1 is veli, because the two users were inserted with ali first.
                tablo.CurrentCell = tablo.Rows[1].Cells[0];
                Ortam.Cagir(k, "gridKullanicilar_Click", k, EventArgs.Empty);
                Assert.Equal("veli", Alan<TextEdit>(k, "txtKullaniciAdi").Text);
                Alan<TextEdit>(k, "txtSifre").Text = "v2";
                Alan<ComboBoxEdit>(k, "cmbYetki").Text = "ADMIN";
                Ortam.Cagir(k, "btnDegistir_Click", k, EventArgs.Empty);
                // The old password stops working once the change is saved.
                Assert.False(girer("veli", "v1"));
                Assert.True(girer("veli", "v2"));
                // The role saved for veli through the form is what the login puts into the static
                // role.
                Assert.Equal("ADMIN", frmGiris.yetki);

                tablo.CurrentCell = tablo.Rows[0].Cells[0];
                Ortam.Cagir(k, "gridKullanicilar_Click", k, EventArgs.Empty);
                Ortam.Cagir(k, "btnSil_Click", k, EventArgs.Empty);
                Assert.False(girer("ali", "eski"));
                // The grid is refilled after the delete, leaving only veli.
                Assert.Equal(1, tablo.Rows.Count);
            }
        }

        [Fact]
        public void FirmaTanimlariVeParametrelerYenidenAcilistaVeYeniGiristeGelir()
        {
            Sema();
            // Emptied so the first save inserts the row the later saves must update.
            db.Calistir("DELETE FROM ZZZ_E_FATURA_TANIMLARI");
            List<string> mesajlar;
            using (Form f = Goster(new sistemTanimlamalari()))
            {
                sistemTanimlamalari s = (sistemTanimlamalari)f.Controls[0];
                Alan<TextBox>(s, "txtFirmaAdi").Text = "ESKİ AD";
                // The first save stores only a name; the second save below must change that row
                // instead of adding one.
                mesajlar = Calistir(() => Ortam.Cagir(s, "btnKaydet_Click", s, EventArgs.Empty));
                Alan<TextBox>(s, "txtFirmaAdi").Text = "DENEME TİCARET A.Ş.";
                Alan<TextBox>(s, "txtVergiNumarasi").Text = "1234567801";
                Alan<TextBox>(s, "txtPortalSifre").Text = "portal-sifre";
                Alan<TextBox>(s, "txtPortalWebServisUrlEfatura").Text = "http://127.0.0.1:18089/";
                Alan<TextBox>(s, "txtGibSeriGiden").Text = "DEN";
                Alan<TextBox>(s, "txtGBPostaKutusu").Text = "urn:mail:gb@deneme.example";
                mesajlar.AddRange(Calistir(() => Ortam.Cagir(s, "btnKaydet_Click", s, EventArgs.Empty)));
                Alan<CheckBox>(s, "chkEIrsaliye").Checked = true;
                Alan<TextBox>(s, "txtKdv18").Text = "20";
                // General parameters have their own button and save separately from the company
                // definitions.
                mesajlar.AddRange(Calistir(() => Ortam.Cagir(s, "btnGenelParametreKaydet_Click", s, EventArgs.Empty)));
            }
            Assert.Equal(new[] { "Kayıt Edildi", "Kayıt Edildi", "Kayıt Edildi" }, mesajlar);
            // Two saves of the definitions still leave one row.
            Assert.Equal(1, sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistem, "SELECT * FROM ZZZ_E_FATURA_TANIMLARI").Rows.Count);

            // A new instance loads everything from the database, so these values prove they were
            // stored.
            using (Form f = Goster(new sistemTanimlamalari()))
            {
                sistemTanimlamalari s = (sistemTanimlamalari)f.Controls[0];
                Assert.Equal("DENEME TİCARET A.Ş.", Alan<TextBox>(s, "txtFirmaAdi").Text);
                Assert.Equal("portal-sifre", Alan<TextBox>(s, "txtPortalSifre").Text);
                Assert.Equal("urn:mail:gb@deneme.example", Alan<TextBox>(s, "txtGBPostaKutusu").Text);
                Assert.True(Alan<CheckBox>(s, "chkEIrsaliye").Checked);
                // Only the e-irsaliye box was checked, so the e-fatura box stays off after reload.
                Assert.False(Alan<CheckBox>(s, "chkEFatura").Checked);
                Assert.Equal("20", Alan<TextBox>(s, "txtKdv18").Text);
            }

            // firmaBilgileriYukle fills the frmGiris statics that other screens read, as happens
            // at login.
            using (frmGiris giris = new frmGiris()) giris.firmaBilgileriYukle();
            Assert.Equal("DENEME TİCARET A.Ş.", frmGiris.bizimFirmaAdi);
            Assert.Equal("1234567801", frmGiris.bizimVergiNoTCKimlikNo);
            Assert.Equal("portal-sifre", frmGiris.portalSifre);
            Assert.Equal("http://127.0.0.1:18089/", frmGiris.portalUrl);
            Assert.Equal("DEN", frmGiris.bizimGibSeriEFatura);
            Assert.Equal("urn:mail:gb@deneme.example", frmGiris.gondericiBirimPostaKutusu);
        }

        [Fact]
        public void BirimEslemesiMikroUblBirimKodundaOkunur()
        {
            Sema();
            clsTicariSistem ts = new clsTicariSistem();
            using (frmBirimler birimler = new frmBirimler())
            {
                // Shown so the form's load runs before the editors are used.
                birimler.Show();
                Alan<TextEdit>(birimler, "txtBirimAdi").Text = "KG";
                Alan<TextEdit>(birimler, "txtUBLKodu").Text = "KGS";
                Ortam.Cagir(birimler, "btnKaydet_Click", birimler, EventArgs.Empty);
                Assert.Equal("KGS", ts.mikroUBLBirimKoduOku("KG"));
                // Saving the same unit name with a new code must replace its mapping, leaving one
                // grid row.
                Alan<TextEdit>(birimler, "txtUBLKodu").Text = "KGM";
                Ortam.Cagir(birimler, "btnKaydet_Click", birimler, EventArgs.Empty);
                Assert.Equal(1, ((DataTable)Alan<DevExpress.XtraGrid.GridControl>(birimler, "gridBirimler").DataSource).Rows.Count);
            }
            Assert.Equal("KGM", ts.mikroUBLBirimKoduOku("KG"));
            // The reverse lookup takes the code and gives back the unit name.
            Assert.Equal("KG", ts.mikroUBLBirimKoduOkuTurkce("KGM"));
            // A unit with no saved mapping comes back as NIU in this test.
            Assert.Equal("NIU", ts.mikroUBLBirimKoduOku("KOLI"));
        }

        [Fact]
        public void GuncellemeGuncelleyiciyiSitedenProgramKlasorineIndirir()
        {
            // The update site's host stays as the code names it: a loopback proxy answers for it.
            byte[] yeni = Encoding.ASCII.GetBytes(new string('g', 200000));
            // Port 0 lets the system pick a free port, which the proxy setting below reads back.
            TcpListener dinleyici = new TcpListener(IPAddress.Loopback, 0);
            dinleyici.Start();
            string istek = null;
            // A one-shot server: it reads the request line, skips headers up to the blank line,
            // then sends a 200 with the exact length and closes.
            Task.Run(() =>
            {
                using (TcpClient c = dinleyici.AcceptTcpClient())
                {
                    NetworkStream akis = c.GetStream();
                    StreamReader okuyucu = new StreamReader(akis);
                    // When a request goes through a proxy, its request line carries the full
                    // address, which the assertion below compares.
                    istek = okuyucu.ReadLine();
                    while (okuyucu.ReadLine() != "") { }
                    byte[] baslik = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK\r\nContent-Length: " + yeni.Length + "\r\nConnection: close\r\n\r\n");
                    akis.Write(baslik, 0, baslik.Length);
                    akis.Write(yeni, 0, yeni.Length);
                }
            });
            // Requests that use the default proxy go to the listener; the old proxy is put back in
            // finally.
            IWebProxy eski = WebRequest.DefaultWebProxy;
            WebRequest.DefaultWebProxy = new WebProxy("http://127.0.0.1:" + ((IPEndPoint)dinleyici.LocalEndpoint).Port);
            string hedef = Path.GetDirectoryName(Application.ExecutablePath) + "\\EFaturaGiris.exe";
            string durum = null;
            try
            {
                using (frmGuncelleme guncelleme = new frmGuncelleme())
                {
                    Timer bekle = new Timer { Interval = 100 };
                    // An enabled OK button is taken as the end of the update; its status text is
                    // read before closing.
                    bekle.Tick += (s, e) =>
                    {
                        if (Alan<SimpleButton>(guncelleme, "btnTamam").Enabled)
                        {
                            bekle.Stop();
                            durum = Alan<LabelControl>(guncelleme, "lblDurum").Text;
                            Alan<SimpleButton>(guncelleme, "btnTamam").PerformClick();
                        }
                    };
                    bekle.Start();
                    // ShowDialog blocks, and the timer keeps ticking inside its modal loop.
                    guncelleme.ShowDialog();
                    bekle.Dispose();
                }
                Assert.Equal("GET http://downloads.example/Downloads/Efatura2/EFaturaGiris.exe HTTP/1.1", istek);
                Assert.Equal("Güncelleme tamamlandı.", durum);
                // The file on disk must hold exactly the bytes served.
                Assert.Equal(yeni, File.ReadAllBytes(hedef));
            }
            finally
            {
                WebRequest.DefaultWebProxy = eski;
                File.Delete(hedef);
                // Also removes a .yeni file beside the target, if one is left.
                File.Delete(hedef + ".yeni");
                dinleyici.Stop();
            }
        }
    }
}
