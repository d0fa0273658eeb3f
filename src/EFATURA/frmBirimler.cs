/*
 * Keeps a list of unit names paired with their UBL codes in the main database and lets the user
 * view, add, change and delete these pairs. Loading the form fills the grid. Clicking a row copies
 * its two values into the text boxes. Saving writes the text boxes back as one row per unit name,
 * and deleting removes the row for that name. After each write the grid is reloaded from the
 * table, so it always shows what was stored.
 */
using System;
using System.Windows.Forms;

namespace EFatura
{
    /// <summary>
    /// Unit pairs of ZZZ_EFATURA_STOK_BIRIMLERI on the main (Ana) connection: the ERP's unit name (unit_ismi)
    /// and its UBL code (unit_UC_kod), as clsTicariSistem.mikroUBLBirimKoduOku and ...Turkce read them.
    /// </summary>
    public partial class frmBirimler : DevExpress.XtraEditors.XtraForm
    {
        public frmBirimler()
        {
            InitializeComponent();
        }

        private void frmBirimler_Load(object sender, EventArgs e)
        {
            listele();
        }

        private void listele()
        {
            // Reads the whole table again, sorted by unit name. Load, save and delete all call
            // this, so edits show up only through a fresh read.
            gridBirimler.DataSource = sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistemAna, "SELECT unit_ismi,unit_UC_kod FROM ZZZ_EFATURA_STOK_BIRIMLERI ORDER BY unit_ismi");
        }

        private void gridBirimler_Click(object sender, EventArgs e)
        {
            // Only the first selected row is used. If no row is selected, the text boxes keep what
            // they already hold.
            int[] secili = gridView1.GetSelectedRows();
            if (secili.Length > 0)
            {
                txtBirimAdi.Text = gridView1.GetRowCellValue(secili[0], "unit_ismi").ToString();
                txtUBLKodu.Text = gridView1.GetRowCellValue(secili[0], "unit_UC_kod").ToString();
            }
        }

        // one row a unit name: a name already there takes the new code
        private void btnKaydet_Click(object sender, EventArgs e)
        {
            // Both fields must be non-empty. A value made only of spaces still passes this check.
            if (txtBirimAdi.Text == "" || txtUBLKodu.Text == "")
            {
                MessageBox.Show("Birim ve UBL kodu giriniz");
                return;
            }
            string sql = "INSERT INTO ZZZ_EFATURA_STOK_BIRIMLERI (unit_ismi,unit_UC_kod) VALUES (@unit_ismi,@unit_UC_kod)";
            // This lookup decides between insert and update. For example, if "ADET" is already
            // stored, a save with "ADET" replaces its code instead of adding a second row.
            if (sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistemAna, "SELECT unit_ismi FROM ZZZ_EFATURA_STOK_BIRIMLERI WHERE unit_ismi=@unit_ismi", "@unit_ismi", txtBirimAdi.Text).Rows.Count > 0)
            {
                sql = "UPDATE ZZZ_EFATURA_STOK_BIRIMLERI SET unit_UC_kod=@unit_UC_kod WHERE unit_ismi=@unit_ismi";
            }
            // The same two parameters are passed to either statement, since both statements use
            // both of them.
            sistemTanimlamalari.sqlCalistir(frmGiris.connStringTicariSistemAna, sql, "@unit_ismi", txtBirimAdi.Text, "@unit_UC_kod", txtUBLKodu.Text);
            listele();
        }

        private void btnSil_Click(object sender, EventArgs e)
        {
            // Deletes by whatever name is in the text box, which need not come from a grid row. A
            // name that isn't in the table deletes nothing.
            sistemTanimlamalari.sqlCalistir(frmGiris.connStringTicariSistemAna, "DELETE FROM ZZZ_EFATURA_STOK_BIRIMLERI WHERE unit_ismi=@unit_ismi", "@unit_ismi", txtBirimAdi.Text);
            listele();
        }

        private void btnKapat_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
