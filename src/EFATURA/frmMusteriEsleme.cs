using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;

namespace EFatura
{
    /// <summary>
    /// The counter codes of one customer: for each of our stock codes, the customer's own code and
    /// name for it, kept in MULTIKOD_TANIMLARI, where clsTicariSistem.karsiStokKodu/karsiStokAdi read
    /// them. musteriler sets musteriKodu before it creates the form.
    /// </summary>
    public partial class frmMusteriEsleme : Form
    {
        public static string musteriKodu = "";

        private SqlDataAdapter sda;
        private DataTable eslesmeler = new DataTable();

        public frmMusteriEsleme()
        {
            InitializeComponent();
        }

        private void frmMusteriEsleme_Load(object sender, EventArgs e)
        {
            this.Text = "Karşı Kod Tanımları: " + musteriKodu;
            SqlConnection conn = new SqlConnection(frmGiris.connStringTicariSistem);
            sda = new SqlDataAdapter("SELECT mcod_stokkod,mcod_caristok_kod,mcod_caristok_ismi FROM MULTIKOD_TANIMLARI WHERE mcod_carikod=@musteriKodu", conn);
            sda.SelectCommand.Parameters.AddWithValue("@musteriKodu", musteriKodu);

            // Rows are written back one by one: added rows are inserted, changed and removed ones are
            // found by the stock code they were loaded with.
            sda.InsertCommand = new SqlCommand("INSERT INTO MULTIKOD_TANIMLARI (mcod_carikod,mcod_stokkod,mcod_caristok_kod,mcod_caristok_ismi) VALUES (@musteriKodu,@stokKodu,@kod,@isim)", conn);
            sda.UpdateCommand = new SqlCommand("UPDATE MULTIKOD_TANIMLARI SET mcod_stokkod=@stokKodu,mcod_caristok_kod=@kod,mcod_caristok_ismi=@isim WHERE mcod_carikod=@musteriKodu AND mcod_stokkod=@eskiStokKodu", conn);
            sda.DeleteCommand = new SqlCommand("DELETE FROM MULTIKOD_TANIMLARI WHERE mcod_carikod=@musteriKodu AND mcod_stokkod=@eskiStokKodu", conn);
            foreach (SqlCommand komut in new SqlCommand[] { sda.InsertCommand, sda.UpdateCommand, sda.DeleteCommand })
            {
                komut.Parameters.AddWithValue("@musteriKodu", musteriKodu);
                komut.Parameters.Add("@stokKodu", SqlDbType.NVarChar, 50, "mcod_stokkod");
                komut.Parameters.Add("@kod", SqlDbType.NVarChar, 50, "mcod_caristok_kod");
                komut.Parameters.Add("@isim", SqlDbType.NVarChar, 250, "mcod_caristok_ismi");
            }
            sda.UpdateCommand.Parameters.Add("@eskiStokKodu", SqlDbType.NVarChar, 50, "mcod_stokkod").SourceVersion = DataRowVersion.Original;
            sda.DeleteCommand.Parameters.Add("@eskiStokKodu", SqlDbType.NVarChar, 50, "mcod_stokkod").SourceVersion = DataRowVersion.Original;
            try
            {
                sda.Fill(eslesmeler);
            }
            catch (SqlException ex)
            {
                MessageBox.Show(ex.Message);
            }
            // New codes are typed into an empty last row of the table itself: under Mono the grid's own
            // new row is bound to no list item from the second one on, so its cells can't be committed.
            eslesmeler.Rows.Add();
            gridEslesme.DataSource = eslesmeler;
            gridEslesme.Columns["mcod_stokkod"].HeaderText = "Stok Kodu";
            gridEslesme.Columns["mcod_caristok_kod"].HeaderText = "Müşterinin Stok Kodu";
            gridEslesme.Columns["mcod_caristok_ismi"].HeaderText = "Müşterinin Stok Adı";
        }

        private void gridEslesme_CellBeginEdit(object sender, DataGridViewCellCancelEventArgs e)
        {
            // Typing into the empty last row gives the next code its own empty row.
            if (e.RowIndex == gridEslesme.Rows.Count - 1)
                eslesmeler.Rows.Add();
        }

        private void btnKaydet_Click(object sender, EventArgs e)
        {
            // The row being typed is still pending in the grid's list until its edit ends.
            gridEslesme.EndEdit();
            this.BindingContext[eslesmeler].EndCurrentEdit();
            try
            {
                // A row left without a stock code, such as the empty last row, is not saved.
                sda.Update(eslesmeler.Rows.Cast<DataRow>().Where(dr => dr.RowState == DataRowState.Deleted || dr["mcod_stokkod"].ToString().Trim() != "").ToArray());
                this.Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show("Kaydedilemedi: " + ex.Message);
            }
        }
    }
}
