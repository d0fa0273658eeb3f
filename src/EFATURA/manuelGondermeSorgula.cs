/*
 * Lets the user look up e-invoice taxpayers either by tax number or by title, and shows the
 * results in gridControl1. Clicking a grid row copies its tax number, title and mailbox into three
 * labels. Choosing a file with btnSec reveals the send button, which then sends that file to the
 * first selected row's tax number and mailbox. Every call to the portal is wrapped in its own
 * login and logout on one shared clsEFatura instance, using credentials read from frmGiris.
 */
using System;
using System.Data;
using System.Windows.Forms;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraGrid.Views.Grid;

namespace EFatura
{
    public partial class manuelGondermeSorgula : UserControl
    {
        /// <summary>
        /// A single instance shared by all handlers; each handler logs in before its portal call
        /// and logs out after it, so no session stays open between clicks.
        /// </summary>
        private clsEFatura clsEFatura = new clsEFatura();

        public manuelGondermeSorgula()
        {
            InitializeComponent();
        }

        private void btnVNSorgula_Click(object sender, EventArgs e)
        {//Vergi numarası sorgulama
            if (txtVergiNumarasi.Text == "")
            {//Vergı numarasını kontrol eder
                txtVergiNumarasi.Focus();
                return;
            }
            else if (txtVergiNumarasi.Text.Length < 10)
            {//Vergı numarasını kontrol eder
                txtVergiNumarasi.Focus();
                return;
            }
            else
            {
                clsEFatura.login(frmGiris.portalUser, frmGiris.portalSifre, eIslemBelgeSenaryoTipi.EFATURA); //portala login olunur
                string[] sonuc = clsEFatura.musteriEfaturaMukellefimi(txtVergiNumarasi.Text);   //Efatura mükellefi olan musteriyi dondurur

                // An empty first element is the "not a taxpayer" case; the grid is then left
                // showing whatever it held before.
                if (sonuc[0] != "")
                {
                    DataTable _veri = new DataTable();

                    _veri.Columns.Add("VERGINUMARASI", typeof(string));
                    _veri.Columns.Add("UNVAN", typeof(string));
                    _veri.Columns.Add("POSTAKUTUSU", typeof(string));
                    _veri.Columns.Add("TIPI", typeof(string));
                    _veri.Columns.Add("KAYITZAMANI", typeof(string));
                    DataRow _dr = _veri.NewRow();
                    // The result array must have at least five elements; here column 2
                    // (POSTAKUTUSU) takes sonuc[1] and column 1 (UNVAN) takes sonuc[2].
                    _dr[0] = sonuc[0];
                    _dr[2] = sonuc[1];
                    _dr[1] = sonuc[2];
                    _dr[3] = sonuc[3];
                    _dr[4] = sonuc[4];
                    _veri.Rows.Add(_dr);
                    gridControl1.DataSource = _veri;

                }
                clsEFatura.logout(eIslemBelgeSenaryoTipi.EFATURA);
            }
        }
        /// <summary>
        /// Builds the same five-column row as btnVNSorgula_Click, but without the input checks,
        /// writes cells by column name and binds a DataSet that holds the table.
        /// </summary>
        private void btnVNSorgula_Click_(object sender, EventArgs e)
        {   //Vergi numarasına göre efatura konrol 
            clsEFatura.login(frmGiris.portalUser, frmGiris.portalSifre, eIslemBelgeSenaryoTipi.EFATURA);
            string[] sonuc = clsEFatura.musteriEfaturaMukellefimi(txtVergiNumarasi.Text);

            if (sonuc[0] != "")
            {
                DataSet _veri = new DataSet();

                DataTable _veri2 = new DataTable();

                _veri2.Columns.Add("VERGINUMARASI", typeof(string));
                _veri2.Columns.Add("UNVAN", typeof(string));
                _veri2.Columns.Add("POSTAKUTUSU", typeof(string));
                _veri2.Columns.Add("TIPI", typeof(string));
                _veri2.Columns.Add("KAYITZAMANI", typeof(string));
                DataRow _dr = _veri2.NewRow();
                _dr["VERGINUMARASI"] = sonuc[0];
                _dr["UNVAN"] = sonuc[1];
                _dr["POSTAKUTUSU"] = sonuc[2];
                _dr["TIPI"] = sonuc[3];
                _dr["KAYITZAMANI"] = sonuc[4];
                _veri2.Rows.Add(_dr);


                _veri.Tables.Add(_veri2);

                gridControl1.DataSource = _veri;
            }
            clsEFatura.logout(eIslemBelgeSenaryoTipi.EFATURA);

        }

