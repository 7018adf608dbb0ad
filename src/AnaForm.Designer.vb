<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnaForm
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
        Me.btnDiaAyar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDosyaAc = New DevExpress.XtraEditors.SimpleButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_OdemeTuru = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_OdemeBelgeTuru = New DevExpress.XtraEditors.TextEdit()
        Me.btnAktar = New DevExpress.XtraEditors.SimpleButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lblAktarilabilir = New DevExpress.XtraEditors.LabelControl()
        Me.lblCariYok = New DevExpress.XtraEditors.LabelControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.txt_OdemeTuru.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_OdemeBelgeTuru.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDiaAyar
        '
        Me.btnDiaAyar.Location = New System.Drawing.Point(12, 12)
        Me.btnDiaAyar.Name = "btnDiaAyar"
        Me.btnDiaAyar.Size = New System.Drawing.Size(150, 30)
        Me.btnDiaAyar.TabIndex = 0
        Me.btnDiaAyar.Text = "Dia Ayarları"
        '
        'btnDosyaAc
        '
        Me.btnDosyaAc.Location = New System.Drawing.Point(168, 12)
        Me.btnDosyaAc.Name = "btnDosyaAc"
        Me.btnDosyaAc.Size = New System.Drawing.Size(150, 30)
        Me.btnDosyaAc.TabIndex = 1
        Me.btnDosyaAc.Text = "Excel Dosyası Aç"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(324, 12)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 30)
        Me.ProgressBar1.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 58)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Fatura Tarihi:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(110, 54)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(150, 22)
        Me.DateTimePicker1.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(280, 58)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Stopaj Ödeme Türü:"
        '
        'txt_OdemeTuru
        '
        Me.txt_OdemeTuru.Location = New System.Drawing.Point(410, 54)
        Me.txt_OdemeTuru.Name = "txt_OdemeTuru"
        Me.txt_OdemeTuru.Size = New System.Drawing.Size(80, 22)
        Me.txt_OdemeTuru.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(510, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.TabIndex = 7
        Me.LabelControl3.Text = "Ödeme Belge Türü:"
        '
        'txt_OdemeBelgeTuru
        '
        Me.txt_OdemeBelgeTuru.Location = New System.Drawing.Point(630, 54)
        Me.txt_OdemeBelgeTuru.Name = "txt_OdemeBelgeTuru"
        Me.txt_OdemeBelgeTuru.Size = New System.Drawing.Size(80, 22)
        Me.txt_OdemeBelgeTuru.TabIndex = 8
        '
        'btnAktar
        '
        Me.btnAktar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAktar.Enabled = False
        Me.btnAktar.Location = New System.Drawing.Point(853, 50)
        Me.btnAktar.Name = "btnAktar"
        Me.btnAktar.Size = New System.Drawing.Size(135, 30)
        Me.btnAktar.TabIndex = 9
        Me.btnAktar.Text = "Dia'ya Aktar"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.Location = New System.Drawing.Point(12, 92)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(976, 460)
        Me.DataGridView1.TabIndex = 10
        '
        'lblAktarilabilir
        '
        Me.lblAktarilabilir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAktarilabilir.Location = New System.Drawing.Point(12, 564)
        Me.lblAktarilabilir.Name = "lblAktarilabilir"
        Me.lblAktarilabilir.TabIndex = 11
        Me.lblAktarilabilir.Text = "Aktarılabilir: 0"
        '
        'lblCariYok
        '
        Me.lblCariYok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCariYok.Location = New System.Drawing.Point(200, 564)
        Me.lblCariYok.Name = "lblCariYok"
        Me.lblCariYok.TabIndex = 12
        Me.lblCariYok.Text = "Cari bulunamayan: 0"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Excel Dosyaları|*.xls;*.xlsx"
        '
        'AnaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 590)
        Me.Controls.Add(Me.lblCariYok)
        Me.Controls.Add(Me.lblAktarilabilir)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnAktar)
        Me.Controls.Add(Me.txt_OdemeBelgeTuru)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.txt_OdemeTuru)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnDosyaAc)
        Me.Controls.Add(Me.btnDiaAyar)
        Me.Name = "AnaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Süt Teslimatı Dia Aktarımı"
        CType(Me.txt_OdemeTuru.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_OdemeBelgeTuru.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDiaAyar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDosyaAc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_OdemeTuru As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_OdemeBelgeTuru As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnAktar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents lblAktarilabilir As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCariYok As DevExpress.XtraEditors.LabelControl
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
