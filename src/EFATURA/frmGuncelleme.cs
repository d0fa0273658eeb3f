/*
 * Downloads a new copy of the updater program into the program's folder and shows progress on this
 * form. When the form is first shown, it picks the normal or test address and starts an
 * asynchronous download to a temporary file next to the target. The progress handler moves the
 * bar. The completion handler then either copies the temporary file over the target or discards
 * it, and reports the outcome. Both handlers depend on the target path stored in the Shown
 * handler.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Net;
using System.Windows.Forms;

namespace EFatura
{
    /// <summary>
    /// Fetches the updater EFaturaGiris.exe from the update site (the address frmGiris.guncellemeGirisExe
    /// compares with) into the program's folder, showing the progress and the result.
    /// </summary>
    public partial class frmGuncelleme : DevExpress.XtraEditors.XtraForm
    {
        /// <summary>
        /// Full path of the updater in the program folder. The completion handler also builds the
        /// temporary file name from it.
        /// </summary>
        private string hedef;

        public frmGuncelleme()
        {
            InitializeComponent();
        }

        private void frmGuncelleme_Shown(object sender, EventArgs e)
        {
            string adres = "http://downloads.example/Downloads/Efatura2/EFaturaGiris.exe";
            // The test flag switches the download to the test-release folder.
            if (frmGiris.testIcinmi)
            {
                adres = "http://downloads.example/Downloads/Efatura2/TestSurumleri/EFaturaGiris.exe";
            }
            hedef = Path.GetDirectoryName(Application.ExecutablePath) + "\\EFaturaGiris.exe";
            lblDurum.Text = "İndiriliyor: " + adres;

            // fetched beside the old file first, so a broken download leaves the old one
            WebClient istemci = new WebClient();
            istemci.DownloadProgressChanged += istemci_DownloadProgressChanged;
            istemci.DownloadFileCompleted += istemci_DownloadFileCompleted;
            // DownloadFileAsync returns at once. The handlers attached above report progress and
            // the result.
            istemci.DownloadFileAsync(new Uri(adres), hedef + ".yeni");
        }

        private void istemci_DownloadProgressChanged(object sender, DownloadProgressChangedEventArgs e)
        {
            // The value is clamped to 0–100, the bar's range. Setting a ProgressBar value outside
            // its Minimum and Maximum throws.
            progressBar1.Value = Math.Max(0, Math.Min(100, e.ProgressPercentage));
        }

        private void istemci_DownloadFileCompleted(object sender, AsyncCompletedEventArgs e)
        {
            if (e.Error == null)
            {
                // The overwrite flag replaces an existing updater. The temporary file is removed
                // only after the copy.
                File.Copy(hedef + ".yeni", hedef, true);
                File.Delete(hedef + ".yeni");
                progressBar1.Value = 100;
                lblDurum.Text = "Güncelleme tamamlandı.";
            }
            else
            {
                File.Delete(hedef + ".yeni");
                lblDurum.Text = "Güncelleme yapılamadı: " + e.Error.Message;
            }
            // The button is first enabled here, after success or failure, so it closes the dialog
            // only once the download has finished.
            btnTamam.Enabled = true;
        }

        private void btnTamam_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
