namespace EFatura
{
    partial class frmKurulum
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
            this.txtAnaBaglanti = new DevExpress.XtraEditors.TextEdit();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.txtSirketBaglanti = new DevExpress.XtraEditors.TextEdit();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.txtTicariSistem = new DevExpress.XtraEditors.TextEdit();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.txtVersiyon = new DevExpress.XtraEditors.TextEdit();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.txtSirketVeriTabani = new DevExpress.XtraEditors.TextEdit();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.txtSirketKodu = new DevExpress.XtraEditors.TextEdit();
            this.btnKaydet = new DevExpress.XtraEditors.SimpleButton();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupControl1
            // 
            this.groupControl1.Controls.Add(this.labelControl1);
            this.groupControl1.Controls.Add(this.txtAnaBaglanti);
            this.groupControl1.Controls.Add(this.labelControl2);
            this.groupControl1.Controls.Add(this.txtSirketBaglanti);
            this.groupControl1.Controls.Add(this.labelControl3);
            this.groupControl1.Controls.Add(this.txtTicariSistem);
            this.groupControl1.Controls.Add(this.labelControl4);
            this.groupControl1.Controls.Add(this.txtVersiyon);
            this.groupControl1.Controls.Add(this.labelControl5);
            this.groupControl1.Controls.Add(this.txtSirketVeriTabani);
            this.groupControl1.Controls.Add(this.labelControl6);
            this.groupControl1.Controls.Add(this.txtSirketKodu);
            this.groupControl1.Controls.Add(this.btnKaydet);
            this.groupControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupControl1.Location = new System.Drawing.Point(0, 0);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(584, 231);
            this.groupControl1.TabIndex = 0;
            this.groupControl1.Text = "Kurulum";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(12, 32);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Text = "Ana Veritabanı Bağlantısı:";
            // 
            // txtAnaBaglanti
            // 
            this.txtAnaBaglanti.Location = new System.Drawing.Point(180, 29);
            this.txtAnaBaglanti.Name = "txtAnaBaglanti";
            this.txtAnaBaglanti.Size = new System.Drawing.Size(390, 20);
            this.txtAnaBaglanti.TabIndex = 1;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(12, 58);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Text = "Şirket Veritabanı Bağlantısı:";
            // 
            // txtSirketBaglanti
            // 
            this.txtSirketBaglanti.Location = new System.Drawing.Point(180, 55);
            this.txtSirketBaglanti.Name = "txtSirketBaglanti";
            this.txtSirketBaglanti.Size = new System.Drawing.Size(390, 20);
            this.txtSirketBaglanti.TabIndex = 2;
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(12, 84);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Text = "Ticari Sistem:";
            // 
            // txtTicariSistem
            // 
            this.txtTicariSistem.Location = new System.Drawing.Point(180, 81);
            this.txtTicariSistem.Name = "txtTicariSistem";
            this.txtTicariSistem.Size = new System.Drawing.Size(160, 20);
            this.txtTicariSistem.TabIndex = 3;
            this.txtTicariSistem.Text = "NORVELIA";
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(12, 110);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Text = "Ticari Sistem Versiyonu:";
            // 
            // txtVersiyon
            // 
            this.txtVersiyon.Location = new System.Drawing.Point(180, 107);
            this.txtVersiyon.Name = "txtVersiyon";
            this.txtVersiyon.Size = new System.Drawing.Size(160, 20);
            this.txtVersiyon.TabIndex = 4;
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(12, 136);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Text = "Şirket Veritabanı:";
            // 
            // txtSirketVeriTabani
            // 
            this.txtSirketVeriTabani.Location = new System.Drawing.Point(180, 133);
            this.txtSirketVeriTabani.Name = "txtSirketVeriTabani";
            this.txtSirketVeriTabani.Size = new System.Drawing.Size(160, 20);
            this.txtSirketVeriTabani.TabIndex = 5;
            // 
            // labelControl6
            // 
            this.labelControl6.Location = new System.Drawing.Point(12, 162);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Text = "Şirket Kodu:";
            // 
            // txtSirketKodu
            // 
            this.txtSirketKodu.Location = new System.Drawing.Point(180, 159);
            this.txtSirketKodu.Name = "txtSirketKodu";
            this.txtSirketKodu.Size = new System.Drawing.Size(160, 20);
            this.txtSirketKodu.TabIndex = 6;
            // 
            // btnKaydet
            // 
            this.btnKaydet.Location = new System.Drawing.Point(470, 190);
            this.btnKaydet.Name = "btnKaydet";
            this.btnKaydet.Size = new System.Drawing.Size(100, 28);
            this.btnKaydet.TabIndex = 7;
            this.btnKaydet.Text = "Kaydet";
            this.btnKaydet.Click += new System.EventHandler(this.btnKaydet_Click);
            // 
            // frmKurulum
            // 
            this.ClientSize = new System.Drawing.Size(584, 231);
            this.Controls.Add(this.groupControl1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.Name = "frmKurulum";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "E-Fatura Kurulum";
            this.Load += new System.EventHandler(this.frmKurulum_Load);
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            this.groupControl1.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion

        private DevExpress.XtraEditors.GroupControl groupControl1;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.TextEdit txtAnaBaglanti;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.TextEdit txtSirketBaglanti;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.TextEdit txtTicariSistem;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.TextEdit txtVersiyon;
        private DevExpress.XtraEditors.LabelControl labelControl5;
        private DevExpress.XtraEditors.TextEdit txtSirketVeriTabani;
        private DevExpress.XtraEditors.LabelControl labelControl6;
        private DevExpress.XtraEditors.TextEdit txtSirketKodu;
        private DevExpress.XtraEditors.SimpleButton btnKaydet;
    }
}
