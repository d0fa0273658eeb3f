using System;
using System.Windows.Forms;
using tr.gov.tubitak.uekae.esya.api.crypto.util;
using System.IO.Compression;
using tr.gov.tubitak.uekae.esya.api.cmssignature.example.util;
using tr.gov.tubitak.uekae.esya.api.smartcard.pkcs11;
using tr.gov.tubitak.uekae.esya.api.xades.example.efatura;

namespace eFatura
{
    partial class frmMain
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
            this.btnSignXML = new System.Windows.Forms.Button();
            this.btnValidateXML = new System.Windows.Forms.Button();
            this.openFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.tbFileName = new System.Windows.Forms.TextBox();
            this.btnSelectFile = new System.Windows.Forms.Button();
            this.btnSmartCards = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // btnSignXML
            // 
            this.btnSignXML.Location = new System.Drawing.Point(329, 64);
            this.btnSignXML.Name = "btnSignXML";
            this.btnSignXML.Size = new System.Drawing.Size(107, 23);
            this.btnSignXML.TabIndex = 0;
            this.btnSignXML.Text = "İmzala";
            this.btnSignXML.UseVisualStyleBackColor = true;
            this.btnSignXML.Click += new System.EventHandler(this.btnSignXML_Click);
            // 
            // btnValidateXML
            // 
            this.btnValidateXML.Location = new System.Drawing.Point(442, 64);
            this.btnValidateXML.Name = "btnValidateXML";
            this.btnValidateXML.Size = new System.Drawing.Size(98, 23);
            this.btnValidateXML.TabIndex = 1;
            this.btnValidateXML.Text = "Kontrol Et";
            this.btnValidateXML.UseVisualStyleBackColor = true;
            this.btnValidateXML.Click += new System.EventHandler(this.btnValidateXML_Click);
            // 
            // openFileDialog
            // 
            this.openFileDialog.DefaultExt = "xml";
            this.openFileDialog.Filter = "Fatura Dosyaları (*.xml)|*.xml";
            // 
            // tbFileName
            // 
            this.tbFileName.Location = new System.Drawing.Point(12, 22);
            this.tbFileName.Name = "tbFileName";
            this.tbFileName.Size = new System.Drawing.Size(496, 20);
            this.tbFileName.TabIndex = 2;
            // 
            // btnSelectFile
            // 
            this.btnSelectFile.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(162)));
            this.btnSelectFile.Location = new System.Drawing.Point(512, 21);
            this.btnSelectFile.Name = "btnSelectFile";
            this.btnSelectFile.Size = new System.Drawing.Size(28, 22);
            this.btnSelectFile.TabIndex = 3;
            this.btnSelectFile.Text = "...";
            this.btnSelectFile.UseVisualStyleBackColor = true;
            this.btnSelectFile.Click += new System.EventHandler(this.btnSelectFile_Click);
            // 
            // btnSmartCards
            // 
            this.btnSmartCards.Location = new System.Drawing.Point(13, 64);
            this.btnSmartCards.Name = "btnSmartCards";
            this.btnSmartCards.Size = new System.Drawing.Size(75, 23);
            this.btnSmartCards.TabIndex = 4;
            this.btnSmartCards.Text = "Smart Card";
            this.btnSmartCards.UseVisualStyleBackColor = true;
            this.btnSmartCards.Click += new System.EventHandler(this.btnSmartCards_Click);
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(551, 99);
            this.Controls.Add(this.btnSmartCards);
            this.Controls.Add(this.btnSelectFile);
            this.Controls.Add(this.tbFileName);
            this.Controls.Add(this.btnValidateXML);
            this.Controls.Add(this.btnSignXML);
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "XML İmzalayıcı";
            this.Shown += new System.EventHandler(this.frmMain_Shown);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button btnSignXML;
        private System.Windows.Forms.Button btnValidateXML;
        private System.Windows.Forms.OpenFileDialog openFileDialog;
        private System.Windows.Forms.TextBox tbFileName;
        private System.Windows.Forms.Button btnSelectFile;
        private System.Windows.Forms.Button btnSmartCards;
    }
}
