/*
 * A customer list control: it loads rows from the MUSTERI table into the grid, checks each
 * customer's tax number through the shared clsEFatura session, and writes the outcome to both
 * ZZZ_EFATURA_CARI_HESAPLAR and MUSTERI. btnListele_Click fills the grid, and both portal handlers
 * read back from it, either by column field name or by column position. Each portal loop is
 * wrapped in login and logout on the same efatura instance. btnIslemYap_Click ends by calling
 * btnListele_Click so the grid shows the updated flags. The context menu passes the first selected
 * customer code to frmMusteriEsleme.
 */
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using System;
using System.Data;
using System.Windows.Forms;

namespace EFatura
{
    public partial class musteriler : UserControl
    {
        /// <summary>
        /// This field has the same name as its type, so C# resolves calls through this name to
        /// either instance or static members of clsTicariSistem.
        /// </summary>
        clsTicariSistem clsTicariSistem = new clsTicariSistem();

        /// <summary>
        /// A single portal client shared by both portal handlers; each handler calls login before
        /// its row loop and logout after it.
        /// </summary>
        clsEFatura efatura = new clsEFatura();

        #region Constructor 
        public musteriler()
        {
            InitializeComponent();
        }
        #endregion

        #region Helpers
        /// <summary>
        /// Wraps values placed inside quoted SQL literals: null becomes an empty string and each
        /// single quote is doubled, so "a'b" becomes "a''b".
        /// </summary>
        private static string sqlMetin(string deger)
        {
            return deger == null ? "" : deger.Replace("'", "''");
        }
        #endregion

