namespace EFatura
{
    partial class musteriler
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.groupControl1 = new DevExpress.XtraEditors.GroupControl();
            this.splitContainerControl1 = new DevExpress.XtraEditors.SplitContainerControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.btnIslemYap = new DevExpress.XtraEditors.SimpleButton();
            this.btnGIBPortaldanSorgula = new DevExpress.XtraEditors.SimpleButton();
            this.txtMusteriKodu = new DevExpress.XtraEditors.TextEdit();
            this.btnListele = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.txtUnvan = new DevExpress.XtraEditors.TextEdit();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.chkEFaturaMusteleri = new DevExpress.XtraEditors.CheckEdit();
            this.gridListe = new DevExpress.XtraGrid.GridControl();
            this.popup = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridISLEM = new DevExpress.XtraGrid.Columns.GridColumn();
            this.checkBoxColumn = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            this.gridEFATURA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridFATURATIPI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridMUSTERIKODU = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridUNVAN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridADRES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridIL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridILCE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridVERGIDAIRESI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridVERGINUMARASI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridEPOSTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridWEB = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU10 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumnPOSTAKUTUSU1 = new DevExpress.XtraGrid.Columns.GridColumn();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainerControl1)).BeginInit();
            this.splitContainerControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtMusteriKodu.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUnvan.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEFaturaMusteleri.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridListe)).BeginInit();
            this.popup.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.checkBoxColumn)).BeginInit();
            this.SuspendLayout();
            // 
            // groupControl1
            // 
            this.groupControl1.Controls.Add(this.splitContainerControl1);
            this.groupControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupControl1.Location = new System.Drawing.Point(0, 0);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(894, 502);
            this.groupControl1.TabIndex = 0;
            this.groupControl1.Text = "Müşteriler";
            // 
            // splitContainerControl1
            // 
            this.splitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainerControl1.Horizontal = false;
            this.splitContainerControl1.Location = new System.Drawing.Point(2, 21);
            this.splitContainerControl1.Name = "splitContainerControl1";
            // 
            // splitContainerControl1.Panel1
            // 
            this.splitContainerControl1.Panel1.Controls.Add(this.labelControl3);
            this.splitContainerControl1.Panel1.Controls.Add(this.btnIslemYap);
            this.splitContainerControl1.Panel1.Controls.Add(this.btnGIBPortaldanSorgula);
            this.splitContainerControl1.Panel1.Controls.Add(this.txtMusteriKodu);
            this.splitContainerControl1.Panel1.Controls.Add(this.btnListele);
            this.splitContainerControl1.Panel1.Controls.Add(this.labelControl1);
            this.splitContainerControl1.Panel1.Controls.Add(this.txtUnvan);
            this.splitContainerControl1.Panel1.Controls.Add(this.labelControl2);
            this.splitContainerControl1.Panel1.Controls.Add(this.chkEFaturaMusteleri);
            this.splitContainerControl1.Panel1.Text = "Panel1";
            // 
            // splitContainerControl1.Panel2
            // 
            this.splitContainerControl1.Panel2.Controls.Add(this.gridListe);
            this.splitContainerControl1.Panel2.Text = "Panel2";
            this.splitContainerControl1.Size = new System.Drawing.Size(890, 479);
            this.splitContainerControl1.SplitterPosition = 71;
            this.splitContainerControl1.TabIndex = 6;
            this.splitContainerControl1.Text = "splitContainerControl1";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(197, 37);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(371, 13);
            this.labelControl3.TabIndex = 8;
            this.labelControl3.Text = "GIB\'den Vergi Numarası ile Doğrulanamayan Müşteriler E-Arşiv olarak kullanılır.";
            // 
            // btnIslemYap
            // 
            this.btnIslemYap.Location = new System.Drawing.Point(7, 32);
            this.btnIslemYap.Name = "btnIslemYap";
            this.btnIslemYap.Size = new System.Drawing.Size(173, 23);
            this.btnIslemYap.TabIndex = 7;
            this.btnIslemYap.Text = "Seçilenleri E Fatura Müşterisi Yap";
            this.btnIslemYap.Click += new System.EventHandler(this.btnIslemYap_Click);
            // 
            // btnGIBPortaldanSorgula
            // 
            this.btnGIBPortaldanSorgula.Location = new System.Drawing.Point(465, 2);
            this.btnGIBPortaldanSorgula.Name = "btnGIBPortaldanSorgula";
            this.btnGIBPortaldanSorgula.Size = new System.Drawing.Size(278, 23);
            this.btnGIBPortaldanSorgula.TabIndex = 6;
            this.btnGIBPortaldanSorgula.Text = "Müşterilerimizi GIB Portaldan Doğrula";
            this.btnGIBPortaldanSorgula.Click += new System.EventHandler(this.btnGIBPortaldanSorgula_Click);
            // 
            // txtMusteriKodu
            // 
            this.txtMusteriKodu.Location = new System.Drawing.Point(197, 3);
            this.txtMusteriKodu.Name = "txtMusteriKodu";
            this.txtMusteriKodu.Size = new System.Drawing.Size(100, 20);
            this.txtMusteriKodu.TabIndex = 3;
            // 
            // btnListele
            // 
            this.btnListele.Location = new System.Drawing.Point(370, 2);
            this.btnListele.Name = "btnListele";
            this.btnListele.Size = new System.Drawing.Size(75, 23);
            this.btnListele.TabIndex = 4;
            this.btnListele.Text = "Sorgula";
            this.btnListele.Click += new System.EventHandler(this.btnListele_Click);
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(19, 3);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(31, 13);
            this.labelControl1.TabIndex = 0;
            this.labelControl1.Text = "Ünvan";
            // 
            // txtUnvan
            // 
            this.txtUnvan.Location = new System.Drawing.Point(67, 3);
            this.txtUnvan.Name = "txtUnvan";
            this.txtUnvan.Size = new System.Drawing.Size(100, 20);
            this.txtUnvan.TabIndex = 1;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(173, 6);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(18, 13);
            this.labelControl2.TabIndex = 2;
            this.labelControl2.Text = "Kod";
            // 
            // chkEFaturaMusteleri
            // 
            this.chkEFaturaMusteleri.Location = new System.Drawing.Point(303, 4);
            this.chkEFaturaMusteleri.Name = "chkEFaturaMusteleri";
            this.chkEFaturaMusteleri.Properties.Caption = "E Fatura";
            this.chkEFaturaMusteleri.Size = new System.Drawing.Size(75, 19);
            this.chkEFaturaMusteleri.TabIndex = 5;
            // 
            // gridListe
            // 
            this.gridListe.ContextMenuStrip = this.popup;
            this.gridListe.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridListe.Location = new System.Drawing.Point(0, 0);
            this.gridListe.MainView = this.gridView1;
            this.gridListe.Name = "gridListe";
            this.gridListe.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.checkBoxColumn});
            this.gridListe.Size = new System.Drawing.Size(890, 403);
            this.gridListe.TabIndex = 5;
            this.gridListe.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView1});
            // 
            // popup
            // 
            this.popup.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem});
            this.popup.Name = "popup";
            this.popup.Size = new System.Drawing.Size(260, 26);
            // 
            // seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem
            // 
            this.seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem.Name = "seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem";
            this.seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem.Size = new System.Drawing.Size(259, 22);
            this.seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem.Text = "Seçili Müşteriye Karşı Kodu Tanımla";
            this.seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem.Click += new System.EventHandler(this.seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem_Click);
            // 
            // gridView1
            // 
            this.gridView1.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridISLEM,
            this.gridEFATURA,
            this.gridFATURATIPI,
            this.gridMUSTERIKODU,
            this.gridUNVAN,
            this.gridADRES,
            this.gridIL,
            this.gridILCE,
            this.gridVERGIDAIRESI,
            this.gridVERGINUMARASI,
            this.gridEPOSTA,
            this.gridWEB,
            this.gridColumnPOSTAKUTUSU,
            this.gridColumnPOSTAKUTUSU2,
            this.gridColumnPOSTAKUTUSU3,
            this.gridColumnPOSTAKUTUSU4,
            this.gridColumnPOSTAKUTUSU5,
            this.gridColumnPOSTAKUTUSU6,
            this.gridColumnPOSTAKUTUSU7,
            this.gridColumnPOSTAKUTUSU8,
            this.gridColumnPOSTAKUTUSU9,
            this.gridColumnPOSTAKUTUSU10,
            this.gridColumnPOSTAKUTUSU1});
            this.gridView1.CustomizationFormBounds = new System.Drawing.Rectangle(718, 482, 216, 183);
            this.gridView1.GridControl = this.gridListe;
            this.gridView1.Name = "gridView1";
            this.gridView1.OptionsSelection.MultiSelect = true;
            // 
            // gridISLEM
            // 
            this.gridISLEM.Caption = "Seç";
            this.gridISLEM.ColumnEdit = this.checkBoxColumn;
            this.gridISLEM.FieldName = "islem";
            this.gridISLEM.Name = "gridISLEM";
            this.gridISLEM.OptionsFilter.AllowAutoFilter = false;
            this.gridISLEM.OptionsFilter.AllowFilter = false;
            this.gridISLEM.Visible = true;
            this.gridISLEM.VisibleIndex = 0;
            this.gridISLEM.Width = 41;
            // 
            // checkBoxColumn
            // 
            this.checkBoxColumn.AutoHeight = false;
            this.checkBoxColumn.Name = "checkBoxColumn";
            // 
            // gridEFATURA
            // 
            this.gridEFATURA.Caption = "E Fatura";
            this.gridEFATURA.FieldName = "EFATURA";
            this.gridEFATURA.Name = "gridEFATURA";
            this.gridEFATURA.OptionsColumn.AllowEdit = false;
            this.gridEFATURA.Visible = true;
            this.gridEFATURA.VisibleIndex = 1;
            this.gridEFATURA.Width = 50;
            // 
            // gridFATURATIPI
            // 
            this.gridFATURATIPI.Caption = "FATURA TIPI";
            this.gridFATURATIPI.FieldName = "EFATURATIPI";
            this.gridFATURATIPI.Name = "gridFATURATIPI";
            this.gridFATURATIPI.OptionsColumn.AllowEdit = false;
            this.gridFATURATIPI.Visible = true;
            this.gridFATURATIPI.VisibleIndex = 2;
            this.gridFATURATIPI.Width = 63;
            // 
            // gridMUSTERIKODU
            // 
            this.gridMUSTERIKODU.Caption = "Müşteri Kodu";
            this.gridMUSTERIKODU.FieldName = "MUSTERIKODU";
            this.gridMUSTERIKODU.Name = "gridMUSTERIKODU";
            this.gridMUSTERIKODU.OptionsColumn.AllowEdit = false;
            this.gridMUSTERIKODU.Visible = true;
            this.gridMUSTERIKODU.VisibleIndex = 3;
            this.gridMUSTERIKODU.Width = 65;
            // 
            // gridUNVAN
            // 
            this.gridUNVAN.Caption = "Ünvan";
            this.gridUNVAN.FieldName = "UNVAN";
            this.gridUNVAN.Name = "gridUNVAN";
            this.gridUNVAN.OptionsColumn.AllowEdit = false;
            this.gridUNVAN.Visible = true;
            this.gridUNVAN.VisibleIndex = 4;
            this.gridUNVAN.Width = 133;
            // 
            // gridADRES
            // 
            this.gridADRES.Caption = "Adres";
            this.gridADRES.FieldName = "ADRES";
            this.gridADRES.Name = "gridADRES";
            this.gridADRES.OptionsColumn.AllowEdit = false;
            this.gridADRES.Visible = true;
            this.gridADRES.VisibleIndex = 5;
            this.gridADRES.Width = 181;
            // 
            // gridIL
            // 
            this.gridIL.Caption = "İl";
            this.gridIL.FieldName = "IL";
            this.gridIL.Name = "gridIL";
            this.gridIL.OptionsColumn.AllowEdit = false;
            this.gridIL.Visible = true;
            this.gridIL.VisibleIndex = 6;
            this.gridIL.Width = 40;
            // 
            // gridILCE
            // 
            this.gridILCE.Caption = "İlçe";
            this.gridILCE.FieldName = "ILCE";
            this.gridILCE.Name = "gridILCE";
            this.gridILCE.OptionsColumn.AllowEdit = false;
            this.gridILCE.Visible = true;
            this.gridILCE.VisibleIndex = 7;
            this.gridILCE.Width = 26;
            // 
            // gridVERGIDAIRESI
            // 
            this.gridVERGIDAIRESI.Caption = "Vergi Dairesi";
            this.gridVERGIDAIRESI.FieldName = "VERGIDAIRESI";
            this.gridVERGIDAIRESI.Name = "gridVERGIDAIRESI";
            this.gridVERGIDAIRESI.OptionsColumn.AllowEdit = false;
            this.gridVERGIDAIRESI.Visible = true;
            this.gridVERGIDAIRESI.VisibleIndex = 8;
            this.gridVERGIDAIRESI.Width = 37;
            // 
            // gridVERGINUMARASI
            // 
            this.gridVERGINUMARASI.Caption = "Vergi Numarası";
            this.gridVERGINUMARASI.FieldName = "VERGINUMARASI";
            this.gridVERGINUMARASI.Name = "gridVERGINUMARASI";
            this.gridVERGINUMARASI.OptionsColumn.AllowEdit = false;
            this.gridVERGINUMARASI.Visible = true;
            this.gridVERGINUMARASI.VisibleIndex = 9;
            this.gridVERGINUMARASI.Width = 55;
            // 
            // gridEPOSTA
            // 
            this.gridEPOSTA.Caption = "E Posta";
            this.gridEPOSTA.FieldName = "EPOSTA";
            this.gridEPOSTA.Name = "gridEPOSTA";
            this.gridEPOSTA.OptionsColumn.AllowEdit = false;
            this.gridEPOSTA.Visible = true;
            this.gridEPOSTA.VisibleIndex = 10;
            this.gridEPOSTA.Width = 60;
            // 
            // gridWEB
            // 
            this.gridWEB.Caption = "Web";
            this.gridWEB.FieldName = "WEB";
            this.gridWEB.Name = "gridWEB";
            this.gridWEB.OptionsColumn.AllowEdit = false;
            this.gridWEB.Visible = true;
            this.gridWEB.VisibleIndex = 11;
            this.gridWEB.Width = 121;
            // 
            // gridColumnPOSTAKUTUSU
            // 
            this.gridColumnPOSTAKUTUSU.Caption = "POSTA KUTUSU";
            this.gridColumnPOSTAKUTUSU.FieldName = "POSTAKUTUSU";
            this.gridColumnPOSTAKUTUSU.Name = "gridColumnPOSTAKUTUSU";
            this.gridColumnPOSTAKUTUSU.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU.Visible = true;
            this.gridColumnPOSTAKUTUSU.VisibleIndex = 12;
            // 
            // gridColumnPOSTAKUTUSU2
            // 
            this.gridColumnPOSTAKUTUSU2.Caption = "POSTAKUTUSU2";
            this.gridColumnPOSTAKUTUSU2.FieldName = "POSTAKUTUSU2";
            this.gridColumnPOSTAKUTUSU2.Name = "gridColumnPOSTAKUTUSU2";
            this.gridColumnPOSTAKUTUSU2.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU2.Visible = true;
            this.gridColumnPOSTAKUTUSU2.VisibleIndex = 14;
            // 
            // gridColumnPOSTAKUTUSU3
            // 
            this.gridColumnPOSTAKUTUSU3.Caption = "POSTAKUTUSU3";
            this.gridColumnPOSTAKUTUSU3.FieldName = "POSTAKUTUSU3";
            this.gridColumnPOSTAKUTUSU3.Name = "gridColumnPOSTAKUTUSU3";
            this.gridColumnPOSTAKUTUSU3.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU3.Visible = true;
            this.gridColumnPOSTAKUTUSU3.VisibleIndex = 15;
            // 
            // gridColumnPOSTAKUTUSU4
            // 
            this.gridColumnPOSTAKUTUSU4.Caption = "POSTAKUTUSU4";
            this.gridColumnPOSTAKUTUSU4.FieldName = "POSTAKUTUSU4";
            this.gridColumnPOSTAKUTUSU4.Name = "gridColumnPOSTAKUTUSU4";
            this.gridColumnPOSTAKUTUSU4.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU4.Visible = true;
            this.gridColumnPOSTAKUTUSU4.VisibleIndex = 16;
            // 
            // gridColumnPOSTAKUTUSU5
            // 
            this.gridColumnPOSTAKUTUSU5.Caption = "POSTAKUTUSU5";
            this.gridColumnPOSTAKUTUSU5.FieldName = "POSTAKUTUSU5";
            this.gridColumnPOSTAKUTUSU5.Name = "gridColumnPOSTAKUTUSU5";
            this.gridColumnPOSTAKUTUSU5.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU5.Visible = true;
            this.gridColumnPOSTAKUTUSU5.VisibleIndex = 17;
            // 
            // gridColumnPOSTAKUTUSU6
            // 
            this.gridColumnPOSTAKUTUSU6.Caption = "POSTAKUTUSU6";
            this.gridColumnPOSTAKUTUSU6.FieldName = "POSTAKUTUSU6";
            this.gridColumnPOSTAKUTUSU6.Name = "gridColumnPOSTAKUTUSU6";
            this.gridColumnPOSTAKUTUSU6.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU6.Visible = true;
            this.gridColumnPOSTAKUTUSU6.VisibleIndex = 18;
            // 
            // gridColumnPOSTAKUTUSU7
            // 
            this.gridColumnPOSTAKUTUSU7.Caption = "POSTAKUTUSU7";
            this.gridColumnPOSTAKUTUSU7.FieldName = "POSTAKUTUSU7";
            this.gridColumnPOSTAKUTUSU7.Name = "gridColumnPOSTAKUTUSU7";
            this.gridColumnPOSTAKUTUSU7.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU7.Visible = true;
            this.gridColumnPOSTAKUTUSU7.VisibleIndex = 19;
            // 
            // gridColumnPOSTAKUTUSU8
            // 
            this.gridColumnPOSTAKUTUSU8.Caption = "POSTAKUTUSU8";
            this.gridColumnPOSTAKUTUSU8.FieldName = "POSTAKUTUSU8";
            this.gridColumnPOSTAKUTUSU8.Name = "gridColumnPOSTAKUTUSU8";
            this.gridColumnPOSTAKUTUSU8.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU8.Visible = true;
            this.gridColumnPOSTAKUTUSU8.VisibleIndex = 20;
            // 
            // gridColumnPOSTAKUTUSU9
            // 
            this.gridColumnPOSTAKUTUSU9.Caption = "POSTAKUTUSU9";
            this.gridColumnPOSTAKUTUSU9.FieldName = "POSTAKUTUSU9";
            this.gridColumnPOSTAKUTUSU9.Name = "gridColumnPOSTAKUTUSU9";
            this.gridColumnPOSTAKUTUSU9.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU9.Visible = true;
            this.gridColumnPOSTAKUTUSU9.VisibleIndex = 21;
            // 
            // gridColumnPOSTAKUTUSU10
            // 
            this.gridColumnPOSTAKUTUSU10.Caption = "POSTAKUTUSU10";
            this.gridColumnPOSTAKUTUSU10.FieldName = "POSTAKUTUSU10";
            this.gridColumnPOSTAKUTUSU10.Name = "gridColumnPOSTAKUTUSU10";
            this.gridColumnPOSTAKUTUSU10.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU10.Visible = true;
            this.gridColumnPOSTAKUTUSU10.VisibleIndex = 22;
            // 
            // gridColumnPOSTAKUTUSU1
            // 
            this.gridColumnPOSTAKUTUSU1.Caption = "POSTAKUTUSU1";
            this.gridColumnPOSTAKUTUSU1.FieldName = "POSTAKUTUSU1";
            this.gridColumnPOSTAKUTUSU1.Name = "gridColumnPOSTAKUTUSU1";
            this.gridColumnPOSTAKUTUSU1.OptionsColumn.AllowEdit = false;
            this.gridColumnPOSTAKUTUSU1.Visible = true;
            this.gridColumnPOSTAKUTUSU1.VisibleIndex = 13;
            // 
            // musteriler
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.groupControl1);
            this.Name = "musteriler";
            this.Size = new System.Drawing.Size(894, 502);
            this.Load += new System.EventHandler(this.musteriler_Load);
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainerControl1)).EndInit();
            this.splitContainerControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtMusteriKodu.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUnvan.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEFaturaMusteleri.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridListe)).EndInit();
            this.popup.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.checkBoxColumn)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.GroupControl groupControl1;
        private DevExpress.XtraEditors.SplitContainerControl splitContainerControl1;
        private DevExpress.XtraEditors.CheckEdit chkEFaturaMusteleri;
        private DevExpress.XtraEditors.TextEdit txtMusteriKodu;
        private DevExpress.XtraEditors.SimpleButton btnListele;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.TextEdit txtUnvan;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraGrid.GridControl gridListe;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraGrid.Columns.GridColumn gridEFATURA;
        private DevExpress.XtraGrid.Columns.GridColumn gridMUSTERIKODU;
        private DevExpress.XtraGrid.Columns.GridColumn gridUNVAN;
        private DevExpress.XtraGrid.Columns.GridColumn gridADRES;
        private DevExpress.XtraGrid.Columns.GridColumn gridIL;
        private DevExpress.XtraGrid.Columns.GridColumn gridILCE;
        private DevExpress.XtraGrid.Columns.GridColumn gridVERGIDAIRESI;
        private DevExpress.XtraGrid.Columns.GridColumn gridVERGINUMARASI;
        private DevExpress.XtraGrid.Columns.GridColumn gridEPOSTA;
        private DevExpress.XtraGrid.Columns.GridColumn gridWEB;
        private DevExpress.XtraGrid.Columns.GridColumn gridFATURATIPI;
        private DevExpress.XtraEditors.SimpleButton btnGIBPortaldanSorgula;
        private DevExpress.XtraEditors.SimpleButton btnIslemYap;
        private DevExpress.XtraGrid.Columns.GridColumn gridISLEM;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit checkBoxColumn;
        private System.Windows.Forms.ContextMenuStrip popup;
        private System.Windows.Forms.ToolStripMenuItem seçiliMüşteriyeKarşıKoduTanımlaToolStripMenuItem;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU2;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU3;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU4;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU5;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU6;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU7;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU8;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU9;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU10;
        private DevExpress.XtraGrid.Columns.GridColumn gridColumnPOSTAKUTUSU1;
        private DevExpress.XtraEditors.LabelControl labelControl3;
    }
}
