Namespace EFATURA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TRENDYOL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BelgenoMAX = New System.Windows.Forms.TextBox()
        Me.BelgenoMIN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MEVCUTLARIDEGISTIR = New System.Windows.Forms.CheckBox()
        Me.STOKLISTESEC = New System.Windows.Forms.CheckBox()
        Me.ISLEM4 = New System.Windows.Forms.TextBox()
        Me.ISLEM3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ISLEM2 = New System.Windows.Forms.TextBox()
        Me.ISLEM1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HareketSayısı = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BelgeSayısı = New System.Windows.Forms.TextBox()
        Me.KAYDET = New System.Windows.Forms.Button()
        Me.ÇIKIŞ = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AKTAR = New System.Windows.Forms.Button()
        Me.DONUSTUR = New System.Windows.Forms.Button()
        Me.OKU = New System.Windows.Forms.Button()
        Me.liste = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.B_FATURANO = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.B_TARIH = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.B_VKN = New System.Windows.Forms.TextBox()
        Me.liste2 = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.B_ADSOYAD = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.B_TC = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.B_UNVAN = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.B_VDAIRE = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.B_ADRES = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.B_EPOSTA = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.B_CARIKODU = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.H_FATURANO = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.H_STOKKODU = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.H_BIRIM = New System.Windows.Forms.TextBox()
        Me.H_ACIKLAMA = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.H_KDV = New System.Windows.Forms.TextBox()
        Me.H_MIKTAR = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.H_TUTAR = New System.Windows.Forms.TextBox()
        Me.H_BIRIMFYAT = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        CType(Me.liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.liste2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(871, 144)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(47, 21)
        Me.Button2.TabIndex = 149
        Me.Button2.Text = "Sil"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(818, 145)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(47, 21)
        Me.Button1.TabIndex = 148
        Me.Button1.Text = "Bul"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(376, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 147
        Me.Label4.Text = "Belge No Aralığı"
        '
        'BelgenoMAX
        '
        Me.BelgenoMAX.Location = New System.Drawing.Point(641, 146)
        Me.BelgenoMAX.Name = "BelgenoMAX"
        Me.BelgenoMAX.Size = New System.Drawing.Size(171, 20)
        Me.BelgenoMAX.TabIndex = 146
        '
        'BelgenoMIN
        '
        Me.BelgenoMIN.Location = New System.Drawing.Point(464, 146)
        Me.BelgenoMIN.Name = "BelgenoMIN"
        Me.BelgenoMIN.Size = New System.Drawing.Size(171, 20)
        Me.BelgenoMIN.TabIndex = 145
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Demi Cond", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(637, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 21)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "ver:04.01.2021"
        '
        'MEVCUTLARIDEGISTIR
        '
        Me.MEVCUTLARIDEGISTIR.AutoSize = True
        Me.MEVCUTLARIDEGISTIR.Location = New System.Drawing.Point(10, 556)
        Me.MEVCUTLARIDEGISTIR.Name = "MEVCUTLARIDEGISTIR"
        Me.MEVCUTLARIDEGISTIR.Size = New System.Drawing.Size(202, 17)
        Me.MEVCUTLARIDEGISTIR.TabIndex = 143
        Me.MEVCUTLARIDEGISTIR.Text = "Datasofttaki Mevcut Kayıtları Değiştir."
        Me.MEVCUTLARIDEGISTIR.UseVisualStyleBackColor = True
        '
        'STOKLISTESEC
        '
        Me.STOKLISTESEC.AutoSize = True
        Me.STOKLISTESEC.Checked = True
        Me.STOKLISTESEC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.STOKLISTESEC.Location = New System.Drawing.Point(10, 535)
        Me.STOKLISTESEC.Name = "STOKLISTESEC"
        Me.STOKLISTESEC.Size = New System.Drawing.Size(234, 17)
        Me.STOKLISTESEC.TabIndex = 142
        Me.STOKLISTESEC.Text = "Özel Stok Listesi Kullan. (STOKLISTE.MDB)"
        Me.STOKLISTESEC.UseVisualStyleBackColor = True
        '
        'ISLEM4
        '
        Me.ISLEM4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM4.Location = New System.Drawing.Point(764, 584)
        Me.ISLEM4.Name = "ISLEM4"
        Me.ISLEM4.ReadOnly = True
        Me.ISLEM4.Size = New System.Drawing.Size(240, 32)
        Me.ISLEM4.TabIndex = 141
        Me.ISLEM4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ISLEM3
        '
        Me.ISLEM3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM3.Location = New System.Drawing.Point(650, 584)
        Me.ISLEM3.Name = "ISLEM3"
        Me.ISLEM3.ReadOnly = True
        Me.ISLEM3.Size = New System.Drawing.Size(108, 32)
        Me.ISLEM3.TabIndex = 140
        Me.ISLEM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(61, 587)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 26)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "İşlemde : "
        '
        'ISLEM2
        '
        Me.ISLEM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM2.Location = New System.Drawing.Point(443, 584)
        Me.ISLEM2.Name = "ISLEM2"
        Me.ISLEM2.ReadOnly = True
        Me.ISLEM2.Size = New System.Drawing.Size(201, 32)
        Me.ISLEM2.TabIndex = 138
        Me.ISLEM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ISLEM1
        '
        Me.ISLEM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM1.Location = New System.Drawing.Point(174, 584)
        Me.ISLEM1.Name = "ISLEM1"
        Me.ISLEM1.ReadOnly = True
        Me.ISLEM1.Size = New System.Drawing.Size(263, 32)
        Me.ISLEM1.TabIndex = 137
        Me.ISLEM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(576, 649)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(412, 17)
        Me.Label3.TabIndex = 136
        Me.Label3.Text = "Vergi No ve Tc Noların Eksiksiz Olduğuna Emin Olunuz."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Georgia", 20.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.Location = New System.Drawing.Point(300, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(447, 31)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "Trendyol to Datasoft Data Transfer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(289, 625)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 26)
        Me.Label6.TabIndex = 134
        Me.Label6.Text = "Hareket Sayısı :"
        '
        'HareketSayısı
        '
        Me.HareketSayısı.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.HareketSayısı.Location = New System.Drawing.Point(460, 622)
        Me.HareketSayısı.Name = "HareketSayısı"
        Me.HareketSayısı.ReadOnly = True
        Me.HareketSayısı.Size = New System.Drawing.Size(63, 32)
        Me.HareketSayısı.TabIndex = 133
        Me.HareketSayısı.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 625)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 26)
        Me.Label5.TabIndex = 132
        Me.Label5.Text = "Belge Sayısı :"
        '
        'BelgeSayısı
        '
        Me.BelgeSayısı.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BelgeSayısı.Location = New System.Drawing.Point(174, 622)
        Me.BelgeSayısı.Name = "BelgeSayısı"
        Me.BelgeSayısı.ReadOnly = True
        Me.BelgeSayısı.Size = New System.Drawing.Size(63, 32)
        Me.BelgeSayısı.TabIndex = 131
        Me.BelgeSayısı.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KAYDET
        '
        Me.KAYDET.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.KAYDET.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.KAYDET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KAYDET.Location = New System.Drawing.Point(518, 77)
        Me.KAYDET.Name = "KAYDET"
        Me.KAYDET.Size = New System.Drawing.Size(117, 50)
        Me.KAYDET.TabIndex = 124
        Me.KAYDET.Text = "KAYDET"
        Me.KAYDET.UseVisualStyleBackColor = False
        '
        'ÇIKIŞ
        '
        Me.ÇIKIŞ.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ÇIKIŞ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ÇIKIŞ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ÇIKIŞ.Location = New System.Drawing.Point(887, 77)
        Me.ÇIKIŞ.Name = "ÇIKIŞ"
        Me.ÇIKIŞ.Size = New System.Drawing.Size(117, 50)
        Me.ÇIKIŞ.TabIndex = 128
        Me.ÇIKIŞ.Text = "ÇIKIŞ"
        Me.ÇIKIŞ.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(624, 625)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(305, 17)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "Dikkat : Bu İşlemi Günlük Olarak Yapınız."
        '
        'AKTAR
        '
        Me.AKTAR.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AKTAR.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AKTAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AKTAR.Location = New System.Drawing.Point(764, 77)
        Me.AKTAR.Name = "AKTAR"
        Me.AKTAR.Size = New System.Drawing.Size(117, 50)
        Me.AKTAR.TabIndex = 126
        Me.AKTAR.Text = "AKTAR"
        Me.AKTAR.UseVisualStyleBackColor = False
        '
        'DONUSTUR
        '
        Me.DONUSTUR.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.DONUSTUR.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DONUSTUR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DONUSTUR.Location = New System.Drawing.Point(641, 77)
        Me.DONUSTUR.Name = "DONUSTUR"
        Me.DONUSTUR.Size = New System.Drawing.Size(117, 50)
        Me.DONUSTUR.TabIndex = 125
        Me.DONUSTUR.Text = "DÖNÜŞTÜR"
        Me.DONUSTUR.UseVisualStyleBackColor = False
        '
        'OKU
        '
        Me.OKU.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.OKU.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OKU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKU.Location = New System.Drawing.Point(395, 77)
        Me.OKU.Name = "OKU"
        Me.OKU.Size = New System.Drawing.Size(117, 50)
        Me.OKU.TabIndex = 123
        Me.OKU.Text = "OKU"
        Me.OKU.UseVisualStyleBackColor = False
        '
        'liste
        '
        Me.liste.AllowUserToAddRows = False
        Me.liste.AllowUserToDeleteRows = False
        Me.liste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.liste.BackgroundColor = System.Drawing.SystemColors.Window
        Me.liste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.liste.Location = New System.Drawing.Point(284, 176)
        Me.liste.Name = "liste"
        Me.liste.ReadOnly = True
        Me.liste.RowHeadersVisible = False
        Me.liste.Size = New System.Drawing.Size(720, 235)
        Me.liste.TabIndex = 122
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.mibeliologoyeni
        Me.PictureBox1.Location = New System.Drawing.Point(753, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 68)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 130
        Me.PictureBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 13)
        Me.Label10.TabIndex = 154
        Me.Label10.Text = "Fatura No"
        '
        'B_FATURANO
        '
        Me.B_FATURANO.Location = New System.Drawing.Point(82, 16)
        Me.B_FATURANO.Name = "B_FATURANO"
        Me.B_FATURANO.Size = New System.Drawing.Size(126, 20)
        Me.B_FATURANO.TabIndex = 153
        Me.B_FATURANO.Text = "SIP-"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(45, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 156
        Me.Label11.Text = "Tarih"
        '
        'B_TARIH
        '
        Me.B_TARIH.Location = New System.Drawing.Point(82, 42)
        Me.B_TARIH.Name = "B_TARIH"
        Me.B_TARIH.Size = New System.Drawing.Size(126, 20)
        Me.B_TARIH.TabIndex = 155
        Me.B_TARIH.Text = "01.01.2020"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(50, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 158
        Me.Label12.Text = "Vkn"
        '
        'B_VKN
        '
        Me.B_VKN.Location = New System.Drawing.Point(82, 68)
        Me.B_VKN.Name = "B_VKN"
        Me.B_VKN.Size = New System.Drawing.Size(126, 20)
        Me.B_VKN.TabIndex = 157
        Me.B_VKN.Text = "11111111111"
        '
        'liste2
        '
        Me.liste2.AllowUserToAddRows = False
        Me.liste2.AllowUserToDeleteRows = False
        Me.liste2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.liste2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.liste2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.liste2.Location = New System.Drawing.Point(284, 415)
        Me.liste2.Name = "liste2"
        Me.liste2.ReadOnly = True
        Me.liste2.RowHeadersVisible = False
        Me.liste2.Size = New System.Drawing.Size(720, 124)
        Me.liste2.TabIndex = 129
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 149)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 13)
        Me.Label13.TabIndex = 164
        Me.Label13.Text = "Adı Soyadı"
        '
        'B_ADSOYAD
        '
        Me.B_ADSOYAD.Location = New System.Drawing.Point(82, 146)
        Me.B_ADSOYAD.Name = "B_ADSOYAD"
        Me.B_ADSOYAD.Size = New System.Drawing.Size(126, 20)
        Me.B_ADSOYAD.TabIndex = 163
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(42, 123)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 162
        Me.Label14.Text = "TcNo"
        '
        'B_TC
        '
        Me.B_TC.Location = New System.Drawing.Point(82, 120)
        Me.B_TC.Name = "B_TC"
        Me.B_TC.Size = New System.Drawing.Size(126, 20)
        Me.B_TC.TabIndex = 161
        Me.B_TC.Text = "11111111111"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(37, 97)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 160
        Me.Label15.Text = "Ünvan"
        '
        'B_UNVAN
        '
        Me.B_UNVAN.Location = New System.Drawing.Point(82, 94)
        Me.B_UNVAN.Name = "B_UNVAN"
        Me.B_UNVAN.Size = New System.Drawing.Size(126, 20)
        Me.B_UNVAN.TabIndex = 159
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 175)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 13)
        Me.Label16.TabIndex = 166
        Me.Label16.Text = "Vergi Dairesi"
        '
        'B_VDAIRE
        '
        Me.B_VDAIRE.Location = New System.Drawing.Point(82, 172)
        Me.B_VDAIRE.Name = "B_VDAIRE"
        Me.B_VDAIRE.Size = New System.Drawing.Size(126, 20)
        Me.B_VDAIRE.TabIndex = 165
        Me.B_VDAIRE.Text = "."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(42, 201)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 168
        Me.Label17.Text = "Adres"
        '
        'B_ADRES
        '
        Me.B_ADRES.Location = New System.Drawing.Point(82, 198)
        Me.B_ADRES.Name = "B_ADRES"
        Me.B_ADRES.Size = New System.Drawing.Size(126, 20)
        Me.B_ADRES.TabIndex = 167
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(36, 227)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 170
        Me.Label18.Text = "Eposta"
        '
        'B_EPOSTA
        '
        Me.B_EPOSTA.Location = New System.Drawing.Point(82, 224)
        Me.B_EPOSTA.Name = "B_EPOSTA"
        Me.B_EPOSTA.Size = New System.Drawing.Size(126, 20)
        Me.B_EPOSTA.TabIndex = 169
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.B_CARIKODU)
        Me.Panel1.Controls.Add(Me.TextBox19)
        Me.Panel1.Controls.Add(Me.TextBox20)
        Me.Panel1.Controls.Add(Me.TextBox21)
        Me.Panel1.Controls.Add(Me.TextBox22)
        Me.Panel1.Controls.Add(Me.TextBox23)
        Me.Panel1.Controls.Add(Me.TextBox24)
        Me.Panel1.Controls.Add(Me.TextBox25)
        Me.Panel1.Controls.Add(Me.TextBox26)
        Me.Panel1.Controls.Add(Me.TextBox27)
        Me.Panel1.Controls.Add(Me.TextBox18)
        Me.Panel1.Controls.Add(Me.TextBox14)
        Me.Panel1.Controls.Add(Me.TextBox15)
        Me.Panel1.Controls.Add(Me.TextBox16)
        Me.Panel1.Controls.Add(Me.TextBox17)
        Me.Panel1.Controls.Add(Me.TextBox13)
        Me.Panel1.Controls.Add(Me.TextBox12)
        Me.Panel1.Controls.Add(Me.TextBox11)
        Me.Panel1.Controls.Add(Me.TextBox10)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.B_FATURANO)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.B_EPOSTA)
        Me.Panel1.Controls.Add(Me.B_TARIH)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.B_ADRES)
        Me.Panel1.Controls.Add(Me.B_VKN)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.B_VDAIRE)
        Me.Panel1.Controls.Add(Me.B_UNVAN)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.B_ADSOYAD)
        Me.Panel1.Controls.Add(Me.B_TC)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(275, 280)
        Me.Panel1.TabIndex = 171
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(242, 250)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(22, 20)
        Me.TextBox1.TabIndex = 193
        Me.TextBox1.Text = "0"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(214, 250)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(22, 20)
        Me.TextBox2.TabIndex = 192
        Me.TextBox2.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 191
        Me.Label9.Text = "Cari Kodu"
        '
        'B_CARIKODU
        '
        Me.B_CARIKODU.Location = New System.Drawing.Point(82, 250)
        Me.B_CARIKODU.Name = "B_CARIKODU"
        Me.B_CARIKODU.Size = New System.Drawing.Size(126, 20)
        Me.B_CARIKODU.TabIndex = 190
        Me.B_CARIKODU.Text = "TRENDYOL"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(242, 224)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(22, 20)
        Me.TextBox19.TabIndex = 189
        Me.TextBox19.Text = "0"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(242, 198)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(22, 20)
        Me.TextBox20.TabIndex = 188
        Me.TextBox20.Text = "0"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(242, 172)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(22, 20)
        Me.TextBox21.TabIndex = 187
        Me.TextBox21.Text = "0"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(242, 146)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(22, 20)
        Me.TextBox22.TabIndex = 186
        Me.TextBox22.Text = "0"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(242, 120)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(22, 20)
        Me.TextBox23.TabIndex = 185
        Me.TextBox23.Text = "0"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(242, 94)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(22, 20)
        Me.TextBox24.TabIndex = 184
        Me.TextBox24.Text = "0"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(242, 68)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(22, 20)
        Me.TextBox25.TabIndex = 183
        Me.TextBox25.Text = "0"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(242, 42)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(22, 20)
        Me.TextBox26.TabIndex = 182
        Me.TextBox26.Text = "0"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(242, 16)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(22, 20)
        Me.TextBox27.TabIndex = 181
        Me.TextBox27.Text = "0"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(214, 224)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(22, 20)
        Me.TextBox18.TabIndex = 180
        Me.TextBox18.Text = "0"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(214, 198)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(22, 20)
        Me.TextBox14.TabIndex = 179
        Me.TextBox14.Text = "0"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(214, 172)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(22, 20)
        Me.TextBox15.TabIndex = 178
        Me.TextBox15.Text = "0"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(214, 146)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(22, 20)
        Me.TextBox16.TabIndex = 177
        Me.TextBox16.Text = "0"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(214, 120)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(22, 20)
        Me.TextBox17.TabIndex = 176
        Me.TextBox17.Text = "0"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(214, 94)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(22, 20)
        Me.TextBox13.TabIndex = 175
        Me.TextBox13.Text = "0"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(214, 68)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(22, 20)
        Me.TextBox12.TabIndex = 174
        Me.TextBox12.Text = "0"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(214, 42)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(22, 20)
        Me.TextBox11.TabIndex = 173
        Me.TextBox11.Text = "0"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(214, 16)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(22, 20)
        Me.TextBox10.TabIndex = 172
        Me.TextBox10.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 13)
        Me.Label19.TabIndex = 171
        Me.Label19.Text = "FATURA BAŞLIK BİLGİLERİ"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TextBox28)
        Me.Panel2.Controls.Add(Me.TextBox29)
        Me.Panel2.Controls.Add(Me.TextBox30)
        Me.Panel2.Controls.Add(Me.TextBox31)
        Me.Panel2.Controls.Add(Me.TextBox32)
        Me.Panel2.Controls.Add(Me.TextBox33)
        Me.Panel2.Controls.Add(Me.TextBox34)
        Me.Panel2.Controls.Add(Me.TextBox35)
        Me.Panel2.Controls.Add(Me.TextBox37)
        Me.Panel2.Controls.Add(Me.TextBox38)
        Me.Panel2.Controls.Add(Me.TextBox39)
        Me.Panel2.Controls.Add(Me.TextBox40)
        Me.Panel2.Controls.Add(Me.TextBox41)
        Me.Panel2.Controls.Add(Me.TextBox42)
        Me.Panel2.Controls.Add(Me.TextBox43)
        Me.Panel2.Controls.Add(Me.TextBox44)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.H_FATURANO)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.H_STOKKODU)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.H_BIRIM)
        Me.Panel2.Controls.Add(Me.H_ACIKLAMA)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.H_KDV)
        Me.Panel2.Controls.Add(Me.H_MIKTAR)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.H_TUTAR)
        Me.Panel2.Controls.Add(Me.H_BIRIMFYAT)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Location = New System.Drawing.Point(3, 289)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(275, 233)
        Me.Panel2.TabIndex = 172
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(242, 198)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(22, 20)
        Me.TextBox28.TabIndex = 206
        Me.TextBox28.Text = "0"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(242, 172)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(22, 20)
        Me.TextBox29.TabIndex = 205
        Me.TextBox29.Text = "0"
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(242, 146)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(22, 20)
        Me.TextBox30.TabIndex = 204
        Me.TextBox30.Text = "0"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(242, 120)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(22, 20)
        Me.TextBox31.TabIndex = 203
        Me.TextBox31.Text = "0"
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(242, 94)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(22, 20)
        Me.TextBox32.TabIndex = 202
        Me.TextBox32.Text = "0"
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(242, 68)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(22, 20)
        Me.TextBox33.TabIndex = 201
        Me.TextBox33.Text = "0"
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(242, 42)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(22, 20)
        Me.TextBox34.TabIndex = 200
        Me.TextBox34.Text = "0"
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(242, 16)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(22, 20)
        Me.TextBox35.TabIndex = 199
        Me.TextBox35.Text = "0"
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(214, 198)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(22, 20)
        Me.TextBox37.TabIndex = 197
        Me.TextBox37.Text = "0"
        '
        'TextBox38
        '
        Me.TextBox38.Location = New System.Drawing.Point(214, 172)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(22, 20)
        Me.TextBox38.TabIndex = 196
        Me.TextBox38.Text = "0"
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(214, 146)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(22, 20)
        Me.TextBox39.TabIndex = 195
        Me.TextBox39.Text = "0"
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(214, 120)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(22, 20)
        Me.TextBox40.TabIndex = 194
        Me.TextBox40.Text = "0"
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(214, 94)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(22, 20)
        Me.TextBox41.TabIndex = 193
        Me.TextBox41.Text = "0"
        '
        'TextBox42
        '
        Me.TextBox42.Location = New System.Drawing.Point(214, 68)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(22, 20)
        Me.TextBox42.TabIndex = 192
        Me.TextBox42.Text = "0"
        '
        'TextBox43
        '
        Me.TextBox43.Location = New System.Drawing.Point(214, 42)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(22, 20)
        Me.TextBox43.TabIndex = 191
        Me.TextBox43.Text = "0"
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(214, 16)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(22, 20)
        Me.TextBox44.TabIndex = 190
        Me.TextBox44.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(144, 13)
        Me.Label20.TabIndex = 171
        Me.Label20.Text = "FATURA BAŞLIK BİLGİLERİ"
        '
        'H_FATURANO
        '
        Me.H_FATURANO.Location = New System.Drawing.Point(82, 16)
        Me.H_FATURANO.Name = "H_FATURANO"
        Me.H_FATURANO.Size = New System.Drawing.Size(126, 20)
        Me.H_FATURANO.TabIndex = 153
        Me.H_FATURANO.Text = "SIP-"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(22, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 13)
        Me.Label22.TabIndex = 154
        Me.Label22.Text = "Fatura No"
        '
        'H_STOKKODU
        '
        Me.H_STOKKODU.Location = New System.Drawing.Point(82, 42)
        Me.H_STOKKODU.Name = "H_STOKKODU"
        Me.H_STOKKODU.Size = New System.Drawing.Size(126, 20)
        Me.H_STOKKODU.TabIndex = 155
        Me.H_STOKKODU.Text = "INTERNET"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(47, 201)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 13)
        Me.Label23.TabIndex = 168
        Me.Label23.Text = "Birim"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(19, 45)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 13)
        Me.Label24.TabIndex = 156
        Me.Label24.Text = "Stok Kodu"
        '
        'H_BIRIM
        '
        Me.H_BIRIM.Location = New System.Drawing.Point(82, 198)
        Me.H_BIRIM.Name = "H_BIRIM"
        Me.H_BIRIM.Size = New System.Drawing.Size(126, 20)
        Me.H_BIRIM.TabIndex = 167
        '
        'H_ACIKLAMA
        '
        Me.H_ACIKLAMA.Location = New System.Drawing.Point(82, 68)
        Me.H_ACIKLAMA.Name = "H_ACIKLAMA"
        Me.H_ACIKLAMA.Size = New System.Drawing.Size(126, 20)
        Me.H_ACIKLAMA.TabIndex = 157
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(22, 175)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 13)
        Me.Label25.TabIndex = 166
        Me.Label25.Text = "Kdv Oranı"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(26, 71)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 13)
        Me.Label26.TabIndex = 158
        Me.Label26.Text = "Açıklama"
        '
        'H_KDV
        '
        Me.H_KDV.Location = New System.Drawing.Point(82, 172)
        Me.H_KDV.Name = "H_KDV"
        Me.H_KDV.Size = New System.Drawing.Size(126, 20)
        Me.H_KDV.TabIndex = 165
        '
        'H_MIKTAR
        '
        Me.H_MIKTAR.Location = New System.Drawing.Point(82, 94)
        Me.H_MIKTAR.Name = "H_MIKTAR"
        Me.H_MIKTAR.Size = New System.Drawing.Size(126, 20)
        Me.H_MIKTAR.TabIndex = 159
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(44, 149)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 13)
        Me.Label27.TabIndex = 164
        Me.Label27.Text = "Tutar"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(37, 97)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 13)
        Me.Label28.TabIndex = 160
        Me.Label28.Text = "Miktar"
        '
        'H_TUTAR
        '
        Me.H_TUTAR.Location = New System.Drawing.Point(82, 146)
        Me.H_TUTAR.Name = "H_TUTAR"
        Me.H_TUTAR.Size = New System.Drawing.Size(126, 20)
        Me.H_TUTAR.TabIndex = 163
        '
        'H_BIRIMFYAT
        '
        Me.H_BIRIMFYAT.Location = New System.Drawing.Point(82, 120)
        Me.H_BIRIMFYAT.Name = "H_BIRIMFYAT"
        Me.H_BIRIMFYAT.Size = New System.Drawing.Size(126, 20)
        Me.H_BIRIMFYAT.TabIndex = 161
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(22, 123)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 13)
        Me.Label29.TabIndex = 162
        Me.Label29.Text = "Birim Fiyat"
        '
        'TRENDYOL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 691)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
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
        Me.Name = "TRENDYOL"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TRENDYOL"
        CType(Me.liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.liste2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BelgenoMAX As System.Windows.Forms.TextBox
    Friend WithEvents BelgenoMIN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MEVCUTLARIDEGISTIR As System.Windows.Forms.CheckBox
    Friend WithEvents STOKLISTESEC As System.Windows.Forms.CheckBox
    Friend WithEvents ISLEM4 As System.Windows.Forms.TextBox
    Friend WithEvents ISLEM3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ISLEM2 As System.Windows.Forms.TextBox
    Friend WithEvents ISLEM1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HareketSayısı As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BelgeSayısı As System.Windows.Forms.TextBox
    Private WithEvents KAYDET As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents ÇIKIŞ As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents AKTAR As System.Windows.Forms.Button
    Private WithEvents DONUSTUR As System.Windows.Forms.Button
    Private WithEvents OKU As System.Windows.Forms.Button
    Friend WithEvents liste As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents B_FATURANO As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents B_TARIH As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents B_VKN As System.Windows.Forms.TextBox
    Friend WithEvents liste2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents B_ADSOYAD As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents B_TC As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents B_UNVAN As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents B_VDAIRE As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents B_ADRES As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents B_EPOSTA As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents H_FATURANO As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents H_STOKKODU As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents H_BIRIM As System.Windows.Forms.TextBox
    Friend WithEvents H_ACIKLAMA As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents H_KDV As System.Windows.Forms.TextBox
    Friend WithEvents H_MIKTAR As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents H_TUTAR As System.Windows.Forms.TextBox
    Friend WithEvents H_BIRIMFYAT As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents B_CARIKODU As System.Windows.Forms.TextBox
End Class
End Namespace
