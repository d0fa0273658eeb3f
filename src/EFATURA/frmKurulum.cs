/*
 * Collects the six settings the program reads at startup, writes each one through Sifrele as a
 * line of Efatura.ini in the program's folder, and copies the same values into frmGiris's static
 * fields. Only the two connection strings are pre-filled from those fields.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace EFatura
{
    /// <summary>
    /// First run: asks for what frmGiris.iniDosyasiOku reads and writes Efatura.ini next to the program.
    /// </summary>
    public partial class frmKurulum : DevExpress.XtraEditors.XtraForm
    {
        public frmKurulum()
        {
            InitializeComponent();
        }

        private void frmKurulum_Load(object sender, EventArgs e)
        {
            // The other fields start with their designer defaults. For example, the commercial
            // system field already holds a name.
            txtAnaBaglanti.Text = frmGiris.connStringTicariSistemAna;
            txtSirketBaglanti.Text = frmGiris.connStringTicariSistem;
        }

        // Lines in the order iniDosyasiOku reads them, each through Sifrele; this run takes them as well.
        private void btnKaydet_Click(object sender, EventArgs e)
        {
            // The shared folder path is set to the folder the file is written to.
            frmGiris.bulunulanDirectory = Path.GetDirectoryName(Application.ExecutablePath);
            // StreamWriter creates the file or replaces an existing one.
            TextWriter yaz = new StreamWriter(frmGiris.bulunulanDirectory + "\\Efatura.ini");
            yaz.WriteLine(clsTicariSistem.Sifrele(txtAnaBaglanti.Text));
            yaz.WriteLine(clsTicariSistem.Sifrele(txtSirketBaglanti.Text));
            yaz.WriteLine(clsTicariSistem.Sifrele(txtTicariSistem.Text));
            yaz.WriteLine(clsTicariSistem.Sifrele(txtVersiyon.Text));
            yaz.WriteLine(clsTicariSistem.Sifrele(txtSirketVeriTabani.Text));
            yaz.WriteLine(clsTicariSistem.Sifrele(txtSirketKodu.Text));
            yaz.Close();

            // The fields take the plain text, not the Sifrele output, so the current run can use
            // them without reading the file back.
            frmGiris.connStringTicariSistemAna = txtAnaBaglanti.Text;
            frmGiris.connStringTicariSistem = txtSirketBaglanti.Text;
            frmGiris.ticariSistem = txtTicariSistem.Text;
            frmGiris.ticariSistemVersiyonu = txtVersiyon.Text;
            frmGiris.sirketVeriTabani = txtSirketVeriTabani.Text;
            frmGiris.sirketKoduIni = txtSirketKodu.Text;
            Close();
        }
    }
}