        private void btnUnvanSorgula_Click(object sender, EventArgs e)
        {   //Ünvana göre sorgulama
            if (txtUnvan.Text == "")
            {//Ünvana boş geçilemez
                txtUnvan.Focus();
                return;
            }
            else if (txtUnvan.Text.Length < 3)//Ünvana yazılan minimum karakter
            {
                txtUnvan.Focus();
                return;
            }
            else
            {
                clsEFatura.login(frmGiris.portalUser, frmGiris.portalSifre, eIslemBelgeSenaryoTipi.EFATURA);
                // The returned source replaces the grid contents; gridControl1_Click and
                // btnUBLTRGonder_Click read its columns by position 0, 1 and 2.
                gridControl1.DataSource = clsEFatura.mukellefDoldurGridListe(txtUnvan.Text, 1);
                clsEFatura.logout(eIslemBelgeSenaryoTipi.EFATURA);

            }
        }
        private void mukellefSorgula_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Fills the grid with 20 identical sample rows in five columns, replacing any query
        /// result.
        /// </summary>
        private void ornekGridDoldurma(object sender, EventArgs e)
        {   //Örnek olması için yazılmış, Button 1 gibi düşünelim
            DataTable _veri = new DataTable();

            _veri.Columns.Add("IP", System.Type.GetType("System.String"));
            _veri.Columns.Add("Port", System.Type.GetType("System.String"));
            _veri.Columns.Add("Username", System.Type.GetType("System.String"));
            _veri.Columns.Add("Password", System.Type.GetType("System.String"));
            _veri.Columns.Add("Working?", System.Type.GetType("System.Boolean"));

            for (int i = 0; i < 20; i++)
            {
                DataRow _dr = _veri.NewRow();
                _dr[0] = "Test";
                _dr[1] = "Test";
                _dr[2] = "Test";
                _dr[3] = "Test";
                _dr[4] = true;
                _veri.Rows.Add(_dr);
            }

            gridControl1.DataSource = _veri;
        }


        private void btnUBLTRGonder_Click(object sender, EventArgs e)
        {  //Gridden seçilen müşteriyi getirip UBLTR göndermemizi sağlar
            int[] selectedRowHandles = gridView2.GetSelectedRows();

            // Nothing is sent while no grid row is selected.
            if (selectedRowHandles.Length == 0)
            {
                return;
            }
            // Only the first selected row is used even when several are selected.
            int rowHandle = selectedRowHandles[0];

            // Column positions 0 and 2 are taken as tax number and mailbox, so the bound data must
            // keep that order.
            string vergiNumarasi = gridView2.GetRowCellValue(rowHandle, gridView2.Columns[0]).ToString();

            string postaKutusu = gridView2.GetRowCellValue(rowHandle, gridView2.Columns[2]).ToString();

            // In test mode the selected row is ignored and the file goes to a fixed test tax
            // number and mailbox; otherwise it goes to the selected row's values.
            if (frmGiris.testIcinmi)
            {//Test için mi?
                clsEFatura.login(frmGiris.portalUser, frmGiris.portalSifre, eIslemBelgeSenaryoTipi.EFATURA);

                // The recipient arguments follow the sender's tax number and mailbox; the document
                // is txtUBLTr's value, normally the path set in btnSec_Click.
                clsEFatura.sendInvoiceOrDespatch(frmGiris.bizimVergiNoTCKimlikNo, frmGiris.gondericiBirimPostaKutusu, "1234567807", "urn:mail:testpk@test-firma.example", txtUBLTr.EditValue.ToString(), eIslemBelgeSenaryoTipi.EFATURA, "", false);

                clsEFatura.logout(eIslemBelgeSenaryoTipi.EFATURA);
            }
            else
            {
                clsEFatura.login(frmGiris.portalUser, frmGiris.portalSifre, eIslemBelgeSenaryoTipi.EFATURA);

                clsEFatura.sendInvoiceOrDespatch(frmGiris.bizimVergiNoTCKimlikNo, frmGiris.gondericiBirimPostaKutusu, vergiNumarasi, postaKutusu, txtUBLTr.EditValue.ToString(), eIslemBelgeSenaryoTipi.EFATURA, "", false);

                clsEFatura.logout(eIslemBelgeSenaryoTipi.EFATURA);
            }




        }

        private void gridControl1_Click(object sender, EventArgs e)
        {
            try
            {//Müşteri seçimlerini göstermesi için
                int[] selectedRowHandles = gridView2.GetSelectedRows();

                // With no row selected this index throws, the empty catch swallows it, and the
                // labels keep their previous text; a null cell value ends the same way.
                int rowHandle = selectedRowHandles[0];

                string vergiNumarasi = gridView2.GetRowCellValue(rowHandle, gridView2.Columns[0]).ToString();

                string unvan = gridView2.GetRowCellValue(rowHandle, gridView2.Columns[1]).ToString();

                string postaKutusu = gridView2.GetRowCellValue(rowHandle, gridView2.Columns[2]).ToString();

                lblVergiNumarasi.Text = vergiNumarasi;

                lblUnvan.Text = unvan;

                lblPostaKutusu.Text = postaKutusu;

            }
            catch
            {

            }
        }

        private void btnSec_Click(object sender, EventArgs e)
        {
            openFileDialog1.Title = "Dosya Seçiniz";

            // Sets the current folder that will appear when the dialog is shown.
            openFileDialog1.InitialDirectory = "C:\\";

            // Cancelling leaves txtUBLTr and the send button's visibility unchanged.
            if (openFileDialog1.ShowDialog() != DialogResult.OK)
                return;
            openFileDialog1.DefaultExt = "";
            txtUBLTr.Text = openFileDialog1.FileName;

            // The send button starts hidden in the designer and becomes visible only once a file
            // has been chosen, so a send always has a path in txtUBLTr.
            btnUBLTRGonder.Visible = true;
        }
    }
}
