/*
 * Lists, adds, changes and deletes the rows of ZZZ_EFATURA_KULLANICILARI for the logged-in company
 * code. listele reads the rows and passes name and password through SifreCoz for display. It also
 * keeps the stored name in a KAYIT column, which the grid's two columns don't show. A grid click
 * copies the picked row into the edit boxes and into seciliKullanici. Add, change and delete write
 * through sistemTanimlamalari's static SQL helpers and then call listele again, which clears the
 * pick, so change and delete need a fresh click after every write.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace EFatura
{
    /// <summary>
    /// The company's users (ZZZ_EFATURA_KULLANICILARI): user name and password stored through Sifrele, as
    /// frmGiris.oturumAc compares them, and the role in YETKI (ADMIN opens the admin screens).
    /// </summary>
    public partial class kullanicilar : System.Windows.Forms.UserControl
    {
        // the stored (Sifrele) name of the user picked in the list
        private string seciliKullanici = null;

        public kullanicilar()
        {
            InitializeComponent();
        }

        private void kullanicilar_Load(object sender, EventArgs e)
        {
            listele();
        }

        private void listele()
        {
            // Only the current company's rows are read; if the query fails, sqlOku returns an
            // empty table and the grid shows no users.
            DataTable kayitlar = sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistem, "SELECT KULLANICIADI,SIFRE,YETKI FROM ZZZ_EFATURA_KULLANICILARI WHERE SIRKETKODU=@SIRKETKODU", "@SIRKETKODU", frmGiris.sirketKodu);
            DataTable liste = new DataTable();
            liste.Columns.Add("KULLANICIADI");
            liste.Columns.Add("SIFRE");
            liste.Columns.Add("YETKI");
            // KAYIT holds KULLANICIADI exactly as stored, so update and delete match the column
            // directly instead of running Sifrele on the shown name again.
            liste.Columns.Add("KAYIT");
            foreach (DataRow kayit in kayitlar.Rows)
            {
                liste.Rows.Add(clsTicariSistem.SifreCoz(kayit["KULLANICIADI"].ToString()), clsTicariSistem.SifreCoz(kayit["SIFRE"].ToString()), kayit["YETKI"].ToString(), kayit["KULLANICIADI"].ToString());
            }
            gridKullanicilar.DataSource = liste;
            // The rebuilt list may no longer hold the old row, so change and delete refuse to act
            // until a row is clicked again.
            seciliKullanici = null;
        }

        private void gridKullanicilar_Click(object sender, EventArgs e)
        {
            // Only the first selected row is used; a click that leaves nothing selected changes
            // neither the boxes nor seciliKullanici.
            int[] secili = gridView1.GetSelectedRows();
            if (secili.Length > 0)
            {
                txtKullaniciAdi.Text = gridView1.GetRowCellValue(secili[0], "KULLANICIADI").ToString();
                txtSifre.Text = gridView1.GetRowCellValue(secili[0], "SIFRE").ToString();
                cmbYetki.Text = gridView1.GetRowCellValue(secili[0], "YETKI").ToString();
                seciliKullanici = gridView1.GetRowCellValue(secili[0], "KAYIT").ToString();
            }
        }

        private void btnEkle_Click(object sender, EventArgs e)
        {
            // Both boxes must hold text; the role needs no check because the combo starts at
            // KULLANICI.
            if (txtKullaniciAdi.Text == "" || txtSifre.Text == "")
            {
                MessageBox.Show("Kullanıcı adı ve şifre giriniz");
                return;
            }
            // oturumAc wants exactly one row for a name and password, whatever the company
            if (sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistem, "SELECT KULLANICIADI FROM ZZZ_EFATURA_KULLANICILARI WHERE KULLANICIADI=@KULLANICIADI", "@KULLANICIADI", clsTicariSistem.Sifrele(txtKullaniciAdi.Text)).Rows.Count > 0)
            {
                MessageBox.Show("Bu kullanıcı adı zaten var");
                return;
            }
            // Name and password are stored through Sifrele, the same form the duplicate lookup
            // above searches for. YETKI takes whatever text the combo holds.
            sistemTanimlamalari.sqlCalistir(frmGiris.connStringTicariSistem, "INSERT INTO ZZZ_EFATURA_KULLANICILARI (KULLANICIADI,SIFRE,YETKI,SIRKETKODU) VALUES (@KULLANICIADI,@SIFRE,@YETKI,@SIRKETKODU)",
                "@KULLANICIADI", clsTicariSistem.Sifrele(txtKullaniciAdi.Text), "@SIFRE", clsTicariSistem.Sifrele(txtSifre.Text), "@YETKI", cmbYetki.Text, "@SIRKETKODU", frmGiris.sirketKodu);
            listele();
        }

        private void btnDegistir_Click(object sender, EventArgs e)
        {
            // The new name, password and role overwrite the company's row whose stored name equals
            // seciliKullanici; a pick is required even to change only the password.
            if (seciliKullanici == null || txtKullaniciAdi.Text == "" || txtSifre.Text == "")
            {
                MessageBox.Show("Listeden bir kullanıcı seçiniz");
                return;
            }
            sistemTanimlamalari.sqlCalistir(frmGiris.connStringTicariSistem, "UPDATE ZZZ_EFATURA_KULLANICILARI SET KULLANICIADI=@KULLANICIADI,SIFRE=@SIFRE,YETKI=@YETKI WHERE KULLANICIADI=@ESKI AND SIRKETKODU=@SIRKETKODU",
                "@KULLANICIADI", clsTicariSistem.Sifrele(txtKullaniciAdi.Text), "@SIFRE", clsTicariSistem.Sifrele(txtSifre.Text), "@YETKI", cmbYetki.Text, "@ESKI", seciliKullanici, "@SIRKETKODU", frmGiris.sirketKodu);
            listele();
        }

        private void btnSil_Click(object sender, EventArgs e)
        {
            if (seciliKullanici == null)
            {
                MessageBox.Show("Listeden bir kullanıcı seçiniz");
                return;
            }
            // The delete matches the stored name together with the company code, so a row with the
            // same name under another company stays.
            sistemTanimlamalari.sqlCalistir(frmGiris.connStringTicariSistem, "DELETE FROM ZZZ_EFATURA_KULLANICILARI WHERE KULLANICIADI=@KULLANICIADI AND SIRKETKODU=@SIRKETKODU",
                "@KULLANICIADI", seciliKullanici, "@SIRKETKODU", frmGiris.sirketKodu);
            listele();
        }
    }
}
