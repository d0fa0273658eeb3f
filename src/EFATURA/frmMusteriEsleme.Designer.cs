namespace EFatura
{
    partial class frmMusteriEsleme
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

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.gridEslesme = new System.Windows.Forms.DataGridView();
            this.btnKaydet = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.gridEslesme)).BeginInit();
            this.SuspendLayout();
            // 
            // gridEslesme
            // 
            this.gridEslesme.AllowUserToAddRows = false;
            this.gridEslesme.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.gridEslesme.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridEslesme.Name = "gridEslesme";
            this.gridEslesme.TabIndex = 0;
            this.gridEslesme.CellBeginEdit += new System.Windows.Forms.DataGridViewCellCancelEventHandler(this.gridEslesme_CellBeginEdit);
            // 
            // btnKaydet
            // 
            this.btnKaydet.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.btnKaydet.Name = "btnKaydet";
            this.btnKaydet.Size = new System.Drawing.Size(584, 30);
            this.btnKaydet.TabIndex = 1;
            this.btnKaydet.Text = "Kaydet";
            this.btnKaydet.Click += new System.EventHandler(this.btnKaydet_Click);
            // 
            // frmMusteriEsleme
            // 
            this.ClientSize = new System.Drawing.Size(584, 361);
            this.Controls.Add(this.gridEslesme);
            this.Controls.Add(this.btnKaydet);
            this.Name = "frmMusteriEsleme";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Load += new System.EventHandler(this.frmMusteriEsleme_Load);
            ((System.ComponentModel.ISupportInitialize)(this.gridEslesme)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.DataGridView gridEslesme;
        private System.Windows.Forms.Button btnKaydet;
    }
}
