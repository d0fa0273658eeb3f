using System;



using System.Windows.Forms;

using DevExpress.XtraEditors;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Layout;
using DevExpress.XtraBars;
using DevExpress.Utils;
using DevExpress.XtraGrid.Repository;
using DevExpress.XtraGrid;
using DevExpress.XtraEditors.Repository;


namespace EFatura
{
    public partial class sistemTanimlamalari : System.Windows.Forms.UserControl
    {
        private void btnGenelParametreKaydet_Click(object sender, EventArgs e)
        {
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV0", txtKdv0.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV1", txtKdv1.Text ,frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV8", txtKdv8.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("KDV18", txtKdv18.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("GIBSERIGELEN", txtGibSeriGelen.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("SQLTIPI", cmbSqlTipi.Text, frmGiris.sirketKodu);

            EFatura.clsTicariSistem.sistemParametreKaydet("EFATURANOT", txtEFaturaNot.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("EARSIVNOT", txtEArsivNot.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("EIRSALIYENOT", txtEIrsaliyeNot.Text, frmGiris.sirketKodu);
            
            String eFatura="HAYIR";
            if (chkEFatura.Checked)
                eFatura="EVET";
            EFatura.clsTicariSistem.sistemParametreKaydet("EFATURAEARSIV", eFatura, frmGiris.sirketKodu);
            String eIrsaliye = "HAYIR";
            if (chkEIrsaliye.Checked)
                eIrsaliye = "EVET";
            EFatura.clsTicariSistem.sistemParametreKaydet("EIRSALIYE", eIrsaliye, frmGiris.sirketKodu);
            String belGek="1";
            if (!chkBelgeNumarasinaYazsin.Checked)
            {
                belGek="0";
            }
            EFatura.clsTicariSistem.sistemParametreKaydet("GIBBELGENOYAYAZSIN",belGek, frmGiris.sirketKodu);
            String tlGit = "1";
            if (!chkFaturaDoviz.Checked)
            {
                tlGit = "0";
            }
            EFatura.clsTicariSistem.sistemParametreKaydet("TLGITSIN", tlGit, frmGiris.sirketKodu);


            EFatura.clsTicariSistem.sistemParametreKaydet("PORTALSIFRE", EFatura.clsTicariSistem.Sifrele(txtTurkkepUserSifre.Text), frmGiris.sirketKodu);
            MessageBox.Show("Kayıt Edildi");
        }

        private void btnEFaturaKadet_Click(object sender, EventArgs e)
        {
            EFatura.clsTicariSistem.sistemParametreKaydet("CARIEFATURAKOLONU", cmbEFaturaKolonu.Text, frmGiris.sirketKodu);
            MessageBox.Show("Kayıt Edildi");
        }

        private void btnBirimSetleriGuncelleme_Click(object sender, EventArgs e)
        {
            frmBirimler frmBirimler = new frmBirimler();
            frmBirimler.ShowDialog();    
        }

        private void xtraTabControl1_Click(object sender, EventArgs e)
        {

        }

        private void btnEPostaKaydet_Click(object sender, EventArgs e)
        {
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTA", txtEPostaAdresi.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTAAD", txtGorunenAd.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASMTP", txtSMTP.Text, frmGiris.sirketKodu);
            EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASIFRE", txtEPostaSifre.Text, frmGiris.sirketKodu);
            if (chkSSL.Checked)
            {
                EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASSL", "1", frmGiris.sirketKodu);
            }
            else
            {
                EFatura.clsTicariSistem.sistemParametreKaydet("GEPOSTASSL", "0", frmGiris.sirketKodu);
            }
        }

        private System.ComponentModel.IContainer components = null;

        public sistemTanimlamalari()
        {
            InitializeComponent();
        }

        private void sistemTanimlamalari_Load(object sender, EventArgs e)
        {
        }

        private void sistemTanimlamalari_KeyDown(object sender, KeyEventArgs e)
        {
        }

        private void btnKaydet_Click(object sender, EventArgs e)
        {
        }

        private void btnSistemGuncelle_Click(object sender, EventArgs e)
        {
        }

        public void sistemGuncelle(bool ilkKurulum)
        {
        }
    }
}
