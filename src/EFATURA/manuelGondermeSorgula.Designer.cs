namespace EFatura
{
    partial class manuelGondermeSorgula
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
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.gridView2 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.btnUnvanSorgula = new DevExpress.XtraEditors.SimpleButton();
            this.btnVNSorgula = new DevExpress.XtraEditors.SimpleButton();
            this.txtUnvan = new DevExpress.XtraEditors.TextEdit();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.txtVergiNumarasi = new DevExpress.XtraEditors.TextEdit();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.btnUBLTRGonder = new DevExpress.XtraEditors.SimpleButton();
            this.btnSec = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.txtUBLTr = new DevExpress.XtraEditors.TextEdit();
            this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.lblVergiNumarasi = new System.Windows.Forms.Label();
            this.lblPostaKutusu = new System.Windows.Forms.Label();
            this.lblUnvan = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUnvan.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVergiNumarasi.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUBLTr.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(307, 10);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(206, 13);
            this.labelControl4.TabIndex = 19;
            this.labelControl4.Text = "VKN ise 10 Hane TCKN ise 11 hane olmalıdır";
            // 
            // gridControl1
            // 
            this.gridControl1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.gridControl1.Location = new System.Drawing.Point(0, 157);
            this.gridControl1.MainView = this.gridView2;
            this.gridControl1.Name = "gridControl1";
            this.gridControl1.Size = new System.Drawing.Size(753, 322);
            this.gridControl1.TabIndex = 17;
            this.gridControl1.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView2});
            this.gridControl1.Click += new System.EventHandler(this.gridControl1_Click);
            // 
            // gridView2
            // 
            this.gridView2.GridControl = this.gridControl1;
            this.gridView2.Name = "gridView2";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(307, 35);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(132, 13);
            this.labelControl3.TabIndex = 18;
            this.labelControl3.Text = "En az 3 Karakter girmelisiniz";
            // 
            // btnUnvanSorgula
            // 
            this.btnUnvanSorgula.Location = new System.Drawing.Point(213, 30);
            this.btnUnvanSorgula.Name = "btnUnvanSorgula";
            this.btnUnvanSorgula.Size = new System.Drawing.Size(75, 23);
            this.btnUnvanSorgula.TabIndex = 16;
            this.btnUnvanSorgula.Text = "Sorgula";
            this.btnUnvanSorgula.Click += new System.EventHandler(this.btnUnvanSorgula_Click);
            // 
            // btnVNSorgula
            // 
            this.btnVNSorgula.Location = new System.Drawing.Point(213, 4);
            this.btnVNSorgula.Name = "btnVNSorgula";
            this.btnVNSorgula.Size = new System.Drawing.Size(75, 23);
            this.btnVNSorgula.TabIndex = 15;
            this.btnVNSorgula.Text = "Sorgula";
            this.btnVNSorgula.Click += new System.EventHandler(this.btnVNSorgula_Click);
            // 
            // txtUnvan
            // 
            this.txtUnvan.Location = new System.Drawing.Point(94, 29);
            this.txtUnvan.Name = "txtUnvan";
            this.txtUnvan.Size = new System.Drawing.Size(100, 20);
            this.txtUnvan.TabIndex = 14;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(7, 32);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(31, 13);
            this.labelControl2.TabIndex = 13;
            this.labelControl2.Text = "Ünvan";
            // 
            // txtVergiNumarasi
            // 
            this.txtVergiNumarasi.Location = new System.Drawing.Point(94, 7);
            this.txtVergiNumarasi.Name = "txtVergiNumarasi";
            this.txtVergiNumarasi.Size = new System.Drawing.Size(100, 20);
            this.txtVergiNumarasi.TabIndex = 12;
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(7, 7);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(71, 13);
            this.labelControl1.TabIndex = 11;
            this.labelControl1.Text = "Vergi Numarasi";
            // 
            // btnUBLTRGonder
            // 
            this.btnUBLTRGonder.Location = new System.Drawing.Point(500, 53);
            this.btnUBLTRGonder.Name = "btnUBLTRGonder";
            this.btnUBLTRGonder.Size = new System.Drawing.Size(230, 23);
            this.btnUBLTRGonder.TabIndex = 31;
            this.btnUBLTRGonder.Text = "Seçili olan müşteriye Ubl TR Gonder";
            this.btnUBLTRGonder.Visible = false;
            this.btnUBLTRGonder.Click += new System.EventHandler(this.btnUBLTRGonder_Click);
            // 
            // btnSec
            // 
            this.btnSec.Location = new System.Drawing.Point(422, 53);
            this.btnSec.Name = "btnSec";
            this.btnSec.Size = new System.Drawing.Size(75, 23);
            this.btnSec.TabIndex = 30;
            this.btnSec.Text = "Seç";
            this.btnSec.Click += new System.EventHandler(this.btnSec_Click);
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(9, 59);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(32, 13);
            this.labelControl5.TabIndex = 29;
            this.labelControl5.Text = "Ubl Tr:";
            // 
            // txtUBLTr
            // 
            this.txtUBLTr.Location = new System.Drawing.Point(94, 54);
            this.txtUBLTr.Name = "txtUBLTr";
            this.txtUBLTr.Size = new System.Drawing.Size(324, 20);
            this.txtUBLTr.TabIndex = 28;
            // 
            // openFileDialog1
            // 
            this.openFileDialog1.FileName = "openFileDialog1";
            // 
            // lblVergiNumarasi
            // 
            this.lblVergiNumarasi.AutoSize = true;
            this.lblVergiNumarasi.Location = new System.Drawing.Point(6, 86);
            this.lblVergiNumarasi.Name = "lblVergiNumarasi";
            this.lblVergiNumarasi.Size = new System.Drawing.Size(10, 13);
            this.lblVergiNumarasi.TabIndex = 32;
            this.lblVergiNumarasi.Text = ".";
            // 
            // lblPostaKutusu
            // 
            this.lblPostaKutusu.AutoSize = true;
            this.lblPostaKutusu.Location = new System.Drawing.Point(6, 105);
            this.lblPostaKutusu.Name = "lblPostaKutusu";
            this.lblPostaKutusu.Size = new System.Drawing.Size(10, 13);
            this.lblPostaKutusu.TabIndex = 33;
            this.lblPostaKutusu.Text = ".";
            // 
            // lblUnvan
            // 
            this.lblUnvan.AutoSize = true;
            this.lblUnvan.Location = new System.Drawing.Point(6, 124);
            this.lblUnvan.Name = "lblUnvan";
            this.lblUnvan.Size = new System.Drawing.Size(10, 13);
            this.lblUnvan.TabIndex = 34;
            this.lblUnvan.Text = ".";
            // 
            // manuelGondermeSorgula
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.lblUnvan);
            this.Controls.Add(this.lblPostaKutusu);
            this.Controls.Add(this.lblVergiNumarasi);
            this.Controls.Add(this.btnUBLTRGonder);
            this.Controls.Add(this.btnSec);
            this.Controls.Add(this.labelControl5);
            this.Controls.Add(this.txtUBLTr);
            this.Controls.Add(this.labelControl4);
            this.Controls.Add(this.gridControl1);
            this.Controls.Add(this.labelControl3);
            this.Controls.Add(this.btnUnvanSorgula);
            this.Controls.Add(this.btnVNSorgula);
            this.Controls.Add(this.txtUnvan);
            this.Controls.Add(this.labelControl2);
            this.Controls.Add(this.txtVergiNumarasi);
            this.Controls.Add(this.labelControl1);
            this.Name = "manuelGondermeSorgula";
            this.Size = new System.Drawing.Size(753, 479);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUnvan.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVergiNumarasi.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtUBLTr.Properties)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView2;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.SimpleButton btnUnvanSorgula;
        private DevExpress.XtraEditors.SimpleButton btnVNSorgula;
        private DevExpress.XtraEditors.TextEdit txtUnvan;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.TextEdit txtVergiNumarasi;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.SimpleButton btnUBLTRGonder;
        private DevExpress.XtraEditors.SimpleButton btnSec;
        private DevExpress.XtraEditors.LabelControl labelControl5;
        private DevExpress.XtraEditors.TextEdit txtUBLTr;
        private System.Windows.Forms.OpenFileDialog openFileDialog1;
        private System.Windows.Forms.Label lblVergiNumarasi;
        private System.Windows.Forms.Label lblPostaKutusu;
        private System.Windows.Forms.Label lblUnvan;



    }
}
