Namespace EFATURA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MIKRO_MUHASEBEFIS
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
        Me.ISLEM3 = New System.Windows.Forms.TextBox
        Me.ISLEM7 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TGELECEK = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TIPTALKDV = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TIPTALSATIS = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TPOS = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TKASA = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TSATIS = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TSATISKDV = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SEC11 = New System.Windows.Forms.TextBox
        Me.BELGE_TARIHI = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SONFISNO1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.SEC12 = New System.Windows.Forms.TextBox
        Me.ISLEM4 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ISLEM9 = New System.Windows.Forms.TextBox
        Me.ISLEM5 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ISLEM6 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ISLEM1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ISLEM2 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ISLEM8 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.İşlem = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.HareketSayısı = New System.Windows.Forms.TextBox
        Me.BelgeSayısı = New System.Windows.Forms.TextBox
        Me.KAYDET = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.liste2 = New System.Windows.Forms.DataGridView
        Me.ÇIKIŞ = New System.Windows.Forms.Button
        Me.İŞLEMTİPİ = New System.Windows.Forms.Button
        Me.OKU = New System.Windows.Forms.Button
        Me.liste = New System.Windows.Forms.DataGridView
        Me.Panel1.SuspendLayout()
        CType(Me.liste2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.liste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ISLEM3
        '
        Me.ISLEM3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM3.Location = New System.Drawing.Point(739, 650)
        Me.ISLEM3.Name = "ISLEM3"
        Me.ISLEM3.ReadOnly = True
        Me.ISLEM3.Size = New System.Drawing.Size(80, 22)
        Me.ISLEM3.TabIndex = 314
        Me.ISLEM3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ISLEM7
        '
        Me.ISLEM7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM7.Location = New System.Drawing.Point(504, 650)
        Me.ISLEM7.Name = "ISLEM7"
        Me.ISLEM7.ReadOnly = True
        Me.ISLEM7.Size = New System.Drawing.Size(143, 22)
        Me.ISLEM7.TabIndex = 318
        Me.ISLEM7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.Location = New System.Drawing.Point(925, 631)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 317
        Me.Label12.Text = "Tutar"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.Location = New System.Drawing.Point(652, 655)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 316
        Me.Label11.Text = "Tutar Leng"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TGELECEK)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.TIPTALKDV)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.TIPTALSATIS)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.TPOS)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.TKASA)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TSATIS)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TSATISKDV)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.SEC11)
        Me.Panel1.Controls.Add(Me.BELGE_TARIHI)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.SONFISNO1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.SEC12)
        Me.Panel1.Location = New System.Drawing.Point(12, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1161, 212)
        Me.Panel1.TabIndex = 322
        '
        'TGELECEK
        '
        Me.TGELECEK.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TGELECEK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TGELECEK.Location = New System.Drawing.Point(742, 177)
        Me.TGELECEK.Name = "TGELECEK"
        Me.TGELECEK.Size = New System.Drawing.Size(248, 23)
        Me.TGELECEK.TabIndex = 294
        Me.TGELECEK.Text = "380.01.999"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label23.Location = New System.Drawing.Point(568, 180)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(169, 17)
        Me.Label23.TabIndex = 295
        Me.Label23.Text = "GELECEK-SATIŞ HESABI"
        '
        'TIPTALKDV
        '
        Me.TIPTALKDV.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TIPTALKDV.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TIPTALKDV.Location = New System.Drawing.Point(742, 122)
        Me.TIPTALKDV.Name = "TIPTALKDV"
        Me.TIPTALKDV.Size = New System.Drawing.Size(248, 23)
        Me.TIPTALKDV.TabIndex = 292
        Me.TIPTALKDV.Text = "391.01.002"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.Location = New System.Drawing.Point(560, 125)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(175, 17)
        Me.Label22.TabIndex = 293
        Me.Label22.Text = "İPTAL-SATIŞ KDV HESABI"
        '
        'TIPTALSATIS
        '
        Me.TIPTALSATIS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TIPTALSATIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TIPTALSATIS.Location = New System.Drawing.Point(742, 148)
        Me.TIPTALSATIS.Name = "TIPTALSATIS"
        Me.TIPTALSATIS.Size = New System.Drawing.Size(248, 23)
        Me.TIPTALSATIS.TabIndex = 290
        Me.TIPTALSATIS.Text = "610.01.013"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label21.Location = New System.Drawing.Point(594, 151)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(143, 17)
        Me.Label21.TabIndex = 291
        Me.Label21.Text = "İPTAL-SATIŞ HESABI"
        '
        'TPOS
        '
        Me.TPOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TPOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TPOS.Location = New System.Drawing.Point(742, 93)
        Me.TPOS.Name = "TPOS"
        Me.TPOS.Size = New System.Drawing.Size(248, 23)
        Me.TPOS.TabIndex = 288
        Me.TPOS.Text = "108.01.003"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label20.Location = New System.Drawing.Point(643, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 17)
        Me.Label20.TabIndex = 289
        Me.Label20.Text = "POS HESABI"
        '
        'TKASA
        '
        Me.TKASA.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TKASA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TKASA.Location = New System.Drawing.Point(742, 64)
        Me.TKASA.Name = "TKASA"
        Me.TKASA.Size = New System.Drawing.Size(248, 23)
        Me.TKASA.TabIndex = 286
        Me.TKASA.Text = "100.01.001"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.Location = New System.Drawing.Point(636, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 287
        Me.Label7.Text = "KASA HESABI"
        '
        'TSATIS
        '
        Me.TSATIS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSATIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TSATIS.Location = New System.Drawing.Point(742, 35)
        Me.TSATIS.Name = "TSATIS"
        Me.TSATIS.Size = New System.Drawing.Size(248, 23)
        Me.TSATIS.TabIndex = 284
        Me.TSATIS.Text = "600.15.001"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(636, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.TabIndex = 285
        Me.Label4.Text = "SATIŞ HESABI"
        '
        'TSATISKDV
        '
        Me.TSATISKDV.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TSATISKDV.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TSATISKDV.Location = New System.Drawing.Point(742, 6)
        Me.TSATISKDV.Name = "TSATISKDV"
        Me.TSATISKDV.Size = New System.Drawing.Size(248, 23)
        Me.TSATISKDV.TabIndex = 282
        Me.TSATISKDV.Text = "391.01.001"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(604, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 17)
        Me.Label1.TabIndex = 283
        Me.Label1.Text = "SATIŞ KDV HESABI"
        '
        'SEC11
        '
        Me.SEC11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SEC11.Location = New System.Drawing.Point(161, 3)
        Me.SEC11.Name = "SEC11"
        Me.SEC11.Size = New System.Drawing.Size(327, 23)
        Me.SEC11.TabIndex = 278
        Me.SEC11.Text = "C:\EFATURA\MIKRO\MIKRO.xls"
        '
        'BELGE_TARIHI
        '
        Me.BELGE_TARIHI.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BELGE_TARIHI.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BELGE_TARIHI.Location = New System.Drawing.Point(161, 61)
        Me.BELGE_TARIHI.Name = "BELGE_TARIHI"
        Me.BELGE_TARIHI.Size = New System.Drawing.Size(248, 23)
        Me.BELGE_TARIHI.TabIndex = 274
        Me.BELGE_TARIHI.Text = "01.01.2019"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(59, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 17)
        Me.Label2.TabIndex = 275
        Me.Label2.Text = "İŞLEM TARİHİ"
        '
        'SONFISNO1
        '
        Me.SONFISNO1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SONFISNO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SONFISNO1.Location = New System.Drawing.Point(161, 90)
        Me.SONFISNO1.Name = "SONFISNO1"
        Me.SONFISNO1.Size = New System.Drawing.Size(248, 23)
        Me.SONFISNO1.TabIndex = 276
        Me.SONFISNO1.Text = "1000"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(68, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 17)
        Me.Label3.TabIndex = 277
        Me.Label3.Text = "SON FİŞ NO"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.Location = New System.Drawing.Point(44, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(108, 17)
        Me.Label19.TabIndex = 279
        Me.Label19.Text = "DOSYA YOLU"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label18.Location = New System.Drawing.Point(68, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 17)
        Me.Label18.TabIndex = 281
        Me.Label18.Text = "SAYFA ADI"
        '
        'SEC12
        '
        Me.SEC12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SEC12.Location = New System.Drawing.Point(161, 32)
        Me.SEC12.Name = "SEC12"
        Me.SEC12.Size = New System.Drawing.Size(327, 23)
        Me.SEC12.TabIndex = 280
        Me.SEC12.Text = "Sayfa1"
        '
        'ISLEM4
        '
        Me.ISLEM4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM4.Location = New System.Drawing.Point(975, 626)
        Me.ISLEM4.Name = "ISLEM4"
        Me.ISLEM4.ReadOnly = True
        Me.ISLEM4.Size = New System.Drawing.Size(156, 22)
        Me.ISLEM4.TabIndex = 315
        Me.ISLEM4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.Location = New System.Drawing.Point(457, 655)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 319
        Me.Label15.Text = "Fiyat"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label16.Location = New System.Drawing.Point(828, 631)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 13)
        Me.Label16.TabIndex = 313
        Me.Label16.Text = "Kdv"
        '
        'ISLEM9
        '
        Me.ISLEM9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM9.Location = New System.Drawing.Point(869, 626)
        Me.ISLEM9.Name = "ISLEM9"
        Me.ISLEM9.ReadOnly = True
        Me.ISLEM9.Size = New System.Drawing.Size(48, 22)
        Me.ISLEM9.TabIndex = 312
        Me.ISLEM9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ISLEM5
        '
        Me.ISLEM5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM5.Location = New System.Drawing.Point(343, 650)
        Me.ISLEM5.Name = "ISLEM5"
        Me.ISLEM5.ReadOnly = True
        Me.ISLEM5.Size = New System.Drawing.Size(111, 22)
        Me.ISLEM5.TabIndex = 308
        Me.ISLEM5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.Location = New System.Drawing.Point(287, 655)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 309
        Me.Label13.Text = "Miktar"
        '
        'ISLEM6
        '
        Me.ISLEM6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM6.Location = New System.Drawing.Point(774, 626)
        Me.ISLEM6.Name = "ISLEM6"
        Me.ISLEM6.ReadOnly = True
        Me.ISLEM6.Size = New System.Drawing.Size(48, 22)
        Me.ISLEM6.TabIndex = 310
        Me.ISLEM6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.Location = New System.Drawing.Point(735, 632)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 311
        Me.Label14.Text = "Brm"
        '
        'ISLEM1
        '
        Me.ISLEM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM1.Location = New System.Drawing.Point(112, 626)
        Me.ISLEM1.Name = "ISLEM1"
        Me.ISLEM1.ReadOnly = True
        Me.ISLEM1.Size = New System.Drawing.Size(167, 22)
        Me.ISLEM1.TabIndex = 302
        Me.ISLEM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(36, 631)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 304
        Me.Label8.Text = "Belge No"
        '
        'ISLEM2
        '
        Me.ISLEM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM2.Location = New System.Drawing.Point(112, 650)
        Me.ISLEM2.Name = "ISLEM2"
        Me.ISLEM2.ReadOnly = True
        Me.ISLEM2.Size = New System.Drawing.Size(167, 22)
        Me.ISLEM2.TabIndex = 303
        Me.ISLEM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.Location = New System.Drawing.Point(28, 655)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 305
        Me.Label10.Text = "Stok Kodu"
        '
        'ISLEM8
        '
        Me.ISLEM8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ISLEM8.Location = New System.Drawing.Point(360, 626)
        Me.ISLEM8.Name = "ISLEM8"
        Me.ISLEM8.ReadOnly = True
        Me.ISLEM8.Size = New System.Drawing.Size(367, 22)
        Me.ISLEM8.TabIndex = 306
        Me.ISLEM8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label17.Location = New System.Drawing.Point(289, 631)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 13)
        Me.Label17.TabIndex = 307
        Me.Label17.Text = "Stok Adı"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 591)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 26)
        Me.Label9.TabIndex = 301
        Me.Label9.Text = "İşlem :"
        '
        'İşlem
        '
        Me.İşlem.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.İşlem.Location = New System.Drawing.Point(112, 588)
        Me.İşlem.Name = "İşlem"
        Me.İşlem.ReadOnly = True
        Me.İşlem.Size = New System.Drawing.Size(446, 32)
        Me.İşlem.TabIndex = 300
        Me.İşlem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(858, 591)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 26)
        Me.Label6.TabIndex = 299
        Me.Label6.Text = "Hareket Sayısı :"
        '
        'HareketSayısı
        '
        Me.HareketSayısı.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.HareketSayısı.Location = New System.Drawing.Point(1058, 588)
        Me.HareketSayısı.Name = "HareketSayısı"
        Me.HareketSayısı.ReadOnly = True
        Me.HareketSayısı.Size = New System.Drawing.Size(73, 32)
        Me.HareketSayısı.TabIndex = 298
        Me.HareketSayısı.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BelgeSayısı
        '
        Me.BelgeSayısı.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BelgeSayısı.Location = New System.Drawing.Point(746, 588)
        Me.BelgeSayısı.Name = "BelgeSayısı"
        Me.BelgeSayısı.ReadOnly = True
        Me.BelgeSayısı.Size = New System.Drawing.Size(73, 32)
        Me.BelgeSayısı.TabIndex = 296
        Me.BelgeSayısı.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KAYDET
        '
        Me.KAYDET.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.KAYDET.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.KAYDET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KAYDET.Location = New System.Drawing.Point(755, 15)
        Me.KAYDET.Name = "KAYDET"
        Me.KAYDET.Size = New System.Drawing.Size(136, 50)
        Me.KAYDET.TabIndex = 291
        Me.KAYDET.Text = "KAYDET"
        Me.KAYDET.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(570, 591)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 26)
        Me.Label5.TabIndex = 297
        Me.Label5.Text = "Belge Sayısı :"
        '
        'liste2
        '
        Me.liste2.AllowUserToAddRows = False
        Me.liste2.AllowUserToDeleteRows = False
        Me.liste2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.liste2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.liste2.Location = New System.Drawing.Point(12, 571)
        Me.liste2.Name = "liste2"
        Me.liste2.ReadOnly = True
        Me.liste2.RowHeadersVisible = False
        Me.liste2.Size = New System.Drawing.Size(1161, 11)
        Me.liste2.TabIndex = 295
        '
        'ÇIKIŞ
        '
        Me.ÇIKIŞ.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ÇIKIŞ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ÇIKIŞ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ÇIKIŞ.Location = New System.Drawing.Point(1041, 15)
        Me.ÇIKIŞ.Name = "ÇIKIŞ"
        Me.ÇIKIŞ.Size = New System.Drawing.Size(136, 50)
        Me.ÇIKIŞ.TabIndex = 294
        Me.ÇIKIŞ.Text = "ÇIKIŞ"
        Me.ÇIKIŞ.UseVisualStyleBackColor = False
        '
        'İŞLEMTİPİ
        '
        Me.İŞLEMTİPİ.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.İŞLEMTİPİ.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.İŞLEMTİPİ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.İŞLEMTİPİ.Location = New System.Drawing.Point(897, 15)
        Me.İŞLEMTİPİ.Name = "İŞLEMTİPİ"
        Me.İŞLEMTİPİ.Size = New System.Drawing.Size(136, 50)
        Me.İŞLEMTİPİ.TabIndex = 293
        Me.İŞLEMTİPİ.Text = "EXCEL AÇ"
        Me.İŞLEMTİPİ.UseVisualStyleBackColor = False
        '
        'OKU
        '
        Me.OKU.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.OKU.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OKU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKU.Location = New System.Drawing.Point(613, 15)
        Me.OKU.Name = "OKU"
        Me.OKU.Size = New System.Drawing.Size(136, 50)
        Me.OKU.TabIndex = 290
        Me.OKU.Text = "OKU"
        Me.OKU.UseVisualStyleBackColor = False
        '
        'liste
        '
        Me.liste.AllowUserToAddRows = False
        Me.liste.AllowUserToDeleteRows = False
        Me.liste.BackgroundColor = System.Drawing.SystemColors.Window
        Me.liste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.liste.Location = New System.Drawing.Point(12, 289)
        Me.liste.Name = "liste"
        Me.liste.ReadOnly = True
        Me.liste.RowHeadersVisible = False
        Me.liste.Size = New System.Drawing.Size(1161, 276)
        Me.liste.TabIndex = 289
        '
        'MIKRO_MUHASEBEFIS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1185, 734)
        Me.Controls.Add(Me.ISLEM3)
        Me.Controls.Add(Me.ISLEM7)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ISLEM4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ISLEM9)
        Me.Controls.Add(Me.ISLEM5)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ISLEM6)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ISLEM1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ISLEM2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ISLEM8)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.İşlem)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.HareketSayısı)
        Me.Controls.Add(Me.BelgeSayısı)
        Me.Controls.Add(Me.KAYDET)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.liste2)
        Me.Controls.Add(Me.ÇIKIŞ)
        Me.Controls.Add(Me.İŞLEMTİPİ)
        Me.Controls.Add(Me.OKU)
        Me.Controls.Add(Me.liste)
        Me.Name = "MIKRO_MUHASEBEFIS"
        Me.Text = "MIKRO_MUHASEBEFIS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.liste2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.liste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ISLEM3 As System.Windows.Forms.TextBox
    Friend WithEvents ISLEM7 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SEC11 As System.Windows.Forms.TextBox
    Friend WithEvents BELGE_TARIHI As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SONFISNO1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents SEC12 As System.Windows.Forms.TextBox
    Friend WithEvents ISLEM4 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ISLEM9 As System.Windows.Forms.TextBox
    Friend WithEvents ISLEM5 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ISLEM6 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ISLEM1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ISLEM2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ISLEM8 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents İşlem As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HareketSayısı As System.Windows.Forms.TextBox
    Friend WithEvents BelgeSayısı As System.Windows.Forms.TextBox
    Private WithEvents KAYDET As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents liste2 As System.Windows.Forms.DataGridView
    Private WithEvents ÇIKIŞ As System.Windows.Forms.Button
    Private WithEvents İŞLEMTİPİ As System.Windows.Forms.Button
    Private WithEvents OKU As System.Windows.Forms.Button
    Friend WithEvents liste As System.Windows.Forms.DataGridView
    Friend WithEvents TSATIS As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TSATISKDV As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TPOS As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TKASA As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TIPTALKDV As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TIPTALSATIS As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TGELECEK As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
End Namespace