        #region Control Events
        /// <summary>
        /// Rebuilds the grid from a fresh query using the current filter controls; the grid columns
        /// bind to the query's aliases through their FieldName values.
        /// </summary>
        private void btnListele_Click(object sender, EventArgs e)
        {
            System.Data.SqlClient.SqlConnection 
                myConn = 
                new System.Data.SqlClient.SqlConnection(frmGiris.connStringTicariSistem);
            try
            {
                myConn.Open();
                string strSQL = "";
                // The E-Fatura flag filter is always applied: an unchecked box lists EFATURA=0
                // customers and a checked box lists EFATURA=1 customers, so one query never shows
                // both.
                string filterEFatura = " AND M.EFATURA=0";
                string filterUnvan = "";
                string filterKod = "";
                // An empty text box adds no filter; a non-empty one adds a contains match
                // ("%text%") through a parameter and not through concatenation.
                if (txtUnvan.Text != "")
                {
                    filterUnvan = " AND M.UNVAN LIKE N'%' + @unvan + N'%'";
                }

                if (txtMusteriKodu.Text != "")
                {
                    filterKod = " AND M.MUSTERIKODU LIKE N'%' + @musteriKodu + N'%'";
                }

                if (chkEFaturaMusteleri.Checked)
                {
                    filterEFatura = " AND M.EFATURA=1";
                }

                // The constant 'false' becomes the islem checkbox column. EFATURATIPI '1' maps to
                // TICARI, '2' to TEMEL and anything else to TANIMSIZ. Each POSTAKUTUSU slot takes
                // the first non-empty value in ZZZ_EFATURA_CARI_HESAPLAR for the customer code, or
                // the text 'POSTAKUTUSU TANIMSIZ' when there is none.
                strSQL = "SELECT 'false' as islem,M.ID AS MUSTERIID,M.MUSTERIKODU AS MUSTERIKODU,M.UNVAN AS UNVAN,M.ADRES AS ADRES,'' AS SOKAK,'' AS CADDE,M.POSTAKODU AS POSTAKODU,M.ILCE AS ILCE,M.IL AS IL,'Türkiye' AS ULKE,'' AS TELEFONALANKODU,M.TELEFON AS TELEFON,M.FAKS AS FAKS,M.VERGIDAIRESI AS VERGIDAIRESI,M.VERGINUMARASI AS VERGINUMARASI,M.WEB  AS WEB,M.EMAIL AS EPOSTA,(M.EFATURA) as EFATURA,(CASE WHEN M.EFATURATIPI='1' THEN 'TICARI' WHEN M.EFATURATIPI='2' THEN 'TEMEL' ELSE 'TANIMSIZ' END) as EFATURATIPI,ISNULL((SELECT TOP 1 POSTAKUTUSU FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU,ISNULL((SELECT TOP 1 POSTAKUTUSU1 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU1<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU1,ISNULL((SELECT TOP 1 POSTAKUTUSU2 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU2<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU2,ISNULL((SELECT TOP 1 POSTAKUTUSU3 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU3<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU3,ISNULL((SELECT TOP 1 POSTAKUTUSU4 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU4<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU4,ISNULL((SELECT TOP 1 POSTAKUTUSU5 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU5<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU5,ISNULL((SELECT TOP 1 POSTAKUTUSU6 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU6<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU6,ISNULL((SELECT TOP 1 POSTAKUTUSU7 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU7<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU7,ISNULL((SELECT TOP 1 POSTAKUTUSU8 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU8<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU8,ISNULL((SELECT TOP 1 POSTAKUTUSU9 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU9<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU9,ISNULL((SELECT TOP 1 POSTAKUTUSU10 FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=M.MUSTERIKODU AND ZCH.POSTAKUTUSU10<>''),'POSTAKUTUSU TANIMSIZ') as POSTAKUTUSU10 FROM MUSTERI M WHERE 1=1 " + filterUnvan + filterKod + filterEFatura;
                DataSet dsResultSet = new DataSet();
                System.Data.SqlClient.SqlDataAdapter sda = new System.Data.SqlClient.SqlDataAdapter(strSQL, myConn);
                // In ADO.NET a timeout of 0 means the command waits with no time limit.
                sda.SelectCommand.CommandTimeout = 0;
                // Parameters are added only when their placeholder was put into the SQL, so the
                // two always stay matched.
                if (filterUnvan != "")
                {
                    sda.SelectCommand.Parameters.AddWithValue("@unvan", txtUnvan.Text);
                }
                if (filterKod != "")
                {
                    sda.SelectCommand.Parameters.AddWithValue("@musteriKodu", txtMusteriKodu.Text);
                }
                sda.Fill(dsResultSet);
                gridListe.DataSource = dsResultSet.Tables[0];

                myConn.Dispose();
                myConn.Close();
            }
            catch (Exception ex)
            {
                // The grid keeps its previous data; the message says why.
                myConn.Close();
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Checks every data row in the grid, not only the ticked ones. For each row it queries the
        /// portal by tax number and then rewrites both the cache table row and the MUSTERI row for
        /// that customer.
        /// </summary>
        private void btnGIBPortaldanSorgula_Click(object sender, EventArgs e)
        {
            efatura.login(frmGiris.portalUser, frmGiris.portalSifre, eIslemBelgeSenaryoTipi.EFATURA);

            for (int i = 0; i < gridView1.DataRowCount; i++)
            {
                // Lets the window repaint between portal calls, since this loop runs on the UI
                // thread.
                Application.DoEvents();
                string vergiNumarasi = gridView1.GetRowCellValue(i, "VERGINUMARASI").ToString();

                // All spaces are removed before the lookup, so "123 456" is sent as "123456".
                string[] returnString = efatura.musteriEfaturaMukellefimi(vergiNumarasi.Replace(" ", "").Trim());

                // The code treats a non-empty first element as a registered tax number, and it
                // stores the second element as the mailbox.
                if (returnString[0] != "")
                {
                    string musteriKodu = gridView1.GetRowCellValue(i, "MUSTERIKODU").ToString();
                    string  strMusteriSQL = "";

                    // The row is created first because the UPDATE statements below only change
                    // rows that already exist.
                    if (!clsTicariSistem.cariVarmi_ZZZ_EFATURA_CARI_HESAPLAR(musteriKodu))
                    {
                        clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_EFATURA_CARI_HESAPLAR (MUSTERIKODU,EFATURA,EFATURATIPI) VALUES ('" + sqlMetin(musteriKodu) + "',0,'TEMEL')", false);
                    }

                    int isEFatura = 1;
                    string isEFaturaTipi = "1";
                    string efaturaTipiAdi = "TEMEL";
                    string efaturaTipi = clsTicariSistem.sistemParametreOku("CARIEFATURAKOLONU", frmGiris.sirketKodu);
                    string dbIsEFaturaTipi = clsTicariSistem.tablodanKolonOku("EFATURATIPI", "MUSTERI", (" wHERE MUSTERIKODU='" + sqlMetin(musteriKodu) + "'"));
                    // The type is read from MUSTERI, not from the grid. A stored "1" stays "1"
                    // with the name TICARI, and any other value, such as "0" or empty, becomes "2"
                    // with the name TEMEL.
                    if (dbIsEFaturaTipi == "1") isEFaturaTipi = "1";
                    else isEFaturaTipi = "2";

                    if (isEFaturaTipi == "1") efaturaTipiAdi = "TICARI";

                    strMusteriSQL = "UPDATE ZZZ_EFATURA_CARI_HESAPLAR SET EFATURA=" + isEFatura + ",EFATURATIPI='" + efaturaTipiAdi + "',POSTAKUTUSU='" + sqlMetin(returnString[1]) + "',VERGINUMARASI='" + sqlMetin(returnString[0]) + "',SIRKETKODU='" + sqlMetin(frmGiris.sirketKodu) + "' where MUSTERIKODU='" + sqlMetin(musteriKodu) + "'";
                    clsTicariSistem.sqlCalistir(strMusteriSQL, false);

                    string strMUSTERIEFATURATIPI = "";
                    strMUSTERIEFATURATIPI = "UPDATE MUSTERI SET EFATURA='" + isEFatura + "',EFATURATIPI='" + isEFaturaTipi  + "' where MUSTERIKODU='" + sqlMetin(musteriKodu) + "'";

                    if (strMUSTERIEFATURATIPI != "")
                    {
                        clsTicariSistem.sqlCalistir(strMUSTERIEFATURATIPI, false);
                    }
                }
                else
                {
                    string efaturaCheck = "";
                    string musteriKodu = gridView1.GetRowCellValue(i, "MUSTERIKODU").ToString();
                    string strMusteriSQL = "";

                    if (!clsTicariSistem.cariVarmi_ZZZ_EFATURA_CARI_HESAPLAR(musteriKodu))
                    {
                        // Unregistered customers get a cache row marked EARSIV, and MUSTERI is
                        // then set to EFATURA '0' with EFATURATIPI '0'.
                        clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_EFATURA_CARI_HESAPLAR (MUSTERIKODU,EFATURA,EFATURATIPI) VALUES ('" + sqlMetin(musteriKodu) + "',0,'EARSIV')", false);
                    }

                    // In this branch the tax number is read back from MUSTERI, not taken from the
                    // portal result.
                    strMusteriSQL = "UPDATE ZZZ_EFATURA_CARI_HESAPLAR SET EFATURA=0,POSTAKUTUSU='" + sqlMetin(returnString[1]) + "',VERGINUMARASI='" + sqlMetin(clsTicariSistem.tablodanKolonOku("VERGINUMARASI", "MUSTERI", " WHERE MUSTERIKODU='" + sqlMetin(musteriKodu) + "'")) + "',SIRKETKODU='" + sqlMetin(frmGiris.sirketKodu) + "' where MUSTERIKODU='" + sqlMetin(musteriKodu) + "'";
                    clsTicariSistem.sqlCalistir(strMusteriSQL, false);

                    string strCariEFaturaKolonu = "";
                    string strMUSTERIEFATURATIPI = "";
                    strCariEFaturaKolonu = EFatura.clsTicariSistem.sistemParametreOku("CARIEFATURAKOLONU", EFatura.frmGiris.sirketKodu);
                    string dbIsEFaturaTipi = clsTicariSistem.tablodanKolonOku("EFATURATIPI", "MUSTERI", (" wHERE MUSTERIKODU='" + sqlMetin(musteriKodu) + "'"));

                    efaturaCheck = "0";
                    
                    strMUSTERIEFATURATIPI = "UPDATE MUSTERI SET EFATURA='0',EFATURATIPI='" + efaturaCheck + "' where MUSTERIKODU='" + sqlMetin(musteriKodu) + "'";

                    if (strMUSTERIEFATURATIPI != "")
                    {
                        clsTicariSistem.sqlCalistir(strMUSTERIEFATURATIPI, false);
                    }
                }

                btnGIBPortaldanSorgula.Text =  i.ToString() ;

            }

            efatura.logout(eIslemBelgeSenaryoTipi.EFATURA);
            btnGIBPortaldanSorgula.Text = "GIB Portaldan Sorgula";
        }
        /// <summary>
        /// Applies the portal check only to rows whose Seç box is ticked, then reloads the list.
        /// </summary>
        private void btnIslemYap_Click(object sender, EventArgs e)
        {
            // Without the system flag, the filter and button panel is disabled and nothing is sent
            // to the portal.
            if (!frmGiris.sistemEFaturaEArsivmi)
            {
                splitContainerControl1.Panel1.Enabled = false;
                MessageBox.Show("Sistem EFAtura olarak tanımlı değil!!!\nİşlem Yapamazsınız.");
                return;
            }
            efatura.login(frmGiris.portalUser, frmGiris.portalSifre, eIslemBelgeSenaryoTipi.EFATURA);

            for (int i = 0; i < gridView1.DataRowCount; i++)
            {
                string islemKontrol = gridView1.GetRowCellValue(i, gridView1.Columns[0]).ToString();
                bool isIslem = false;
                try
                {
                    // Boolean.Parse accepts only true/false text (in any letter case); any other
                    // value throws, is caught, and leaves the row unticked.
                    isIslem = Boolean.Parse(islemKontrol);
                }
                catch
                {

                }
                if (isIslem)
                {
                    // Columns[3], [9] and [2] are MUSTERIKODU, VERGINUMARASI and EFATURATIPI only
                    // because of their order in the designer's AddRange list. Reordering that list
                    // changes which values are read here.
                    string musteriKodu = gridView1.GetRowCellValue(i, gridView1.Columns[3]).ToString();
                    string vergiNumarasi = gridView1.GetRowCellValue(i, gridView1.Columns[9]).ToString().Replace(" ", "");

                    string [] returnString = efatura.musteriEfaturaMukellefimi(vergiNumarasi.Replace(" ", "").Trim());

                    string strFaturaTipi = gridView1.GetRowCellValue(i, gridView1.Columns[2]).ToString();
                    string strPostaKutusu = "";
                    if (returnString[0] != "")
                    {
                        strPostaKutusu = returnString[1];
                    }

                    int isEFatura=0;
                    int isEFaturaTipi = 0;
                    if (returnString[0] == "")
                    {
                        isEFatura = 0;
                        isEFaturaTipi = 0;
                    }
                    else
                    {
                        isEFatura = 1;
                        // The type comes from the displayed text. TICARI gives 1, TEMEL gives 2,
                        // and TANIMSIZ or any other text gives 0. For example, a ticked TEMEL row
                        // that the portal finds writes EFATURA=1 and EFATURATIPI='TEMEL' to the
                        // cache row, and EFATURA '1' with EFATURATIPI '2' to MUSTERI.
                        if (strFaturaTipi == "TICARI") isEFaturaTipi = 1;
                        else if (strFaturaTipi == "TEMEL") isEFaturaTipi = 2;
                        else isEFaturaTipi = 0;
                    }

                    // The guard at the top already required this flag, so every unregistered row
                    // reaching this point is stored with an empty mailbox and the type name
                    // EARSIV.
                    if (frmGiris.sistemEFaturaEArsivmi)
                    {
                        if (isEFatura == 0)
                        {
                            isEFatura = 0;
                            isEFaturaTipi = 0;
                            strPostaKutusu = "";
                            strFaturaTipi = "EARSIV";
                        }
                    }

                    string strMusteriSQL = "";

                    if (!clsTicariSistem.cariVarmi_ZZZ_EFATURA_CARI_HESAPLAR(musteriKodu))
                    {
                        // A missing cache row is created with an empty type and the current
                        // company code before the UPDATE below fills it.
                        clsTicariSistem.sqlCalistir("INSERT INTO ZZZ_EFATURA_CARI_HESAPLAR (MUSTERIKODU,EFATURA,EFATURATIPI,SIRKETKODU) VALUES ('" + sqlMetin(musteriKodu) + "',0,'','" + sqlMetin(frmGiris.sirketKodu) + "')", false);
                    }

                    strMusteriSQL = "UPDATE ZZZ_EFATURA_CARI_HESAPLAR SET EFATURA=" + isEFatura + ",EFATURATIPI='" + sqlMetin(strFaturaTipi) + "',POSTAKUTUSU='" + sqlMetin(strPostaKutusu) + "',VERGINUMARASI='" + sqlMetin(vergiNumarasi) +"',SIRKETKODU='" + sqlMetin(frmGiris.sirketKodu) + "' where MUSTERIKODU='" + sqlMetin(musteriKodu) + "'";
                    clsTicariSistem.sqlCalistir(strMusteriSQL, false);

                    //EÖER SİSTEM EARSİV VEYA EFATURA OLARAK KURULMUŞSA MÜŞTERİ TARAFINDA GÜNCELLEME YAPILIYOR

                    string strCariEFaturaKolonu = "";
                    string strMUSTERIEFATURATIPI = "";
                    strCariEFaturaKolonu = EFatura.clsTicariSistem.sistemParametreOku("CARIEFATURAKOLONU", EFatura.frmGiris.sirketKodu);
                    if (isEFatura == 1)
                    {
                        strMUSTERIEFATURATIPI = "UPDATE MUSTERI SET EFATURA='" + isEFatura + "',EFATURATIPI='" + isEFaturaTipi  + "' where MUSTERIKODU='" + sqlMetin(musteriKodu) + "'";
                    }
                    else
                    {
                        strMUSTERIEFATURATIPI = "UPDATE MUSTERI SET EFATURA='" + isEFatura + "',EFATURATIPI=0 where MUSTERIKODU='" + sqlMetin(musteriKodu) + "'";
                    }

                    if (strMUSTERIEFATURATIPI != "")
                    {
                        clsTicariSistem.sqlCalistir(strMUSTERIEFATURATIPI, false);
                    }
                }

            }
            efatura.logout(eIslemBelgeSenaryoTipi.EFATURA);

            // Re-running the list query resets every Seç box to false and shows the new flags,
            // filtered by the current E-Fatura checkbox.
            btnListele_Click(sender, e);
        }
        /// <summary>
        /// When the system flag is off, the E-Fatura checkbox cannot be ticked, so listing stays
        /// limited to EFATURA=0 customers.
        /// </summary>
        private void musteriler_Load(object sender, EventArgs e)
        {
            if (frmGiris.sistemEFaturaEArsivmi == false)
            {
                chkEFaturaMusteleri.Enabled = false;
            }
        }
        private void seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The grid allows multi-select, but only the first selected row handle is used; with
            // no selection the menu does nothing.
            int[] selectedRowHandles = gridView1.GetSelectedRows();
            if (selectedRowHandles.Length == 0)
            {
                return;
            }

            int selectedRow = selectedRowHandles[0];
            string islemKod = gridView1.GetRowCellValue(selectedRow, gridView1.Columns[0]).ToString();
            bool isIslem = true;
            if (isIslem)
            {
                // Columns[3] is MUSTERIKODU only because of its position in the designer's column
                // list.
                string musteriKodu = gridView1.GetRowCellValue(selectedRow, gridView1.Columns[3]).ToString();
                // The customer code is passed through a static field that is set before the dialog
                // is created and shown modally.
                frmMusteriEsleme.musteriKodu = musteriKodu;
                frmMusteriEsleme f = new frmMusteriEsleme();

                f.ShowDialog();
            }
        }
        #endregion
    }
}
