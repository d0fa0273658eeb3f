/*
 * Signs XML invoice files with a smart card, either from this form or unattended from the command
 * line. When any argument is given, the constructor hides and minimizes the window, then either
 * exports card certificates or signs every file in a job file. It then sets closeOnStart so that
 * the Shown handler exits the program. Both paths sign through EFatura and then pack the signed
 * output into a zip beside it.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using tr.gov.tubitak.uekae.esya.api.crypto.util;
using System.IO.Compression;
using tr.gov.tubitak.uekae.esya.api.cmssignature.example.util;
using tr.gov.tubitak.uekae.esya.api.smartcard.pkcs11;
using System.IO;
using tr.gov.tubitak.uekae.esya.api.xades.example.efatura;

namespace eFatura
{
    public partial class frmMain : Form
    {
        /// <summary>
        /// Set at the end of the constructor when any argument was given; frmMain_Shown reads it so
        /// a command-line run ends without leaving the form open.
        /// </summary>
        private bool closeOnStart = false;

        public frmMain()
        {
            InitializeComponent();

            var args = Environment.GetCommandLineArgs();
            if (args.Count() > 1)
            {
                this.ShowInTaskbar = false;
                this.WindowState = FormWindowState.Minimized;

                // Arguments are matched case-insensitively through ToLower, and args[2] names the
                // output or job file.
                if (args[1].ToLower() == "export_smartcards")
                {
                    exportSmartCardsToFile(args[2]);
                }

                if (args[1].ToLower() == "sign_xmlfile")
                {
                    string[] terminals = SmartOp.getCardTerminals();
                    if (terminals != null && terminals.Length > 0)
                    {
                        string smartCardName = string.Empty, cardPin = string.Empty, fileName = string.Empty;
                        StreamReader sr = new StreamReader(args[2]);
                        smartCardName = sr.ReadLine();
                        cardPin = sr.ReadLine();

                        while ((fileName = sr.ReadLine()) != null)
                        {
                            if (smartCardName != string.Empty && cardPin != string.Empty && fileName != string.Empty)
                                signXMLFile(fileName, smartCardName, cardPin);
                        }
                        sr.Close();
                    }
                }
            }
            closeOnStart = args.Count() > 1;
        }

        void exportSmartCardsToFile(string exportFileName)
        {
            string[] terminals = SmartOp.getCardTerminals();
            if (terminals == null || terminals.Length == 0)
                return;

            // The name is joined by plain concatenation to the application's base directory, and
            // each line written is "certificate subject | terminal".
            TextWriter writer = new StreamWriter(AppDomain.CurrentDomain.BaseDirectory + exportFileName);
            foreach (string terminal in terminals)
            {
                SmartCardManager sc = SmartCardManager.getInstance(terminal);
                var cert = sc.getSignatureCertificate(false, false);
                writer.WriteLine(cert.asX509Certificate2().Subject + " | " + terminal);
                SmartCardManager.reset();
            }
            writer.Close();
        }

        string signXMLFile(string fileName, string smartCard, string cardPin)
        {
            EFatura ef = new EFatura();
            ef.faturaFileName = fileName;

            // Swaps the last four characters for ".zip", so "inv.xml" becomes "inv.zip"; this
            // assumes a four-character extension.
            string zipFileName = ef.singedInvoiceFileName.Substring(0, ef.singedInvoiceFileName.Length - 4) + ".zip";

            // A leftover zip must be removed first, since ZipArchiveMode.Create throws if the file
            // already exists.
            if (File.Exists(zipFileName))
                File.Delete(zipFileName);
            
            ef.signEFatura(smartCard, cardPin);

            // The archive holds one entry, the signed file under its bare name, and Dispose
            // finishes writing it.
            ZipArchive zf = ZipFile.Open(zipFileName, ZipArchiveMode.Create);
            zf.CreateEntryFromFile(ef.singedInvoiceFileName, Path.GetFileName(ef.singedInvoiceFileName), CompressionLevel.Optimal);
            zf.Dispose();

            return zipFileName;
        }

        private void btnSelectFile_Click(object sender, EventArgs e)
        {
            if (openFileDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                tbFileName.Text = openFileDialog.FileName;
        }

        private void btnSignXML_Click(object sender, EventArgs e)
        {
            // Signing runs on the UI thread, so the busy cursor stays until the message box.
            Cursor.Current = Cursors.AppStarting;

            // The card and its PIN come from the settings (imzaKarti, imzaPin in Signer.exe.config).
            string zipFileName = signXMLFile(tbFileName.Text, System.Configuration.ConfigurationManager.AppSettings["imzaKarti"], System.Configuration.ConfigurationManager.AppSettings["imzaPin"]);
            Cursor.Current = Cursors.Default;
            MessageBox.Show("Fatura İmzalandı!" + Environment.NewLine + Path.GetFileName(zipFileName) + " Oluşturuldu!");
        }

        private void btnValidateXML_Click(object sender, EventArgs e)
        {
            EFatura ef = new EFatura();
            ef.faturaFileName = tbFileName.Text;
            ef.validate();
        }

        private void btnSmartCards_Click(object sender, EventArgs e)
        {
            // Nothing is written when no card terminal is found, but the message is still shown.
            exportSmartCardsToFile("certificates.txt");
            MessageBox.Show("certificates.txt Oluşturuldu!");
        }

        private void frmMain_Shown(object sender, EventArgs e)
        {
            if (closeOnStart)
                Application.Exit();
        }
    }
}
