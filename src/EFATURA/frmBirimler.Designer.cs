namespace EFatura
{
    partial class frmBirimler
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

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.groupControl1 = new DevExpress.XtraEditors.GroupControl();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.txtBirimAdi = new DevExpress.XtraEditors.TextEdit();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.txtUBLKodu = new DevExpress.XtraEditors.TextEdit();
            this.btnKaydet = new DevExpress.XtraEditors.SimpleButton();
            this.btnSil = new DevExpress.XtraEditors.SimpleButton();
            this.btnKapat = new DevExpress.XtraEditors.SimpleButton();
            this.gridBirimler = new DevExpress.XtraGrid.GridControl();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridBIRIM = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridUBLKODU = new DevExpress.XtraGrid.Columns.GridColumn();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBirimAdi.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUBLKodu.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridBirimler)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupControl1
            // 
            this.groupControl1.Controls.Add(this.labelControl1);
            this.groupControl1.Controls.Add(this.txtBirimAdi);
            this.groupControl1.Controls.Add(this.labelControl2);
            this.groupControl1.Controls.Add(this.txtUBLKodu);
            this.groupControl1.Controls.Add(this.btnKaydet);
            this.groupControl1.Controls.Add(this.btnSil);
            this.groupControl1.Controls.Add(this.btnKapat);
            this.groupControl1.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupControl1.Location = new System.Drawing.Point(0, 0);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(534, 70);
            this.groupControl1.TabIndex = 0;
            this.groupControl1.Text = "Birim Setleri";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(10, 33);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Text = "Birim:";
            // 
            // txtBirimAdi
            // 
            this.txtBirimAdi.Location = new System.Drawing.Point(50, 30);
            this.txtBirimAdi.Name = "txtBirimAdi";
            this.txtBirimAdi.Size = new System.Drawing.Size(100, 20);
            this.txtBirimAdi.TabIndex = 1;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(160, 33);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Text = "UBL Kodu:";
            // 
            // txtUBLKodu
            // 
            this.txtUBLKodu.Location = new System.Drawing.Point(225, 30);
            this.txtUBLKodu.Name = "txtUBLKodu";
            this.txtUBLKodu.Size = new System.Drawing.Size(60, 20);
            this.txtUBLKodu.TabIndex = 2;
            // 
            // btnKaydet
            // 
            this.btnKaydet.Location = new System.Drawing.Point(295, 27);
            this.btnKaydet.Name = "btnKaydet";
            this.btnKaydet.Size = new System.Drawing.Size(70, 26);
            this.btnKaydet.TabIndex = 3;
            this.btnKaydet.Text = "Kaydet";
            this.btnKaydet.Click += new System.EventHandler(this.btnKaydet_Click);
            // 
            // btnSil
            // 
            this.btnSil.Location = new System.Drawing.Point(371, 27);
            this.btnSil.Name = "btnSil";
            this.btnSil.Size = new System.Drawing.Size(70, 26);
            this.btnSil.TabIndex = 4;
            this.btnSil.Text = "Sil";
            this.btnSil.Click += new System.EventHandler(this.btnSil_Click);
            // 
            // btnKapat
            // 
            this.btnKapat.Location = new System.Drawing.Point(447, 27);
            this.btnKapat.Name = "btnKapat";
            this.btnKapat.Size = new System.Drawing.Size(70, 26);
            this.btnKapat.TabIndex = 5;
            this.btnKapat.Text = "Kapat";
            this.btnKapat.Click += new System.EventHandler(this.btnKapat_Click);
            // 
            // gridBirimler
            // 
            this.gridBirimler.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridBirimler.Location = new System.Drawing.Point(0, 70);
            this.gridBirimler.MainView = this.gridView1;
            this.gridBirimler.Name = "gridBirimler";
            this.gridBirimler.Size = new System.Drawing.Size(534, 291);
            this.gridBirimler.TabIndex = 6;
            this.gridBirimler.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView1});
            this.gridBirimler.Click += new System.EventHandler(this.gridBirimler_Click);
            // 
            // gridView1
            // 
            this.gridView1.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridBIRIM,
            this.gridUBLKODU});
            this.gridView1.GridControl = this.gridBirimler;
            this.gridView1.Name = "gridView1";
            // 
            // gridBIRIM
            // 
            this.gridBIRIM.Caption = "Birim";
            this.gridBIRIM.FieldName = "unit_ismi";
            this.gridBIRIM.Name = "gridBIRIM";
            this.gridBIRIM.OptionsColumn.AllowEdit = false;
            this.gridBIRIM.Visible = true;
            this.gridBIRIM.VisibleIndex = 0;
            this.gridBIRIM.Width = 200;
            // 
            // gridUBLKODU
            // 
            this.gridUBLKODU.Caption = "UBL Kodu";
            this.gridUBLKODU.FieldName = "unit_UC_kod";
            this.gridUBLKODU.Name = "gridUBLKODU";
            this.gridUBLKODU.OptionsColumn.AllowEdit = false;
            this.gridUBLKODU.Visible = true;
            this.gridUBLKODU.VisibleIndex = 1;
            this.gridUBLKODU.Width = 120;
            // 
            // frmBirimler
            // 
            this.ClientSize = new System.Drawing.Size(534, 361);
            this.Controls.Add(this.gridBirimler);
            this.Controls.Add(this.groupControl1);
            this.Name = "frmBirimler";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Birim Setlerini Eşleştir";
            this.Load += new System.EventHandler(this.frmBirimler_Load);
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            this.groupControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBirimAdi.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUBLKodu.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridBirimler)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private DevExpress.XtraEditors.GroupControl groupControl1;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.TextEdit txtBirimAdi;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.TextEdit txtUBLKodu;
        private DevExpress.XtraEditors.SimpleButton btnKaydet;
        private DevExpress.XtraEditors.SimpleButton btnSil;
        private DevExpress.XtraEditors.SimpleButton btnKapat;
        private DevExpress.XtraGrid.GridControl gridBirimler;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraGrid.Columns.GridColumn gridBIRIM;
        private DevExpress.XtraGrid.Columns.GridColumn gridUBLKODU;
    }
}
