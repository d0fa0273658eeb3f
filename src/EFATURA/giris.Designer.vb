Namespace EFATURA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class giris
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
        Me.PEPSI = New System.Windows.Forms.Button
        Me.MAKBUZ = New System.Windows.Forms.Button
        Me.MC = New System.Windows.Forms.Button
        Me.MICROS = New System.Windows.Forms.Button
        Me.MIKRO = New System.Windows.Forms.Button
        Me.TRENDYOL = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PEPSI
        '
        Me.PEPSI.Location = New System.Drawing.Point(24, 20)
        Me.PEPSI.Name = "PEPSI"
        Me.PEPSI.Size = New System.Drawing.Size(320, 40)
        Me.PEPSI.TabIndex = 0
        Me.PEPSI.Text = "Pepsis to Datasoft Data Transfer- 2019"
        '
        'MAKBUZ
        '
        Me.MAKBUZ.Location = New System.Drawing.Point(24, 70)
        Me.MAKBUZ.Name = "MAKBUZ"
        Me.MAKBUZ.Size = New System.Drawing.Size(320, 40)
        Me.MAKBUZ.TabIndex = 1
        Me.MAKBUZ.Text = "Makbuz Yazdırma"
        '
        'MC
        '
        Me.MC.Location = New System.Drawing.Point(24, 120)
        Me.MC.Name = "MC"
        Me.MC.Size = New System.Drawing.Size(320, 40)
        Me.MC.TabIndex = 2
        Me.MC.Text = "MC to Datasoft Data Transfer"
        '
        'MICROS
        '
        Me.MICROS.Location = New System.Drawing.Point(24, 170)
        Me.MICROS.Name = "MICROS"
        Me.MICROS.Size = New System.Drawing.Size(320, 40)
        Me.MICROS.TabIndex = 3
        Me.MICROS.Text = "Micros to Datasoft Data Transfer"
        '
        'MIKRO
        '
        Me.MIKRO.Location = New System.Drawing.Point(24, 220)
        Me.MIKRO.Name = "MIKRO"
        Me.MIKRO.Size = New System.Drawing.Size(320, 40)
        Me.MIKRO.TabIndex = 4
        Me.MIKRO.Text = "MIKRO_MUHASEBEFIS"
        '
        'TRENDYOL
        '
        Me.TRENDYOL.Location = New System.Drawing.Point(24, 270)
        Me.TRENDYOL.Name = "TRENDYOL"
        Me.TRENDYOL.Size = New System.Drawing.Size(320, 40)
        Me.TRENDYOL.TabIndex = 5
        Me.TRENDYOL.Text = "Trendyol to Datasoft Data Transfer"
        '
        'giris
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 332)
        Me.Controls.Add(Me.TRENDYOL)
        Me.Controls.Add(Me.MIKRO)
        Me.Controls.Add(Me.MICROS)
        Me.Controls.Add(Me.MC)
        Me.Controls.Add(Me.MAKBUZ)
        Me.Controls.Add(Me.PEPSI)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "giris"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Fatura"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PEPSI As System.Windows.Forms.Button
    Friend WithEvents MAKBUZ As System.Windows.Forms.Button
    Friend WithEvents MC As System.Windows.Forms.Button
    Friend WithEvents MICROS As System.Windows.Forms.Button
    Friend WithEvents MIKRO As System.Windows.Forms.Button
    Friend WithEvents TRENDYOL As System.Windows.Forms.Button
End Class
End Namespace
