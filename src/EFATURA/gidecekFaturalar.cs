/*
 * Lists the ERP's unsent invoices or despatches of one kind, lets the user tick rows, and sends
 * each ticked row to the portal. Load and the Listele button both call listele, which reads the
 * rows straight into the grid, with a string 'false' in islem as the tick box. The send button
 * gathers ticked rows, logs in once, and calls gonder for each; gonder numbers the document,
 * builds its XML with faturaXml or irsaliyeXml, writes it to disk and sends it. A send counts only
 * once its ZZZ_E_FATURA_DETAYLARI row is written, since that row is what drops it from the next
 * listele. The menu's statics must be set before the control is constructed, because the
 * constructor copies them.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace EFatura
{
    /// <summary>
    /// The ERP's documents still to send, of the kind the menu chose: EFATURA, invoices to customers
    /// registered for e-invoice in ZZZ_EFATURA_CARI_HESAPLAR; EARSIV, invoices to the others;
    /// EIRSALIYE, despatches. The checked ones get the company's GIB series and next number, their
    /// UBL-TR file under GidenFaturalar or GidenIrsaliyeler, and go to the portal; what was sent is
    /// recorded in ZZZ_E_FATURA_DETAYLARI and ZZZ_FISNO and leaves the list.
    /// </summary>
    public partial class gidecekFaturalar : UserControl
    {
        /// <summary>
        /// Set by the menu before construction; only the constructor reads islemAdi and
        /// eIslemTipimiz, and islemTipimiz is not read in this class.
        /// </summary>
        public static string islemAdi = "";
        public static eIslemBelgeSenaryoTipi eIslemTipimiz;
        public static islemTipi islemTipimiz;

        clsTicariSistem clsTicariSistem = new clsTicariSistem();

        /// <summary>
        /// One portal client for the screen: btnGonder_Click logs it in, every gonder call sends
        /// through that session, and it is logged out after the loop.
        /// </summary>
        clsEFatura efatura = new clsEFatura();

        // The kind the menu chose for this screen; a later menu choice changes the statics, not this.
        readonly eIslemBelgeSenaryoTipi belgeTipi;

        #region Constructor
        /// <summary>
        /// belgeTipi is copied before the captions are set, because irsaliyemi reads it;
        /// groupControl1 and gridTUTAR exist only after InitializeComponent, which is why they are
        /// set after it.
        /// </summary>
        public gidecekFaturalar()
        {
            belgeTipi = eIslemTipimiz;
            InitializeComponent();
            groupControl1.Text = islemAdi;
            // For despatches the TUTAR column holds the summed line quantity, not an amount.
            gridTUTAR.Caption = irsaliyemi ? "Miktar" : "Tutar";
        }
        #endregion

        bool irsaliyemi { get { return belgeTipi == eIslemBelgeSenaryoTipi.EIRSALIYE; } }

        // The kind recorded in ZZZ_FISNO.EVRAKTIPI and ZZZ_E_FATURA_DETAYLARI.EVRAKTIPI.
        string evrakTipi { get { return irsaliyemi ? "IRSALIYE" : "FATURA"; } }

        #region Control Events
        private void gidecekFaturalar_Load(object sender, EventArgs e)
        {
            listele();
        }

        /// <summary>
        /// Refreshes the list without sending anything.
        /// </summary>
        private void btnListele_Click(object sender, EventArgs e)
        {
            listele();
        }

        private void btnGonder_Click(object sender, EventArgs e)
        {
            // Grid row i is taken as row i of the table's DefaultView; ToLower makes "True" and
            // "true" both count as ticked.
            List<DataRow> secilenler = new List<DataRow>();
            for (int i = 0; i < gridView1.DataRowCount; i++)
            {
                if (gridView1.GetRowCellValue(i, "islem").ToString().ToLower() == "true")
                {
                    secilenler.Add(((DataTable)gridListe.DataSource).DefaultView[i].Row);
                }
            }
            // With nothing ticked, the method stops before any portal login.
            if (secilenler.Count == 0)
            {
                MessageBox.Show("Gönderilecek belge seçilmedi.");
                return;
            }
            // The GIB series comes from the firm definitions; if it is empty, the method stops
            // before login and no number is drawn.
            string seri = irsaliyemi ? frmGiris.bizimGibSeriIrsaliye : frmGiris.bizimGibSeriEFatura;
            if (string.IsNullOrEmpty(seri))
            {
                MessageBox.Show("Firma tanımlarında GIB serisi yok.");
                return;
            }

            efatura.login(frmGiris.portalUser, frmGiris.portalSifre, belgeTipi);
            foreach (DataRow belge in secilenler)
            {
                // Lets the window repaint between sends, which can each take a while.
                Application.DoEvents();
                gonder(belge, seri);
            }
            efatura.logout(belgeTipi);
            // Sent documents now have detail rows, so the refreshed list leaves them out.
            listele();
        }
        #endregion

        #region Listing
        /// <summary>The documents of the chosen kind that have no row in ZZZ_E_FATURA_DETAYLARI yet.</summary>
        private void listele()
        {
            // A customer counts as registered for e-invoice only with an EFATURA=1 row and a
            // non-empty postbox. EFATURA lists invoices to such customers, EARSIV those to all
            // other customers, and despatches ignore this test.
            string kayitli = "EXISTS (SELECT * FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=B.MUSTERIKODU AND ZCH.EFATURA=1 AND ZCH.POSTAKUTUSU<>'')";
            // Same customer test as kayitli; ISNULL gives '' when there is no such row, so EARSIV
            // rows always carry an empty postbox and scenario, and TOP 1 picks one when there are
            // several.
            string postaKutusu = "ISNULL((SELECT TOP 1 POSTAKUTUSU FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=B.MUSTERIKODU AND ZCH.EFATURA=1 AND ZCH.POSTAKUTUSU<>''),'') AS POSTAKUTUSU";
            string senaryo = "ISNULL((SELECT TOP 1 EFATURATIPI FROM ZZZ_EFATURA_CARI_HESAPLAR ZCH WHERE ZCH.MUSTERIKODU=B.MUSTERIKODU AND ZCH.EFATURA=1 AND ZCH.POSTAKUTUSU<>''),'') AS EFATURATIPI";
            string sql;
            if (irsaliyemi)
            {
                // WHERE 1=1 lets the NOT EXISTS clause below be appended with AND for despatches
                // as for invoices.
                sql = "SELECT 'false' AS islem,B.ID AS ID,B.IRSALIYESERI AS EVRAKSERI,B.IRSALIYESIRA AS EVRAKSIRA,B.TARIH AS TARIH,B.ACIKLAMA AS ACIKLAMA,B.MUSTERIKODU AS MUSTERIKODU,M.UNVAN AS UNVAN,M.VERGINUMARASI AS VERGINUMARASI," + postaKutusu + "," + senaryo
                    + ",(SELECT SUM(S.MIKTAR) FROM IRSALIYE_SATIRLARI S WHERE S.IRSALIYEID=B.ID) AS TUTAR"
                    + " FROM IRSALIYELER B INNER JOIN MUSTERI M ON M.MUSTERIKODU=B.MUSTERIKODU WHERE 1=1";
            }
            else
            {
                // Gross total per invoice, e.g. 2 × 50.00 at a 20 rate gives 100 × 120 / 100 =
                // 120; this is computed in SQL without the per-line rounding faturaXml applies.
                sql = "SELECT 'false' AS islem,B.ID AS ID,B.FATURASERI AS EVRAKSERI,B.FATURASIRA AS EVRAKSIRA,B.TARIH AS TARIH,B.ACIKLAMA AS ACIKLAMA,B.MUSTERIKODU AS MUSTERIKODU,M.UNVAN AS UNVAN,M.VERGINUMARASI AS VERGINUMARASI," + postaKutusu + "," + senaryo
                    + ",(SELECT SUM(S.MIKTAR*S.BIRIMFIYAT*(100+dbo.fn_VergiYuzde(S.VERGINO))/100) FROM FATURA_SATIRLARI S WHERE S.FATURAID=B.ID) AS TUTAR"
                    + " FROM FATURALAR B INNER JOIN MUSTERI M ON M.MUSTERIKODU=B.MUSTERIKODU WHERE "
                    + (belgeTipi == eIslemBelgeSenaryoTipi.EFATURA ? "" : "NOT ") + kayitli;
            }
            // Matches the detail rows gonder inserts: same kind, same ERP series and number, same
            // company.
            sql = sql + " AND NOT EXISTS (SELECT * FROM ZZZ_E_FATURA_DETAYLARI D WHERE D.EVRAKTIPI=@evrakTipi AND D.EVRAKSERI=" + (irsaliyemi ? "B.IRSALIYESERI" : "B.FATURASERI")
                + " AND D.EVRAKSIRA=" + (irsaliyemi ? "B.IRSALIYESIRA" : "B.FATURASIRA") + " AND D.SIRKETKODU=@sirketKodu) ORDER BY B.TARIH,B.ID";
            gridListe.DataSource = sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistem, sql, "@evrakTipi", evrakTipi, "@sirketKodu", frmGiris.sirketKodu);
        }

        #endregion

        #region Sending
        /// <summary>
        /// Numbers one document, writes its UBL file and sends it; a document the portal takes is
        /// recorded, one it refuses keeps no number and stays in the list.
        /// </summary>
        private void gonder(DataRow belge, string seri)
        {
            // The next portal number for this series and kind; it is written to ZZZ_FISNO only
            // after a successful send.
            long sira = clsTicariSistem.sonGibKaldigiSira(seri, belgeTipi);
            DateTime tarih = Convert.ToDateTime(belge["TARIH"]);
            // The number is the series, the four-digit year of the document date, and the number
            // padded to nine digits: with sira 42 it ends in 000000042.
            string belgeNo = seri + tarih.Year + sira.ToString("000000000");
            // A fresh upper-case GUID per attempt; it is stored only when the send succeeds.
            string ettn = Guid.NewGuid().ToString().ToUpper();
            // Rows[0] throws if the customer row is gone; the listing's inner join meant it
            // existed when listed.
            DataRow musteri = sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistem, "SELECT * FROM MUSTERI WHERE MUSTERIKODU=@musteriKodu", "@musteriKodu", belge["MUSTERIKODU"].ToString()).Rows[0];
            string xml = irsaliyemi ? irsaliyeXml(belge, musteri, belgeNo, ettn, tarih) : faturaXml(belge, musteri, belgeNo, ettn, tarih);

            // One folder per company under the program's directory; CreateDirectory does nothing
            // when it exists, and WriteAllText overwrites a file of the same number.
            string klasor = frmGiris.bulunulanDirectory + (irsaliyemi ? "\\GidenIrsaliyeler\\" : "\\GidenFaturalar\\") + frmGiris.sirketKodu;
            Directory.CreateDirectory(klasor);
            string dosya = klasor + "\\" + belgeNo + ".xml";
            File.WriteAllText(dosya, xml);

            // The receiver's tax number is sent without spaces, matching the XML; the postbox is
            // the one the listing found, empty for e-archive rows.
            if (efatura.sendInvoiceOrDespatch(frmGiris.bizimVergiNoTCKimlikNo, frmGiris.gondericiBirimPostaKutusu, musteri["VERGINUMARASI"].ToString().Replace(" ", ""), belge["POSTAKUTUSU"].ToString(), dosya, belgeTipi, "", false))
            {
                // Records the portal number as used for this series, kind and company.
                sistemTanimlamalari.sqlCalistir(frmGiris.connStringTicariSistem, "INSERT INTO ZZZ_FISNO (FISNO,EVRAKSERI,EVRAKTIPI,SIRKETKODU) VALUES (@FISNO,@EVRAKSERI,@EVRAKTIPI,@SIRKETKODU)",
                    "@FISNO", sira, "@EVRAKSERI", seri, "@EVRAKTIPI", evrakTipi, "@SIRKETKODU", frmGiris.sirketKodu);
                // GIBSERI and GIBSIRA hold the portal number, EVRAKSERI and EVRAKSIRA the ERP's
                // own; this row is what listele's NOT EXISTS looks for.
                sistemTanimlamalari.sqlCalistir(frmGiris.connStringTicariSistem, "INSERT INTO ZZZ_E_FATURA_DETAYLARI (GIBSERI,GIBSIRA,SIRKETKODU,EVRAKTIPI,EVRAKSERI,EVRAKSIRA,ETTN) VALUES (@GIBSERI,@GIBSIRA,@SIRKETKODU,@EVRAKTIPI,@EVRAKSERI,@EVRAKSIRA,@ETTN)",
                    "@GIBSERI", seri, "@GIBSIRA", sira, "@SIRKETKODU", frmGiris.sirketKodu, "@EVRAKTIPI", evrakTipi, "@EVRAKSERI", belge["EVRAKSERI"], "@EVRAKSIRA", belge["EVRAKSIRA"], "@ETTN", ettn);
            }
        }

        private string tutar(double sayi)
        {
            // Rounds to two places, then formats with sayiCevirAyracNokta to two decimals.
            return clsTicariSistem.sayiCevirAyracNokta(Math.Round(sayi, 2), 2);
        }

        private string bizimAdres()
        {
            // Trim removes the outer spaces left when the street or building number is empty.
            return (frmGiris.bizimFirmaSokak + " " + frmGiris.bizimBinaAdi + " " + frmGiris.bizimKapiNo).Trim();
        }

        private static string ulke(string ad)
        {
            // A missing country name becomes Türkiye.
            return string.IsNullOrEmpty(ad) ? "Türkiye" : ad;
        }

        /// <summary>The invoice's UBL-TR: lines with their VAT rate from dbo.fn_VergiYuzde, one subtotal a rate.</summary>
        internal string faturaXml(DataRow belge, DataRow musteri, string belgeNo, string ettn, DateTime tarih)
        {
            // ProfileID: EARSIV always gives EARSIVFATURA; otherwise a TICARI scenario gives
            // TICARIFATURA and anything else, an empty one included, TEMELFATURA. The date is the
            // document's but the time is the moment of sending.
            clsEFaturaXML.EFaturaUst ust = new clsEFaturaXML.EFaturaUst
            {
                UUID = ettn,
                ProfileID = belgeTipi == eIslemBelgeSenaryoTipi.EARSIV ? "EARSIVFATURA" : belge["EFATURATIPI"].ToString() == "TICARI" ? "TICARIFATURA" : "TEMELFATURA",
                ID = belgeNo,
                FaturaTarihi = tarih.ToString("yyyy-MM-dd"),
                FaturaSaati = DateTime.Now.ToString("HH:mm:ss"),
                FaturaTipKodu = "SATIS",
                BelgeDipNot = belge["ACIKLAMA"].ToString(),
                ParaBirimi = "TRY",
                GondericiVergiNumarasi = frmGiris.bizimVergiNoTCKimlikNo,
                GondericiUnvan = frmGiris.bizimFirmaAdi,
                GondericiAdres = bizimAdres(),
                GondericiIlce = frmGiris.bizimIlceSemt,
                GondericiSehir = frmGiris.bizimIl,
                GondericiPostaKodu = frmGiris.bizimPostaKodu,
                GondericiUlkeAdi = ulke(frmGiris.bizimUlke),
                GondericiVergiDairesi = frmGiris.bizimVergiDairesi,
                GondericiTelefon = frmGiris.bizimTelefon,
                GondericiEposta = frmGiris.bizimEposta,
                AliciVergiNumarasi = musteri["VERGINUMARASI"].ToString().Replace(" ", ""),
                AliciUnvan = musteri["UNVAN"].ToString(),
                AliciAdres = musteri["ADRES"].ToString(),
                AliciIlce = musteri["ILCE"].ToString(),
                AliciSehir = musteri["IL"].ToString(),
                AliciPostaKodu = musteri["POSTAKODU"].ToString(),
                AliciUlkeAdi = "Türkiye",
                AliciVergiDairesi = musteri["VERGIDAIRESI"].ToString(),
                AliciTelefon = musteri["TELEFON"].ToString(),
                AliciEposta = musteri["EMAIL"].ToString()
            };
            List<clsEFaturaXML.EFaturaKalemler> kalemler = new List<clsEFaturaXML.EFaturaKalemler>();
            // rate -> {taxable amount, VAT}
            SortedDictionary<double, double[]> oranlar = new SortedDictionary<double, double[]>();
            string musteriKodu = belge["MUSTERIKODU"].ToString();
            foreach (DataRow satir in sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistem, "SELECT * FROM FATURA_SATIRLARI WHERE FATURAID=@id ORDER BY SIRANO", "@id", belge["ID"]).Rows)
            {
                double miktar = Convert.ToDouble(satir["MIKTAR"]), fiyat = Convert.ToDouble(satir["BIRIMFIYAT"]);
                double oran = clsTicariSistem.mikrokdvOraniKarsiligi(Convert.ToInt32(satir["VERGINO"]));
                // Each line is rounded before its VAT is taken, and the VAT is rounded per line: 3
                // × 12.50 = 37.50, at an 18 rate 6.75.
                double satirTutari = Math.Round(miktar * fiyat, 2);
                double vergi = Math.Round(satirTutari * oran / 100, 2);
                if (!oranlar.ContainsKey(oran)) oranlar[oran] = new double[2];
                oranlar[oran][0] += satirTutari;
                oranlar[oran][1] += vergi;
                string stokKodu = satir["STOKKODU"].ToString();
                kalemler.Add(new clsEFaturaXML.EFaturaKalemler
                {
                    Miktar = clsTicariSistem.sayiCevirAyracNokta(miktar, 3),
                    BirimKoduUlusal = clsTicariSistem.mikroUBLBirimKoduOku(satir["BIRIM"].ToString()),
                    StokKodu = stokKodu,
                    StokAdi = satir["STOKADI"].ToString(),
                    AliciStokKodu = clsTicariSistem.karsiStokKodu(stokKodu, musteriKodu),
                    AliciStokAdi = clsTicariSistem.karsiStokAdi(stokKodu, musteriKodu),
                    Fiyat = clsTicariSistem.sayiCevirAyracNokta(fiyat, frmGiris.virguldenSonraKacHaneFiyat),
                    SatirTutari = tutar(satirTutari),
                    VergiOrani = tutar(oran),
                    VergiTutari = tutar(vergi)
                });
            }
            // Totals add the rounded line values rather than recomputing from the subtotal: two
            // 10.03 lines at a 10 rate give VAT 1.00 each, so 2.00, not the 2.01 that 20.06 × 10 /
            // 100 would round to.
            double matrah = oranlar.Values.Sum(v => v[0]), toplamVergi = oranlar.Values.Sum(v => v[1]);
            foreach (KeyValuePair<double, double[]> o in oranlar)
            {
                ust.Vergiler.Add(new clsEFaturaXML.EFaturaVergi { Oran = tutar(o.Key), Matrah = tutar(o.Value[0]), VergiTutari = tutar(o.Value[1]) });
            }
            ust.MalHizmetToplam = tutar(matrah);
            ust.ToplamVergi = tutar(toplamVergi);
            // Payable is goods total plus VAT, both already sums of rounded values.
            ust.OdenecekTutar = tutar(matrah + toplamVergi);
            return new clsEFaturaXML().EFaturaXMLOlustur(ust, kalemler);
        }

        /// <summary>The despatch's UBL-TR through clsEIrsaliye; delivery to the customer's address.</summary>
        internal string irsaliyeXml(DataRow belge, DataRow musteri, string belgeNo, string ettn, DateTime tarih)
        {
            // Despatches carry no prices: the total and each line's price and amount are zero, and
            // delivery goes to the customer's own address and city.
            clsEIrsaliye.EIrsaliyeUst ust = new clsEIrsaliye.EIrsaliyeUst
            {
                UUID = ettn,
                ProfileID = "TEMELIRSALIYE",
                ID = belgeNo,
                GonderimTarihi = tarih.ToString("yyyy-MM-dd"),
                GonderimSaati = DateTime.Now.ToString("HH:mm:ss"),
                IrsaliyeTypeCode = "SEVK",
                BelgeDipNot = belge["ACIKLAMA"].ToString(),
                GondericiVergiNumarasi = frmGiris.bizimVergiNoTCKimlikNo,
                GondericiUnvan = frmGiris.bizimFirmaAdi,
                GondericiAdres = bizimAdres(),
                GondericiIlce = frmGiris.bizimIlceSemt,
                GondericiSehir = frmGiris.bizimIl,
                GondericiUlkeKodu = "TR",
                GondericiUlkeAdi = ulke(frmGiris.bizimUlke),
                GondericiVergiDairesi = frmGiris.bizimVergiDairesi,
                AliciVergiNumarasi = musteri["VERGINUMARASI"].ToString().Replace(" ", ""),
                AliciUnvan = musteri["UNVAN"].ToString(),
                AliciAdres = musteri["ADRES"].ToString(),
                AliciIlce = musteri["ILCE"].ToString(),
                AliciSehir = musteri["IL"].ToString(),
                AliciUlkeKodu = "TR",
                AliciUlkeAdi = "Türkiye",
                AliciVergiDairesi = musteri["VERGIDAIRESI"].ToString(),
                ToplamTutar = tutar(0),
                TeslimEdilenAdres = musteri["ADRES"].ToString(),
                TeslimEdilenSehir = musteri["IL"].ToString(),
                TeslimEdilenUlkeAdi = "Türkiye",
                YuklemeTarihi = tarih.ToString("yyyy-MM-dd"),
                YuklemeSaati = DateTime.Now.ToString("HH:mm:ss")
            };
            List<clsEIrsaliye.EIrsaliyeKalemler> kalemler = new List<clsEIrsaliye.EIrsaliyeKalemler>();
            // Lines keep their SIRANO order, and each line's SIRANO is also sent as its order line
            // number.
            foreach (DataRow satir in sistemTanimlamalari.sqlOku(frmGiris.connStringTicariSistem, "SELECT * FROM IRSALIYE_SATIRLARI WHERE IRSALIYEID=@id ORDER BY SIRANO", "@id", belge["ID"]).Rows)
            {
                kalemler.Add(new clsEIrsaliye.EIrsaliyeKalemler
                {
                    Miktar = clsTicariSistem.sayiCevirAyracNokta(Convert.ToDouble(satir["MIKTAR"]), 3),
                    BirimKoduUlusal = clsTicariSistem.mikroUBLBirimKoduOku(satir["BIRIM"].ToString()),
                    StokAdi = satir["STOKADI"].ToString(),
                    SiparisSiraNo = satir["SIRANO"].ToString(),
                    DovizKodu = "TRY",
                    SatirTutari = tutar(0),
                    Fiyat = tutar(0)
                });
            }
            return new clsEIrsaliye().EIrsaliyeXMLOlustur(ust, kalemler);
        }
        #endregion
    }
}
