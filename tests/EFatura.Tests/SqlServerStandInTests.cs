/*
 * SqlSunucusu starts a separate database process for the test class and waits until it reports
 * that it is listening. It then points frmGiris's static connection strings at that process and
 * creates the tables the tested code reads. SqlServerStandInTests then drives clsTicariSistem,
 * frmGiris and musteriler against it. Calistir connects through frmGiris.connStringTicariSistem,
 * so Baglan must run before any Calistir. Some tests change shared tables: one adds a column, and
 * another drops the primary key, which ParametreTablosu rebuilds before use.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using EFatura;
using Xunit;

namespace EFatura.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in (stubs/SqlServer, built here if it is not yet) on a free loopback port with a
    /// fresh data folder seeded from seed.sql, and points frmGiris's connection strings at it. The tables the
    /// program's own sistemGuncelle would make are created here with the columns the tested code names.
    /// </summary>
    public sealed class SqlSunucusu : IDisposable
    {
        readonly Process server;
        readonly string sunucu;
        /// <summary>
        /// The folder has a unique name for each fixture, so runs do not share data; Dispose
        /// deletes it.
        /// </summary>
        readonly string data = Path.Combine(Path.GetTempPath(), "sqlstandin-" + Guid.NewGuid().ToString("N"));

        public SqlSunucusu()
        {
            string root = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(root, "EFatura.sln"))) root = Path.GetDirectoryName(root);
            string stub = Path.Combine(root, "stubs", "SqlServer");
            // A Debug build is preferred over a Release build; a Release build is made only when
            // neither exists.
            string dll = new[] { "Debug", "Release" }.Select(c => Path.Combine(stub, "bin", c, "net10.0", "SqlServer.dll")).FirstOrDefault(File.Exists);
            if (dll == null)
            {
                Run("dotnet", "build \"" + Path.Combine(stub, "SqlServer.csproj") + "\" -c Release");
                dll = Path.Combine(stub, "bin", "Release", "net10.0", "SqlServer.dll");
            }
            // Port 0 lets the operating system choose a free port. The listener is stopped again
            // so the server process can bind that port.
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            server = Process.Start(new ProcessStartInfo("dotnet", "\"" + dll + "\" " + port + " \"" + data + "\" --seed \"" + Path.Combine(stub, "seed.sql") + "\"")
            { UseShellExecute = false, RedirectStandardOutput = true });
            string line;
            // This blocks until a line containing "listening" appears, or until the output ends.
            while ((line = server.StandardOutput.ReadLine()) != null && !line.Contains("listening")) { }
            // Baglan appends the database name to this string.
            sunucu = "server=127.0.0.1," + port + ";uid=sa;pwd=x;database=";
            // The tables below are created in the database named in connStringTicariSistem.
            Baglan();
            // The columns run from POSTAKUTUSU up to POSTAKUTUSU10, eleven mailbox columns in all.
            Calistir("CREATE TABLE ZZZ_EFATURA_CARI_HESAPLAR (ID INT IDENTITY(1,1) PRIMARY KEY, MUSTERIKODU NVARCHAR(25), EFATURA INT, EFATURATIPI NVARCHAR(50), VERGINUMARASI NVARCHAR(15), POSTAKUTUSU NVARCHAR(100), POSTAKUTUSU1 NVARCHAR(100), POSTAKUTUSU2 NVARCHAR(100), POSTAKUTUSU3 NVARCHAR(100), POSTAKUTUSU4 NVARCHAR(100), POSTAKUTUSU5 NVARCHAR(100), POSTAKUTUSU6 NVARCHAR(100), POSTAKUTUSU7 NVARCHAR(100), POSTAKUTUSU8 NVARCHAR(100), POSTAKUTUSU9 NVARCHAR(100), POSTAKUTUSU10 NVARCHAR(100))");
            Calistir("CREATE TABLE ZZZ_EFATURA_CARI_HESAP_HAREKETLERI (ID INT IDENTITY(1,1) PRIMARY KEY, MUSTERIKODU NVARCHAR(25))");
            ParametreTablosu();
        }

        /// <summary>Points the program's two connections (Efatura.ini lines 1 and 2) at the stand-in.</summary>
        public void Baglan()
        {
            // These fields are static, so this redirects every connection the process makes; the
            // test constructor calls it again before each test.
            frmGiris.connStringTicariSistemAna = sunucu + "MikroDB_V14";
            frmGiris.connStringTicariSistem = sunucu + "MikroDB_V14_2013IST";
        }

        static void Run(string file, string args)
        {
            using (var p = Process.Start(new ProcessStartInfo(file, args) { UseShellExecute = false })) p.WaitForExit();
        }

        /// <summary>ZZZ_FATURA_PARAMETRELERI as it was before SIRKETKODU joined the key: primary key on PARAMETRE.</summary>
        public void ParametreTablosu()
        {
            // Dropping the table first makes this repeatable after another test has removed the
            // primary key.
            Calistir("DROP TABLE IF EXISTS ZZZ_FATURA_PARAMETRELERI");
            Calistir("CREATE TABLE ZZZ_FATURA_PARAMETRELERI (PARAMETRE NVARCHAR(50) NOT NULL, DEGER NVARCHAR(500) NULL, SIRKETKODU NVARCHAR(50) NULL, CONSTRAINT PK_ZZZ_FATURA_PARAMETRELERI PRIMARY KEY (PARAMETRE))");
        }

        public void Calistir(string sql)
        {
            // Each call opens and closes its own connection, so pooled connections remain and are
            // cleared in Dispose.
            using (var c = new SqlConnection(frmGiris.connStringTicariSistem))
            {
                c.Open();
                new SqlCommand(sql, c).ExecuteNonQuery();
            }
        }

        public void Dispose()
        {
            // Clearing the pools first releases pooled connections before the server process is
            // killed.
            SqlConnection.ClearAllPools();
            // Kill throws InvalidOperationException when the process has already exited.
            // Directory.Delete throws IOException while files are still in use.
            try { server.Kill(); server.WaitForExit(); } catch (InvalidOperationException) { }
            try { Directory.Delete(data, true); } catch (IOException) { }
        }
    }

    public class SqlServerStandInTests : IClassFixture<SqlSunucusu>
    {
        readonly SqlSunucusu db;

        public SqlServerStandInTests(SqlSunucusu db)
        {
            this.db = db;
            db.Baglan();
        }

        [Fact]
        public void ParametreKaydedilenSirketIcinOkunur()
        {
            // The second save for the same company replaces the first. A company with no saved row
            // reads back an empty string.
            clsTicariSistem.sistemParametreKaydet("VERSIYON", "2013", "DEMO");
            clsTicariSistem.sistemParametreKaydet("VERSIYON", "2018", "DEMO");
            Assert.Equal("2018", clsTicariSistem.sistemParametreOku("VERSIYON", "DEMO"));
            Assert.Equal("", clsTicariSistem.sistemParametreOku("VERSIYON", "IST2"));
            // SQL Server's default collation: keys match whatever their case
            Assert.Equal("2018", clsTicariSistem.sistemParametreOku("versiyon", "demo"));
        }

        [Fact]
        public void GiristekiTabloGuncellemesininEkledigiKolonBulunur()
        {
            var ts = new clsTicariSistem();
            // The table was created without SIRKETKODU, so the column is missing until the ALTER
            // below adds it. The later checks show that name matching ignores case.
            Assert.False(ts.kolonVarmi("ZZZ_EFATURA_CARI_HESAP_HAREKETLERI", "SIRKETKODU"));
            ts.sqlCalistir("ALTER TABLE ZZZ_EFATURA_CARI_HESAP_HAREKETLERI ADD SIRKETKODU NVARCHAR(50) NULL", false);
            Assert.True(ts.kolonVarmi("ZZZ_EFATURA_CARI_HESAP_HAREKETLERI", "SIRKETKODU"));
            Assert.True(ts.kolonVarmi("zzz_efatura_cari_hesap_hareketleri", "sirketkodu"));
            Assert.False(ts.kolonVarmi("ZZZ_EFATURA_CARI_HESAP_HAREKETLERI", "SIRKETKODU2"));
        }

        [Fact]
        public void GirisEkraniSirketleriNorveliadanListeler()
        {
            using (var f = new frmGiris())
            {
                // Runs the private sirketler method through reflection. The combo must then hold
                // the two companies from seed.sql, in that order.
                Ortam.Cagir(f, "sirketler");
                var combo = Ortam.Alan<DevExpress.XtraEditors.ComboBoxEdit>(f, "cmbSirket");
                Assert.Equal(new object[] { "DEMO", "IST2" }, combo.Properties.Items.ToArray());
            }
        }

        [Fact]
        public void BirincilAnahtarKalkincaIkiSirketAyniParametreyiTutar()
        {
            // The table is rebuilt with PARAMETRE as its sole key. The IST2 save just below
            // therefore cannot add a second EIRSALIYE row, and IST2 reads back an empty string
            // until sistemPrimaryKeyKaldir has run.
            db.ParametreTablosu();
            clsTicariSistem.sistemParametreKaydet("EIRSALIYE", "EVET", "DEMO");
            clsTicariSistem.sistemParametreKaydet("EIRSALIYE", "HAYIR", "IST2");
            Assert.Equal("", clsTicariSistem.sistemParametreOku("EIRSALIYE", "IST2"));
            using (var f = new frmGiris()) Ortam.Cagir(f, "sistemPrimaryKeyKaldir");
            clsTicariSistem.sistemParametreKaydet("EIRSALIYE", "HAYIR", "IST2");
            Assert.Equal("EVET", clsTicariSistem.sistemParametreOku("EIRSALIYE", "DEMO"));
            Assert.Equal("HAYIR", clsTicariSistem.sistemParametreOku("EIRSALIYE", "IST2"));
        }

        [Fact]
        public void MusteriListesiUnvanKodVeEFaturayaGoreSuzer()
        {
            // Both rows share one customer code, and only the second has a mailbox. The listing
            // must show that mailbox, while POSTAKUTUSU1 and customers with no mailbox show
            // POSTAKUTUSU TANIMSIZ.
            db.Calistir("DELETE FROM ZZZ_EFATURA_CARI_HESAPLAR");
            db.Calistir("INSERT INTO ZZZ_EFATURA_CARI_HESAPLAR (MUSTERIKODU, EFATURA, EFATURATIPI, POSTAKUTUSU) VALUES ('120.01.001', 1, 'TICARI', ''), ('120.01.001', 1, 'TICARI', 'urn:mail:defaultpk@ornek-firma.example')");
            using (var m = new musteriler())
            {
                // The lowercase "şahin" must match ŞAHİN KIRTASİYE, so the filter ignores case for
                // Turkish letters.
                Ortam.Alan<DevExpress.XtraEditors.TextEdit>(m, "txtUnvan").Text = "şahin";
                Ortam.Cagir(m, "btnListele_Click", null, EventArgs.Empty);
                var rows = ((DataTable)Ortam.Alan<DevExpress.XtraGrid.GridControl>(m, "gridListe").DataSource).Rows.Cast<DataRow>().ToList();
                Assert.Equal(new[] { "120.02.001" }, rows.Select(r => (string)r["MUSTERIKODU"]));
                Assert.Equal("Türkiye", rows[0]["ULKE"]);

                Ortam.Alan<DevExpress.XtraEditors.TextEdit>(m, "txtUnvan").Text = "";
                // The fragment "01.00" matches inside both 120.01.001 and 120.01.002.
                Ortam.Alan<DevExpress.XtraEditors.TextEdit>(m, "txtMusteriKodu").Text = "01.00";
                Ortam.Alan<DevExpress.XtraEditors.CheckEdit>(m, "chkEFaturaMusteleri").Checked = true;
                Ortam.Cagir(m, "btnListele_Click", null, EventArgs.Empty);
                rows = ((DataTable)Ortam.Alan<DevExpress.XtraGrid.GridControl>(m, "gridListe").DataSource).Rows.Cast<DataRow>().ToList();
                Assert.Equal(new[] { "120.01.001", "120.01.002" }, rows.Select(r => (string)r["MUSTERIKODU"]));
                Assert.Equal(new[] { "TICARI", "TEMEL" }, rows.Select(r => (string)r["EFATURATIPI"]));
                Assert.Equal(new[] { "urn:mail:defaultpk@ornek-firma.example", "POSTAKUTUSU TANIMSIZ" }, rows.Select(r => (string)r["POSTAKUTUSU"]));
                Assert.Equal("POSTAKUTUSU TANIMSIZ", rows[0]["POSTAKUTUSU1"]);
            }
        }

        [Fact]
        public void KdvOraniErpFonksiyonundanGelir()
        {
            // Code 4 must map to 18 and unknown code 99 to 0; the value comes from the database
            // function.
            Assert.Equal(18.0, new clsTicariSistem().mikrokdvOraniKarsiligi(4));
            Assert.Equal(0.0, new clsTicariSistem().mikrokdvOraniKarsiligi(99));
        }

        [Fact]
        public void ArtiMetniBirlestirirSayiyiToplar()
        {
            var ts = new clsTicariSistem();
            // "+" joins text but adds numbers: ID 3 + 1 gives "4", and '1' + '2' gives "12". The
            // result is always returned as a string.
            Assert.Equal("120.02.001/ŞAHİN KIRTASİYE", ts.tablodanKolonOku("MUSTERIKODU + '/' + UNVAN", "MUSTERI", "WHERE ID = 3"));
            Assert.Equal("4", ts.tablodanKolonOku("ID + 1", "MUSTERI", "WHERE ID = 3"));
            Assert.Equal("12", ts.tablodanKolonOku("'1' + '2'", "MUSTERI", "WHERE ID = 3"));
        }

        [Fact]
        public void MetinHarfBuyuklugunuVeTurkceHarfleriGozetmedenEslesirTopIlkSatiriAlir()
        {
            var ts = new clsTicariSistem();
            // The keyword may be in mixed case and the compared text in lowercase Turkish. The
            // overload with 1 returns the first row of the ordered result, here the row with the
            // highest ID.
            Assert.Equal("120.02.001", ts.tablodanKolonOku("MUSTERIKODU", "MUSTERI", "wHERE UNVAN = 'şahin kırtasiye'"));
            Assert.Equal("120.01.002", ts.tablodanKolonOku("MUSTERIKODU", "MUSTERI", "WHERE UNVAN LIKE 'ege%'"));
            Assert.Equal("120.02.002", ts.tablodanKolonOku(1, "MUSTERIKODU", "MUSTERI", "ORDER BY ID DESC"));
        }
    }
}
