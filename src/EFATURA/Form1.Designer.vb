Namespace EFATURA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.liste = New System.Windows.Forms.DataGridView()
        Me.OKU = New System.Windows.Forms.Button()
        Me.DONUSTUR = New System.Windows.Forms.Button()
        Me.AKTAR = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ÇIKIŞ = New System.Windows.Forms.Button()
        Me.liste2 = New System.Windows.Forms.DataGridView()
        Me.KAYDET = New System.Windows.Forms.Button()
        Me.BelgeSayısı = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HareketSayısı = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ISLEM2 = New System.Windows.Forms.TextBox()
        Me.ISLEM1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ISLEM3 = New System.Windows.Forms.TextBox()
        Me.ISLEM4 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.STOKLISTESEC = New System.Windows.Forms.CheckBox()
        Me.MEVCUTLARIDEGISTIR = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BelgenoMIN = New System.Windows.Forms.TextBox()
        Me.BelgenoMAX = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.liste2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'liste
        '
        Me.liste.AllowUserToAddRows = False
        Me.liste.AllowUserToDeleteRows = False
        Me.liste.BackgroundColor = System.Drawing.SystemColors.Window
        Me.liste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.liste.Location = New System.Drawing.Point(12, 146)
        Me.liste.Name = "liste"
        Me.liste.ReadOnly = True
        Me.liste.RowHeadersVisible = False
        Me.liste.Size = New System.Drawing.Size(992, 184)
        Me.liste.TabIndex = 0
        '
        'OKU
        '
        Me.OKU.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.OKU.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OKU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKU.Location = New System.Drawing.Point(395, 56)
        Me.OKU.Name = "OKU"
        Me.OKU.Size = New System.Drawing.Size(117, 50)
        Me.OKU.TabIndex = 1
        Me.OKU.Text = "OKU"
        Me.OKU.UseVisualStyleBackColor = False
        '
        'DONUSTUR
        '
        Me.DONUSTUR.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.DONUSTUR.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DONUSTUR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DONUSTUR.Location = New System.Drawing.Point(641, 56)
        Me.DONUSTUR.Name = "DONUSTUR"
        Me.DONUSTUR.Size = New System.Drawing.Size(117, 50)
        Me.DONUSTUR.TabIndex = 3
        Me.DONUSTUR.Text = "DÖNÜŞTÜR"
        Me.DONUSTUR.UseVisualStyleBackColor = False
        '
        'AKTAR
        '
        Me.AKTAR.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AKTAR.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AKTAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AKTAR.Location = New System.Drawing.Point(764, 56)
        Me.AKTAR.Name = "AKTAR"
        Me.AKTAR.Size = New System.Drawing.Size(117, 50)
        Me.AKTAR.TabIndex = 4
        Me.AKTAR.Text = "AKTAR"
        Me.AKTAR.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(620, 667)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(305, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Dikkat : Bu İşlemi Günlük Olarak Yapınız."
        '
        'ÇIKIŞ
        '
        Me.ÇIKIŞ.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ÇIKIŞ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ÇIKIŞ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ÇIKIŞ.Location = New System.Drawing.Point(887, 56)
        Me.ÇIKIŞ.Name = "ÇIKIŞ"
        Me.ÇIKIŞ.Size = New System.Drawing.Size(117, 50)
        Me.ÇIKIŞ.TabIndex = 5
        Me.ÇIKIŞ.Text = "ÇIKIŞ"
        Me.ÇIKIŞ.UseVisualStyleBackColor = False
        '
        'liste2
        '
        Me.liste2.AllowUserToAddRows = False
        Me.liste2.AllowUserToDeleteRows = False
        Me.liste2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.liste2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.liste2.Location = New System.Drawing.Point(12, 336)
        Me.liste2.Name = "liste2"
        Me.liste2.ReadOnly = True
        Me.liste2.RowHeadersVisible = False
        Me.liste2.Size = New System.Drawing.Size(992, 272)
        Me.liste2.TabIndex = 9
        '
        'KAYDET
        '
        Me.KAYDET.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.KAYDET.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.KAYDET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KAYDET.Location = New System.Drawing.Point(518, 56)
        Me.KAYDET.Name = "KAYDET"
        Me.KAYDET.Size = New System.Drawing.Size(117, 50)
        Me.KAYDET.TabIndex = 2
        Me.KAYDET.Text = "KAYDET"
        Me.KAYDET.UseVisualStyleBackColor = False
        '
        'BelgeSayısı
        '
        Me.BelgeSayısı.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BelgeSayısı.Location = New System.Drawing.Point(163, 664)
        Me.BelgeSayısı.Name = "BelgeSayısı"
        Me.BelgeSayısı.ReadOnly = True
        Me.BelgeSayısı.Size = New System.Drawing.Size(63, 32)
        Me.BelgeSayısı.TabIndex = 13
        Me.BelgeSayısı.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 667)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 26)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Belge Sayısı :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(278, 667)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 26)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Hareket Sayısı :"
        '
        'HareketSayısı
        '
        Me.HareketSayısı.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.HareketSayısı.Location = New System.Drawing.Point(449, 664)
        Me.HareketSayısı.Name = "HareketSayısı"
        Me.HareketSayısı.ReadOnly = True
        Me.HareketSayısı.Size = New System.Drawing.Size(63, 32)
        Me.HareketSayısı.TabIndex = 15
        Me.HareketSayısı.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Georgia", 20.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.Location = New System.Drawing.Point(516, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(488, 31)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Pepsis to Datasoft Data Transfer- 2019"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(572, 691)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(412, 17)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Vergi No ve Tc Noların Eksiksiz Olduğuna Emin Olunuz."
        '
        'ISLEM2
        '
        Me.ISLEM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM2.Location = New System.Drawing.Point(432, 614)
        Me.ISLEM2.Name = "ISLEM2"
        Me.ISLEM2.ReadOnly = True
        Me.ISLEM2.Size = New System.Drawing.Size(201, 32)
        Me.ISLEM2.TabIndex = 23
        Me.ISLEM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ISLEM1
        '
        Me.ISLEM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM1.Location = New System.Drawing.Point(163, 614)
        Me.ISLEM1.Name = "ISLEM1"
        Me.ISLEM1.ReadOnly = True
        Me.ISLEM1.Size = New System.Drawing.Size(263, 32)
        Me.ISLEM1.TabIndex = 22
        Me.ISLEM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(50, 617)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 26)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "İşlemde : "
        '
        'ISLEM3
        '
        Me.ISLEM3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM3.Location = New System.Drawing.Point(639, 614)
        Me.ISLEM3.Name = "ISLEM3"
        Me.ISLEM3.ReadOnly = True
        Me.ISLEM3.Size = New System.Drawing.Size(108, 32)
        Me.ISLEM3.TabIndex = 25
        Me.ISLEM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ISLEM4
        '
        Me.ISLEM4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM4.Location = New System.Drawing.Point(753, 614)
        Me.ISLEM4.Name = "ISLEM4"
        Me.ISLEM4.ReadOnly = True
        Me.ISLEM4.Size = New System.Drawing.Size(240, 32)
        Me.ISLEM4.TabIndex = 26
        Me.ISLEM4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.mibeliologoyeni
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(307, 84)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'STOKLISTESEC
        '
        Me.STOKLISTESEC.AutoSize = True
        Me.STOKLISTESEC.Checked = True
        Me.STOKLISTESEC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.STOKLISTESEC.Location = New System.Drawing.Point(12, 102)
        Me.STOKLISTESEC.Name = "STOKLISTESEC"
        Me.STOKLISTESEC.Size = New System.Drawing.Size(234, 17)
        Me.STOKLISTESEC.TabIndex = 27
        Me.STOKLISTESEC.Text = "Özel Stok Listesi Kullan. (STOKLISTE.MDB)"
        Me.STOKLISTESEC.UseVisualStyleBackColor = True
        '
        'MEVCUTLARIDEGISTIR
        '
        Me.MEVCUTLARIDEGISTIR.AutoSize = True
        Me.MEVCUTLARIDEGISTIR.Location = New System.Drawing.Point(12, 123)
        Me.MEVCUTLARIDEGISTIR.Name = "MEVCUTLARIDEGISTIR"
        Me.MEVCUTLARIDEGISTIR.Size = New System.Drawing.Size(202, 17)
        Me.MEVCUTLARIDEGISTIR.TabIndex = 28
        Me.MEVCUTLARIDEGISTIR.Text = "Datasofttaki Mevcut Kayıtları Değiştir."
        Me.MEVCUTLARIDEGISTIR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Demi Cond", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(900, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 21)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "ver:05.07.2019"
        '
        'BelgenoMIN
        '
        Me.BelgenoMIN.Location = New System.Drawing.Point(395, 121)
        Me.BelgenoMIN.Name = "BelgenoMIN"
        Me.BelgenoMIN.Size = New System.Drawing.Size(171, 20)
        Me.BelgenoMIN.TabIndex = 30
        '
        'BelgenoMAX
        '
        Me.BelgenoMAX.Location = New System.Drawing.Point(572, 121)
        Me.BelgenoMAX.Name = "BelgenoMAX"
        Me.BelgenoMAX.Size = New System.Drawing.Size(171, 20)
        Me.BelgenoMAX.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(307, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Belge No Aralığı"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(749, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(47, 21)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Bul"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(802, 119)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(47, 21)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = "Sil"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BelgenoMAX)
        Me.Controls.Add(Me.BelgenoMIN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MEVCUTLARIDEGISTIR)
        Me.Controls.Add(Me.STOKLISTESEC)
        Me.Controls.Add(Me.ISLEM4)
        Me.Controls.Add(Me.ISLEM3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ISLEM2)
        Me.Controls.Add(Me.ISLEM1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.HareketSayısı)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BelgeSayısı)
        Me.Controls.Add(Me.KAYDET)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.liste2)
        Me.Controls.Add(Me.ÇIKIŞ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AKTAR)
        Me.Controls.Add(Me.DONUSTUR)
        Me.Controls.Add(Me.OKU)
        Me.Controls.Add(Me.liste)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Fatura"
        CType(Me.liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.liste2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents liste As System.Windows.Forms.DataGridView
    Private WithEvents OKU As System.Windows.Forms.Button
    Private WithEvents DONUSTUR As System.Windows.Forms.Button
    Private WithEvents AKTAR As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents ÇIKIŞ As System.Windows.Forms.Button
    Friend WithEvents liste2 As System.Windows.Forms.DataGridView
    Private WithEvents KAYDET As System.Windows.Forms.Button
    Friend WithEvents BelgeSayısı As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HareketSayısı As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ISLEM2 As System.Windows.Forms.TextBox
    Friend WithEvents ISLEM1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ISLEM3 As System.Windows.Forms.TextBox
    Friend WithEvents ISLEM4 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents STOKLISTESEC As System.Windows.Forms.CheckBox
    Friend WithEvents MEVCUTLARIDEGISTIR As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BelgenoMIN As System.Windows.Forms.TextBox
    Friend WithEvents BelgenoMAX As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
End Namespace
