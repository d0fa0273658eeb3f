/*
 * Runs the login window of an invoicing client. On load it compares local executables with copies
 * on a download server and reads the encrypted ini file into the shared static connection
 * settings, or shows the setup form when that file is absent. It then creates working folders,
 * fills the company list and drops a primary key. On login it adds any missing table columns,
 * loads the selected company's details into public static properties, creates per-company folders
 * and checks the credentials against a user table or a service account from the app settings. A
 * successful login hides this form and shows the main menu modally, and every database write here
 * goes through clsTicariSistem.sqlCalistir, often with a row appended to a log table.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Net;
using System.Runtime.InteropServices;
using System.Net.Mail;
using System.IO;

namespace EFatura
{
    /// <summary>
    /// Most settings and company details live in public static members, so values set while logging
    /// in stay set for the whole process and can be read through the class name after this form is
    /// hidden.
    /// </summary>
    public class frmGiris : DevExpress.XtraEditors.XtraForm
    {
        /// <summary>
        /// Built-in connection strings for the main and company databases; when an ini file is
        /// found, iniDosyasiOku overwrites both with its decrypted first and second lines.
        /// </summary>
        public static String connStringTicariSistemAna =  "server=192.168.1.60;uid=sa;pwd=YOUR_PASSWORD;database=MikroDB_V14";
        public static String connStringTicariSistem = "server=192.168.1.60;uid=sa;pwd=YOUR_PASSWORD;database=MikroDB_V14_2013IST";
        public static String connStringLisansSunucusu = "c2VydmVyPXd3dy5tb2JpbHRlZy5jb20udHI7dWlkPW1idDtwd2Q9am5zbDI3MDgyMDA0Ky07ZGF0YWJhc2U9V1dXTU9CSUxURUdDT01UUg==";
        /// <summary>
        /// Filled from the ini file's fifth line and written back there when the ini is rebuilt.
        /// </summary>
        public static String sirketVeriTabani = "";
        /// <summary>
        /// Current company code, set in turn by iniDosyasiOku, the legacy SIRKETKODU parameter, the
        /// ini value at the end of Load, the combo box on selection change and again after login;
        /// whichever ran last decides which company's rows firmaBilgileriYukle reads.
        /// </summary>
        public static String sirketKodu = "";
        /// <summary>
        /// Company code from the ini file's sixth line; null means that line was missing, which
        /// makes Load rewrite the file.
        /// </summary>
        public static String sirketKoduIni = "";
        public static String ticariSistem = "";

        public static string yetki="";
        /// <summary>
        /// Decimal separator detected at load from how the current culture parses "0.50"; starts as
        /// ".".
        /// </summary>
        public static string clsParseDegeri = ".";
        public static object programVersiyonu = "2.0.1.8";

        /// <summary>
        /// Written into every log row; keeps this starting value until a login succeeds and
        /// replaces it.
        /// </summary>
        public static string girisYapanKullaniciAdi = "mbt";
        public static string bulunulanDirectory = "";

        /// <summary>
        /// Starting values for the portal account; firmaBilgileriYukle replaces them from the
        /// company's definition row, decrypting the password with SifreCoz.
        /// </summary>
        public static string portalUser="PORTAL_USER";
        public static string portalSifre="PORTAL_PASSWORD";
        public static string portalUrl="";
        public static string portalUrlIrsaliye = "";

        /// <summary>
        /// Switches the login-executable update check to the test folder on the download server.
        /// </summary>
        public static bool testIcinmi = false;
        /// <summary>
        /// When true, both update checks still run, but their results neither show the update form
        /// nor restart the program.
        /// </summary>
        public static bool debugMode = false;
        public static int virguldenSonraKacHaneFiyat = 5;

        public static bool  sistemEFaturaEArsivmi = false;
        public static bool sistemEIrsaliyemi = false;

        /// <summary>
        /// Windows API call behind IsConnectedToInternet; only its boolean result is used.
        /// </summary>
        [DllImport("wininet.dll", SetLastError = true)]
        private extern static bool InternetGetConnectedState(out int Description, int ReservedValue);
        /// <summary>
        /// Shared by both update checks; each check sets them, reads only the Content-Length,
        /// closes the response and nulls them again.
        /// </summary>
        HttpWebResponse webResponse;
        HttpWebRequest webRequest;

        /// <summary>
        /// One helper instance serves every SQL command, column check and parameter read in this
        /// form.
        /// </summary>
        private clsTicariSistem clsTicariSistem = new clsTicariSistem();

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.PictureBox pictureBox1;
        private DevExpress.XtraEditors.TextEdit txtKullaniciAdi;
        private DevExpress.XtraEditors.TextEdit txtSifre;
        private System.Windows.Forms.Button btnKapat;
        private System.Windows.Forms.Button button1;
        private DevExpress.XtraEditors.LabelControl lblVersiyon;
        private DevExpress.XtraEditors.ComboBoxEdit cmbSirket;

        public  frmGiris()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Form Enter Key Tab Key
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        void frmGiris_KeyDown(object sender, KeyEventArgs e)
        {
            // KeyPreview is on, so the form sees Enter before the focused control and turns it
            // into Tab, moving through user name, password, company and login button in TabIndex
            // order.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }

        /// <summary>
        /// SİRKETLER
        /// </summary>
        private void sirketler()
        {
            // Fills the company combo box with the SIRKETADI column of every SIRKETLER row, read
            // over the main connection; the query switches database with USE first, so the table
            // comes from that database rather than the connection's default one.
            SqlConnection myConn = new SqlConnection(connStringTicariSistemAna);
            try
            {
                myConn.Open();
                // Cleared first so that a second call does not duplicate the entries.
                cmbSirket.Properties.Items.Clear();

                string SqlComm = "USE NORVELIA SELECT * FROM SIRKETLER";
                SqlCommand myCommand = new SqlCommand(SqlComm, myConn);
                SqlDataReader dr = myCommand.ExecuteReader();
                while (dr.Read())
                {
                    cmbSirket.Properties.Items.Add(dr["SIRKETADI"].ToString());
                }
                dr.Close();
                myConn.Close();
                if (cmbSirket.Properties.Items.Count > 0)
                {
                    // Preselects the company named in the ini file, but only when at least one
                    // company was loaded.
                    cmbSirket.Text = sirketKoduIni;
                }
               
            }
            catch (Exception ex)
            {
                // Any failure, such as a missing database or table, leaves the list cleared and
                // shows the exception message.
                myConn.Close();
                MessageBox.Show(ex.Message);
            }
        }

        //SECILİ SIRKET DEGISTIGINDE
        private void cmbSirket_SelectedIndexChanged(object sender, EventArgs e)
        {
            
                // Logs the change, then takes the combo text as the current company and reloads
                // its details, so the portal credentials and mailbox parameters follow the chosen
                // company.
                this.clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','','firma bilgisi ust kısım')", false);
                sirketKodu = cmbSirket.Text;
                firmaBilgileriYukle();
            
        }

        //firma bilgileri temel parametreler yukle
        public void firmaBilgileriYukle()
        {
            // Reads the first ZZZ_E_FATURA_TANIMLARI row for the current company into the static
            // company, series and portal members. If no row matches, or the query fails (for
            // example because a column read below does not exist yet), the members keep their
            // previous values and the error is swallowed.
            SqlConnection myConn = new SqlConnection(connStringTicariSistem);
            try
            {
                myConn.Open();
                string SqlComm = "SELECT * FROM ZZZ_E_FATURA_TANIMLARI WHERE SIRKETKODU=@SIRKETKODU";
                // The query text itself is logged before it runs.
                this.clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','','" + sqlMetni(SqlComm) + "')", false);

                SqlCommand myCommand = new SqlCommand(SqlComm, myConn);
                // A null company code is sent as an empty string, which matches only rows whose
                // SIRKETKODU is an empty string.
                myCommand.Parameters.AddWithValue("@SIRKETKODU", sirketKodu ?? "");
                    SqlDataReader dr = myCommand.ExecuteReader();
                    // Only the first matching row is used; further rows for the same company are
                    // ignored.
                    if (dr.Read())
                    {
                        bizimFirmaAdi = dr["FIRMAADI"].ToString();
                        bizimFirmaSokak = dr["SOKAK"].ToString();
                        bizimBinaAdi = dr["BINAADI"].ToString();
                        bizimKapiNo = dr["KAPINO"].ToString();
                        bizimIlceSemt = dr["ILCE"].ToString();
                        bizimIl = dr["IL"].ToString();
                        bizimVergiNoTCKimlikNo = dr["VERGINUMARASI"].ToString();
                        bizimVergiDairesi = dr["VERGIDAIRESI"].ToString();
                        bizimTelefon = dr["TELEFON"].ToString();
                        bizimFaks = dr["FAKS"].ToString();
                        bizimWebAdresi = dr["WEBADRESI"].ToString();
                        bizimUlke = dr["ULKE"].ToString();
                        bizimEposta = dr["EPOSTA"].ToString();
                        bizimEposta2 = dr["EPOSTA2"].ToString();
                        bizimPostaKodu = dr["POSTAKODU"].ToString();
                        bizimGibSeriEFatura = dr["GIBSERI"].ToString();
                        bizimGibSeriIrsaliye = dr["GIBSERIIRSALIYE"].ToString();
                        portalUser = dr["KULLANICIADI"].ToString();
                        // The password column is stored encrypted and decrypted here, so
                        // portalSifre holds the decrypted value.
                        portalSifre =EFatura.clsTicariSistem.SifreCoz( dr["SIFRE"].ToString());
                        portalUrl = dr["URL"].ToString() ;
                        portalUrlIrsaliye = dr["URLIRSALIYE"].ToString() ;
                        this.clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','',' firma bilgisi okudum')", false);
                    }
                    dr.Close();
                    myConn.Close();
            }
            catch
            {
                myConn.Close();
            }

            // Outside the try block, so both mailbox parameters are read and logged even when the
            // definition row could not be read.
            gondericiBirimPostaKutusu = clsTicariSistem.sistemParametreOku("PORTALEPOSTA", sirketKodu);
            aliciBirimPostaKutusu = clsTicariSistem.sistemParametreOku("PORTALEPOSTA2", sirketKodu);
            this.clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','','" + sqlMetni(gondericiBirimPostaKutusu) + "')", false);
            this.clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','','" + sqlMetni(aliciBirimPostaKutusu) + "')", false);
        }

        /// <summary>
        /// Does nothing when the user name is empty. Otherwise the schema steps run before
        /// firmaBilgileriYukle, which reads GIBSERIIRSALIYE and URLIRSALIYE and filters on
        /// SIRKETKODU; without those columns its reader would throw and the company details would
        /// silently stay unloaded.
        /// </summary>
        private void btnGiris_Click(object sender, EventArgs e)
        {
            
            if (txtKullaniciAdi.Text!="")
            {
                //eski portal icin sql objeleri 2 ye göre tablolar güncellendi
                if (!this.clsTicariSistem.kolonVarmi("ZZZ_EFATURA_CARI_HESAP_HAREKETLERI", "SIRKETKODU"))
                {
                    // One check on the account-movements table decides for all five tables; the
                    // new columns are backfilled with the ini company code, so existing rows are
                    // assigned to that company.
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_EFATURA_CARI_HESAP_HAREKETLERI ADD SIRKETKODU NVARCHAR(50) NULL", false);
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_EFATURA_CARI_HESAPLAR ADD SIRKETKODU NVARCHAR(50) NULL", false);
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_E_FATURA_DETAYLARI ADD SIRKETKODU NVARCHAR(50) NULL", false);
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_E_FATURA_TANIMLARI ADD SIRKETKODU NVARCHAR(50) NULL", false);
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_EVRAK_ACIKLAMALARI ADD SIRKETKODU NVARCHAR(50) NULL", false);

                    this.clsTicariSistem.sqlCalistir("UPDATE ZZZ_EFATURA_CARI_HESAP_HAREKETLERI SET SIRKETKODU='" + sqlMetni(sirketKoduIni) + "'", false);
                    this.clsTicariSistem.sqlCalistir("UPDATE ZZZ_EFATURA_CARI_HESAPLAR SET SIRKETKODU='" + sqlMetni(sirketKoduIni) + "'", false);
                    this.clsTicariSistem.sqlCalistir("UPDATE ZZZ_E_FATURA_DETAYLARI SET SIRKETKODU='" + sqlMetni(sirketKoduIni) + "'", false);
                    this.clsTicariSistem.sqlCalistir("UPDATE ZZZ_E_FATURA_TANIMLARI SET SIRKETKODU='" + sqlMetni(sirketKoduIni) + "'", false);
                    this.clsTicariSistem.sqlCalistir("UPDATE ZZZ_EVRAK_ACIKLAMALARI SET SIRKETKODU='" + sqlMetni(sirketKoduIni) + "'", false);
                }

                if (!this.clsTicariSistem.kolonVarmi("ZZZ_E_FATURA_TANIMLARI", "GIBSERIIRSALIYE"))
                {
                    // Added together with EVRAKTIPI on ZZZ_FISNO, whose existing rows are all
                    // marked as invoice numbers.
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_E_FATURA_TANIMLARI ADD GIBSERIIRSALIYE NVARCHAR(50) NULL", false);
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_FISNO ADD EVRAKTIPI NVARCHAR(50) NULL", false);
                    this.clsTicariSistem.sqlCalistir("UPDATE ZZZ_FISNO SET EVRAKTIPI='FATURA'", false);
                }
                if (!this.clsTicariSistem.kolonVarmi("ZZZ_E_FATURA_TANIMLARI", "URLIRSALIYE"))
                {
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_E_FATURA_TANIMLARI ADD URLIRSALIYE NVARCHAR(500) NULL", false);
                }

                // Still needed when the first block was skipped because the movements table
                // already had the column while the definitions table did not; this backfill uses
                // the current company code instead of the ini one.
                if (!this.clsTicariSistem.kolonVarmi("ZZZ_E_FATURA_TANIMLARI", "SIRKETKODU"))
                {
                    this.clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_E_FATURA_TANIMLARI ADD SIRKETKODU NVARCHAR(50) NULL", false);
                    this.clsTicariSistem.sqlCalistir("UPDATE ZZZ_E_FATURA_TANIMLARI SET SIRKETKODU='" + sqlMetni(sirketKodu) + "'", false);
                }

                // Reloads the company details now that every column it reads exists.
                this.firmaBilgileriYukle();

                // CreateDirectory also creates missing parent folders, so one call builds the
                // company folder and its Sablon subfolder.
                if (!System.IO.Directory.Exists(bulunulanDirectory + "\\GidenFaturalar\\" + sirketKodu + "\\Sablon\\"))
                {
                    System.IO.Directory.CreateDirectory(bulunulanDirectory + "\\GidenFaturalar\\" + sirketKodu + "\\Sablon");
                }

                if (!System.IO.Directory.Exists(bulunulanDirectory + "\\GidenIrsaliyeler\\" + sirketKodu + "\\Sablon\\"))
                {
                    System.IO.Directory.CreateDirectory(bulunulanDirectory + "\\GidenIrsaliyeler\\" + sirketKodu + "\\Sablon");
                }
                
                // On success the main menu opens modally while this form is hidden; ShowDialog
                // returns only when the main menu closes.
                if (oturumAc(txtKullaniciAdi.Text, txtSifre.Text))
                {
                    
                    epostaGonder();

                    // The combo text replaces the company code once more just before the main menu
                    // opens.
                    sirketKodu = cmbSirket.Text;
                     frmAnaMenuDevex frm = new frmAnaMenuDevex();
                     Hide();
                     frm.ShowDialog();
                }
                else
                {
                    // A failed login turns both fields red and puts focus back on the password.
                    txtKullaniciAdi.BackColor = Color.Red;
                    txtSifre.BackColor = Color.Red;
                    txtSifre.Focus();
                }
            }
        }

        /// <summary>
        /// Returns true for every company code; the argument is not read.
        /// </summary>
        private bool lisansKontrol(string sirketKodu)
        {

            bool durum = true;
            return durum;
        }

        /// <summary>
        /// Accepts either the service account from the app settings, compared as plain text, or a
        /// row in ZZZ_EFATURA_KULLANICILARI whose user name and password equal the Sifrele forms of
        /// what was typed. The database check reads the text boxes rather than the parameters, and
        /// any exception yields false.
        /// </summary>
        private bool oturumAc(String kullaniciAdi_,String sifre_)
        {
            bool durum = false;
            try
            {


                // The service account comes from the settings (servisKullaniciAdi, servisSifre in EFatura.exe.config).
                if ((kullaniciAdi_ == System.Configuration.ConfigurationManager.AppSettings["servisKullaniciAdi"] && sifre_ == System.Configuration.ConfigurationManager.AppSettings["servisSifre"]))
                {
                    girisYapanKullaniciAdi = kullaniciAdi_;
                    durum = true;
                }
                else
                {
                    // The stored columns are compared against encrypted input, so the table is
                    // expected to hold the values as Sifrele produces them.
                    String SqlComm = "SELECT COUNT(*) AS SONUC FROM ZZZ_EFATURA_KULLANICILARI WHERE KULLANICIADI=@KULLANICIADI AND SIFRE=@SIFRE";
                    SqlConnection myConn = new SqlConnection(connStringTicariSistem);
                    try
                    {
                        myConn.Open();
                        SqlCommand myCommand = new SqlCommand(SqlComm, myConn);
                        myCommand.Parameters.AddWithValue("@KULLANICIADI", EFatura.clsTicariSistem.Sifrele(txtKullaniciAdi.Text) ?? "");
                        myCommand.Parameters.AddWithValue("@SIFRE", EFatura.clsTicariSistem.Sifrele(txtSifre.Text) ?? "");
                        SqlDataReader dr = myCommand.ExecuteReader();

                        double SONUC = 0;
                        if (dr.Read())
                        {
                            SONUC = double.Parse(dr["SONUC"].ToString());
                        }
                        dr.Close();
                        myConn.Close();

                        // Exactly one matching row logs in: a COUNT of 0 fails, and so does a
                        // COUNT of 2 from duplicate rows.
                        if (SONUC == 1)
                        {
                            girisYapanKullaniciAdi = kullaniciAdi_;
                            durum = true;
                            // The permission lookup also filters on the current company code, so
                            // the same credentials can carry a different permission per company.
                            yetki = clsTicariSistem.tablodanKolonOku("YETKI", "ZZZ_EFATURA_KULLANICILARI", " WHERE KULLANICIADI='" + sqlMetni(EFatura.clsTicariSistem.Sifrele(txtKullaniciAdi.Text)) + "' AND SIFRE='" + sqlMetni(EFatura.clsTicariSistem.Sifrele(txtSifre.Text)) + "' AND SIRKETKODU='"+ sqlMetni(sirketKodu) +"'");
                        }
                    }
                    catch
                    {
                        // Connection or query failures end as a failed login with no message.
                        myConn.Close();
                        durum = false;
                    }
                }
            }
            catch
            {
                durum = false;
            }
            return durum;
        }


        /// <summary>
        /// Called after every successful login; its body is empty, so the call has no effect.
        /// </summary>
        private void epostaGonder()
        {
        }

        /// <summary>
        /// Prepares a value for a single-quoted SQL literal by doubling each quote, so a'b becomes
        /// a''b; null becomes an empty string.
        /// </summary>
        private static string sqlMetni(string deger)
        {
            return deger == null ? "" : deger.Replace("'", "''");
        }

        /// <summary>
        /// Desc receives connection flags that are discarded; only the boolean result is returned.
        /// </summary>
        public static bool IsConnectedToInternet()
        {
            int Desc;
            return InternetGetConnectedState(out Desc, 0);
        }

        private void btnKapat_Click(object sender, EventArgs e)
        {
            // Ends the whole application, not just this form.
            Application.Exit();
        }

        /// <summary>
        /// i nı read
        /// </summary>
        /// <param name="path"></param>
        private void iniDosyasiOku(string path)
        {
            // Reads the ini file in a fixed line order, decrypting each line with SifreCoz: main
            // connection, company connection, system name, system version and company database,
            // followed by an optional company code.
            TextReader oku = new StreamReader(path);
            connStringTicariSistemAna = EFatura.clsTicariSistem.SifreCoz(oku.ReadLine().ToString());
            connStringTicariSistem = EFatura.clsTicariSistem.SifreCoz(oku.ReadLine().ToString());
            ticariSistem = EFatura.clsTicariSistem.SifreCoz(oku.ReadLine().ToString());
            ticariSistemVersiyonu = EFatura.clsTicariSistem.SifreCoz(oku.ReadLine().ToString());
            sirketVeriTabani = EFatura.clsTicariSistem.SifreCoz(oku.ReadLine().ToString());

            try
            {
                // When the sixth line is missing, ReadLine returns null and ToString throws, so
                // the catch sets sirketKoduIni to null.
                sirketKoduIni = EFatura.clsTicariSistem.SifreCoz(oku.ReadLine().ToString());
            }
            catch
            {
                sirketKoduIni = null;
            }
            // If a company code is already held, the next line replaces the ini value; if none is
            // held yet, the ini value becomes the current company code.
            if (sirketKoduIni != null)
            {
                if (sirketKodu != "")
                {
                    if (sirketKodu.Length > 0)
                    {
                        sirketKoduIni = EFatura.clsTicariSistem.SifreCoz(oku.ReadLine().ToString());
                    }
                }
                else
                {
                    sirketKodu = sirketKoduIni;
                }
            }
            oku.Close();
            oku = null;
        }

        /// <summary>
        /// Runs in order: login-executable update check, ini handling or first-time setup, folders,
        /// company list, separator detection and key removal, and finally the main-executable
        /// update check, which may start EFaturaGiris.exe and exit.
        /// </summary>
        private void frmGiris_Load(object sender, EventArgs e)
        {
            // Compares the size of the local EFaturaGiris.exe with the server copy; when they
            // differ and debugMode is off, the update form is shown modally and the thread then
            // waits five seconds before going on.
            if (guncellemeGirisExe())
            {
                if (!debugMode)
                {
                    frmGuncelleme guncelleme = new frmGuncelleme();
                    guncelleme.ShowDialog();

                    System.Threading.Thread.Sleep(5000);
                 }
            }
            
            // With no ini file beside the executable, the setup form runs and the folder creation,
            // ini reading and company list below are skipped for this start.
            if (!System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\\Efatura.ini"))
            {
                frmKurulum frm = new frmKurulum();
                frm.ShowDialog();
                cmbSirket.Text = sirketKoduIni;
            }
            else
            {
                lblVersiyon.Text = "EDM Entegrasyon V." + programVersiyonu;
                // Set only on this path; after first-time setup it stays empty, so paths built
                // from it start with a backslash.
                bulunulanDirectory = System.IO.Path.GetDirectoryName(Application.ExecutablePath);
                string path = System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\\Efatura.ini";

                if (!System.IO.Directory.Exists(bulunulanDirectory + "\\Guncellemeler"))
                {
                    System.IO.Directory.CreateDirectory(bulunulanDirectory + "\\Guncellemeler");
                }
                if (!System.IO.Directory.Exists(bulunulanDirectory + "\\GelenFaturalar"))
                {
                    System.IO.Directory.CreateDirectory(bulunulanDirectory + "\\GelenFaturalar");
                }
                if (!System.IO.Directory.Exists(bulunulanDirectory + "\\GidenFaturalar"))
                {
                    System.IO.Directory.CreateDirectory(bulunulanDirectory + "\\GidenFaturalar");
                }

                if (!System.IO.File.Exists(path))
                {
                }
                else
                {
                    iniDosyasiOku(path);

                    // A null sixth line means the file lacks the company code; it is rewritten
                    // with the same values plus the SIRKETKODU parameter, then read again so the
                    // fields come from the new file.
                    if (sirketKoduIni == null)
                    {
                        TextWriter yaz = new StreamWriter(path);
                        yaz.WriteLine(EFatura.clsTicariSistem.Sifrele(connStringTicariSistemAna));
                        yaz.WriteLine(EFatura.clsTicariSistem.Sifrele(connStringTicariSistem));
                        // The third line is written as a fixed system name rather than the value
                        // read from the file.
                        yaz.WriteLine(EFatura.clsTicariSistem.Sifrele("NORVELIA"));
                        yaz.WriteLine(EFatura.clsTicariSistem.Sifrele(ticariSistemVersiyonu));
                        yaz.WriteLine(EFatura.clsTicariSistem.Sifrele(sirketVeriTabani));
                        yaz.WriteLine(EFatura.clsTicariSistem.Sifrele(clsTicariSistem.sistemParametreOku("SIRKETKODU", sirketKodu) ));
                        yaz.Close();
                        yaz = null;

                        iniDosyasiOku(path);
                    }
                }
                clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','','SİRKETKODU OKUMA BİR ONCE')", false);
                // The company code from the legacy parameter reader overrides the ini one for the
                // steps that follow, until the end of this method sets it back to the ini value.
                sirketKodu = clsTicariSistem.sistemParametreOkuEski("SIRKETKODU");
                clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','','NORVELIA')", false);
                clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_LOGS (KULLANICIADI,MODULKODU,EVRAKSERI,EVRAKSIRA,ACIKLAMA) VALUES ('" + sqlMetni(girisYapanKullaniciAdi) + "','','','','" + sqlMetni(sirketKodu) + "')", false);
                sirketler();

                ///FLOAT VIRGUL BAK
                try
                {
                    // With "." as the culture's separator, "0.50" parses to 0.5 and "." is kept;
                    // in a culture using ",", the "." is read as a group separator, the result is
                    // 50 and "," is chosen. If parsing throws, the previous value stays.
                    float yarim = 0.5f;
                    String virgul = "0.50";
                    if (float.Parse(virgul) == yarim) clsParseDegeri = ".";
                    else clsParseDegeri = ",";
                }
                catch { }

                // Runs on every start that finds the ini; when the table has no primary key, the
                // lookup returns no row and nothing is dropped.
                sistemPrimaryKeyKaldir();
            }

            // Whatever the steps above set, the company code ends as the ini value.
            sirketKodu = sirketKoduIni;

            txtSifre.Focus();

            // A size difference for EFatura.exe starts EFaturaGiris.exe and ends this process;
            // Process.Close only releases the handle, so the started program keeps running.
            if (guncellemeExe())
            {
                if (!debugMode)
                {
                    System.Diagnostics.Process process = new System.Diagnostics.Process();
                    process.StartInfo.FileName = "EFaturaGiris.exe";
                    process.Start();
                    process.Close();
                    Application.Exit();
                }
            }
        }

        /// <summary>
        /// Turns a pipe-separated code list into one INSERT for ZZZ_GIB_DURUMKODLARI per line, with
        /// both fields trimmed and quote-escaped, so the line "A | b" gives VALUES ('A','b'). It
        /// stops at end of file or after 500 lines, and both relative paths resolve against the
        /// current working directory.
        /// </summary>
        private void sqlYaz()
        {
            System.IO.TextReader oku = new StreamReader("durumkodlari.txt");
            System.IO.TextWriter yaz = new StreamWriter("durumkodlarisql.txt");

            for (int i = 0; i < 500; i++)
            {
                String satir = oku.ReadLine();
                if (satir == null)
                {
                    break;
                }
                string[] alanlar = satir.Split('|');
                yaz.WriteLine("INSERT INTO ZZZ_GIB_DURUMKODLARI (DURUMKODU,ACIKLAMA) VALUES ('" + sqlMetni(alanlar[0].Trim()) + "','" + sqlMetni(alanlar[1].Trim()) + "')");



            }
            oku.Close(); yaz.Close();
            oku = null; yaz = null;

        }

        /// <summary>
        /// primary key cakismasi sonrasında DROP CONSTRAINT çözülmesi gerekiyor
        /// </summary>
        private void sistemPrimaryKeyKaldir()
        {
            // Looks up the primary key constraint of ZZZ_FATURA_PARAMETRELERI in
            // INFORMATION_SCHEMA and drops it by name. A key over several columns returns one row
            // per column with the same name, so reading only the first row is enough. Errors,
            // including a missing table, are swallowed.
            SqlConnection myConn = new SqlConnection(connStringTicariSistem);
            try
            {
                myConn.Open();
                string SqlComm = "SELECT Col.CONSTRAINT_NAME,Col.Column_Name from INFORMATION_SCHEMA.TABLE_CONSTRAINTS Tab,\t"
                + "INFORMATION_SCHEMA.CONSTRAINT_COLUMN_USAGE Col WHERE Col.CONSTRAINT_NAME = Tab.CONSTRAINT_NAME AND "
                + "Col.TABLE_NAME = Tab.TABLE_NAME AND CONSTRAINT_TYPE = 'PRIMARY KEY' AND Col.TABLE_NAME = 'ZZZ_FATURA_PARAMETRELERI'";

                SqlCommand myCommand = new SqlCommand(SqlComm, myConn);
                SqlDataReader dr = myCommand.ExecuteReader();
                if (dr.Read())
                {
                    // The name is bracket-quoted with each ] doubled, so names containing spaces
                    // or brackets still form a valid identifier.
                    clsTicariSistem.sqlCalistir("ALTER TABLE ZZZ_FATURA_PARAMETRELERI DROP CONSTRAINT [" + dr["CONSTRAINT_NAME"].ToString().Replace("]", "]]") + "]", false);
                }
                dr.Close();
                myConn.Close();
            }
            catch (Exception)
            {
                myConn.Close();
            }
        }

        /// <summary>
        /// Reports an update when the server's Content-Length for EFatura.exe differs from the
        /// local file size, whether larger or smaller. A failed request leaves isConn false and
        /// gives false. When the server omits the length, ContentLength is -1, which differs from
        /// any real size and also reports an update.
        /// </summary>
        private bool guncellemeExe()
        {
            bool durum = false;
            string bulunulanDirectory = System.IO.Path.GetDirectoryName(Application.ExecutablePath);
            System.IO.FileInfo bulunan = new System.IO.FileInfo((System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\\EFatura.exe"));
            long currbulunanboy = bulunan.Length;
            Boolean isConn = false;
            long onlineboy = 0;
            try
            {
                webRequest = (HttpWebRequest)WebRequest.Create("http://downloads.example/Downloads/Efatura2/EFatura.exe");
                webResponse = (HttpWebResponse)webRequest.GetResponse();
                onlineboy = webResponse.ContentLength;
                webResponse.Close();
                isConn = true;
                webRequest = null;
                webResponse = null;
            }
            catch
            {
                isConn = false;
                webRequest = null;
                webResponse = null;
            }
            try
            {
                if (onlineboy != currbulunanboy && isConn == true)
                {
                    durum = true;
                }
                else
                {
                    durum = false;
                }
            }
            catch
            {
                durum = false;
            }
            return durum;
        }

        /// <summary>
        /// The same size comparison for EFaturaGiris.exe, with testIcinmi choosing the test folder
        /// on the server.
        /// </summary>
        private bool guncellemeGirisExe()
        {
            bool durum = false;
            string bulunulanDirectory = System.IO.Path.GetDirectoryName(Application.ExecutablePath);
            System.IO.FileInfo bulunan = new System.IO.FileInfo((System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\\EFaturaGiris.exe"));
            long currbulunanboy = bulunan.Length;
            Boolean isConn = false;
            long onlineboy = 0;
            try
            {
                if (!testIcinmi)
                {
                    webRequest = (HttpWebRequest)WebRequest.Create("http://downloads.example/Downloads/Efatura2/EFaturaGiris.exe");
                }
                else
                {
                    webRequest = (HttpWebRequest)WebRequest.Create("http://downloads.example/Downloads/Efatura2/TestSurumleri/EFaturaGiris.exe");
                }
                webResponse = (HttpWebResponse)webRequest.GetResponse();
                onlineboy = webResponse.ContentLength;
                webResponse.Close();
                isConn = true;
                webRequest = null;
                webResponse = null;
            }
            catch
            {
                isConn = false;
                webRequest = null;
                webResponse = null;
            }
            try
            {
                if (onlineboy != currbulunanboy && isConn == true)
                {
                    durum = true;
                }
                else
                {
                    durum = false;
                }
            }
            catch
            {
                durum = false;
            }
            return durum;
        }
        #region firma Bilgileri
        //PORTAL BILGILERI
        private static String bizimFirmaAdi1;
        /// <summary>
        /// Backing fields for the company and portal properties below; being static, one set of
        /// values exists per process.
        /// </summary>
        private static String bizimFirmaSokak1;
        private static String bizimBinaAdi1;
        private static String bizimKapiNo1;
        private static String bizimIlceSemt1;
        private static String bizimIl1;
        private static String bizimVergiNoTCKimlikNo1;
        private static String bizimVergiDairesi1;
        private static String bizimTelefon1;
        private static String bizimFaks1;
        private static String bizimWebAdresi1;
        private static String bizimUlke1;
        private static String bizimEposta1;
        private static String bizimEposta21;
        private static String bizimPostaKodu1;
        private static String bizimGibSeriEFatura1;
        private static String bizimGibSeriIrsaliye1;
        private static String ticariSistemVersiyonu1;
        private static string gondericiBirimPostaKutusu1;
        private static string aliciBirimPostaKutusu1;

        /// <summary>
        /// Each property only gets or sets its backing field, with no checks; firmaBilgileriYukle
        /// fills them from a database row, where NULL columns become empty strings through
        /// DBNull.ToString.
        /// </summary>
        public static String bizimFirmaAdi
        {
            get { return bizimFirmaAdi1; }
            set { bizimFirmaAdi1 = value; }
        }
        public static String bizimFirmaSokak
        {
            get { return bizimFirmaSokak1; }
            set { bizimFirmaSokak1 = value; }
        }
        public static String bizimBinaAdi
        {
            get { return bizimBinaAdi1; }
            set { bizimBinaAdi1 = value; }
        }
        public static String bizimKapiNo
        {
            get { return bizimKapiNo1; }
            set { bizimKapiNo1 = value; }
        }
        public static String bizimIlceSemt
        {
            get { return bizimIlceSemt1; }
            set { bizimIlceSemt1 = value; }
        }
        public static String bizimIl
        {
            get { return bizimIl1; }
            set { bizimIl1 = value; }
        }
        public static String bizimVergiNoTCKimlikNo
        {
            get { return bizimVergiNoTCKimlikNo1; }
            set { bizimVergiNoTCKimlikNo1 = value; }
        }
        public static String bizimVergiDairesi
        {
            get { return bizimVergiDairesi1; }
            set { bizimVergiDairesi1 = value; }
        }
        public static String bizimTelefon
        {
            get { return bizimTelefon1; }
            set { bizimTelefon1 = value; }
        }
        public static String bizimFaks
        {
            get { return bizimFaks1; }
            set { bizimFaks1 = value; }
        }
        public static String bizimWebAdresi
        {
            get { return bizimWebAdresi1; }
            set { bizimWebAdresi1 = value; }
        }
        public static String bizimUlke
        {
            get { return bizimUlke1; }
            set { bizimUlke1 = value; }
        }
        public static String bizimEposta
        {
            get { return bizimEposta1; }
            set { bizimEposta1 = value; }
        }
        public static String bizimEposta2
        {
            get { return bizimEposta21; }
            set { bizimEposta21 = value; }
        }
        public static String bizimPostaKodu
        {
            get { return bizimPostaKodu1; }
            set { bizimPostaKodu1 = value; }
        }
        public static String bizimGibSeriEFatura
        {
            get { return bizimGibSeriEFatura1; }
            set { bizimGibSeriEFatura1 = value; }
        }
        public static String bizimGibSeriIrsaliye
        {
            get { return bizimGibSeriIrsaliye1; }
            set { bizimGibSeriIrsaliye1 = value; }
        }
        /// <summary>
        /// Filled from the ini file's fourth line and written back when the ini is rebuilt.
        /// </summary>
        public static String ticariSistemVersiyonu
        {
            get { return ticariSistemVersiyonu1; }
            set { ticariSistemVersiyonu1 = value; }
        }
        /// <summary>
        /// Read from the PORTALEPOSTA and PORTALEPOSTA2 parameters of the current company at the
        /// end of firmaBilgileriYukle.
        /// </summary>
        public static string gondericiBirimPostaKutusu
        {
            get { return gondericiBirimPostaKutusu1; }
            set { gondericiBirimPostaKutusu1 = value; }
        }
        public static string aliciBirimPostaKutusu
        {
            get { return aliciBirimPostaKutusu1; }
            set { aliciBirimPostaKutusu1 = value; }
        }
        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Releases the designer components together with the form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds a fixed 600x355 borderless window: a user name box preset to "portal", a masked
        /// password box, the company combo, and login and close buttons over a background picture.
        /// It also wires the click, selection, Load and KeyDown handlers.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmGiris));
            this.txtKullaniciAdi = new DevExpress.XtraEditors.TextEdit();
            this.txtSifre = new DevExpress.XtraEditors.TextEdit();
            this.button1 = new System.Windows.Forms.Button();
            this.btnKapat = new System.Windows.Forms.Button();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.lblVersiyon = new DevExpress.XtraEditors.LabelControl();
            this.cmbSirket = new DevExpress.XtraEditors.ComboBoxEdit();
            ((System.ComponentModel.ISupportInitialize)(this.txtKullaniciAdi.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSifre.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cmbSirket.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // txtKullaniciAdi
            // 
            this.txtKullaniciAdi.EditValue = "portal";
            this.txtKullaniciAdi.Location = new System.Drawing.Point(225, 173);
            this.txtKullaniciAdi.Name = "txtKullaniciAdi";
            this.txtKullaniciAdi.Size = new System.Drawing.Size(246, 20);
            this.txtKullaniciAdi.TabIndex = 1;
            // 
            // txtSifre
            // 
            this.txtSifre.Location = new System.Drawing.Point(225, 218);
            this.txtSifre.Name = "txtSifre";
            this.txtSifre.Properties.PasswordChar = '*';
            this.txtSifre.Size = new System.Drawing.Size(246, 20);
            this.txtSifre.TabIndex = 2;
            // 
            // button1
            // 
            this.button1.BackgroundImage = global::EFatura.Properties.Resources.butonGiris;
            this.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button1.Font = new System.Drawing.Font("Tahoma", 10F);
            this.button1.ForeColor = System.Drawing.Color.White;
            this.button1.Location = new System.Drawing.Point(391, 297);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(80, 30);
            this.button1.TabIndex = 4;
            this.button1.Text = "Giriş";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.btnGiris_Click);
            // 
            // btnKapat
            // 
            this.btnKapat.BackgroundImage = global::EFatura.Properties.Resources.butonGiris;
            this.btnKapat.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnKapat.Font = new System.Drawing.Font("Tahoma", 10F);
            this.btnKapat.ForeColor = System.Drawing.Color.White;
            this.btnKapat.Location = new System.Drawing.Point(271, 297);
            this.btnKapat.Name = "btnKapat";
            this.btnKapat.Size = new System.Drawing.Size(91, 30);
            this.btnKapat.TabIndex = 0;
            this.btnKapat.TabStop = false;
            this.btnKapat.Text = "Kapat";
            this.btnKapat.UseVisualStyleBackColor = true;
            this.btnKapat.Click += new System.EventHandler(this.btnKapat_Click);
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
            this.pictureBox1.Location = new System.Drawing.Point(0, 0);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(599, 353);
            this.pictureBox1.TabIndex = 0;
            this.pictureBox1.TabStop = false;
            // 
            // lblVersiyon
            // 
            this.lblVersiyon.Location = new System.Drawing.Point(134, 314);
            this.lblVersiyon.Name = "lblVersiyon";
            this.lblVersiyon.Size = new System.Drawing.Size(10, 13);
            this.lblVersiyon.TabIndex = 6;
            this.lblVersiyon.Text = "1.";
            // 
            // cmbSirket
            // 
            this.cmbSirket.Location = new System.Drawing.Point(225, 259);
            this.cmbSirket.Name = "cmbSirket";
            this.cmbSirket.Properties.Appearance.BackColor = System.Drawing.Color.White;
            this.cmbSirket.Properties.Appearance.Options.UseBackColor = true;
            this.cmbSirket.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.cmbSirket.Size = new System.Drawing.Size(246, 20);
            this.cmbSirket.TabIndex = 3;
            this.cmbSirket.SelectedIndexChanged += new System.EventHandler(this.cmbSirket_SelectedIndexChanged);
            // 
            // frmGiris
            // 
            this.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.Appearance.Options.UseBackColor = true;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(600, 355);
            this.ControlBox = false;
            this.Controls.Add(this.lblVersiyon);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.btnKapat);
            this.Controls.Add(this.cmbSirket);
            this.Controls.Add(this.txtSifre);
            this.Controls.Add(this.txtKullaniciAdi);
            this.Controls.Add(this.pictureBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.KeyPreview = true;
            this.MaximumSize = new System.Drawing.Size(600, 355);
            this.MinimumSize = new System.Drawing.Size(600, 355);
            this.Name = "frmGiris";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Kullanıcı Adı ve Şifrenizi Giriniz";
            this.Load += new System.EventHandler(this.frmGiris_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.frmGiris_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.txtKullaniciAdi.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSifre.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cmbSirket.Properties)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
