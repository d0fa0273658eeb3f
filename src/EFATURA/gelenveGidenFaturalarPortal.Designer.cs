namespace EFatura
{
    partial class gelenveGidenFaturalarPortal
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
            this.gridListe = new DevExpress.XtraGrid.GridControl();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridBELGENO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridTARIH = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridVERGINUMARASI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridUNVAN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridTUTAR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridDURUM = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridACIKLAMA = new DevExpress.XtraGrid.Columns.GridColumn();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridListe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupControl1
            // 
            this.groupControl1.Controls.Add(this.gridListe);
            this.groupControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupControl1.Location = new System.Drawing.Point(0, 0);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(894, 502);
            this.groupControl1.TabIndex = 0;
            this.groupControl1.Text = "Portal Belgeleri";
            // 
            // gridListe
            // 
            this.gridListe.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridListe.Location = new System.Drawing.Point(2, 21);
            this.gridListe.MainView = this.gridView1;
            this.gridListe.Name = "gridListe";
            this.gridListe.Size = new System.Drawing.Size(890, 479);
            this.gridListe.TabIndex = 0;
            this.gridListe.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView1});
            // 
            // gridView1
            // 
            this.gridView1.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridBELGENO,
            this.gridTARIH,
            this.gridVERGINUMARASI,
            this.gridUNVAN,
            this.gridTUTAR,
            this.gridDURUM,
            this.gridACIKLAMA});
            this.gridView1.GridControl = this.gridListe;
            this.gridView1.Name = "gridView1";
            // 
            // gridBELGENO
            // 
            this.gridBELGENO.Caption = "Belge No";
            this.gridBELGENO.FieldName = "BELGENO";
            this.gridBELGENO.Name = "gridBELGENO";
            this.gridBELGENO.OptionsColumn.AllowEdit = false;
            this.gridBELGENO.Visible = true;
            this.gridBELGENO.VisibleIndex = 0;
            this.gridBELGENO.Width = 130;
            // 
            // gridTARIH
            // 
            this.gridTARIH.Caption = "Tarih";
            this.gridTARIH.FieldName = "TARIH";
            this.gridTARIH.Name = "gridTARIH";
            this.gridTARIH.OptionsColumn.AllowEdit = false;
            this.gridTARIH.Visible = true;
            this.gridTARIH.VisibleIndex = 1;
            this.gridTARIH.Width = 80;
            // 
            // gridVERGINUMARASI
            // 
            this.gridVERGINUMARASI.Caption = "Vergi No";
            this.gridVERGINUMARASI.FieldName = "VERGINUMARASI";
            this.gridVERGINUMARASI.Name = "gridVERGINUMARASI";
            this.gridVERGINUMARASI.OptionsColumn.AllowEdit = false;
            this.gridVERGINUMARASI.Visible = true;
            this.gridVERGINUMARASI.VisibleIndex = 2;
            this.gridVERGINUMARASI.Width = 90;
            // 
            // gridUNVAN
            // 
            this.gridUNVAN.Caption = "Ünvan";
            this.gridUNVAN.FieldName = "UNVAN";
            this.gridUNVAN.Name = "gridUNVAN";
            this.gridUNVAN.OptionsColumn.AllowEdit = false;
            this.gridUNVAN.Visible = true;
            this.gridUNVAN.VisibleIndex = 3;
            this.gridUNVAN.Width = 200;
            // 
            // gridTUTAR
            // 
            this.gridTUTAR.Caption = "Tutar";
            this.gridTUTAR.FieldName = "TUTAR";
            this.gridTUTAR.Name = "gridTUTAR";
            this.gridTUTAR.OptionsColumn.AllowEdit = false;
            this.gridTUTAR.Visible = true;
            this.gridTUTAR.VisibleIndex = 4;
            this.gridTUTAR.Width = 80;
            // 
            // gridDURUM
            // 
            this.gridDURUM.Caption = "Durum";
            this.gridDURUM.FieldName = "DURUM";
            this.gridDURUM.Name = "gridDURUM";
            this.gridDURUM.OptionsColumn.AllowEdit = false;
            this.gridDURUM.Visible = true;
            this.gridDURUM.VisibleIndex = 5;
            this.gridDURUM.Width = 150;
            // 
            // gridACIKLAMA
            // 
            this.gridACIKLAMA.Caption = "Açıklama";
            this.gridACIKLAMA.FieldName = "ACIKLAMA";
            this.gridACIKLAMA.Name = "gridACIKLAMA";
            this.gridACIKLAMA.OptionsColumn.AllowEdit = false;
            this.gridACIKLAMA.Visible = true;
            this.gridACIKLAMA.VisibleIndex = 6;
            this.gridACIKLAMA.Width = 300;
            // 
            // gelenveGidenFaturalarPortal
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.groupControl1);
            this.Name = "gelenveGidenFaturalarPortal";
            this.Size = new System.Drawing.Size(894, 502);
            this.Load += new System.EventHandler(this.gelenveGidenFaturalarPortal_Load);
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridListe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.GroupControl groupControl1;
        private DevExpress.XtraGrid.GridControl gridListe;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraGrid.Columns.GridColumn gridBELGENO;
        private DevExpress.XtraGrid.Columns.GridColumn gridTARIH;
        private DevExpress.XtraGrid.Columns.GridColumn gridVERGINUMARASI;
        private DevExpress.XtraGrid.Columns.GridColumn gridUNVAN;
        private DevExpress.XtraGrid.Columns.GridColumn gridTUTAR;
        private DevExpress.XtraGrid.Columns.GridColumn gridDURUM;
        private DevExpress.XtraGrid.Columns.GridColumn gridACIKLAMA;
    }
}
