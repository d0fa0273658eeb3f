using System;
using System.Data;
using System.Windows.Forms;
using EFatura.EDMEfatura;

namespace EFatura
{
    /// <summary>
    /// The portal's incoming ("IN") or outgoing ("OUT") invoices or despatches whose state is the one
    /// the menu chose, under the menu's title:
    ///   OnayBekleyen   IN: received and not yet answered (RECEIVE); OUT: sent, the receiver's answer awaited
    ///                  (SEND, WAIT_APPLICATION_RESPONSE)
    ///   Onaylanan      IN: accepted by us (ACCEPT); OUT: accepted by the receiver (ACCEPTED)
    ///   Reddedilen     IN: rejected by us (REJECT); OUT: rejected by the receiver (REJECTED)
    ///   Gonderilmisler OUT: sent (SEND)
    ///   ArsivGelen, ArsivGiden: archived, in any state
    /// The other lists leave archived documents out.
    /// </summary>
    public partial class gelenveGidenFaturalarPortal : UserControl
    {
        public static string gelenGidenFaturaYonu = "";
        public static eIslemBelgeSenaryoTipi eIslemTipimiz;
        public static string islemAdi = "";
        public static islemTipi islemTipimiz;

        clsTicariSistem clsTicariSistem = new clsTicariSistem();

        clsEFatura efatura = new clsEFatura();

        // What the menu chose for this screen; a later menu choice changes the statics, not these.
        readonly string yon;
        readonly eIslemBelgeSenaryoTipi belgeTipi;
        readonly islemTipi durum;

        #region Constructor
        public gelenveGidenFaturalarPortal()
        {
            yon = gelenGidenFaturaYonu;
            belgeTipi = eIslemTipimiz;
            durum = islemTipimiz;
            InitializeComponent();
            groupControl1.Text = islemAdi;
            gridUNVAN.Caption = yon == "IN" ? "Gönderen" : "Alıcı";
        }
        #endregion

        #region Control Events
        private void gelenveGidenFaturalarPortal_Load(object sender, EventArgs e)
        {
            DataTable liste = new DataTable();
            foreach (string kolon in new string[] { "BELGENO", "TARIH", "VERGINUMARASI", "UNVAN", "TUTAR", "DURUM", "ACIKLAMA" })
            {
                liste.Columns.Add(kolon, typeof(string));
            }
            if (efatura.login(frmGiris.portalUser, frmGiris.portalSifre, belgeTipi))
            {
                foreach (INVOICE belge in efatura.gelenGidenBelgeler(yon, belgeTipi, false))
                {
                    if (!listedemi(belge)) continue;
                    INVOICEHEADER b = belge.HEADER ?? new INVOICEHEADER();
                    liste.Rows.Add(belge.ID, b.ISSUE_DATE, yon == "IN" ? b.SENDER : b.RECEIVER, yon == "IN" ? b.SUPPLIER : b.CUSTOMER, b.PAYABLE_AMOUNT,
                        clsTicariSistem.sistemCevaplari(belge.STATUS), clsTicariSistem.sistemAltCevaplari(belge.STATUS, b.SUBSTATUS));
                }
                efatura.logout(belgeTipi);
            }
            gridListe.DataSource = liste;
        }
        #endregion

        // Whether the document's state is the one this screen lists.
        private bool listedemi(INVOICE belge)
        {
            bool arsivde = belge.HEADER != null && belge.HEADER.ARCHIVED;
            bool gelen = yon == "IN";
            switch (durum)
            {
                case islemTipi.ArsivGelen:
                case islemTipi.ArsivGiden:
                    return arsivde;
                case islemTipi.OnayBekleyen:
                    return !arsivde && (gelen ? belge.STATUS == "RECEIVE" : belge.STATUS == "SEND" && belge.HEADER != null && belge.HEADER.SUBSTATUS == "WAIT_APPLICATION_RESPONSE");
                case islemTipi.Onaylanan:
                    return !arsivde && belge.STATUS == (gelen ? "ACCEPT" : "ACCEPTED");
                case islemTipi.Reddedilen:
                    return !arsivde && belge.STATUS == (gelen ? "REJECT" : "REJECTED");
                case islemTipi.Gonderilmisler:
                    return !arsivde && belge.STATUS == "SEND";
                default:
                    return false;
            }
        }
    }
}
