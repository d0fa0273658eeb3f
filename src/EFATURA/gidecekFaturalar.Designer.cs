namespace EFatura
{
    partial class gidecekFaturalar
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
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.btnGonder = new DevExpress.XtraEditors.SimpleButton();
            this.btnListele = new DevExpress.XtraEditors.SimpleButton();
            this.gridListe = new DevExpress.XtraGrid.GridControl();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.checkBoxColumn = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            this.gridSec = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridEVRAKSERI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridEVRAKSIRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridTARIH = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridMUSTERIKODU = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridUNVAN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridVERGINUMARASI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridPOSTAKUTUSU = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridTUTAR = new DevExpress.XtraGrid.Columns.GridColumn();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainerControl1)).BeginInit();
            this.splitContainerControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridListe)).BeginInit();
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
            this.groupControl1.Text = "Gönderilecek Belgeler";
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
            this.splitContainerControl1.Panel1.Controls.Add(this.labelControl1);
            this.splitContainerControl1.Panel1.Controls.Add(this.btnGonder);
            this.splitContainerControl1.Panel1.Controls.Add(this.btnListele);
            this.splitContainerControl1.Panel1.Text = "Panel1";
            // 
            // splitContainerControl1.Panel2
            // 
            this.splitContainerControl1.Panel2.Controls.Add(this.gridListe);
            this.splitContainerControl1.Panel2.Text = "Panel2";
            this.splitContainerControl1.Size = new System.Drawing.Size(890, 479);
            this.splitContainerControl1.SplitterPosition = 37;
            this.splitContainerControl1.TabIndex = 1;
            this.splitContainerControl1.Text = "splitContainerControl1";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(280, 8);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(400, 13);
            this.labelControl1.TabIndex = 2;
            this.labelControl1.Text = "Seçilen belgeler GIB serisinin sıradaki numaraları ile gönderilir.";
            // 
            // btnGonder
            // 
            this.btnGonder.Location = new System.Drawing.Point(88, 3);
            this.btnGonder.Name = "btnGonder";
            this.btnGonder.Size = new System.Drawing.Size(173, 23);
            this.btnGonder.TabIndex = 1;
            this.btnGonder.Text = "Seçilenleri Gönder";
            this.btnGonder.Click += new System.EventHandler(this.btnGonder_Click);
            // 
            // btnListele
            // 
            this.btnListele.Location = new System.Drawing.Point(7, 3);
            this.btnListele.Name = "btnListele";
            this.btnListele.Size = new System.Drawing.Size(75, 23);
            this.btnListele.TabIndex = 0;
            this.btnListele.Text = "Listele";
            this.btnListele.Click += new System.EventHandler(this.btnListele_Click);
            // 
            // gridListe
            // 
            this.gridListe.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridListe.Location = new System.Drawing.Point(0, 0);
            this.gridListe.MainView = this.gridView1;
            this.gridListe.Name = "gridListe";
            this.gridListe.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.checkBoxColumn});
            this.gridListe.Size = new System.Drawing.Size(890, 437);
            this.gridListe.TabIndex = 0;
            this.gridListe.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView1});
            // 
            // gridView1
            // 
            this.gridView1.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridSec,
            this.gridEVRAKSERI,
            this.gridEVRAKSIRA,
            this.gridTARIH,
            this.gridMUSTERIKODU,
            this.gridUNVAN,
            this.gridVERGINUMARASI,
            this.gridPOSTAKUTUSU,
            this.gridTUTAR});
            this.gridView1.GridControl = this.gridListe;
            this.gridView1.Name = "gridView1";
            // 
            // gridSec
            // 
            this.gridSec.Caption = "Seç";
            this.gridSec.ColumnEdit = this.checkBoxColumn;
            this.gridSec.FieldName = "islem";
            this.gridSec.Name = "gridSec";
            this.gridSec.Visible = true;
            this.gridSec.VisibleIndex = 0;
            this.gridSec.Width = 41;
            // 
            // checkBoxColumn
            // 
            this.checkBoxColumn.AutoHeight = false;
            this.checkBoxColumn.Name = "checkBoxColumn";
            // 
            // gridEVRAKSERI
            // 
            this.gridEVRAKSERI.Caption = "Seri";
            this.gridEVRAKSERI.FieldName = "EVRAKSERI";
            this.gridEVRAKSERI.Name = "gridEVRAKSERI";
            this.gridEVRAKSERI.OptionsColumn.AllowEdit = false;
            this.gridEVRAKSERI.Visible = true;
            this.gridEVRAKSERI.VisibleIndex = 1;
            this.gridEVRAKSERI.Width = 50;
            // 
            // gridEVRAKSIRA
            // 
            this.gridEVRAKSIRA.Caption = "Sıra";
            this.gridEVRAKSIRA.FieldName = "EVRAKSIRA";
            this.gridEVRAKSIRA.Name = "gridEVRAKSIRA";
            this.gridEVRAKSIRA.OptionsColumn.AllowEdit = false;
            this.gridEVRAKSIRA.Visible = true;
            this.gridEVRAKSIRA.VisibleIndex = 2;
            this.gridEVRAKSIRA.Width = 60;
            // 
            // gridTARIH
            // 
            this.gridTARIH.Caption = "Tarih";
            this.gridTARIH.FieldName = "TARIH";
            this.gridTARIH.Name = "gridTARIH";
            this.gridTARIH.OptionsColumn.AllowEdit = false;
            this.gridTARIH.Visible = true;
            this.gridTARIH.VisibleIndex = 3;
            this.gridTARIH.Width = 80;
            // 
            // gridMUSTERIKODU
            // 
            this.gridMUSTERIKODU.Caption = "Müşteri Kodu";
            this.gridMUSTERIKODU.FieldName = "MUSTERIKODU";
            this.gridMUSTERIKODU.Name = "gridMUSTERIKODU";
            this.gridMUSTERIKODU.OptionsColumn.AllowEdit = false;
            this.gridMUSTERIKODU.Visible = true;
            this.gridMUSTERIKODU.VisibleIndex = 4;
            this.gridMUSTERIKODU.Width = 80;
            // 
            // gridUNVAN
            // 
            this.gridUNVAN.Caption = "Ünvan";
            this.gridUNVAN.FieldName = "UNVAN";
            this.gridUNVAN.Name = "gridUNVAN";
            this.gridUNVAN.OptionsColumn.AllowEdit = false;
            this.gridUNVAN.Visible = true;
            this.gridUNVAN.VisibleIndex = 5;
            this.gridUNVAN.Width = 180;
            // 
            // gridVERGINUMARASI
            // 
            this.gridVERGINUMARASI.Caption = "Vergi No";
            this.gridVERGINUMARASI.FieldName = "VERGINUMARASI";
            this.gridVERGINUMARASI.Name = "gridVERGINUMARASI";
            this.gridVERGINUMARASI.OptionsColumn.AllowEdit = false;
            this.gridVERGINUMARASI.Visible = true;
            this.gridVERGINUMARASI.VisibleIndex = 6;
            this.gridVERGINUMARASI.Width = 90;
            // 
            // gridPOSTAKUTUSU
            // 
            this.gridPOSTAKUTUSU.Caption = "Posta Kutusu";
            this.gridPOSTAKUTUSU.FieldName = "POSTAKUTUSU";
            this.gridPOSTAKUTUSU.Name = "gridPOSTAKUTUSU";
            this.gridPOSTAKUTUSU.OptionsColumn.AllowEdit = false;
            this.gridPOSTAKUTUSU.Visible = true;
            this.gridPOSTAKUTUSU.VisibleIndex = 7;
            this.gridPOSTAKUTUSU.Width = 200;
            // 
            // gridTUTAR
            // 
            this.gridTUTAR.Caption = "Tutar";
            this.gridTUTAR.FieldName = "TUTAR";
            this.gridTUTAR.Name = "gridTUTAR";
            this.gridTUTAR.OptionsColumn.AllowEdit = false;
            this.gridTUTAR.Visible = true;
            this.gridTUTAR.VisibleIndex = 8;
            this.gridTUTAR.Width = 80;
            // 
            // gidecekFaturalar
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.groupControl1);
            this.Name = "gidecekFaturalar";
            this.Size = new System.Drawing.Size(894, 502);
            this.Load += new System.EventHandler(this.gidecekFaturalar_Load);
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainerControl1)).EndInit();
            this.splitContainerControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridListe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.checkBoxColumn)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.GroupControl groupControl1;
        private DevExpress.XtraEditors.SplitContainerControl splitContainerControl1;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.SimpleButton btnGonder;
        private DevExpress.XtraEditors.SimpleButton btnListele;
        private DevExpress.XtraGrid.GridControl gridListe;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit checkBoxColumn;
        private DevExpress.XtraGrid.Columns.GridColumn gridSec;
        private DevExpress.XtraGrid.Columns.GridColumn gridEVRAKSERI;
        private DevExpress.XtraGrid.Columns.GridColumn gridEVRAKSIRA;
        private DevExpress.XtraGrid.Columns.GridColumn gridTARIH;
        private DevExpress.XtraGrid.Columns.GridColumn gridMUSTERIKODU;
        private DevExpress.XtraGrid.Columns.GridColumn gridUNVAN;
        private DevExpress.XtraGrid.Columns.GridColumn gridVERGINUMARASI;
        private DevExpress.XtraGrid.Columns.GridColumn gridPOSTAKUTUSU;
        private DevExpress.XtraGrid.Columns.GridColumn gridTUTAR;
    }
}
