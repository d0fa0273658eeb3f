/*
 * Builds a one-tab settings screen of company, general-parameter, e-mail and setup controls, and
 * wires their click, load and key handlers.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid;
using DevExpress.XtraEditors.Controls;
using System.Data.SqlClient;
using DevExpress.XtraTab;

namespace EFatura
{
    public partial class sistemTanimlamalari : UserControl
    {
        /// <summary>
        /// Layout is suspended before children are added and resumed afterwards, so the fixed
        /// positions are applied in one pass.
        /// </summary>
        private void InitializeComponent()
        {
            xtraTabControl1 = new DevExpress.XtraTab.XtraTabControl();
            xtraTabPage1 = new DevExpress.XtraTab.XtraTabPage();
            groupControl2 = new DevExpress.XtraEditors.GroupControl();
            txtImzaDosyasi = new System.Windows.Forms.TextBox();
            txtPortalWebServisUrlEIrsaliye = new System.Windows.Forms.TextBox();
            label31 = new System.Windows.Forms.Label();
            txtGibSeriGidenIrsaliye = new System.Windows.Forms.TextBox();
            label30 = new System.Windows.Forms.Label();
            groupControl5 = new DevExpress.XtraEditors.GroupControl();
            label27 = new System.Windows.Forms.Label();
            chkSSL = new System.Windows.Forms.CheckBox();
            txtSMTP = new System.Windows.Forms.TextBox();
            label43 = new System.Windows.Forms.Label();
            txtEPostaSifre = new System.Windows.Forms.TextBox();
            label42 = new System.Windows.Forms.Label();
            txtGorunenAd = new System.Windows.Forms.TextBox();
            label41 = new System.Windows.Forms.Label();
            txtEPostaAdresi = new System.Windows.Forms.TextBox();
            label40 = new System.Windows.Forms.Label();
            btnEPostaKaydet = new DevExpress.XtraEditors.SimpleButton();
            label39 = new System.Windows.Forms.Label();
            txtEPosta2 = new System.Windows.Forms.TextBox();
            txtABPostaKutusu = new System.Windows.Forms.TextBox();
            label24 = new System.Windows.Forms.Label();
            groupControl4 = new DevExpress.XtraEditors.GroupControl();
            btnEFaturaKadet = new DevExpress.XtraEditors.SimpleButton();
            label28 = new System.Windows.Forms.Label();
            cmbEFaturaKolonu = new System.Windows.Forms.ComboBox();
            groupControl3 = new DevExpress.XtraEditors.GroupControl();
            txtEIrsaliyeNot = new System.Windows.Forms.TextBox();
            label35 = new System.Windows.Forms.Label();
            txtEArsivNot = new System.Windows.Forms.TextBox();
            label34 = new System.Windows.Forms.Label();
            txtEFaturaNot = new System.Windows.Forms.TextBox();
            label33 = new System.Windows.Forms.Label();
            chkEIrsaliye = new System.Windows.Forms.CheckBox();
            chkEFatura = new System.Windows.Forms.CheckBox();
            label32 = new System.Windows.Forms.Label();
            btnGenelParametreParametreKaydet = new DevExpress.XtraEditors.SimpleButton();
            chkFaturaDoviz = new System.Windows.Forms.CheckBox();
            chkBelgeNumarasinaYazsin = new System.Windows.Forms.CheckBox();
            label26 = new System.Windows.Forms.Label();
            cmbSqlTipi = new System.Windows.Forms.ComboBox();
            txtTurkkepUserSifre = new System.Windows.Forms.TextBox();
            label25 = new System.Windows.Forms.Label();
            label19 = new System.Windows.Forms.Label();
            txtGibSeriGelen = new System.Windows.Forms.TextBox();
            txtKdv18 = new System.Windows.Forms.TextBox();
            label23 = new System.Windows.Forms.Label();
            label20 = new System.Windows.Forms.Label();
            txtKdv0 = new System.Windows.Forms.TextBox();
            txtKdv8 = new System.Windows.Forms.TextBox();
            label22 = new System.Windows.Forms.Label();
            label21 = new System.Windows.Forms.Label();
            txtKdv1 = new System.Windows.Forms.TextBox();
            btnKaydet = new DevExpress.XtraEditors.SimpleButton();
            label18 = new System.Windows.Forms.Label();
            txtPortalWebServisUrlEfatura = new System.Windows.Forms.TextBox();
            label38 = new System.Windows.Forms.Label();
            txtLogoDosyasi = new System.Windows.Forms.TextBox();
            label37 = new System.Windows.Forms.Label();
            txtMersisNo = new System.Windows.Forms.TextBox();
            label36 = new System.Windows.Forms.Label();
            txtTicaretSicil = new System.Windows.Forms.TextBox();
            txtGBPostaKutusu = new System.Windows.Forms.TextBox();
            label29 = new System.Windows.Forms.Label();
            label9 = new System.Windows.Forms.Label();
            txtGibSeriGiden = new System.Windows.Forms.TextBox();
            label17 = new System.Windows.Forms.Label();
            txtPortalSifre = new System.Windows.Forms.TextBox();
            label16 = new System.Windows.Forms.Label();
            txtPortalUser = new System.Windows.Forms.TextBox();
            label15 = new System.Windows.Forms.Label();
            txtUlke = new System.Windows.Forms.TextBox();
            label14 = new System.Windows.Forms.Label();
            txtPostaKodu = new System.Windows.Forms.TextBox();
            label13 = new System.Windows.Forms.Label();
            txtWebAdresi = new System.Windows.Forms.TextBox();
            label12 = new System.Windows.Forms.Label();
            txtEposta = new System.Windows.Forms.TextBox();
            label11 = new System.Windows.Forms.Label();
            txtFaks = new System.Windows.Forms.TextBox();
            label10 = new System.Windows.Forms.Label();
            txtTelefon = new System.Windows.Forms.TextBox();
            txtVergiNumarasi = new System.Windows.Forms.TextBox();
            label8 = new System.Windows.Forms.Label();
            txtVergiDairesi = new System.Windows.Forms.TextBox();
            label7 = new System.Windows.Forms.Label();
            txtIl = new System.Windows.Forms.TextBox();
            label6 = new System.Windows.Forms.Label();
            txtIlce = new System.Windows.Forms.TextBox();
            label5 = new System.Windows.Forms.Label();
            txtKapiNo = new System.Windows.Forms.TextBox();
            label4 = new System.Windows.Forms.Label();
            txtBinaAdi = new System.Windows.Forms.TextBox();
            label3 = new System.Windows.Forms.Label();
            txtSokak = new System.Windows.Forms.TextBox();
            label2 = new System.Windows.Forms.Label();
            txtFirmaAdi = new System.Windows.Forms.TextBox();
            label1 = new System.Windows.Forms.Label();
            label44 = new System.Windows.Forms.Label();
            groupControl1 = new DevExpress.XtraEditors.GroupControl();
            chkİlkKurulum = new DevExpress.XtraEditors.CheckEdit();
            btnBirimSetleriGuncelleme = new DevExpress.XtraEditors.SimpleButton();
            labelControl2 = new DevExpress.XtraEditors.LabelControl();
            btnSistemGuncelle = new DevExpress.XtraEditors.SimpleButton();
            labelControl1 = new DevExpress.XtraEditors.LabelControl();
            ((System.ComponentModel.ISupportInitialize)(xtraTabControl1)).BeginInit();
            xtraTabControl1.SuspendLayout();
            xtraTabPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl2)).BeginInit();
            groupControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl5)).BeginInit();
            groupControl5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl4)).BeginInit();
            groupControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl3)).BeginInit();
            groupControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl1)).BeginInit();
            groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(chkİlkKurulum.Properties)).BeginInit();
            SuspendLayout();
            // 
            // xtraTabControl1
            // 
            xtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            xtraTabControl1.Location = new System.Drawing.Point(0, 0);
            xtraTabControl1.Name = "xtraTabControl1";
            xtraTabControl1.SelectedTabPage = xtraTabPage1;
            xtraTabControl1.Size = new System.Drawing.Size(1009, 575);
            xtraTabControl1.TabIndex = 0;
            xtraTabControl1.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] { xtraTabPage1 });
            xtraTabControl1.Click += new System.EventHandler(xtraTabControl1_Click);
            // 
            // xtraTabPage1
            // 
            xtraTabPage1.Controls.Add(groupControl2);
            xtraTabPage1.Controls.Add(groupControl1);
            xtraTabPage1.Name = "xtraTabPage1";
            xtraTabPage1.Size = new System.Drawing.Size(1003, 547);
            xtraTabPage1.Text = "Sistem Tanımları";
            // 
            // groupControl2
            // 
            groupControl2.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            groupControl2.Controls.Add(txtImzaDosyasi);
            groupControl2.Controls.Add(txtPortalWebServisUrlEIrsaliye);
            groupControl2.Controls.Add(label31);
            groupControl2.Controls.Add(txtGibSeriGidenIrsaliye);
            groupControl2.Controls.Add(label30);
            groupControl2.Controls.Add(groupControl5);
            groupControl2.Controls.Add(label39);
            groupControl2.Controls.Add(txtEPosta2);
            groupControl2.Controls.Add(txtABPostaKutusu);
            groupControl2.Controls.Add(label24);
            groupControl2.Controls.Add(groupControl4);
            groupControl2.Controls.Add(groupControl3);
            groupControl2.Controls.Add(btnKaydet);
            groupControl2.Controls.Add(label18);
            groupControl2.Controls.Add(txtPortalWebServisUrlEfatura);
            groupControl2.Controls.Add(label38);
            groupControl2.Controls.Add(txtLogoDosyasi);
            groupControl2.Controls.Add(label37);
            groupControl2.Controls.Add(txtMersisNo);
            groupControl2.Controls.Add(label36);
            groupControl2.Controls.Add(txtTicaretSicil);
            groupControl2.Controls.Add(txtGBPostaKutusu);
            groupControl2.Controls.Add(label29);
            groupControl2.Controls.Add(label9);
            groupControl2.Controls.Add(txtGibSeriGiden);
            groupControl2.Controls.Add(label17);
            groupControl2.Controls.Add(txtPortalSifre);
            groupControl2.Controls.Add(label16);
            groupControl2.Controls.Add(txtPortalUser);
            groupControl2.Controls.Add(label15);
            groupControl2.Controls.Add(txtUlke);
            groupControl2.Controls.Add(label14);
            groupControl2.Controls.Add(txtPostaKodu);
            groupControl2.Controls.Add(label13);
            groupControl2.Controls.Add(txtWebAdresi);
            groupControl2.Controls.Add(label12);
            groupControl2.Controls.Add(txtEposta);
            groupControl2.Controls.Add(label11);
            groupControl2.Controls.Add(txtFaks);
            groupControl2.Controls.Add(label10);
            groupControl2.Controls.Add(txtTelefon);
            groupControl2.Controls.Add(txtVergiNumarasi);
            groupControl2.Controls.Add(label8);
            groupControl2.Controls.Add(txtVergiDairesi);
            groupControl2.Controls.Add(label7);
            groupControl2.Controls.Add(txtIl);
            groupControl2.Controls.Add(label6);
            groupControl2.Controls.Add(txtIlce);
            groupControl2.Controls.Add(label5);
            groupControl2.Controls.Add(txtKapiNo);
            groupControl2.Controls.Add(label4);
            groupControl2.Controls.Add(txtBinaAdi);
            groupControl2.Controls.Add(label3);
            groupControl2.Controls.Add(txtSokak);
            groupControl2.Controls.Add(label2);
            groupControl2.Controls.Add(txtFirmaAdi);
            groupControl2.Controls.Add(label1);
            groupControl2.Controls.Add(label44);
            groupControl2.Location = new System.Drawing.Point(0, 74);
            groupControl2.Name = "groupControl2";
            groupControl2.Size = new System.Drawing.Size(1003, 473);
            groupControl2.TabIndex = 1;
            groupControl2.Text = "Firma Tanımlamaları";
            // 
            // txtImzaDosyasi
            // 
            txtImzaDosyasi.Location = new System.Drawing.Point(299, 427);
            txtImzaDosyasi.Name = "txtImzaDosyasi";
            txtImzaDosyasi.Size = new System.Drawing.Size(136, 20);
            txtImzaDosyasi.TabIndex = 123;
            // 
            // txtPortalWebServisUrlEIrsaliye
            // 
            txtPortalWebServisUrlEIrsaliye.Location = new System.Drawing.Point(99, 304);
            txtPortalWebServisUrlEIrsaliye.Name = "txtPortalWebServisUrlEIrsaliye";
            txtPortalWebServisUrlEIrsaliye.Size = new System.Drawing.Size(336, 20);
            txtPortalWebServisUrlEIrsaliye.TabIndex = 122;
            txtPortalWebServisUrlEIrsaliye.Text = "https://";
            // 
            // label31
            // 
            label31.AutoSize = true;
            label31.Location = new System.Drawing.Point(10, 307);
            label31.Name = "label31";
            label31.Size = new System.Drawing.Size(75, 13);
            label31.TabIndex = 121;
            label31.Text = "Irs. Servis Url: ";
            label31.Visible = false;
            // 
            // txtGibSeriGidenIrsaliye
            // 
            txtGibSeriGidenIrsaliye.Location = new System.Drawing.Point(237, 326);
            txtGibSeriGidenIrsaliye.MaxLength = 3;
            txtGibSeriGidenIrsaliye.Name = "txtGibSeriGidenIrsaliye";
            txtGibSeriGidenIrsaliye.Size = new System.Drawing.Size(37, 20);
            txtGibSeriGidenIrsaliye.TabIndex = 120;
            txtGibSeriGidenIrsaliye.Text = "GIB";
            // 
            // label30
            // 
            label30.AutoSize = true;
            label30.Location = new System.Drawing.Point(143, 330);
            label30.Name = "label30";
            label30.Size = new System.Drawing.Size(78, 13);
            label30.TabIndex = 119;
            label30.Text = "EIr.Seri Giden: ";
            // 
            // groupControl5
            // 
            groupControl5.Controls.Add(label27);
            groupControl5.Controls.Add(chkSSL);
            groupControl5.Controls.Add(txtSMTP);
            groupControl5.Controls.Add(label43);
            groupControl5.Controls.Add(txtEPostaSifre);
            groupControl5.Controls.Add(label42);
            groupControl5.Controls.Add(txtGorunenAd);
            groupControl5.Controls.Add(label41);
            groupControl5.Controls.Add(txtEPostaAdresi);
            groupControl5.Controls.Add(label40);
            groupControl5.Controls.Add(btnEPostaKaydet);
            groupControl5.Location = new System.Drawing.Point(758, 207);
            groupControl5.Name = "groupControl5";
            groupControl5.Size = new System.Drawing.Size(240, 189);
            groupControl5.TabIndex = 118;
            groupControl5.Text = "E Posta";
            // 
            // label27
            // 
            label27.AutoSize = true;
            label27.Location = new System.Drawing.Point(9, 128);
            label27.Name = "label27";
            label27.Size = new System.Drawing.Size(33, 13);
            label27.TabIndex = 119;
            label27.Text = "SSL :";
            // 
            // chkSSL
            // 
            chkSSL.AutoSize = true;
            chkSSL.Checked = true;
            chkSSL.CheckState = System.Windows.Forms.CheckState.Checked;
            chkSSL.Location = new System.Drawing.Point(63, 126);
            chkSSL.Name = "chkSSL";
            chkSSL.Size = new System.Drawing.Size(48, 17);
            chkSSL.TabIndex = 118;
            chkSSL.Text = "Evet";
            chkSSL.UseVisualStyleBackColor = true;
            // 
            // txtSMTP
            // 
            txtSMTP.Location = new System.Drawing.Point(63, 100);
            txtSMTP.Name = "txtSMTP";
            txtSMTP.Size = new System.Drawing.Size(172, 20);
            txtSMTP.TabIndex = 68;
            // 
            // label43
            // 
            label43.AutoSize = true;
            label43.Location = new System.Drawing.Point(7, 103);
            label43.Name = "label43";
            label43.Size = new System.Drawing.Size(43, 13);
            label43.TabIndex = 67;
            label43.Text = "SMTP: ";
            // 
            // txtEPostaSifre
            // 
            txtEPostaSifre.Location = new System.Drawing.Point(63, 75);
            txtEPostaSifre.Name = "txtEPostaSifre";
            txtEPostaSifre.PasswordChar = '*';
            txtEPostaSifre.Size = new System.Drawing.Size(172, 20);
            txtEPostaSifre.TabIndex = 66;
            // 
            // label42
            // 
            label42.AutoSize = true;
            label42.Location = new System.Drawing.Point(8, 78);
            label42.Name = "label42";
            label42.Size = new System.Drawing.Size(34, 13);
            label42.TabIndex = 65;
            label42.Text = "Şifre: ";
            // 
            // txtGorunenAd
            // 
            txtGorunenAd.Location = new System.Drawing.Point(63, 50);
            txtGorunenAd.Name = "txtGorunenAd";
            txtGorunenAd.Size = new System.Drawing.Size(172, 20);
            txtGorunenAd.TabIndex = 64;
            // 
            // label41
            // 
            label41.AutoSize = true;
            label41.Location = new System.Drawing.Point(7, 53);
            label41.Name = "label41";
            label41.Size = new System.Drawing.Size(31, 13);
            label41.TabIndex = 63;
            label41.Text = "İsim: ";
            // 
            // txtEPostaAdresi
            // 
            txtEPostaAdresi.Location = new System.Drawing.Point(63, 24);
            txtEPostaAdresi.Name = "txtEPostaAdresi";
            txtEPostaAdresi.Size = new System.Drawing.Size(172, 20);
            txtEPostaAdresi.TabIndex = 62;
            // 
            // label40
            // 
            label40.AutoSize = true;
            label40.Location = new System.Drawing.Point(7, 27);
            label40.Name = "label40";
            label40.Size = new System.Drawing.Size(50, 13);
            label40.TabIndex = 61;
            label40.Text = "E Posta: ";
            // 
            // btnEPostaKaydet
            // 
            btnEPostaKaydet.Location = new System.Drawing.Point(160, 161);
            btnEPostaKaydet.Name = "btnEPostaKaydet";
            btnEPostaKaydet.Size = new System.Drawing.Size(75, 23);
            btnEPostaKaydet.TabIndex = 60;
            btnEPostaKaydet.Text = "Kaydet";
            btnEPostaKaydet.Click += new System.EventHandler(btnEPostaKaydet_Click);
            // 
            // label39
            // 
            label39.AutoSize = true;
            label39.Location = new System.Drawing.Point(9, 214);
            label39.Name = "label39";
            label39.Size = new System.Drawing.Size(59, 13);
            label39.TabIndex = 117;
            label39.Text = "E Posta 2: ";
            // 
            // txtEPosta2
            // 
            txtEPosta2.Location = new System.Drawing.Point(99, 207);
            txtEPosta2.Name = "txtEPosta2";
            txtEPosta2.Size = new System.Drawing.Size(119, 20);
            txtEPosta2.TabIndex = 77;
            // 
            // txtABPostaKutusu
            // 
            txtABPostaKutusu.Location = new System.Drawing.Point(100, 376);
            txtABPostaKutusu.Name = "txtABPostaKutusu";
            txtABPostaKutusu.Size = new System.Drawing.Size(335, 20);
            txtABPostaKutusu.TabIndex = 115;
            txtABPostaKutusu.Text = "urn:mail:1234567802_4_pk@portal.gov.tr";
            // 
            // label24
            // 
            label24.AutoSize = true;
            label24.Location = new System.Drawing.Point(10, 378);
            label24.Name = "label24";
            label24.Size = new System.Drawing.Size(93, 13);
            label24.TabIndex = 114;
            label24.Text = "AB Posta Kutusu :";
            // 
            // groupControl4
            // 
            groupControl4.Controls.Add(btnEFaturaKadet);
            groupControl4.Controls.Add(label28);
            groupControl4.Controls.Add(cmbEFaturaKolonu);
            groupControl4.Location = new System.Drawing.Point(758, 27);
            groupControl4.Name = "groupControl4";
            groupControl4.Size = new System.Drawing.Size(240, 176);
            groupControl4.TabIndex = 111;
            groupControl4.Text = "Cari E Fatura Kolonu";
            // 
            // btnEFaturaKadet
            // 
            btnEFaturaKadet.Location = new System.Drawing.Point(155, 52);
            btnEFaturaKadet.Name = "btnEFaturaKadet";
            btnEFaturaKadet.Size = new System.Drawing.Size(75, 23);
            btnEFaturaKadet.TabIndex = 62;
            btnEFaturaKadet.Text = "Kaydet";
            btnEFaturaKadet.Click += new System.EventHandler(btnEFaturaKadet_Click);
            // 
            // label28
            // 
            label28.AutoSize = true;
            label28.Location = new System.Drawing.Point(5, 29);
            label28.Name = "label28";
            label28.Size = new System.Drawing.Size(37, 13);
            label28.TabIndex = 59;
            label28.Text = "Kolon:";
            // 
            // cmbEFaturaKolonu
            // 
            cmbEFaturaKolonu.FormattingEnabled = true;
            cmbEFaturaKolonu.Items.AddRange(new object[] { "EFATURA" });
            cmbEFaturaKolonu.Location = new System.Drawing.Point(48, 25);
            cmbEFaturaKolonu.Name = "cmbEFaturaKolonu";
            cmbEFaturaKolonu.Size = new System.Drawing.Size(182, 21);
            cmbEFaturaKolonu.TabIndex = 60;
            // 
            // groupControl3
            // 
            groupControl3.Controls.Add(txtEIrsaliyeNot);
            groupControl3.Controls.Add(label35);
            groupControl3.Controls.Add(txtEArsivNot);
            groupControl3.Controls.Add(label34);
            groupControl3.Controls.Add(txtEFaturaNot);
            groupControl3.Controls.Add(label33);
            groupControl3.Controls.Add(chkEIrsaliye);
            groupControl3.Controls.Add(chkEFatura);
            groupControl3.Controls.Add(label32);
            groupControl3.Controls.Add(btnGenelParametreParametreKaydet);
            groupControl3.Controls.Add(chkFaturaDoviz);
            groupControl3.Controls.Add(chkBelgeNumarasinaYazsin);
            groupControl3.Controls.Add(label26);
            groupControl3.Controls.Add(cmbSqlTipi);
            groupControl3.Controls.Add(txtTurkkepUserSifre);
            groupControl3.Controls.Add(label25);
            groupControl3.Controls.Add(label19);
            groupControl3.Controls.Add(txtGibSeriGelen);
            groupControl3.Controls.Add(txtKdv18);
            groupControl3.Controls.Add(label23);
            groupControl3.Controls.Add(label20);
            groupControl3.Controls.Add(txtKdv0);
            groupControl3.Controls.Add(txtKdv8);
            groupControl3.Controls.Add(label22);
            groupControl3.Controls.Add(label21);
            groupControl3.Controls.Add(txtKdv1);
            groupControl3.Location = new System.Drawing.Point(440, 27);
            groupControl3.Name = "groupControl3";
            groupControl3.Size = new System.Drawing.Size(301, 369);
            groupControl3.TabIndex = 110;
            groupControl3.Text = "Genel Tanımlar";
            // 
            // txtEIrsaliyeNot
            // 
            txtEIrsaliyeNot.Location = new System.Drawing.Point(8, 315);
            txtEIrsaliyeNot.Name = "txtEIrsaliyeNot";
            txtEIrsaliyeNot.Size = new System.Drawing.Size(288, 20);
            txtEIrsaliyeNot.TabIndex = 130;
            // 
            // label35
            // 
            label35.AutoSize = true;
            label35.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label35.Location = new System.Drawing.Point(6, 298);
            label35.Name = "label35";
            label35.Size = new System.Drawing.Size(91, 13);
            label35.TabIndex = 129;
            label35.Text = "E İrsaliye Dip Not:";
            // 
            // txtEArsivNot
            // 
            txtEArsivNot.Location = new System.Drawing.Point(8, 275);
            txtEArsivNot.Name = "txtEArsivNot";
            txtEArsivNot.Size = new System.Drawing.Size(288, 20);
            txtEArsivNot.TabIndex = 128;
            txtEArsivNot.Text = "Faturalarınızı https://view.edmbilisim.com.tr/fatura/EArchiveStatus adresinden sorgulayabilirsiniz.";
            // 
            // label34
            // 
            label34.AutoSize = true;
            label34.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label34.Location = new System.Drawing.Point(5, 254);
            label34.Name = "label34";
            label34.Size = new System.Drawing.Size(82, 13);
            label34.TabIndex = 127;
            label34.Text = "E Arşiv Dip Not:";
            // 
            // txtEFaturaNot
            // 
            txtEFaturaNot.Location = new System.Drawing.Point(8, 229);
            txtEFaturaNot.Name = "txtEFaturaNot";
            txtEFaturaNot.Size = new System.Drawing.Size(288, 20);
            txtEFaturaNot.TabIndex = 126;
            // 
            // label33
            // 
            label33.AutoSize = true;
            label33.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label33.Location = new System.Drawing.Point(5, 202);
            label33.Name = "label33";
            label33.Size = new System.Drawing.Size(89, 13);
            label33.TabIndex = 125;
            label33.Text = "E Fatura Dip Not:";
            // 
            // chkEIrsaliye
            // 
            chkEIrsaliye.AutoSize = true;
            chkEIrsaliye.Location = new System.Drawing.Point(7, 171);
            chkEIrsaliye.Name = "chkEIrsaliye";
            chkEIrsaliye.Size = new System.Drawing.Size(65, 17);
            chkEIrsaliye.TabIndex = 124;
            chkEIrsaliye.Text = "Eİrsaliye";
            chkEIrsaliye.UseVisualStyleBackColor = true;
            // 
            // chkEFatura
            // 
            chkEFatura.AutoSize = true;
            chkEFatura.Location = new System.Drawing.Point(7, 148);
            chkEFatura.Name = "chkEFatura";
            chkEFatura.Size = new System.Drawing.Size(105, 17);
            chkEFatura.TabIndex = 122;
            chkEFatura.Text = "EFatura + EArşiv";
            chkEFatura.UseVisualStyleBackColor = true;
            // 
            // label32
            // 
            label32.AutoSize = true;
            label32.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label32.Location = new System.Drawing.Point(5, 126);
            label32.Name = "label32";
            label32.Size = new System.Drawing.Size(209, 13);
            label32.TabIndex = 121;
            label32.Text = "Sistemin EFatura , EArsiv, EIRsaliye Tanımı";
            // 
            // btnGenelParametreParametreKaydet
            // 
            btnGenelParametreParametreKaydet.Location = new System.Drawing.Point(212, 341);
            btnGenelParametreParametreKaydet.Name = "btnGenelParametreParametreKaydet";
            btnGenelParametreParametreKaydet.Size = new System.Drawing.Size(84, 23);
            btnGenelParametreParametreKaydet.TabIndex = 120;
            btnGenelParametreParametreKaydet.Text = "Kaydet";
            btnGenelParametreParametreKaydet.Click += new System.EventHandler(btnGenelParametreKaydet_Click);
            // 
            // chkFaturaDoviz
            // 
            chkFaturaDoviz.AutoSize = true;
            chkFaturaDoviz.Checked = true;
            chkFaturaDoviz.CheckState = System.Windows.Forms.CheckState.Checked;
            chkFaturaDoviz.Location = new System.Drawing.Point(4, 345);
            chkFaturaDoviz.Name = "chkFaturaDoviz";
            chkFaturaDoviz.Size = new System.Drawing.Size(134, 17);
            chkFaturaDoviz.TabIndex = 117;
            chkFaturaDoviz.Text = "Tum Faturalar TL gitsin";
            chkFaturaDoviz.UseVisualStyleBackColor = true;
            chkFaturaDoviz.Visible = false;
            // 
            // chkBelgeNumarasinaYazsin
            // 
            chkBelgeNumarasinaYazsin.AutoSize = true;
            chkBelgeNumarasinaYazsin.Location = new System.Drawing.Point(91, 95);
            chkBelgeNumarasinaYazsin.Name = "chkBelgeNumarasinaYazsin";
            chkBelgeNumarasinaYazsin.Size = new System.Drawing.Size(205, 17);
            chkBelgeNumarasinaYazsin.TabIndex = 116;
            chkBelgeNumarasinaYazsin.Text = "Belge Numarasina GIB numarasını yaz";
            chkBelgeNumarasinaYazsin.UseVisualStyleBackColor = true;
            // 
            // label26
            // 
            label26.AutoSize = true;
            label26.Location = new System.Drawing.Point(90, 74);
            label26.Name = "label26";
            label26.Size = new System.Drawing.Size(59, 13);
            label26.TabIndex = 115;
            label26.Text = "Ms Sql Tipi";
            // 
            // cmbSqlTipi
            // 
            cmbSqlTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            cmbSqlTipi.FormattingEnabled = true;
            cmbSqlTipi.Items.AddRange(new object[] { "2000", "2005", "2008", "2012", "2014", "2016", "2019" });
            cmbSqlTipi.Location = new System.Drawing.Point(200, 68);
            cmbSqlTipi.Name = "cmbSqlTipi";
            cmbSqlTipi.Size = new System.Drawing.Size(84, 21);
            cmbSqlTipi.TabIndex = 114;
            // 
            // txtTurkkepUserSifre
            // 
            txtTurkkepUserSifre.Location = new System.Drawing.Point(200, 44);
            txtTurkkepUserSifre.Name = "txtTurkkepUserSifre";
            txtTurkkepUserSifre.Size = new System.Drawing.Size(84, 20);
            txtTurkkepUserSifre.TabIndex = 113;
            // 
            // label25
            // 
            label25.AutoSize = true;
            label25.Location = new System.Drawing.Point(90, 49);
            label25.Name = "label25";
            label25.Size = new System.Drawing.Size(65, 13);
            label25.TabIndex = 112;
            label25.Text = "Açılış Şifresi:";
            // 
            // label19
            // 
            label19.AutoSize = true;
            label19.Location = new System.Drawing.Point(92, 26);
            label19.Name = "label19";
            label19.Size = new System.Drawing.Size(81, 13);
            label19.TabIndex = 111;
            label19.Text = "Gib Seri Gelen: ";
            // 
            // txtGibSeriGelen
            // 
            txtGibSeriGelen.Location = new System.Drawing.Point(200, 23);
            txtGibSeriGelen.MaxLength = 3;
            txtGibSeriGelen.Name = "txtGibSeriGelen";
            txtGibSeriGelen.Size = new System.Drawing.Size(84, 20);
            txtGibSeriGelen.TabIndex = 110;
            txtGibSeriGelen.Text = "GIB";
            // 
            // txtKdv18
            // 
            txtKdv18.Location = new System.Drawing.Point(50, 93);
            txtKdv18.Name = "txtKdv18";
            txtKdv18.Size = new System.Drawing.Size(34, 20);
            txtKdv18.TabIndex = 109;
            txtKdv18.Text = "18";
            // 
            // label23
            // 
            label23.AutoSize = true;
            label23.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label23.Location = new System.Drawing.Point(4, 29);
            label23.Name = "label23";
            label23.Size = new System.Drawing.Size(35, 13);
            label23.TabIndex = 102;
            label23.Text = "Kdv 0";
            // 
            // label20
            // 
            label20.AutoSize = true;
            label20.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label20.Location = new System.Drawing.Point(4, 99);
            label20.Name = "label20";
            label20.Size = new System.Drawing.Size(41, 13);
            label20.TabIndex = 108;
            label20.Text = "Kdv 18";
            // 
            // txtKdv0
            // 
            txtKdv0.Location = new System.Drawing.Point(50, 27);
            txtKdv0.Name = "txtKdv0";
            txtKdv0.Size = new System.Drawing.Size(34, 20);
            txtKdv0.TabIndex = 103;
            txtKdv0.Text = "0";
            // 
            // txtKdv8
            // 
            txtKdv8.Location = new System.Drawing.Point(50, 71);
            txtKdv8.Name = "txtKdv8";
            txtKdv8.Size = new System.Drawing.Size(34, 20);
            txtKdv8.TabIndex = 107;
            txtKdv8.Text = "8";
            // 
            // label22
            // 
            label22.AutoSize = true;
            label22.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label22.Location = new System.Drawing.Point(4, 55);
            label22.Name = "label22";
            label22.Size = new System.Drawing.Size(35, 13);
            label22.TabIndex = 104;
            label22.Text = "Kdv 1";
            // 
            // label21
            // 
            label21.AutoSize = true;
            label21.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label21.Location = new System.Drawing.Point(4, 79);
            label21.Name = "label21";
            label21.Size = new System.Drawing.Size(35, 13);
            label21.TabIndex = 106;
            label21.Text = "Kdv 8";
            // 
            // txtKdv1
            // 
            txtKdv1.Location = new System.Drawing.Point(50, 49);
            txtKdv1.Name = "txtKdv1";
            txtKdv1.Size = new System.Drawing.Size(34, 20);
            txtKdv1.TabIndex = 105;
            txtKdv1.Text = "1";
            // 
            // btnKaydet
            // 
            btnKaydet.Location = new System.Drawing.Point(441, 424);
            btnKaydet.Name = "btnKaydet";
            btnKaydet.Size = new System.Drawing.Size(75, 23);
            btnKaydet.TabIndex = 101;
            btnKaydet.Text = "Kaydet";
            btnKaydet.Click += new System.EventHandler(btnKaydet_Click);
            // 
            // label18
            // 
            label18.AutoSize = true;
            label18.Location = new System.Drawing.Point(9, 285);
            label18.Name = "label18";
            label18.Size = new System.Drawing.Size(79, 13);
            label18.TabIndex = 100;
            label18.Text = "Fat. Servis Url: ";
            label18.Visible = false;
            // 
            // txtPortalWebServisUrlEfatura
            // 
            txtPortalWebServisUrlEfatura.Location = new System.Drawing.Point(99, 281);
            txtPortalWebServisUrlEfatura.Name = "txtPortalWebServisUrlEfatura";
            txtPortalWebServisUrlEfatura.Size = new System.Drawing.Size(336, 20);
            txtPortalWebServisUrlEfatura.TabIndex = 99;
            txtPortalWebServisUrlEfatura.Text = "https://";
            // 
            // label38
            // 
            label38.AutoSize = true;
            label38.Location = new System.Drawing.Point(11, 430);
            label38.Name = "label38";
            label38.Size = new System.Drawing.Size(77, 13);
            label38.TabIndex = 98;
            label38.Text = "Logo Dosyası: ";
            // 
            // txtLogoDosyasi
            // 
            txtLogoDosyasi.Location = new System.Drawing.Point(99, 427);
            txtLogoDosyasi.Name = "txtLogoDosyasi";
            txtLogoDosyasi.Size = new System.Drawing.Size(136, 20);
            txtLogoDosyasi.TabIndex = 97;
            // 
            // label37
            // 
            label37.AutoSize = true;
            label37.Location = new System.Drawing.Point(238, 405);
            label37.Name = "label37";
            label37.Size = new System.Drawing.Size(60, 13);
            label37.TabIndex = 96;
            label37.Text = "Mersis No: ";
            // 
            // txtMersisNo
            // 
            txtMersisNo.Location = new System.Drawing.Point(299, 402);
            txtMersisNo.Name = "txtMersisNo";
            txtMersisNo.Size = new System.Drawing.Size(136, 20);
            txtMersisNo.TabIndex = 95;
            // 
            // label36
            // 
            label36.AutoSize = true;
            label36.Location = new System.Drawing.Point(9, 405);
            label36.Name = "label36";
            label36.Size = new System.Drawing.Size(83, 13);
            label36.TabIndex = 94;
            label36.Text = "Ticaret Sicl No: ";
            // 
            // txtTicaretSicil
            // 
            txtTicaretSicil.Location = new System.Drawing.Point(100, 402);
            txtTicaretSicil.Name = "txtTicaretSicil";
            txtTicaretSicil.Size = new System.Drawing.Size(136, 20);
            txtTicaretSicil.TabIndex = 93;
            // 
            // txtGBPostaKutusu
            // 
            txtGBPostaKutusu.Location = new System.Drawing.Point(100, 351);
            txtGBPostaKutusu.Name = "txtGBPostaKutusu";
            txtGBPostaKutusu.Size = new System.Drawing.Size(335, 20);
            txtGBPostaKutusu.TabIndex = 92;
            txtGBPostaKutusu.Text = "urn:mail:1234567802_4_pk@portal.gov.tr";
            // 
            // label29
            // 
            label29.AutoSize = true;
            label29.Location = new System.Drawing.Point(10, 353);
            label29.Name = "label29";
            label29.Size = new System.Drawing.Size(94, 13);
            label29.TabIndex = 91;
            label29.Text = "GB Posta Kutusu :";
            // 
            // label9
            // 
            label9.AutoSize = true;
            label9.Location = new System.Drawing.Point(10, 331);
            label9.Name = "label9";
            label9.Size = new System.Drawing.Size(78, 13);
            label9.TabIndex = 86;
            label9.Text = "EF Seri Giden: ";
            // 
            // txtGibSeriGiden
            // 
            txtGibSeriGiden.Location = new System.Drawing.Point(100, 328);
            txtGibSeriGiden.MaxLength = 3;
            txtGibSeriGiden.Name = "txtGibSeriGiden";
            txtGibSeriGiden.Size = new System.Drawing.Size(37, 20);
            txtGibSeriGiden.TabIndex = 84;
            txtGibSeriGiden.Text = "GIB";
            // 
            // label17
            // 
            label17.AutoSize = true;
            label17.Location = new System.Drawing.Point(222, 262);
            label17.Name = "label17";
            label17.Size = new System.Drawing.Size(64, 13);
            label17.TabIndex = 87;
            label17.Text = "Portal Şifre: ";
            // 
            // txtPortalSifre
            // 
            txtPortalSifre.Location = new System.Drawing.Point(312, 255);
            txtPortalSifre.Name = "txtPortalSifre";
            txtPortalSifre.Size = new System.Drawing.Size(122, 20);
            txtPortalSifre.TabIndex = 85;
            // 
            // label16
            // 
            label16.AutoSize = true;
            label16.Location = new System.Drawing.Point(9, 260);
            label16.Name = "label16";
            label16.Size = new System.Drawing.Size(65, 13);
            label16.TabIndex = 83;
            label16.Text = "Portal User: ";
            // 
            // txtPortalUser
            // 
            txtPortalUser.Location = new System.Drawing.Point(99, 257);
            txtPortalUser.Name = "txtPortalUser";
            txtPortalUser.Size = new System.Drawing.Size(119, 20);
            txtPortalUser.TabIndex = 82;
            // 
            // label15
            // 
            label15.AutoSize = true;
            label15.Location = new System.Drawing.Point(222, 236);
            label15.Name = "label15";
            label15.Size = new System.Drawing.Size(35, 13);
            label15.TabIndex = 81;
            label15.Text = "Ülke: ";
            // 
            // txtUlke
            // 
            txtUlke.Location = new System.Drawing.Point(312, 229);
            txtUlke.Name = "txtUlke";
            txtUlke.Size = new System.Drawing.Size(122, 20);
            txtUlke.TabIndex = 80;
            txtUlke.Text = "Türkiye";
            // 
            // label14
            // 
            label14.AutoSize = true;
            label14.Location = new System.Drawing.Point(9, 236);
            label14.Name = "label14";
            label14.Size = new System.Drawing.Size(68, 13);
            label14.TabIndex = 79;
            label14.Text = "Posta Kodu: ";
            // 
            // txtPostaKodu
            // 
            txtPostaKodu.Location = new System.Drawing.Point(99, 231);
            txtPostaKodu.Name = "txtPostaKodu";
            txtPostaKodu.Size = new System.Drawing.Size(119, 20);
            txtPostaKodu.TabIndex = 78;
            // 
            // label13
            // 
            label13.AutoSize = true;
            label13.Location = new System.Drawing.Point(222, 188);
            label13.Name = "label13";
            label13.Size = new System.Drawing.Size(68, 13);
            label13.TabIndex = 77;
            label13.Text = "Web Adresi: ";
            // 
            // txtWebAdresi
            // 
            txtWebAdresi.Location = new System.Drawing.Point(312, 181);
            txtWebAdresi.Name = "txtWebAdresi";
            txtWebAdresi.Size = new System.Drawing.Size(122, 20);
            txtWebAdresi.TabIndex = 76;
            // 
            // label12
            // 
            label12.AutoSize = true;
            label12.Location = new System.Drawing.Point(9, 190);
            label12.Name = "label12";
            label12.Size = new System.Drawing.Size(50, 13);
            label12.TabIndex = 75;
            label12.Text = "E Posta: ";
            // 
            // txtEposta
            // 
            txtEposta.Location = new System.Drawing.Point(99, 183);
            txtEposta.Name = "txtEposta";
            txtEposta.Size = new System.Drawing.Size(119, 20);
            txtEposta.TabIndex = 74;
            // 
            // label11
            // 
            label11.AutoSize = true;
            label11.Location = new System.Drawing.Point(222, 164);
            label11.Name = "label11";
            label11.Size = new System.Drawing.Size(36, 13);
            label11.TabIndex = 73;
            label11.Text = "Faks: ";
            // 
            // txtFaks
            // 
            txtFaks.Location = new System.Drawing.Point(312, 157);
            txtFaks.Name = "txtFaks";
            txtFaks.Size = new System.Drawing.Size(122, 20);
            txtFaks.TabIndex = 72;
            // 
            // label10
            // 
            label10.AutoSize = true;
            label10.Location = new System.Drawing.Point(9, 160);
            label10.Name = "label10";
            label10.Size = new System.Drawing.Size(49, 13);
            label10.TabIndex = 71;
            label10.Text = "Telefon: ";
            // 
            // txtTelefon
            // 
            txtTelefon.Location = new System.Drawing.Point(99, 157);
            txtTelefon.Name = "txtTelefon";
            txtTelefon.Size = new System.Drawing.Size(119, 20);
            txtTelefon.TabIndex = 70;
            // 
            // txtVergiNumarasi
            // 
            txtVergiNumarasi.Location = new System.Drawing.Point(312, 131);
            txtVergiNumarasi.Name = "txtVergiNumarasi";
            txtVergiNumarasi.Size = new System.Drawing.Size(122, 20);
            txtVergiNumarasi.TabIndex = 69;
            // 
            // label8
            // 
            label8.AutoSize = true;
            label8.Location = new System.Drawing.Point(222, 134);
            label8.Name = "label8";
            label8.Size = new System.Drawing.Size(84, 13);
            label8.TabIndex = 68;
            label8.Text = "Vergi Numarasi: ";
            // 
            // txtVergiDairesi
            // 
            txtVergiDairesi.Location = new System.Drawing.Point(99, 131);
            txtVergiDairesi.Name = "txtVergiDairesi";
            txtVergiDairesi.Size = new System.Drawing.Size(119, 20);
            txtVergiDairesi.TabIndex = 67;
            // 
            // label7
            // 
            label7.AutoSize = true;
            label7.Location = new System.Drawing.Point(9, 134);
            label7.Name = "label7";
            label7.Size = new System.Drawing.Size(72, 13);
            label7.TabIndex = 66;
            label7.Text = "Vergi Dairesi: ";
            // 
            // txtIl
            // 
            txtIl.Location = new System.Drawing.Point(312, 105);
            txtIl.Name = "txtIl";
            txtIl.Size = new System.Drawing.Size(122, 20);
            txtIl.TabIndex = 65;
            // 
            // label6
            // 
            label6.AutoSize = true;
            label6.Location = new System.Drawing.Point(222, 110);
            label6.Name = "label6";
            label6.Size = new System.Drawing.Size(18, 13);
            label6.TabIndex = 64;
            label6.Text = "İl: ";
            // 
            // txtIlce
            // 
            txtIlce.Location = new System.Drawing.Point(99, 105);
            txtIlce.Name = "txtIlce";
            txtIlce.Size = new System.Drawing.Size(119, 20);
            txtIlce.TabIndex = 63;
            // 
            // label5
            // 
            label5.AutoSize = true;
            label5.Location = new System.Drawing.Point(9, 108);
            label5.Name = "label5";
            label5.Size = new System.Drawing.Size(30, 13);
            label5.TabIndex = 62;
            label5.Text = "İlçe: ";
            // 
            // txtKapiNo
            // 
            txtKapiNo.Location = new System.Drawing.Point(312, 79);
            txtKapiNo.Name = "txtKapiNo";
            txtKapiNo.Size = new System.Drawing.Size(122, 20);
            txtKapiNo.TabIndex = 61;
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Location = new System.Drawing.Point(222, 82);
            label4.Name = "label4";
            label4.Size = new System.Drawing.Size(51, 13);
            label4.TabIndex = 60;
            label4.Text = "Kapı No: ";
            // 
            // txtBinaAdi
            // 
            txtBinaAdi.Location = new System.Drawing.Point(99, 79);
            txtBinaAdi.Name = "txtBinaAdi";
            txtBinaAdi.Size = new System.Drawing.Size(119, 20);
            txtBinaAdi.TabIndex = 59;
            // 
            // label3
            // 
            label3.AutoSize = true;
            label3.Location = new System.Drawing.Point(9, 82);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(52, 13);
            label3.TabIndex = 58;
            label3.Text = "Bina Adı: ";
            // 
            // txtSokak
            // 
            txtSokak.Location = new System.Drawing.Point(99, 53);
            txtSokak.Name = "txtSokak";
            txtSokak.Size = new System.Drawing.Size(335, 20);
            txtSokak.TabIndex = 57;
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new System.Drawing.Point(9, 56);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(44, 13);
            label2.TabIndex = 56;
            label2.Text = "Sokak :";
            // 
            // txtFirmaAdi
            // 
            txtFirmaAdi.Location = new System.Drawing.Point(99, 27);
            txtFirmaAdi.Name = "txtFirmaAdi";
            txtFirmaAdi.Size = new System.Drawing.Size(335, 20);
            txtFirmaAdi.TabIndex = 55;
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new System.Drawing.Point(9, 30);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(56, 13);
            label1.TabIndex = 54;
            label1.Text = "Firma Adı: ";
            // 
            // label44
            // 
            label44.AutoSize = true;
            label44.Location = new System.Drawing.Point(238, 430);
            label44.Name = "label44";
            label44.Size = new System.Drawing.Size(67, 13);
            label44.TabIndex = 124;
            label44.Text = "İmza Resim: ";
            // 
            // groupControl1
            // 
            groupControl1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            groupControl1.Controls.Add(chkİlkKurulum);
            groupControl1.Controls.Add(btnBirimSetleriGuncelleme);
            groupControl1.Controls.Add(labelControl2);
            groupControl1.Controls.Add(btnSistemGuncelle);
            groupControl1.Controls.Add(labelControl1);
            groupControl1.Location = new System.Drawing.Point(0, 3);
            groupControl1.Name = "groupControl1";
            groupControl1.Size = new System.Drawing.Size(1003, 68);
            groupControl1.TabIndex = 0;
            groupControl1.Text = "Kurulumlar";
            // 
            // chkİlkKurulum
            // 
            chkİlkKurulum.Location = new System.Drawing.Point(211, 27);
            chkİlkKurulum.Name = "chkİlkKurulum";
            chkİlkKurulum.Properties.Caption = "İlk Kurulum";
            chkİlkKurulum.Size = new System.Drawing.Size(75, 19);
            chkİlkKurulum.TabIndex = 4;
            // 
            // btnBirimSetleriGuncelleme
            // 
            btnBirimSetleriGuncelleme.Location = new System.Drawing.Point(573, 26);
            btnBirimSetleriGuncelleme.Name = "btnBirimSetleriGuncelleme";
            btnBirimSetleriGuncelleme.Size = new System.Drawing.Size(142, 23);
            btnBirimSetleriGuncelleme.TabIndex = 3;
            btnBirimSetleriGuncelleme.Text = "Birim Setlerini Eşleştir";
            btnBirimSetleriGuncelleme.Click += new System.EventHandler(btnBirimSetleriGuncelleme_Click);
            // 
            // labelControl2
            // 
            labelControl2.Location = new System.Drawing.Point(464, 30);
            labelControl2.Name = "labelControl2";
            labelControl2.Size = new System.Drawing.Size(99, 13);
            labelControl2.TabIndex = 2;
            labelControl2.Text = "Birim Setlerini Eşleme";
            // 
            // btnSistemGuncelle
            // 
            btnSistemGuncelle.Location = new System.Drawing.Point(292, 25);
            btnSistemGuncelle.Name = "btnSistemGuncelle";
            btnSistemGuncelle.Size = new System.Drawing.Size(142, 23);
            btnSistemGuncelle.TabIndex = 1;
            btnSistemGuncelle.Text = "Sistemi Güncelle";
            btnSistemGuncelle.Click += new System.EventHandler(btnSistemGuncelle_Click);
            // 
            // labelControl1
            // 
            labelControl1.Location = new System.Drawing.Point(8, 30);
            labelControl1.Name = "labelControl1";
            labelControl1.Size = new System.Drawing.Size(191, 13);
            labelControl1.TabIndex = 0;
            labelControl1.Text = "Sistem Kurulum ve Güncellemelerini Yap:";
            // 
            // sistemTanimlamalari
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            Controls.Add(xtraTabControl1);
            Name = "sistemTanimlamalari";
            Size = new System.Drawing.Size(1009, 575);
            Load += new System.EventHandler(sistemTanimlamalari_Load);
            KeyDown += new System.Windows.Forms.KeyEventHandler(sistemTanimlamalari_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(xtraTabControl1)).EndInit();
            xtraTabControl1.ResumeLayout(false);
            xtraTabPage1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(groupControl2)).EndInit();
            groupControl2.ResumeLayout(false);
            groupControl2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl5)).EndInit();
            groupControl5.ResumeLayout(false);
            groupControl5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl4)).EndInit();
            groupControl4.ResumeLayout(false);
            groupControl4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl3)).EndInit();
            groupControl3.ResumeLayout(false);
            groupControl3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(groupControl1)).EndInit();
            groupControl1.ResumeLayout(false);
            groupControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(chkİlkKurulum.Properties)).EndInit();
            ResumeLayout(false);
        }
    }
}
