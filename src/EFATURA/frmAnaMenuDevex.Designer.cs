namespace EFatura
{
    partial class frmAnaMenuDevex
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmAnaMenuDevex));
            this.navOnaylananlar = new DevExpress.XtraNavBar.NavBarItem();
            this.navReddedilenler = new DevExpress.XtraNavBar.NavBarItem();
            this.navBarSolMenu = new DevExpress.XtraNavBar.NavBarControl();
            this.navBarGonderilecekEFaturalar = new DevExpress.XtraNavBar.NavBarGroup();
            this.navGonderilecekEfaturalar = new DevExpress.XtraNavBar.NavBarItem();
            this.navGonderilecekEArsivFaturalar = new DevExpress.XtraNavBar.NavBarGroup();
            this.navGonderilecekEArsivlFaturalari = new DevExpress.XtraNavBar.NavBarItem();
            this.navGonderilecekEIrsaliyeler = new DevExpress.XtraNavBar.NavBarGroup();
            this.navGonderilecekERısaliyeler = new DevExpress.XtraNavBar.NavBarItem();
            this.navGelenEFaturalar = new DevExpress.XtraNavBar.NavBarGroup();
            this.navOnayBekleyenlerEfaturaGelenler = new DevExpress.XtraNavBar.NavBarItem();
            this.navOnaylananlarEfaturaGelenler = new DevExpress.XtraNavBar.NavBarItem();
            this.navReddedilenlerEfaturaGelenler = new DevExpress.XtraNavBar.NavBarItem();
            this.navGidenEFaturalar = new DevExpress.XtraNavBar.NavBarGroup();
            this.navBarGonderilmisler = new DevExpress.XtraNavBar.NavBarItem();
            this.navOnaylananlarEfaturaGidenler = new DevExpress.XtraNavBar.NavBarItem();
            this.navOnayBekleyenlerEfaturaGidenler = new DevExpress.XtraNavBar.NavBarItem();
            this.navReddedilenEfaturaGidenler = new DevExpress.XtraNavBar.NavBarItem();
            this.navGelenEIrsaliyeler = new DevExpress.XtraNavBar.NavBarGroup();
            this.navBarOnaydaBekleyenEIrsaliyeler = new DevExpress.XtraNavBar.NavBarItem();
            this.navBarOnayladigimizIrsaliyeler = new DevExpress.XtraNavBar.NavBarItem();
            this.navBarReddetigimizIrsaliyeler = new DevExpress.XtraNavBar.NavBarItem();
            this.navGidenEIrsaliyeler = new DevExpress.XtraNavBar.NavBarGroup();
            this.navBarGonderilmisIrsaliyeler = new DevExpress.XtraNavBar.NavBarItem();
            this.navBarOnaylananIrsaliyelerimiz = new DevExpress.XtraNavBar.NavBarItem();
            this.navBarOnayBekleyenIrsaliyeler = new DevExpress.XtraNavBar.NavBarItem();
            this.navBarReddedilenIrsaliyelerimiz = new DevExpress.XtraNavBar.NavBarItem();
            this.navArsiv = new DevExpress.XtraNavBar.NavBarGroup();
            this.navGelenFaturaArsivlenen = new DevExpress.XtraNavBar.NavBarItem();
            this.navGidenFaturaArsivlenen = new DevExpress.XtraNavBar.NavBarItem();
            this.navEIrsaliyeArşiv = new DevExpress.XtraNavBar.NavBarGroup();
            this.navBarGelenIrsaliyeArsivlenen = new DevExpress.XtraNavBar.NavBarItem();
            this.navBarGidenIrsaliyeArsivlenen = new DevExpress.XtraNavBar.NavBarItem();
            this.navMukellefler = new DevExpress.XtraNavBar.NavBarGroup();
            this.navMusteriler = new DevExpress.XtraNavBar.NavBarItem();
            this.navGIBMusteriSorgula = new DevExpress.XtraNavBar.NavBarItem();
            this.navAraclar = new DevExpress.XtraNavBar.NavBarGroup();
            this.navBarDosyaAlVer = new DevExpress.XtraNavBar.NavBarItem();
            this.navManuel = new DevExpress.XtraNavBar.NavBarItem();
            this.navKullanicilar = new DevExpress.XtraNavBar.NavBarItem();
            this.navSistemTanimlamalari = new DevExpress.XtraNavBar.NavBarItem();
            this.navHataliIslemler = new DevExpress.XtraNavBar.NavBarItem();
            this.navMusteriEslestir = new DevExpress.XtraNavBar.NavBarItem();
            this.ribbonPage1 = new DevExpress.XtraBars.Ribbon.RibbonPage();
            this.ribbonStatusBar = new DevExpress.XtraBars.Ribbon.RibbonStatusBar();
            this.ribbon = new DevExpress.XtraBars.Ribbon.RibbonControl();
            this.btnRefresh = new DevExpress.XtraBars.BarButtonItem();
            this.barEditItemYukluTemalar = new DevExpress.XtraBars.BarEditItem();
            this.repositoryItemComboBox5 = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.btnKapat = new DevExpress.XtraBars.BarButtonItem();
            this.btnYardim = new DevExpress.XtraBars.BarButtonItem();
            this.btnHakkinda = new DevExpress.XtraBars.BarButtonItem();
            this.btnOnayla = new DevExpress.XtraBars.BarButtonItem();
            this.btnReddet = new DevExpress.XtraBars.BarButtonItem();
            this.btnArsivle = new DevExpress.XtraBars.BarButtonItem();
            this.btnIlkKayit = new DevExpress.XtraBars.BarButtonItem();
            this.btnOnceki = new DevExpress.XtraBars.BarButtonItem();
            this.btnSonraki = new DevExpress.XtraBars.BarButtonItem();
            this.btnSon = new DevExpress.XtraBars.BarButtonItem();
            this.btnYazdir = new DevExpress.XtraBars.BarButtonItem();
            this.ribbonPage2 = new DevExpress.XtraBars.Ribbon.RibbonPage();
            this.ribbonPageGroupRefresh = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.ribbonPageGroupKabulIslemleri = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.ribbonPageGroupKayitIslemleri = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.ribbonPageGroupTema = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.ribbonPageGroupIslemler = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.repositoryItemComboBox1 = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.repositoryItemComboBox2 = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.repositoryItemComboBox3 = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.repositoryItemButtonEdit1 = new DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit();
            this.repositoryItemComboBox4 = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.repositoryItemImageEdit1 = new DevExpress.XtraEditors.Repository.RepositoryItemImageEdit();
            this.uygulanacakTema = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            this.barButtonItem4 = new DevExpress.XtraBars.BarButtonItem();
            this.panelMain = new DevExpress.XtraEditors.PanelControl();
            ((System.ComponentModel.ISupportInitialize)(this.navBarSolMenu)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ribbon)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemButtonEdit1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemImageEdit1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.panelMain)).BeginInit();
            this.SuspendLayout();
            // 
            // navOnaylananlar
            // 
            this.navOnaylananlar.Caption = "Onaylananlar";
            this.navOnaylananlar.Name = "navOnaylananlar";
            // 
            // navReddedilenler
            // 
            this.navReddedilenler.Caption = "Reddedilenler";
            this.navReddedilenler.Name = "navReddedilenler";
            // 
            // navBarSolMenu
            // 
            this.navBarSolMenu.ActiveGroup = this.navBarGonderilecekEFaturalar;
            this.navBarSolMenu.Dock = System.Windows.Forms.DockStyle.Left;
            this.navBarSolMenu.Groups.AddRange(new DevExpress.XtraNavBar.NavBarGroup[] {
            this.navBarGonderilecekEFaturalar,
            this.navGonderilecekEArsivFaturalar,
            this.navGonderilecekEIrsaliyeler,
            this.navGelenEFaturalar,
            this.navGidenEFaturalar,
            this.navGelenEIrsaliyeler,
            this.navGidenEIrsaliyeler,
            this.navArsiv,
            this.navEIrsaliyeArşiv,
            this.navMukellefler,
            this.navAraclar});
            this.navBarSolMenu.Items.AddRange(new DevExpress.XtraNavBar.NavBarItem[] {
            this.navOnayBekleyenlerEfaturaGelenler,
            this.navOnaylananlarEfaturaGelenler,
            this.navReddedilenlerEfaturaGelenler,
            this.navGonderilecekEfaturalar,
            this.navOnayBekleyenlerEfaturaGidenler,
            this.navOnaylananlarEfaturaGidenler,
            this.navReddedilenEfaturaGidenler,
            this.navHataliIslemler,
            this.navGelenFaturaArsivlenen,
            this.navGidenFaturaArsivlenen,
            this.navGIBMusteriSorgula,
            this.navMusteriEslestir,
            this.navSistemTanimlamalari,
            this.navMusteriler,
            this.navKullanicilar,
            this.navBarGonderilmisler,
            this.navManuel,
            this.navBarDosyaAlVer,
            this.navGonderilecekEArsivlFaturalari,
            this.navGonderilecekERısaliyeler,
            this.navBarOnaydaBekleyenEIrsaliyeler,
            this.navBarOnayladigimizIrsaliyeler,
            this.navBarReddetigimizIrsaliyeler,
            this.navBarGonderilmisIrsaliyeler,
            this.navBarOnaylananIrsaliyelerimiz,
            this.navBarOnayBekleyenIrsaliyeler,
            this.navBarReddedilenIrsaliyelerimiz,
            this.navBarGelenIrsaliyeArsivlenen,
            this.navBarGidenIrsaliyeArsivlenen});
            this.navBarSolMenu.Location = new System.Drawing.Point(0, 144);
            this.navBarSolMenu.Name = "navBarSolMenu";
            this.navBarSolMenu.OptionsNavPane.ExpandedWidth = 265;
            this.navBarSolMenu.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane;
            this.navBarSolMenu.Size = new System.Drawing.Size(265, 329);
            this.navBarSolMenu.TabIndex = 5;
            this.navBarSolMenu.Text = "Menü";
            this.navBarSolMenu.View = new DevExpress.XtraNavBar.ViewInfo.StandardSkinNavigationPaneViewInfoRegistrator("Office 2007 Green");
            // 
            // navBarGonderilecekEFaturalar
            // 
            this.navBarGonderilecekEFaturalar.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navBarGonderilecekEFaturalar.Appearance.Options.UseFont = true;
            this.navBarGonderilecekEFaturalar.Caption = "Gönderilecek E Faturalar";
            this.navBarGonderilecekEFaturalar.Expanded = true;
            this.navBarGonderilecekEFaturalar.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navGonderilecekEfaturalar)});
            this.navBarGonderilecekEFaturalar.Name = "navBarGonderilecekEFaturalar";
            // 
            // navGonderilecekEfaturalar
            // 
            this.navGonderilecekEfaturalar.Caption = "Gönderilecek Faturalarımız";
            this.navGonderilecekEfaturalar.Name = "navGonderilecekEfaturalar";
            this.navGonderilecekEfaturalar.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navGonderileceklerGidenler_LinkClicked);
            // 
            // navGonderilecekEArsivFaturalar
            // 
            this.navGonderilecekEArsivFaturalar.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navGonderilecekEArsivFaturalar.Appearance.Options.UseFont = true;
            this.navGonderilecekEArsivFaturalar.Caption = "Gönderilecek E-Arşiv Faturalar";
            this.navGonderilecekEArsivFaturalar.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navGonderilecekEArsivlFaturalari)});
            this.navGonderilecekEArsivFaturalar.Name = "navGonderilecekEArsivFaturalar";
            // 
            // navGonderilecekEArsivlFaturalari
            // 
            this.navGonderilecekEArsivlFaturalari.Caption = "Gönderilecek E-Arşiv Faturaları";
            this.navGonderilecekEArsivlFaturalari.Name = "navGonderilecekEArsivlFaturalari";
            this.navGonderilecekEArsivlFaturalari.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navGonderilecekEArsivlFaturalari_LinkClicked);
            // 
            // navGonderilecekEIrsaliyeler
            // 
            this.navGonderilecekEIrsaliyeler.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navGonderilecekEIrsaliyeler.Appearance.Options.UseFont = true;
            this.navGonderilecekEIrsaliyeler.Caption = "Gönderilecek E-İrsaliyeler";
            this.navGonderilecekEIrsaliyeler.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navGonderilecekERısaliyeler)});
            this.navGonderilecekEIrsaliyeler.Name = "navGonderilecekEIrsaliyeler";
            // 
            // navGonderilecekERısaliyeler
            // 
            this.navGonderilecekERısaliyeler.Caption = "Gönderilecek E-İrsaliyeler";
            this.navGonderilecekERısaliyeler.Name = "navGonderilecekERısaliyeler";
            this.navGonderilecekERısaliyeler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navGonderilecekERısaliyeler_LinkClicked);
            // 
            // navGelenEFaturalar
            // 
            this.navGelenEFaturalar.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navGelenEFaturalar.Appearance.Options.UseFont = true;
            this.navGelenEFaturalar.Caption = "Gelen E-Faturalar";
            this.navGelenEFaturalar.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navOnayBekleyenlerEfaturaGelenler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navOnaylananlarEfaturaGelenler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navReddedilenlerEfaturaGelenler)});
            this.navGelenEFaturalar.Name = "navGelenEFaturalar";
            // 
            // navOnayBekleyenlerEfaturaGelenler
            // 
            this.navOnayBekleyenlerEfaturaGelenler.Caption = "Onayda Beklettiklerimiz";
            this.navOnayBekleyenlerEfaturaGelenler.Name = "navOnayBekleyenlerEfaturaGelenler";
            this.navOnayBekleyenlerEfaturaGelenler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navOnayBekleyenlerGelenler_LinkClicked);
            // 
            // navOnaylananlarEfaturaGelenler
            // 
            this.navOnaylananlarEfaturaGelenler.Caption = "Onayladıklarımız";
            this.navOnaylananlarEfaturaGelenler.Name = "navOnaylananlarEfaturaGelenler";
            this.navOnaylananlarEfaturaGelenler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navOnaylananlarGelenler_LinkClicked);
            // 
            // navReddedilenlerEfaturaGelenler
            // 
            this.navReddedilenlerEfaturaGelenler.Caption = "Reddetiklerimiz";
            this.navReddedilenlerEfaturaGelenler.Name = "navReddedilenlerEfaturaGelenler";
            this.navReddedilenlerEfaturaGelenler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navReddedilenlerGelenler_LinkClicked);
            // 
            // navGidenEFaturalar
            // 
            this.navGidenEFaturalar.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navGidenEFaturalar.Appearance.Options.UseFont = true;
            this.navGidenEFaturalar.Caption = "Giden  E-Faturalar";
            this.navGidenEFaturalar.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarGonderilmisler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navOnaylananlarEfaturaGidenler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navOnayBekleyenlerEfaturaGidenler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navReddedilenEfaturaGidenler)});
            this.navGidenEFaturalar.Name = "navGidenEFaturalar";
            // 
            // navBarGonderilmisler
            // 
            this.navBarGonderilmisler.Caption = "Gönderilmiş Faturalarımız";
            this.navBarGonderilmisler.Name = "navBarGonderilmisler";
            this.navBarGonderilmisler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarGonderilmisler_LinkClicked);
            // 
            // navOnaylananlarEfaturaGidenler
            // 
            this.navOnaylananlarEfaturaGidenler.Caption = "Onaylanan Faturalarımız";
            this.navOnaylananlarEfaturaGidenler.Name = "navOnaylananlarEfaturaGidenler";
            this.navOnaylananlarEfaturaGidenler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navOnaylananlarGidenler_LinkClicked);
            // 
            // navOnayBekleyenlerEfaturaGidenler
            // 
            this.navOnayBekleyenlerEfaturaGidenler.Caption = "Onay Bekleyen Faturalarımız";
            this.navOnayBekleyenlerEfaturaGidenler.Name = "navOnayBekleyenlerEfaturaGidenler";
            this.navOnayBekleyenlerEfaturaGidenler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navOnayBekleyenlerGidenler_LinkClicked);
            // 
            // navReddedilenEfaturaGidenler
            // 
            this.navReddedilenEfaturaGidenler.Caption = "Reddedilen Faturalarımız";
            this.navReddedilenEfaturaGidenler.Name = "navReddedilenEfaturaGidenler";
            this.navReddedilenEfaturaGidenler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navReddedilenGidenler_LinkClicked);
            // 
            // navGelenEIrsaliyeler
            // 
            this.navGelenEIrsaliyeler.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navGelenEIrsaliyeler.Appearance.Options.UseFont = true;
            this.navGelenEIrsaliyeler.Caption = "Gelen E-İrsaliyeler";
            this.navGelenEIrsaliyeler.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarOnaydaBekleyenEIrsaliyeler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarOnayladigimizIrsaliyeler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarReddetigimizIrsaliyeler)});
            this.navGelenEIrsaliyeler.Name = "navGelenEIrsaliyeler";
            // 
            // navBarOnaydaBekleyenEIrsaliyeler
            // 
            this.navBarOnaydaBekleyenEIrsaliyeler.Caption = "Onayda Beklettiklerimiz";
            this.navBarOnaydaBekleyenEIrsaliyeler.Name = "navBarOnaydaBekleyenEIrsaliyeler";
            this.navBarOnaydaBekleyenEIrsaliyeler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarOnaydaBekleyenEIrsaliyeler_LinkClicked);
            // 
            // navBarOnayladigimizIrsaliyeler
            // 
            this.navBarOnayladigimizIrsaliyeler.Caption = "Onayladıklarımız";
            this.navBarOnayladigimizIrsaliyeler.Name = "navBarOnayladigimizIrsaliyeler";
            this.navBarOnayladigimizIrsaliyeler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarOnayladigimizIrsaliyeler_LinkClicked);
            // 
            // navBarReddetigimizIrsaliyeler
            // 
            this.navBarReddetigimizIrsaliyeler.Caption = "Reddettiklerimiz";
            this.navBarReddetigimizIrsaliyeler.Name = "navBarReddetigimizIrsaliyeler";
            this.navBarReddetigimizIrsaliyeler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarReddetigimizIrsaliyeler_LinkClicked);
            // 
            // navGidenEIrsaliyeler
            // 
            this.navGidenEIrsaliyeler.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navGidenEIrsaliyeler.Appearance.Options.UseFont = true;
            this.navGidenEIrsaliyeler.Caption = "Giden E-İrsaliyeler";
            this.navGidenEIrsaliyeler.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarGonderilmisIrsaliyeler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarOnaylananIrsaliyelerimiz),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarOnayBekleyenIrsaliyeler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarReddedilenIrsaliyelerimiz)});
            this.navGidenEIrsaliyeler.Name = "navGidenEIrsaliyeler";
            // 
            // navBarGonderilmisIrsaliyeler
            // 
            this.navBarGonderilmisIrsaliyeler.Caption = "Gönderilmişler";
            this.navBarGonderilmisIrsaliyeler.Name = "navBarGonderilmisIrsaliyeler";
            this.navBarGonderilmisIrsaliyeler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarGonderilmisIrsaliyeler_LinkClicked);
            // 
            // navBarOnaylananIrsaliyelerimiz
            // 
            this.navBarOnaylananIrsaliyelerimiz.Caption = "Onaylanan Irsaliyelerimiz";
            this.navBarOnaylananIrsaliyelerimiz.Name = "navBarOnaylananIrsaliyelerimiz";
            this.navBarOnaylananIrsaliyelerimiz.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarOnaylananIrsaliyelerimiz_LinkClicked);
            // 
            // navBarOnayBekleyenIrsaliyeler
            // 
            this.navBarOnayBekleyenIrsaliyeler.Caption = "Onay Bekleyen Irsaliyelerimiz";
            this.navBarOnayBekleyenIrsaliyeler.Name = "navBarOnayBekleyenIrsaliyeler";
            this.navBarOnayBekleyenIrsaliyeler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarOnayBekleyenIrsaliyeler_LinkClicked);
            // 
            // navBarReddedilenIrsaliyelerimiz
            // 
            this.navBarReddedilenIrsaliyelerimiz.Caption = "Reddedilen Irsaliyelerimiz";
            this.navBarReddedilenIrsaliyelerimiz.Name = "navBarReddedilenIrsaliyelerimiz";
            this.navBarReddedilenIrsaliyelerimiz.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarReddedilenIrsaliyelerimiz_LinkClicked);
            // 
            // navArsiv
            // 
            this.navArsiv.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navArsiv.Appearance.Options.UseFont = true;
            this.navArsiv.Caption = "Arşivlenen E-Faturalar";
            this.navArsiv.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navGelenFaturaArsivlenen),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navGidenFaturaArsivlenen)});
            this.navArsiv.Name = "navArsiv";
            // 
            // navGelenFaturaArsivlenen
            // 
            this.navGelenFaturaArsivlenen.Caption = "Gelen Faturalarımız";
            this.navGelenFaturaArsivlenen.Name = "navGelenFaturaArsivlenen";
            this.navGelenFaturaArsivlenen.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navGelenFatura_LinkClicked);
            // 
            // navGidenFaturaArsivlenen
            // 
            this.navGidenFaturaArsivlenen.Caption = "Giden Faturalarımız";
            this.navGidenFaturaArsivlenen.Name = "navGidenFaturaArsivlenen";
            this.navGidenFaturaArsivlenen.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navGidenFatura_LinkClicked);
            // 
            // navEIrsaliyeArşiv
            // 
            this.navEIrsaliyeArşiv.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navEIrsaliyeArşiv.Appearance.Options.UseFont = true;
            this.navEIrsaliyeArşiv.Caption = "Arşivlenen E-İrsaliyeler";
            this.navEIrsaliyeArşiv.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarGelenIrsaliyeArsivlenen),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarGidenIrsaliyeArsivlenen)});
            this.navEIrsaliyeArşiv.Name = "navEIrsaliyeArşiv";
            // 
            // navBarGelenIrsaliyeArsivlenen
            // 
            this.navBarGelenIrsaliyeArsivlenen.Caption = "Gelen Irsaliyelerimiz";
            this.navBarGelenIrsaliyeArsivlenen.Name = "navBarGelenIrsaliyeArsivlenen";
            this.navBarGelenIrsaliyeArsivlenen.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarGelenIrsaliyeArsivlenen_LinkClicked);
            // 
            // navBarGidenIrsaliyeArsivlenen
            // 
            this.navBarGidenIrsaliyeArsivlenen.Caption = "Giden Irsaliyeler";
            this.navBarGidenIrsaliyeArsivlenen.Name = "navBarGidenIrsaliyeArsivlenen";
            this.navBarGidenIrsaliyeArsivlenen.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarGidenIrsaliyeArsivlenen_LinkClicked);
            // 
            // navMukellefler
            // 
            this.navMukellefler.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navMukellefler.Appearance.Options.UseFont = true;
            this.navMukellefler.Caption = "Mükellefler";
            this.navMukellefler.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navMusteriler),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navGIBMusteriSorgula)});
            this.navMukellefler.Name = "navMukellefler";
            // 
            // navMusteriler
            // 
            this.navMusteriler.Caption = "Müşterilerimiz";
            this.navMusteriler.Name = "navMusteriler";
            this.navMusteriler.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navMusteriler_LinkClicked);
            // 
            // navGIBMusteriSorgula
            // 
            this.navGIBMusteriSorgula.Caption = "GIB Müşteri Sorgula";
            this.navGIBMusteriSorgula.Name = "navGIBMusteriSorgula";
            this.navGIBMusteriSorgula.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navGIBMusteriSorgula_LinkClicked);
            // 
            // navAraclar
            // 
            this.navAraclar.Appearance.Font = new System.Drawing.Font("Tahoma", 9.25F, System.Drawing.FontStyle.Bold);
            this.navAraclar.Appearance.Options.UseFont = true;
            this.navAraclar.Caption = "Araçlar";
            this.navAraclar.ItemLinks.AddRange(new DevExpress.XtraNavBar.NavBarItemLink[] {
            new DevExpress.XtraNavBar.NavBarItemLink(this.navBarDosyaAlVer),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navManuel),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navKullanicilar),
            new DevExpress.XtraNavBar.NavBarItemLink(this.navSistemTanimlamalari)});
            this.navAraclar.Name = "navAraclar";
            // 
            // navBarDosyaAlVer
            // 
            this.navBarDosyaAlVer.Caption = "Dosya Alma";
            this.navBarDosyaAlVer.Name = "navBarDosyaAlVer";
            this.navBarDosyaAlVer.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navBarDosyaAlVer_LinkClicked);
            // 
            // navManuel
            // 
            this.navManuel.Caption = "UBLTR Manuel Gönderme";
            this.navManuel.Name = "navManuel";
            this.navManuel.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navManuel_LinkClicked);
            // 
            // navKullanicilar
            // 
            this.navKullanicilar.Caption = "Kullanıcılar";
            this.navKullanicilar.Name = "navKullanicilar";
            this.navKullanicilar.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navKullanicilar_LinkClicked);
            // 
            // navSistemTanimlamalari
            // 
            this.navSistemTanimlamalari.Caption = "Sistem Tanımlamaları";
            this.navSistemTanimlamalari.Name = "navSistemTanimlamalari";
            this.navSistemTanimlamalari.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navSistemTanimlamalari_LinkClicked);
            // 
            // navHataliIslemler
            // 
            this.navHataliIslemler.Caption = "Hatalı İşlemler";
            this.navHataliIslemler.Name = "navHataliIslemler";
            // 
            // navMusteriEslestir
            // 
            this.navMusteriEslestir.Caption = "ERP Müşteri Eşleştir";
            this.navMusteriEslestir.Name = "navMusteriEslestir";
            this.navMusteriEslestir.LinkClicked += new DevExpress.XtraNavBar.NavBarLinkEventHandler(this.navMusteriEslestir_LinkClicked);
            // 
            // ribbonPage1
            // 
            this.ribbonPage1.Name = "ribbonPage1";
            this.ribbonPage1.Text = "ERP E-INVOICE Connector";
            // 
            // ribbonStatusBar
            // 
            this.ribbonStatusBar.Location = new System.Drawing.Point(0, 473);
            this.ribbonStatusBar.Name = "ribbonStatusBar";
            this.ribbonStatusBar.Ribbon = this.ribbon;
            this.ribbonStatusBar.Size = new System.Drawing.Size(981, 31);
            // 
            // ribbon
            // 
            this.ribbon.ExpandCollapseItem.Id = 0;
            this.ribbon.ExpandCollapseItem.Name = "";
            this.ribbon.Items.AddRange(new DevExpress.XtraBars.BarItem[] {
            this.ribbon.ExpandCollapseItem,
            this.btnRefresh,
            this.barEditItemYukluTemalar,
            this.btnKapat,
            this.btnYardim,
            this.btnHakkinda,
            this.btnOnayla,
            this.btnReddet,
            this.btnArsivle,
            this.btnIlkKayit,
            this.btnOnceki,
            this.btnSonraki,
            this.btnSon,
            this.btnYazdir});
            this.ribbon.Location = new System.Drawing.Point(0, 0);
            this.ribbon.MaxItemId = 33;
            this.ribbon.Name = "ribbon";
            this.ribbon.Pages.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPage[] {
            this.ribbonPage2});
            this.ribbon.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemComboBox1,
            this.repositoryItemComboBox2,
            this.repositoryItemComboBox3,
            this.repositoryItemButtonEdit1,
            this.repositoryItemComboBox4,
            this.repositoryItemComboBox5,
            this.repositoryItemImageEdit1});
            this.ribbon.Size = new System.Drawing.Size(981, 144);
            this.ribbon.StatusBar = this.ribbonStatusBar;
            this.ribbon.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Above;
            // 
            // btnRefresh
            // 
            this.btnRefresh.Caption = "Gönder Al";
            this.btnRefresh.Id = 8;
            this.btnRefresh.LargeGlyph = global::EFatura.Properties.Resources.Refresh_icon;
            this.btnRefresh.LargeGlyphDisabled = global::EFatura.Properties.Resources.Refresh_icon;
            this.btnRefresh.LargeWidth = 198;
            this.btnRefresh.Name = "btnRefresh";
            this.btnRefresh.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large;
            this.btnRefresh.SmallWithoutTextWidth = 142;
            this.btnRefresh.SmallWithTextWidth = 142;
            this.btnRefresh.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            this.btnRefresh.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.btnRefresh_ItemClick);
            // 
            // barEditItemYukluTemalar
            // 
            this.barEditItemYukluTemalar.Caption = "Tema Seçiniz";
            this.barEditItemYukluTemalar.Edit = this.repositoryItemComboBox5;
            this.barEditItemYukluTemalar.Id = 16;
            this.barEditItemYukluTemalar.Name = "barEditItemYukluTemalar";
            this.barEditItemYukluTemalar.Width = 150;
            this.barEditItemYukluTemalar.EditValueChanged += new System.EventHandler(this.barEditItemYukluTemalar_EditValueChanged);
            // 
            // repositoryItemComboBox5
            // 
            this.repositoryItemComboBox5.AutoHeight = false;
            this.repositoryItemComboBox5.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemComboBox5.Name = "repositoryItemComboBox5";
            // 
            // btnKapat
            // 
            this.btnKapat.Caption = "Kapat";
            this.btnKapat.Id = 22;
            this.btnKapat.LargeGlyph = global::EFatura.Properties.Resources.Button_Close_icon;
            this.btnKapat.Name = "btnKapat";
            this.btnKapat.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.btnKapat_ItemClick);
            // 
            // btnYardim
            // 
            this.btnYardim.Caption = "Yardım";
            this.btnYardim.Id = 23;
            this.btnYardim.LargeGlyph = global::EFatura.Properties.Resources.FAQ_icon;
            this.btnYardim.Name = "btnYardim";
            this.btnYardim.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.btnYardim_ItemClick);
            // 
            // btnHakkinda
            // 
            this.btnHakkinda.Caption = "Hakkında";
            this.btnHakkinda.Id = 24;
            this.btnHakkinda.LargeGlyph = global::EFatura.Properties.Resources.Actions_help_about_icon;
            this.btnHakkinda.Name = "btnHakkinda";
            this.btnHakkinda.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.btnHakkinda_ItemClick);
            // 
            // btnOnayla
            // 
            this.btnOnayla.Caption = "Onayla";
            this.btnOnayla.Id = 25;
            this.btnOnayla.LargeGlyph = global::EFatura.Properties.Resources.accept_icon;
            this.btnOnayla.Name = "btnOnayla";
            this.btnOnayla.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // btnReddet
            // 
            this.btnReddet.Caption = "Reddet";
            this.btnReddet.Id = 26;
            this.btnReddet.LargeGlyph = global::EFatura.Properties.Resources.delete_icon;
            this.btnReddet.Name = "btnReddet";
            this.btnReddet.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // btnArsivle
            // 
            this.btnArsivle.Caption = "Arşivle";
            this.btnArsivle.Id = 27;
            this.btnArsivle.LargeGlyph = global::EFatura.Properties.Resources.archive;
            this.btnArsivle.Name = "btnArsivle";
            this.btnArsivle.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // btnIlkKayit
            // 
            this.btnIlkKayit.Caption = "İlk";
            this.btnIlkKayit.Id = 28;
            this.btnIlkKayit.LargeGlyph = global::EFatura.Properties.Resources.Actions_go_first_icon;
            this.btnIlkKayit.Name = "btnIlkKayit";
            this.btnIlkKayit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // btnOnceki
            // 
            this.btnOnceki.Caption = "Önceki";
            this.btnOnceki.Id = 29;
            this.btnOnceki.LargeGlyph = global::EFatura.Properties.Resources.Actions_go_previous_view_icon;
            this.btnOnceki.Name = "btnOnceki";
            this.btnOnceki.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // btnSonraki
            // 
            this.btnSonraki.Caption = "Sonraki";
            this.btnSonraki.Id = 30;
            this.btnSonraki.LargeGlyph = global::EFatura.Properties.Resources.Actions_go_next_view_icon;
            this.btnSonraki.Name = "btnSonraki";
            this.btnSonraki.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // btnSon
            // 
            this.btnSon.Caption = "Son";
            this.btnSon.Id = 31;
            this.btnSon.LargeGlyph = global::EFatura.Properties.Resources.Actions_go_last_icon;
            this.btnSon.Name = "btnSon";
            this.btnSon.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // btnYazdir
            // 
            this.btnYazdir.Caption = "Yazdır";
            this.btnYazdir.Id = 32;
            this.btnYazdir.LargeGlyph = global::EFatura.Properties.Resources.print_icon;
            this.btnYazdir.Name = "btnYazdir";
            this.btnYazdir.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            // 
            // ribbonPage2
            // 
            this.ribbonPage2.Groups.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPageGroup[] {
            this.ribbonPageGroupRefresh,
            this.ribbonPageGroupKabulIslemleri,
            this.ribbonPageGroupKayitIslemleri,
            this.ribbonPageGroupTema,
            this.ribbonPageGroupIslemler});
            this.ribbonPage2.Name = "ribbonPage2";
            this.ribbonPage2.Text = "ERP Connector";
            // 
            // ribbonPageGroupRefresh
            // 
            this.ribbonPageGroupRefresh.ItemLinks.Add(this.btnRefresh);
            this.ribbonPageGroupRefresh.Name = "ribbonPageGroupRefresh";
            this.ribbonPageGroupRefresh.Text = "Yenile";
            this.ribbonPageGroupRefresh.Visible = false;
            // 
            // ribbonPageGroupKabulIslemleri
            // 
            this.ribbonPageGroupKabulIslemleri.ItemLinks.Add(this.btnOnayla);
            this.ribbonPageGroupKabulIslemleri.ItemLinks.Add(this.btnReddet);
            this.ribbonPageGroupKabulIslemleri.ItemLinks.Add(this.btnArsivle);
            this.ribbonPageGroupKabulIslemleri.Name = "ribbonPageGroupKabulIslemleri";
            this.ribbonPageGroupKabulIslemleri.Text = "İşlemler";
            this.ribbonPageGroupKabulIslemleri.Visible = false;
            // 
            // ribbonPageGroupKayitIslemleri
            // 
            this.ribbonPageGroupKayitIslemleri.ItemLinks.Add(this.btnIlkKayit);
            this.ribbonPageGroupKayitIslemleri.ItemLinks.Add(this.btnOnceki);
            this.ribbonPageGroupKayitIslemleri.ItemLinks.Add(this.btnSonraki);
            this.ribbonPageGroupKayitIslemleri.ItemLinks.Add(this.btnSon);
            this.ribbonPageGroupKayitIslemleri.ItemLinks.Add(this.btnYazdir);
            this.ribbonPageGroupKayitIslemleri.Name = "ribbonPageGroupKayitIslemleri";
            this.ribbonPageGroupKayitIslemleri.Text = "Kayıtlar";
            this.ribbonPageGroupKayitIslemleri.Visible = false;
            // 
            // ribbonPageGroupTema
            // 
            this.ribbonPageGroupTema.ItemLinks.Add(this.barEditItemYukluTemalar);
            this.ribbonPageGroupTema.Name = "ribbonPageGroupTema";
            this.ribbonPageGroupTema.Text = "Yüklü Temalar";
            // 
            // ribbonPageGroupIslemler
            // 
            this.ribbonPageGroupIslemler.ItemLinks.Add(this.btnHakkinda);
            this.ribbonPageGroupIslemler.ItemLinks.Add(this.btnYardim);
            this.ribbonPageGroupIslemler.ItemLinks.Add(this.btnKapat);
            this.ribbonPageGroupIslemler.Name = "ribbonPageGroupIslemler";
            this.ribbonPageGroupIslemler.Text = "Program";
            // 
            // repositoryItemComboBox1
            // 
            this.repositoryItemComboBox1.AutoHeight = false;
            this.repositoryItemComboBox1.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemComboBox1.Name = "repositoryItemComboBox1";
            // 
            // repositoryItemComboBox2
            // 
            this.repositoryItemComboBox2.AutoHeight = false;
            this.repositoryItemComboBox2.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemComboBox2.Name = "repositoryItemComboBox2";
            // 
            // repositoryItemComboBox3
            // 
            this.repositoryItemComboBox3.AutoHeight = false;
            this.repositoryItemComboBox3.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemComboBox3.Name = "repositoryItemComboBox3";
            // 
            // repositoryItemButtonEdit1
            // 
            this.repositoryItemButtonEdit1.AutoHeight = false;
            this.repositoryItemButtonEdit1.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton()});
            this.repositoryItemButtonEdit1.Name = "repositoryItemButtonEdit1";
            // 
            // repositoryItemComboBox4
            // 
            this.repositoryItemComboBox4.AutoHeight = false;
            this.repositoryItemComboBox4.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemComboBox4.Name = "repositoryItemComboBox4";
            // 
            // repositoryItemImageEdit1
            // 
            this.repositoryItemImageEdit1.AutoHeight = false;
            this.repositoryItemImageEdit1.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemImageEdit1.Name = "repositoryItemImageEdit1";
            // 
            // barButtonItem4
            // 
            this.barButtonItem4.Id = -1;
            this.barButtonItem4.Name = "barButtonItem4";
            // 
            // panelMain
            // 
            this.panelMain.Appearance.Options.UseImage = true;
            this.panelMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMain.Location = new System.Drawing.Point(265, 144);
            this.panelMain.Name = "panelMain";
            this.panelMain.Size = new System.Drawing.Size(716, 329);
            this.panelMain.TabIndex = 20;
            // 
            // frmAnaMenuDevex
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(981, 504);
            this.Controls.Add(this.panelMain);
            this.Controls.Add(this.navBarSolMenu);
            this.Controls.Add(this.ribbonStatusBar);
            this.Controls.Add(this.ribbon);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmAnaMenuDevex";
            this.Ribbon = this.ribbon;
            this.StatusBar = this.ribbonStatusBar;
            this.Text = "ERP E INVOICE CONNECTOR";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmAnaMenuDevex_FormClosed);
            this.Load += new System.EventHandler(this.frmAnaMenuDevex_Load);
            ((System.ComponentModel.ISupportInitialize)(this.navBarSolMenu)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ribbon)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemButtonEdit1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemComboBox4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemImageEdit1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.panelMain)).EndInit();
            this.ResumeLayout(false);

        }

        private DevExpress.XtraNavBar.NavBarItem navOnaylananlar;
        private DevExpress.XtraNavBar.NavBarItem navReddedilenler;
        private DevExpress.XtraNavBar.NavBarControl navBarSolMenu;
        private DevExpress.XtraNavBar.NavBarGroup navGelenEFaturalar;
        private DevExpress.XtraNavBar.NavBarGroup navGidenEFaturalar;
        private DevExpress.XtraNavBar.NavBarGroup navArsiv;
        private DevExpress.XtraNavBar.NavBarGroup navMukellefler;
        private DevExpress.XtraNavBar.NavBarGroup navAraclar;
        private DevExpress.XtraNavBar.NavBarItem navOnayBekleyenlerEfaturaGelenler;
        private DevExpress.XtraNavBar.NavBarItem navOnaylananlarEfaturaGelenler;
        private DevExpress.XtraNavBar.NavBarItem navReddedilenlerEfaturaGelenler;
        private DevExpress.XtraNavBar.NavBarItem navGonderilecekEfaturalar;
        private DevExpress.XtraNavBar.NavBarItem navOnayBekleyenlerEfaturaGidenler;
        private DevExpress.XtraNavBar.NavBarItem navOnaylananlarEfaturaGidenler;
        private DevExpress.XtraNavBar.NavBarItem navReddedilenEfaturaGidenler;
        private DevExpress.XtraNavBar.NavBarItem navHataliIslemler;
        private DevExpress.XtraNavBar.NavBarItem navGelenFaturaArsivlenen;
        private DevExpress.XtraNavBar.NavBarItem navGidenFaturaArsivlenen;
        private DevExpress.XtraNavBar.NavBarItem navGIBMusteriSorgula;
        private DevExpress.XtraNavBar.NavBarItem navMusteriEslestir;
        private DevExpress.XtraBars.Ribbon.RibbonPage ribbonPage1;
        private DevExpress.XtraBars.Ribbon.RibbonStatusBar ribbonStatusBar;
        private DevExpress.XtraBars.Ribbon.RibbonControl ribbon;
        private DevExpress.XtraBars.Ribbon.RibbonPage ribbonPage2;
        private DevExpress.XtraBars.Ribbon.RibbonPageGroup ribbonPageGroupRefresh;
        private DevExpress.XtraBars.BarButtonItem btnRefresh;
        private DevExpress.LookAndFeel.DefaultLookAndFeel uygulanacakTema;
        private DevExpress.XtraEditors.Repository.RepositoryItemComboBox repositoryItemComboBox1;
        private DevExpress.XtraEditors.Repository.RepositoryItemComboBox repositoryItemComboBox3;
        private DevExpress.XtraEditors.Repository.RepositoryItemComboBox repositoryItemComboBox2;
        private DevExpress.XtraEditors.Repository.RepositoryItemComboBox repositoryItemComboBox4;
        private DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit repositoryItemButtonEdit1;
        private DevExpress.XtraBars.BarEditItem barEditItemYukluTemalar;
        private DevExpress.XtraEditors.Repository.RepositoryItemComboBox repositoryItemComboBox5;
        private DevExpress.XtraBars.Ribbon.RibbonPageGroup ribbonPageGroupTema;
        private DevExpress.XtraBars.BarButtonItem btnKapat;
        private DevExpress.XtraBars.BarButtonItem btnYardim;
        private DevExpress.XtraBars.BarButtonItem btnHakkinda;
        private DevExpress.XtraBars.Ribbon.RibbonPageGroup ribbonPageGroupIslemler;
        private DevExpress.XtraEditors.Repository.RepositoryItemImageEdit repositoryItemImageEdit1;
        private DevExpress.XtraBars.BarButtonItem barButtonItem4;
        private DevExpress.XtraBars.BarButtonItem btnOnayla;
        private DevExpress.XtraBars.BarButtonItem btnReddet;
        private DevExpress.XtraBars.BarButtonItem btnArsivle;
        private DevExpress.XtraBars.Ribbon.RibbonPageGroup ribbonPageGroupKabulIslemleri;
        private DevExpress.XtraBars.Ribbon.RibbonPageGroup ribbonPageGroupKayitIslemleri;
        private DevExpress.XtraBars.BarButtonItem btnIlkKayit;
        private DevExpress.XtraBars.BarButtonItem btnOnceki;
        private DevExpress.XtraBars.BarButtonItem btnSonraki;
        private DevExpress.XtraBars.BarButtonItem btnSon;
        private DevExpress.XtraBars.BarButtonItem btnYazdir;
        private DevExpress.XtraEditors.PanelControl panelMain;
        private DevExpress.XtraNavBar.NavBarItem navSistemTanimlamalari;
        private DevExpress.XtraNavBar.NavBarItem navMusteriler;
        private DevExpress.XtraNavBar.NavBarItem navKullanicilar;
        private DevExpress.XtraNavBar.NavBarItem navBarGonderilmisler;
        private DevExpress.XtraNavBar.NavBarItem navManuel;
        private DevExpress.XtraNavBar.NavBarItem navBarDosyaAlVer;
        private DevExpress.XtraNavBar.NavBarGroup navGonderilecekEArsivFaturalar;
        private DevExpress.XtraNavBar.NavBarGroup navGonderilecekEIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarGroup navGelenEIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarItem navGonderilecekEArsivlFaturalari;
        private DevExpress.XtraNavBar.NavBarItem navGonderilecekERısaliyeler;
        private DevExpress.XtraNavBar.NavBarGroup navGidenEIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarGroup navEIrsaliyeArşiv;
        private DevExpress.XtraNavBar.NavBarItem navBarOnaydaBekleyenEIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarItem navBarOnayladigimizIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarItem navBarReddetigimizIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarItem navBarGonderilmisIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarGroup navBarGonderilecekEFaturalar;
        private DevExpress.XtraNavBar.NavBarItem navBarOnaylananIrsaliyelerimiz;
        private DevExpress.XtraNavBar.NavBarItem navBarOnayBekleyenIrsaliyeler;
        private DevExpress.XtraNavBar.NavBarItem navBarReddedilenIrsaliyelerimiz;
        private DevExpress.XtraNavBar.NavBarItem navBarGelenIrsaliyeArsivlenen;
        private DevExpress.XtraNavBar.NavBarItem navBarGidenIrsaliyeArsivlenen;
    }
}
