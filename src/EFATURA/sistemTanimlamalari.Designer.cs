namespace EFatura
{
    public partial class sistemTanimlamalari : System.Windows.Forms.UserControl
    {
        private DevExpress.XtraTab.XtraTabControl xtraTabControl1;
        private DevExpress.XtraTab.XtraTabPage xtraTabPage1;
        private DevExpress.XtraEditors.GroupControl groupControl1;
        private DevExpress.XtraEditors.SimpleButton btnBirimSetleriGuncelleme;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.SimpleButton btnSistemGuncelle;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.GroupControl groupControl2;
        private System.Windows.Forms.Label label38;
        private System.Windows.Forms.TextBox txtLogoDosyasi;
        private System.Windows.Forms.Label label37;
        private System.Windows.Forms.TextBox txtMersisNo;
        private System.Windows.Forms.Label label36;
        private System.Windows.Forms.TextBox txtTicaretSicil;
        private System.Windows.Forms.TextBox txtGBPostaKutusu;
        private System.Windows.Forms.Label label29;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.TextBox txtGibSeriGiden;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.TextBox txtPortalSifre;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.TextBox txtPortalUser;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.TextBox txtUlke;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.TextBox txtPostaKodu;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.TextBox txtWebAdresi;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.TextBox txtEposta;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.TextBox txtFaks;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.TextBox txtTelefon;
        private System.Windows.Forms.TextBox txtVergiNumarasi;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.TextBox txtVergiDairesi;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TextBox txtIl;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.TextBox txtIlce;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.TextBox txtKapiNo;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.TextBox txtBinaAdi;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox txtSokak;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox txtFirmaAdi;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label18;
        private System.Windows.Forms.TextBox txtPortalWebServisUrlEfatura;
        private DevExpress.XtraEditors.SimpleButton btnKaydet;
        private DevExpress.XtraEditors.GroupControl groupControl3;
        private System.Windows.Forms.TextBox txtKdv18;
        private System.Windows.Forms.Label label23;
        private System.Windows.Forms.Label label20;
        private System.Windows.Forms.TextBox txtKdv0;
        private System.Windows.Forms.TextBox txtKdv8;
        private System.Windows.Forms.Label label22;
        private System.Windows.Forms.Label label21;
        private System.Windows.Forms.TextBox txtKdv1;
        private System.Windows.Forms.CheckBox chkFaturaDoviz;
        private System.Windows.Forms.CheckBox chkBelgeNumarasinaYazsin;
        private System.Windows.Forms.Label label26;
        private System.Windows.Forms.ComboBox cmbSqlTipi;
        private System.Windows.Forms.TextBox txtTurkkepUserSifre;
        private System.Windows.Forms.Label label25;
        private System.Windows.Forms.Label label19;
        private System.Windows.Forms.TextBox txtGibSeriGelen;
        private DevExpress.XtraEditors.SimpleButton btnGenelParametreParametreKaydet;
        private System.Windows.Forms.TextBox txtABPostaKutusu;
        private System.Windows.Forms.Label label24;
        private System.Windows.Forms.Label label39;
        private System.Windows.Forms.TextBox txtEPosta2;
        private DevExpress.XtraEditors.GroupControl groupControl5;
        private System.Windows.Forms.TextBox txtSMTP;
        private System.Windows.Forms.Label label43;
        private System.Windows.Forms.TextBox txtEPostaSifre;
        private System.Windows.Forms.Label label42;
        private System.Windows.Forms.TextBox txtGorunenAd;
        private System.Windows.Forms.Label label41;
        private System.Windows.Forms.TextBox txtEPostaAdresi;
        private System.Windows.Forms.Label label40;
        private DevExpress.XtraEditors.SimpleButton btnEPostaKaydet;
        private DevExpress.XtraEditors.CheckEdit chkİlkKurulum;
        private System.Windows.Forms.Label label27;
        private System.Windows.Forms.CheckBox chkSSL;
        private DevExpress.XtraEditors.GroupControl groupControl4;
        private DevExpress.XtraEditors.SimpleButton btnEFaturaKadet;
        private System.Windows.Forms.Label label28;
        private System.Windows.Forms.ComboBox cmbEFaturaKolonu;
        private System.Windows.Forms.TextBox txtGibSeriGidenIrsaliye;
        private System.Windows.Forms.Label label30;
        private System.Windows.Forms.Label label31;
        private System.Windows.Forms.TextBox txtPortalWebServisUrlEIrsaliye;
        private System.Windows.Forms.CheckBox chkEIrsaliye;
        private System.Windows.Forms.CheckBox chkEFatura;
        private System.Windows.Forms.Label label32;
        private System.Windows.Forms.TextBox txtEIrsaliyeNot;
        private System.Windows.Forms.Label label35;
        private System.Windows.Forms.TextBox txtEArsivNot;
        private System.Windows.Forms.Label label34;
        private System.Windows.Forms.TextBox txtEFaturaNot;
        private System.Windows.Forms.Label label33;
        private System.Windows.Forms.TextBox txtImzaDosyasi;
        private System.Windows.Forms.Label label44;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
