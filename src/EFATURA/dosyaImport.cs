using System;
using System.Data;
using System.IO;
using System.Windows.Forms;
using EFatura.EDMEfatura;

namespace EFatura
{
    /// <summary>
    /// "Dosya Alma": fetches the UBL files of the documents addressed to the company (invoices, and
    /// despatches when the company has a despatch portal address) from the portal into the
    /// GelenFaturalar folder beside the program, as BELGENO.xml, and lists what it fetched.
    /// </summary>
    public partial class dosyaImport : UserControl
    {
        clsEFatura efatura = new clsEFatura();

        #region Constructor
        public dosyaImport()
        {
            InitializeComponent();
        }
        #endregion

        #region Control Events
        private void dosyaImport_Load(object sender, EventArgs e)
        {
            DataTable liste = new DataTable();
            foreach (string kolon in new string[] { "BELGENO", "TARIH", "VERGINUMARASI", "UNVAN", "DOSYA" })
            {
                liste.Columns.Add(kolon, typeof(string));
            }
            string klasor = frmGiris.bulunulanDirectory + "\\GelenFaturalar";
            Directory.CreateDirectory(klasor);
            foreach (eIslemBelgeSenaryoTipi belgeTipi in new eIslemBelgeSenaryoTipi[] { eIslemBelgeSenaryoTipi.EFATURA, eIslemBelgeSenaryoTipi.EIRSALIYE })
            {
                string adres = belgeTipi == eIslemBelgeSenaryoTipi.EIRSALIYE ? frmGiris.portalUrlIrsaliye : frmGiris.portalUrl;
                if (string.IsNullOrEmpty(adres) || !efatura.login(frmGiris.portalUser, frmGiris.portalSifre, belgeTipi)) continue;
                foreach (INVOICE belge in efatura.gelenGidenBelgeler("IN", belgeTipi, true))
                {
                    if (belge.CONTENT == null) continue;
                    string dosya = klasor + "\\" + belge.ID + ".xml";
                    File.WriteAllBytes(dosya, belge.CONTENT);
                    INVOICEHEADER b = belge.HEADER ?? new INVOICEHEADER();
                    liste.Rows.Add(belge.ID, b.ISSUE_DATE, b.SENDER, b.SUPPLIER, dosya);
                }
                efatura.logout(belgeTipi);
            }
            gridListe.DataSource = liste;
        }
        #endregion
    }
}
