/*
 * Saves and loads the settings screen. It covers the company definitions in
 * ZZZ_E_FATURA_TANIMLARI, the per-company key/value parameters read and written through
 * clsTicariSistem, and the e-mail and portal passwords, which pass through Sifrele and SifreCoz.
 * firmaKolonlari is the one map between company columns and text boxes, so loading and
 * btnKaydet_Click's UPDATE or INSERT stay in step. sistemGuncelle walks tablolar and creates
 * missing tables or columns, sending ZZZ_EFATURA_STOK_BIRIMLERI to the main database. The static
 * sqlCalistir and sqlOku take parameters as alternating name and value, and turn a SqlException
 * into no effect or an empty table.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

using System.Windows.Forms;

using DevExpress.XtraEditors;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Layout;
using DevExpress.XtraBars;
using DevExpress.Utils;
using DevExpress.XtraGrid.Repository;
using DevExpress.XtraGrid;
using DevExpress.XtraEditors.Repository;


namespace EFatura
{
    public partial class sistemTanimlamalari : System.Windows.Forms.UserControl
    {
        private void btnGenelParametreKaydet_Click(object sender, EventArgs e)
        {
            // Each value is saved as typed for the current company code, with no check, so the KDV
            // boxes store whatever text they hold.
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV0", txtKdv0.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV1", txtKdv1.Text ,frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV8", txtKdv8.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV18", txtKdv18.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("GIBSERIGELEN", txtGibSeriGelen.Text, frmGiris.sirketKodu);
            // The combo's text is stored, and on load it is written back as the combo's Text.
            EFatura.clsTicariSistem.sistemParametreKaydet("SQLTIPI", cmbSqlTipi.Text, frmGiris.sirketKodu);

            EFatura.clsTicariSistem.sistemParametreKaydet("EFATURANOT", txtEFaturaNot.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("EARSIVNOT", txtEArsivNot.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("EIRSALIYENOT", txtEIrsaliyeNot.Text, frmGiris.sirketKodu);
            
            // EFATURAEARSIV is stored as EVET or HAYIR; the load handler ticks chkEFatura only
            // when the stored text is exactly EVET.
            String eFatura="HAYIR";
            if (chkEFatura.Checked)
                eFatura="EVET";
            EFatura.clsTicariSistem.sistemParametreKaydet("EFATURAEARSIV", eFatura, frmGiris.sirketKodu);
            String eIrsaliye = "HAYIR";
            if (chkEIrsaliye.Checked)
                eIrsaliye = "EVET";
            EFatura.clsTicariSistem.sistemParametreKaydet("EIRSALIYE", eIrsaliye, frmGiris.sirketKodu);
            // Unlike the two flags above, these flags use 1 and 0, and the load handler compares
            // them with "1".
            String belgeNoyaYazsin="1";
            if (!chkBelgeNumarasinaYazsin.Checked)
            {
                belgeNoyaYazsin="0";
            }
            EFatura.clsTicariSistem.sistemParametreKaydet("GIBBELGENOYAYAZSIN",belgeNoyaYazsin, frmGiris.sirketKodu);
            String tlGit = "1";
            if (!chkFaturaDoviz.Checked)
            {
                tlGit = "0";
            }
            EFatura.clsTicariSistem.sistemParametreKaydet("TLGITSIN", tlGit, frmGiris.sirketKodu);


            // Only the portal password goes through Sifrele; the load handler reads it back
            // through SifreCoz, and only when PORTALSIFRE exists.
            EFatura.clsTicariSistem.sistemParametreKaydet("PORTALSIFRE", EFatura.clsTicariSistem.Sifrele(txtTurkkepUserSifre.Text), frmGiris.sirketKodu);
            MessageBox.Show("Kayıt Edildi");
        }

        private void btnEFaturaKadet_Click(object sender, EventArgs e)
        {
            // Saves the combo's text under CARIEFATURAKOLONU; loading puts it back through
            // parametreGoster.
            EFatura.clsTicariSistem.sistemParametreKaydet("CARIEFATURAKOLONU", cmbEFaturaKolonu.Text, frmGiris.sirketKodu);
            MessageBox.Show("Kayıt Edildi");
        }

        private void btnBirimSetleriGuncelleme_Click(object sender, EventArgs e)
        {
            // ShowDialog is modal, so this handler returns only after frmBirimler closes.
            frmBirimler frmBirimler = new frmBirimler();
            frmBirimler.ShowDialog();    
        }

        private void xtraTabControl1_Click(object sender, EventArgs e)
        {

        }

        private void btnEPostaKaydet_Click(object sender, EventArgs e)
        {
            // The SMTP settings are saved as separate parameters; no confirmation message follows
            // here, unlike the other save buttons.
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTA", txtEPostaAdresi.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTAAD", txtGorunenAd.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASMTP", txtSMTP.Text, frmGiris.sirketKodu);
            // The mail password is stored through Sifrele and read back with SifreCoz in the load
            // handler.
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASIFRE", EFatura.clsTicariSistem.Sifrele(txtEPostaSifre.Text), frmGiris.sirketKodu);
            // SSL is stored as "1" or "0"; loading ticks chkSSL only for "1".
            if (chkSSL.Checked)
            {
                EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASSL", "1", frmGiris.sirketKodu);
            }
            else
            {
                EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASSL", "0", frmGiris.sirketKodu);
            }
        }

        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// This is the instance used for the table and column checks and the schema statements in
        /// sistemGuncelle and tabloSqlCalistir. Static calls are written with the EFatura prefix.
        /// </summary>
        private clsTicariSistem clsTicariSistem = new clsTicariSistem();

        // The program's own tables: the name, then each column with its type, as the code reads and writes them.
        // sistemGuncelle creates a missing table and adds a missing column (every column takes NULL).
        private static readonly string[][] tablolar =
        {
            new[] { "ZZZ_LOGS", "KULLANICIADI NVARCHAR(50)", "MODULKODU NVARCHAR(50)", "EVRAKSERI NVARCHAR(50)", "EVRAKSIRA NVARCHAR(50)", "ACIKLAMA NVARCHAR(4000)" },
            new[] { "ZZZ_FATURA_PARAMETRELERI", "PARAMETRE NVARCHAR(50)", "DEGER NVARCHAR(4000)", "SIRKETKODU NVARCHAR(50)" },
            new[] { "ZZZ_E_FATURA_TANIMLARI", "SIRKETKODU NVARCHAR(50)", "FIRMAADI NVARCHAR(250)", "SOKAK NVARCHAR(250)", "BINAADI NVARCHAR(100)",
                "KAPINO NVARCHAR(50)", "ILCE NVARCHAR(50)", "IL NVARCHAR(50)", "VERGINUMARASI NVARCHAR(50)", "VERGIDAIRESI NVARCHAR(100)",
                "TELEFON NVARCHAR(50)", "FAKS NVARCHAR(50)", "WEBADRESI NVARCHAR(250)", "ULKE NVARCHAR(50)", "EPOSTA NVARCHAR(250)",
                "EPOSTA2 NVARCHAR(250)", "POSTAKODU NVARCHAR(50)", "GIBSERI NVARCHAR(50)", "GIBSERIIRSALIYE NVARCHAR(50)",
                "KULLANICIADI NVARCHAR(250)", "SIFRE NVARCHAR(250)", "URL NVARCHAR(500)", "URLIRSALIYE NVARCHAR(500)" },
            new[] { "ZZZ_EFATURA_KULLANICILARI", "KULLANICIADI NVARCHAR(250)", "SIFRE NVARCHAR(250)", "YETKI NVARCHAR(50)", "SIRKETKODU NVARCHAR(50)" },
            new[] { "ZZZ_EFATURA_CARI_HESAPLAR", "MUSTERIKODU NVARCHAR(50)", "EFATURA INT", "EFATURATIPI NVARCHAR(50)", "POSTAKUTUSU NVARCHAR(250)",
                "POSTAKUTUSU1 NVARCHAR(250)", "POSTAKUTUSU2 NVARCHAR(250)", "POSTAKUTUSU3 NVARCHAR(250)", "POSTAKUTUSU4 NVARCHAR(250)",
                "POSTAKUTUSU5 NVARCHAR(250)", "POSTAKUTUSU6 NVARCHAR(250)", "POSTAKUTUSU7 NVARCHAR(250)", "POSTAKUTUSU8 NVARCHAR(250)",
                "POSTAKUTUSU9 NVARCHAR(250)", "POSTAKUTUSU10 NVARCHAR(250)", "VERGINUMARASI NVARCHAR(50)", "SIRKETKODU NVARCHAR(50)" },
            new[] { "ZZZ_EFATURA_CARI_HESAP_HAREKETLERI", "SIRKETKODU NVARCHAR(50)" },
            new[] { "ZZZ_E_FATURA_DETAYLARI", "GIBSERI NVARCHAR(50)", "GIBSIRA INT", "SIRKETKODU NVARCHAR(50)",
                "EVRAKTIPI NVARCHAR(50)", "EVRAKSERI NVARCHAR(50)", "EVRAKSIRA INT", "ETTN NVARCHAR(50)" },
            new[] { "ZZZ_EVRAK_ACIKLAMALARI", "SIRKETKODU NVARCHAR(50)" },
            new[] { "ZZZ_FISNO", "FISNO INT", "EVRAKSERI NVARCHAR(50)", "EVRAKTIPI NVARCHAR(50)", "SIRKETKODU NVARCHAR(50)" },
            new[] { "ZZZ_GIB_DURUMKODLARI", "DURUMKODU NVARCHAR(50)", "ACIKLAMA NVARCHAR(500)" },
            // unit pairs: read by mikroUBLBirimKoduOku on the main (Ana) connection
            new[] { "ZZZ_EFATURA_STOK_BIRIMLERI", "unit_ismi NVARCHAR(50)", "unit_UC_kod NVARCHAR(10)" },
        };

        // Company definitions: column of ZZZ_E_FATURA_TANIMLARI and its box (SIFRE goes through Sifrele apart).
        private Dictionary<string, TextBox> firmaKolonlari()
        {
            // A new dictionary is built on each call. Keys are used verbatim as column names and,
            // with a leading @, as parameter names, so each must be a column of
            // ZZZ_E_FATURA_TANIMLARI as listed in tablolar.
            return new Dictionary<string, TextBox>
            {
                { "FIRMAADI", txtFirmaAdi }, { "SOKAK", txtSokak }, { "BINAADI", txtBinaAdi }, { "KAPINO", txtKapiNo },
                { "ILCE", txtIlce }, { "IL", txtIl }, { "VERGINUMARASI", txtVergiNumarasi }, { "VERGIDAIRESI", txtVergiDairesi },
                { "TELEFON", txtTelefon }, { "FAKS", txtFaks }, { "WEBADRESI", txtWebAdresi }, { "ULKE", txtUlke },
                { "EPOSTA", txtEposta }, { "EPOSTA2", txtEPosta2 }, { "POSTAKODU", txtPostaKodu }, { "GIBSERI", txtGibSeriGiden },
                { "GIBSERIIRSALIYE", txtGibSeriGidenIrsaliye }, { "KULLANICIADI", txtPortalUser },
                { "URL", txtPortalWebServisUrlEfatura }, { "URLIRSALIYE", txtPortalWebServisUrlEIrsaliye }
            };
        }

        public sistemTanimlamalari()
        {
            InitializeComponent();
        }

        private void sistemTanimlamalari_Load(object sender, EventArgs e)
        {
            // With no row, or a failed query that sqlOku turns into an empty table, every company
            // box keeps its current text.
            DataTable firma = sqlOku(frmGiris.connStringTicariSistem, "SELECT * FROM ZZZ_E_FATURA_TANIMLARI WHERE SIRKETKODU=@SIRKETKODU", "@SIRKETKODU", frmGiris.sirketKodu);
            if (firma.Rows.Count > 0)
            {
                foreach (KeyValuePair<string, TextBox> kolon in firmaKolonlari())
                {
                    // A NULL column gives "" through DBNull.ToString. A key missing from the table
                    // makes the DataRow indexer throw, so the columns must exist first, as
                    // sistemGuncelle makes them.
                    kolon.Value.Text = firma.Rows[0][kolon.Key].ToString();
                }
                // SIFRE is kept out of firmaKolonlari because it passes through SifreCoz here and
                // Sifrele on save.
                txtPortalSifre.Text = EFatura.clsTicariSistem.SifreCoz(firma.Rows[0]["SIFRE"].ToString());
            }

            // A parameter never saved leaves the box's own default.
            parametreGoster("PORTALEPOSTA", txtGBPostaKutusu);
            parametreGoster("PORTALEPOSTA2", txtABPostaKutusu);
            parametreGoster("KDV0", txtKdv0);
            parametreGoster("KDV1", txtKdv1);
            parametreGoster("KDV8", txtKdv8);
            parametreGoster("KDV18", txtKdv18);
            parametreGoster("GIBSERIGELEN", txtGibSeriGelen);
            parametreGoster("SQLTIPI", cmbSqlTipi);
            parametreGoster("EFATURANOT", txtEFaturaNot);
            parametreGoster("EARSIVNOT", txtEArsivNot);
            parametreGoster("EIRSALIYENOT", txtEIrsaliyeNot);
            // For checkboxes the box is ticked only when the stored text equals the given value
            // exactly, so EFATURAEARSIV needs EVET and GIBBELGENOYAYAZSIN needs 1.
            parametreGoster("EFATURAEARSIV", chkEFatura, "EVET");
            parametreGoster("EIRSALIYE", chkEIrsaliye, "EVET");
            parametreGoster("GIBBELGENOYAYAZSIN", chkBelgeNumarasinaYazsin, "1");
            parametreGoster("TLGITSIN", chkFaturaDoviz, "1");
            // Passwords skip parametreGoster because the stored text must pass through SifreCoz
            // before it is shown.
            if (EFatura.clsTicariSistem.sistemParametreVarmi("PORTALSIFRE", frmGiris.sirketKodu))
            {
                txtTurkkepUserSifre.Text = EFatura.clsTicariSistem.SifreCoz(EFatura.clsTicariSistem.sistemParametreOku("PORTALSIFRE", frmGiris.sirketKodu));
            }
            parametreGoster("CARIEFATURAKOLONU", cmbEFaturaKolonu);
            parametreGoster("GEPOSTA", txtEPostaAdresi);
            parametreGoster("GEPOSTAAD", txtGorunenAd);
            parametreGoster("GEPOSTASMTP", txtSMTP);
            if (EFatura.clsTicariSistem.sistemParametreVarmi("GEPOSTASIFRE", frmGiris.sirketKodu))
            {
                txtEPostaSifre.Text = EFatura.clsTicariSistem.SifreCoz(EFatura.clsTicariSistem.sistemParametreOku("GEPOSTASIFRE", frmGiris.sirketKodu));
            }
            parametreGoster("GEPOSTASSL", chkSSL, "1");
        }

        /// <summary>
        /// Text is set only when the parameter exists for the company, so a parameter never saved
        /// leaves the box's default instead of blanking it; each call does one existence lookup and
        /// one read.
        /// </summary>
        private void parametreGoster(string parametre, Control kutu)
        {
            if (EFatura.clsTicariSistem.sistemParametreVarmi(parametre, frmGiris.sirketKodu))
            {
                kutu.Text = EFatura.clsTicariSistem.sistemParametreOku(parametre, frmGiris.sirketKodu);
            }
        }

        /// <summary>
        /// For example, a stored TLGITSIN of "0" unticks chkFaturaDoviz, while a missing TLGITSIN
        /// leaves the box as it was.
        /// </summary>
        private void parametreGoster(string parametre, CheckBox kutu, string evet)
        {
            if (EFatura.clsTicariSistem.sistemParametreVarmi(parametre, frmGiris.sirketKodu))
            {
                kutu.Checked = EFatura.clsTicariSistem.sistemParametreOku(parametre, frmGiris.sirketKodu) == evet;
            }
        }

        private void sistemTanimlamalari_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                // Enter sends a Tab keystroke, moving focus to the next control in tab order.
                SendKeys.Send("{Tab}");
            }
        }

        //FIRMA TANIMLAMALARI: the company's row of ZZZ_E_FATURA_TANIMLARI, inserted or updated
        private void btnKaydet_Click(object sender, EventArgs e)
        {
            // One parameter list serves both the UPDATE and the INSERT. A null company code
            // becomes an empty string here, as sqlCalistir would also do through its ?? "".
            Dictionary<string, TextBox> kolonlar = firmaKolonlari();
            List<object> degerler = new List<object> { "@SIRKETKODU", frmGiris.sirketKodu ?? "", "@SIFRE", EFatura.clsTicariSistem.Sifrele(txtPortalSifre.Text) };
            foreach (KeyValuePair<string, TextBox> kolon in kolonlar)
            {
                degerler.Add("@" + kolon.Key);
                degerler.Add(kolon.Value.Text);
            }
            string sql;
            // The choice between UPDATE and INSERT rests on whether the company already has a row;
            // a failed lookup returns no rows and so picks INSERT.
            if (sqlOku(frmGiris.connStringTicariSistem, "SELECT SIRKETKODU FROM ZZZ_E_FATURA_TANIMLARI WHERE SIRKETKODU=@SIRKETKODU", "@SIRKETKODU", frmGiris.sirketKodu).Rows.Count > 0)
            {
                sql = "UPDATE ZZZ_E_FATURA_TANIMLARI SET SIFRE=@SIFRE";
                foreach (string kolon in kolonlar.Keys)
                {
                    // For example the statement grows to UPDATE ZZZ_E_FATURA_TANIMLARI SET
                    // SIFRE=@SIFRE,FIRMAADI=@FIRMAADI,SOKAK=@SOKAK,... WHERE
                    // SIRKETKODU=@SIRKETKODU, with parameters bound by name.
                    sql += "," + kolon + "=@" + kolon;
                }
                sql += " WHERE SIRKETKODU=@SIRKETKODU";
            }
            else
            {
                // The "@" before the second Join gives the first key its prefix, e.g. VALUES
                // (@SIRKETKODU,@SIFRE,@FIRMAADI,@SOKAK,...); both lists enumerate the same Keys.
                sql = "INSERT INTO ZZZ_E_FATURA_TANIMLARI (SIRKETKODU,SIFRE," + string.Join(",", kolonlar.Keys) + ") VALUES (@SIRKETKODU,@SIFRE,@" + string.Join(",@", kolonlar.Keys) + ")";
            }
            // sqlCalistir catches SqlException, so the message below appears whether or not the
            // row was written.
            sqlCalistir(frmGiris.connStringTicariSistem, sql, degerler.ToArray());
            // The two mailbox boxes are saved as parameters, not as columns of the company row.
            EFatura.clsTicariSistem.sistemParametreKaydet("PORTALEPOSTA", txtGBPostaKutusu.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("PORTALEPOSTA2", txtABPostaKutusu.Text, frmGiris.sirketKodu);
            MessageBox.Show("Kayıt Edildi");
        }

        private void btnSistemGuncelle_Click(object sender, EventArgs e)
        {
            // The checkbox decides whether the company code is also stored as the SIRKETKODU
            // parameter after the schema work.
            sistemGuncelle(chkİlkKurulum.Checked);
            MessageBox.Show("İşlem Yapıldı.", "...:::Bilgi:::...", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        /// <summary>
        /// Brings the database to the program's schema: each missing ZZZ_* table is created and each missing
        /// column added. A first installation also stores the company code as parameter SIRKETKODU.
        /// </summary>
        public void sistemGuncelle(bool ilkKurulum)
        {
            foreach (string[] tablo in tablolar)
            {
                // Only the unit table is checked and changed on the main database; every other
                // table goes through tabloVarmi, kolonVarmi and sqlCalistir of the instance field.
                bool ana = tablo[0] == "ZZZ_EFATURA_STOK_BIRIMLERI";
                if (!(ana ? clsTicariSistem.tabloVarmiAnaDatabase(tablo[0]) : clsTicariSistem.tabloVarmi(tablo[0])))
                {
                    // Join from index 1 skips the table name. For example ZZZ_FISNO becomes CREATE
                    // TABLE ZZZ_FISNO (FISNO INT NULL,EVRAKSERI NVARCHAR(50) NULL,EVRAKTIPI
                    // NVARCHAR(50) NULL,SIRKETKODU NVARCHAR(50) NULL), and continue skips the
                    // column checks for the fresh table.
                    tabloSqlCalistir(ana, "CREATE TABLE " + tablo[0] + " (" + string.Join(" NULL,", tablo, 1, tablo.Length - 1) + " NULL)");
                    continue;
                }
                for (int i = 1; i < tablo.Length; i++)
                {
                    // The column name is the text before the first space, e.g. "GIBSIRA INT" gives
                    // GIBSIRA. Existing columns are only looked up by name, never altered to the
                    // listed type.
                    string kolon = tablo[i].Split(' ')[0];
                    if (!(ana ? clsTicariSistem.kolonVarmiAnaDatabase(tablo[0], kolon) : clsTicariSistem.kolonVarmi(tablo[0], kolon)))
                    {
                        // The added column takes NULL, so rows already in the table get NULL in
                        // it.
                        tabloSqlCalistir(ana, "ALTER TABLE " + tablo[0] + " ADD " + tablo[i] + " NULL");
                    }
                }
            }
            if (ilkKurulum)
            {
                // The company code is passed both as the value and as the company the SIRKETKODU
                // parameter is saved under.
                EFatura.clsTicariSistem.sistemParametreKaydet("SIRKETKODU", frmGiris.sirketKodu, frmGiris.sirketKodu);
            }
        }

        /// <summary>
        /// Picks the target for schema statements: sqlCalistirAnaDataBase for the main database,
        /// otherwise the instance's sqlCalistir, each given false.
        /// </summary>
        private void tabloSqlCalistir(bool ana, string sql)
        {
            if (ana)
            {
                clsTicariSistem.sqlCalistirAnaDataBase(sql, false);
            }
            else
            {
                clsTicariSistem.sqlCalistir(sql, false);
            }
        }

        // Runs one statement with its parameters given as name, value, name, value ...
        internal static void sqlCalistir(string baglanti, string sql, params object[] adDeger)
        {
            // adDeger must hold name and value pairs; an odd count makes adDeger[i + 1] throw
            // IndexOutOfRangeException before anything runs.
            SqlConnection myConn = new SqlConnection(baglanti);
            try
            {
                myConn.Open();
                SqlCommand myCommand = new SqlCommand(sql, myConn);
                for (int i = 0; i < adDeger.Length; i += 2)
                {
                    // A null value is sent as "" instead of DBNull, so that column gets an empty
                    // string, not NULL.
                    myCommand.Parameters.AddWithValue((string)adDeger[i], adDeger[i + 1] ?? "");
                }
                myCommand.ExecuteNonQuery();
                // Only SqlException is caught; the call then returns without telling the caller,
                // while any other exception reaches the caller.
                myConn.Close();
            }
            catch (SqlException)
            {
                myConn.Close();
            }
        }

        // Reads the rows of one query (parameters as above); an empty table when the database can't answer.
        internal static DataTable sqlOku(string baglanti, string sql, params object[] adDeger)
        {
            // The connection isn't opened here: SqlDataAdapter.Fill opens a closed connection
            // itself and closes it again after reading.
            DataTable tablo = new DataTable();
            SqlConnection myConn = new SqlConnection(baglanti);
            try
            {
                SqlCommand myCommand = new SqlCommand(sql, myConn);
                for (int i = 0; i < adDeger.Length; i += 2)
                {
                    myCommand.Parameters.AddWithValue((string)adDeger[i], adDeger[i + 1] ?? "");
                }
                // Fill names the columns after the SELECT list, which is why callers index rows by
                // names such as KULLANICIADI or SIFRE.
                new SqlDataAdapter(myCommand).Fill(tablo);
            }
            catch (SqlException)
            {
                // On SqlException the table goes back with whatever Fill had added, no rows when
                // connecting or running failed, so callers treat it like a query with no matches.
                myConn.Close();
            }
            return tablo;
        }
    }
}
