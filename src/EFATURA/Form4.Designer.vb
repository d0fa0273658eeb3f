Namespace EFATURA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim NAKITCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim KKCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.liste = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label5 = New System.Windows.Forms.Label
        Me.BelgeSayısı = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ÇIKIŞ = New System.Windows.Forms.Button
        Me.YAZDIR = New System.Windows.Forms.Button
        Me.OKU = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.Panel1.SuspendLayout()
        CType(Me.liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(59, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "sihirbazı"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Georgia", 30.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.Location = New System.Drawing.Point(387, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(351, 46)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Makbuz Yazdırma"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Georgia", 30.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 46)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "e-fatura"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(97, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(199, 84)
        Me.Panel1.TabIndex = 41
        '
        'liste
        '
        Me.liste.AllowUserToAddRows = False
        Me.liste.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.liste.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.liste.BackgroundColor = System.Drawing.SystemColors.Window
        Me.liste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.liste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.liste.Location = New System.Drawing.Point(12, 126)
        Me.liste.Name = "liste"
        Me.liste.ReadOnly = True
        Me.liste.RowHeadersVisible = False
        Me.liste.Size = New System.Drawing.Size(992, 547)
        Me.liste.TabIndex = 34
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "TARIH"
        Me.Column1.HeaderText = "TARIH"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "MAKBUZNO"
        Me.Column2.HeaderText = "MAKBUZNO"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "UNVAN"
        Me.Column3.FillWeight = 300.0!
        Me.Column3.HeaderText = "UNVAN"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 300
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "NAKIT"
        NAKITCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        NAKITCellStyle.Format = "N2"
        NAKITCellStyle.NullValue = "0"
        Me.Column4.DefaultCellStyle = NAKITCellStyle
        Me.Column4.FillWeight = 200.0!
        Me.Column4.HeaderText = "NAKIT"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 200
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "KK"
        KKCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        KKCellStyle.Format = "N2"
        KKCellStyle.NullValue = "0"
        Me.Column5.DefaultCellStyle = KKCellStyle
        Me.Column5.FillWeight = 200.0!
        Me.Column5.HeaderText = "KK"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 200
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 682)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 26)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Belge Sayısı :"
        '
        'BelgeSayısı
        '
        Me.BelgeSayısı.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BelgeSayısı.Location = New System.Drawing.Point(163, 679)
        Me.BelgeSayısı.Name = "BelgeSayısı"
        Me.BelgeSayısı.ReadOnly = True
        Me.BelgeSayısı.Size = New System.Drawing.Size(63, 32)
        Me.BelgeSayısı.TabIndex = 43
        Me.BelgeSayısı.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(248, 689)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(704, 17)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Dikkat : Yazıcıya göndermeden önce makbuz noları ve diğer veriler doğrumu diye kon" & _
            "trol ediniz."
        '
        'ÇIKIŞ
        '
        Me.ÇIKIŞ.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ÇIKIŞ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ÇIKIŞ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ÇIKIŞ.Location = New System.Drawing.Point(887, 71)
        Me.ÇIKIŞ.Name = "ÇIKIŞ"
        Me.ÇIKIŞ.Size = New System.Drawing.Size(117, 50)
        Me.ÇIKIŞ.TabIndex = 39
        Me.ÇIKIŞ.Text = "ÇIKIŞ"
        Me.ÇIKIŞ.UseVisualStyleBackColor = False
        '
        'YAZDIR
        '
        Me.YAZDIR.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.YAZDIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.YAZDIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.YAZDIR.Location = New System.Drawing.Point(764, 71)
        Me.YAZDIR.Name = "YAZDIR"
        Me.YAZDIR.Size = New System.Drawing.Size(117, 50)
        Me.YAZDIR.TabIndex = 38
        Me.YAZDIR.Text = "YAZDIR"
        Me.YAZDIR.UseVisualStyleBackColor = False
        '
        'OKU
        '
        Me.OKU.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.OKU.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OKU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKU.Location = New System.Drawing.Point(641, 71)
        Me.OKU.Name = "OKU"
        Me.OKU.Size = New System.Drawing.Size(117, 50)
        Me.OKU.TabIndex = 35
        Me.OKU.Text = "OKU"
        Me.OKU.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.mibeliologo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 84)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.liste)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BelgeSayısı)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ÇIKIŞ)
        Me.Controls.Add(Me.YAZDIR)
        Me.Controls.Add(Me.OKU)
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Fatura"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents liste As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BelgeSayısı As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents ÇIKIŞ As System.Windows.Forms.Button
    Private WithEvents YAZDIR As System.Windows.Forms.Button
    Private WithEvents OKU As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
