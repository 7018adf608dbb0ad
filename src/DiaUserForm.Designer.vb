<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaUserForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiaUserForm))
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txt_Sifre = New System.Windows.Forms.TextBox()
        Me.txt_KullaniciKodu = New System.Windows.Forms.TextBox()
        Me.txt_Sunucu = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.btnBaglan = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCariGetir = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_apikey = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_birimkod = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_stokkodu = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_odemeplan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_kdv = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_birimkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_stokkodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_odemeplan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_kdv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(345, 318)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(135, 30)
        Me.btnSave.TabIndex = 28
        Me.btnSave.Text = "Kaydet"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(486, 318)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(100, 30)
        Me.btnExit.TabIndex = 29
        Me.btnExit.Text = "Çıkış"
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(486, 21)
        Me.pictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(85, 82)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox1.TabIndex = 36
        Me.pictureBox1.TabStop = False
        '
        'txt_Sifre
        '
        Me.txt_Sifre.Location = New System.Drawing.Point(165, 83)
        Me.txt_Sifre.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Sifre.Name = "txt_Sifre"
        Me.txt_Sifre.Size = New System.Drawing.Size(283, 22)
        Me.txt_Sifre.TabIndex = 35
        '
        'txt_KullaniciKodu
        '
        Me.txt_KullaniciKodu.Location = New System.Drawing.Point(165, 53)
        Me.txt_KullaniciKodu.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_KullaniciKodu.Name = "txt_KullaniciKodu"
        Me.txt_KullaniciKodu.Size = New System.Drawing.Size(283, 22)
        Me.txt_KullaniciKodu.TabIndex = 34
        '
        'txt_Sunucu
        '
        Me.txt_Sunucu.Location = New System.Drawing.Point(165, 23)
        Me.txt_Sunucu.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Sunucu.Name = "txt_Sunucu"
        Me.txt_Sunucu.Size = New System.Drawing.Size(283, 22)
        Me.txt_Sunucu.TabIndex = 33
        Me.txt_Sunucu.Text = "http://diademo.dia.gen.tr"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(13, 86)
        Me.label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(37, 17)
        Me.label3.TabIndex = 32
        Me.label3.Text = "Şifre"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(13, 56)
        Me.label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(97, 17)
        Me.label2.TabIndex = 31
        Me.label2.Text = "Kullanıcı Kodu"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(13, 26)
        Me.label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(133, 17)
        Me.label1.TabIndex = 30
        Me.label1.Text = "Şirket Kodu/Sunucu"
        '
        'btnBaglan
        '
        Me.btnBaglan.Location = New System.Drawing.Point(165, 142)
        Me.btnBaglan.Name = "btnBaglan"
        Me.btnBaglan.Size = New System.Drawing.Size(135, 30)
        Me.btnBaglan.TabIndex = 37
        Me.btnBaglan.Text = "Bağlan"
        '
        'btnCariGetir
        '
        Me.btnCariGetir.Location = New System.Drawing.Point(442, 163)
        Me.btnCariGetir.Name = "btnCariGetir"
        Me.btnCariGetir.Size = New System.Drawing.Size(135, 30)
        Me.btnCariGetir.TabIndex = 42
        Me.btnCariGetir.Text = "CAri Getir"
        Me.btnCariGetir.Visible = False
        '
        'txt_apikey
        '
        Me.txt_apikey.Location = New System.Drawing.Point(165, 113)
        Me.txt_apikey.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_apikey.Name = "txt_apikey"
        Me.txt_apikey.Size = New System.Drawing.Size(283, 22)
        Me.txt_apikey.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 116)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 17)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "APiKey"
        '
        'txt_birimkod
        '
        Me.txt_birimkod.EditValue = "AD"
        Me.txt_birimkod.Location = New System.Drawing.Point(165, 217)
        Me.txt_birimkod.Name = "txt_birimkod"
        Me.txt_birimkod.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_birimkod.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_birimkod.Size = New System.Drawing.Size(135, 22)
        Me.txt_birimkod.TabIndex = 48
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(16, 220)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(143, 16)
        Me.LabelControl13.TabIndex = 47
        Me.LabelControl13.Text = "Dia Malzeme Birim Kodu:"
        '
        'txt_stokkodu
        '
        Me.txt_stokkodu.EditValue = "00000001"
        Me.txt_stokkodu.Location = New System.Drawing.Point(165, 188)
        Me.txt_stokkodu.Name = "txt_stokkodu"
        Me.txt_stokkodu.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_stokkodu.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_stokkodu.Size = New System.Drawing.Size(135, 22)
        Me.txt_stokkodu.TabIndex = 46
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 191)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(84, 16)
        Me.LabelControl1.TabIndex = 45
        Me.LabelControl1.Text = "Dia Stok Kodu:"
        '
        'txt_odemeplan
        '
        Me.txt_odemeplan.EditValue = "00000001"
        Me.txt_odemeplan.Location = New System.Drawing.Point(165, 273)
        Me.txt_odemeplan.Name = "txt_odemeplan"
        Me.txt_odemeplan.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_odemeplan.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_odemeplan.Size = New System.Drawing.Size(135, 22)
        Me.txt_odemeplan.TabIndex = 50
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 276)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(131, 16)
        Me.LabelControl2.TabIndex = 49
        Me.LabelControl2.Text = "Dia Ödeme Planı Kodu:"
        '
        'txt_kdv
        '
        Me.txt_kdv.EditValue = "18"
        Me.txt_kdv.Location = New System.Drawing.Point(165, 245)
        Me.txt_kdv.Name = "txt_kdv"
        Me.txt_kdv.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_kdv.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txt_kdv.Properties.Mask.EditMask = "f0"
        Me.txt_kdv.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txt_kdv.Size = New System.Drawing.Size(135, 22)
        Me.txt_kdv.TabIndex = 52
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 248)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(60, 16)
        Me.LabelControl3.TabIndex = 51
        Me.LabelControl3.Text = "Kdv Oranı:"
        '
        'DiaUserForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 360)
        Me.Controls.Add(Me.txt_kdv)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.txt_odemeplan)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.txt_birimkod)
        Me.Controls.Add(Me.LabelControl13)
        Me.Controls.Add(Me.txt_stokkodu)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txt_apikey)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCariGetir)
        Me.Controls.Add(Me.btnBaglan)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.txt_Sifre)
        Me.Controls.Add(Me.txt_KullaniciKodu)
        Me.Controls.Add(Me.txt_Sunucu)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiaUserForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dia Bağlantı Ayarları"
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_birimkod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_stokkodu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_odemeplan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_kdv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Private WithEvents pictureBox1 As PictureBox
    Private WithEvents txt_Sifre As TextBox
    Private WithEvents txt_KullaniciKodu As TextBox
    Private WithEvents txt_Sunucu As TextBox
    Private WithEvents label3 As Label
    Private WithEvents label2 As Label
    Private WithEvents label1 As Label
    Friend WithEvents btnBaglan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCariGetir As DevExpress.XtraEditors.SimpleButton
    Private WithEvents txt_apikey As TextBox
    Private WithEvents Label4 As Label
    Friend WithEvents txt_birimkod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_stokkodu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_odemeplan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_kdv As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
