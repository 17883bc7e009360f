<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Musteri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Musteri))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbSehir = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.KID = New System.Windows.Forms.Label()
        Me.txtAdres = New eyaz.Tmetin()
        Me.txtEmail = New eyaz.Tmetin()
        Me.txtGsm = New eyaz.Tmetin()
        Me.txtAdi = New eyaz.Tmetin()
        Me.txtKimlik = New eyaz.Tmetin()
        Me.pnlYeni = New System.Windows.Forms.Panel()
        Me.LabelVD = New System.Windows.Forms.Label()
        Me.txtVergiDairesi = New eyaz.Tmetin()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbKurumsal = New System.Windows.Forms.RadioButton()
        Me.rbBireysel = New System.Windows.Forms.RadioButton()
        Me.cmbGrup = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlAra = New System.Windows.Forms.Panel()
        Me.DGV1 = New eyaz.XGrid()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Eklavye1 = New eyaz.eklavye()
        Me.pnlYeni.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlAra.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(7, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "T.C. Kimlik No"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(7, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 35)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Müşteri " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Adı ve Soyadı" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label14.Location = New System.Drawing.Point(7, 161)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 17)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Gsm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Location = New System.Drawing.Point(7, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 16)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "E-Mail Adresi"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label8.Location = New System.Drawing.Point(470, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 16)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Adres"
        '
        'cmbSehir
        '
        Me.cmbSehir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSehir.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cmbSehir.FormattingEnabled = True
        Me.cmbSehir.Location = New System.Drawing.Point(571, 169)
        Me.cmbSehir.Name = "cmbSehir"
        Me.cmbSehir.Size = New System.Drawing.Size(317, 24)
        Me.cmbSehir.TabIndex = 106
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label16.Location = New System.Drawing.Point(470, 173)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 16)
        Me.Label16.TabIndex = 104
        Me.Label16.Text = "Şehir"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SimpleButton4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton4.Appearance.Options.UseFont = True
        Me.SimpleButton4.Appearance.Options.UseForeColor = True
        Me.SimpleButton4.Appearance.Options.UseTextOptions = True
        Me.SimpleButton4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.ImageOptions.Location = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.SimpleButton4.Location = New System.Drawing.Point(894, 58)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(108, 51)
        Me.SimpleButton4.TabIndex = 109
        Me.SimpleButton4.Text = "&Kaydet"
        '
        'SimpleButton10
        '
        Me.SimpleButton10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SimpleButton10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton10.Appearance.Options.UseFont = True
        Me.SimpleButton10.Appearance.Options.UseForeColor = True
        Me.SimpleButton10.Appearance.Options.UseTextOptions = True
        Me.SimpleButton10.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SimpleButton10.ImageOptions.Image = CType(resources.GetObject("SimpleButton10.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton10.ImageOptions.Location = CType(1, DevExpress.XtraEditors.ImageLocation)
        Me.SimpleButton10.Location = New System.Drawing.Point(894, 123)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(108, 51)
        Me.SimpleButton10.TabIndex = 108
        Me.SimpleButton10.Text = "&Vazgeç"
        '
        'KID
        '
        Me.KID.BackColor = System.Drawing.Color.Transparent
        Me.KID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KID.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.KID.Location = New System.Drawing.Point(468, 139)
        Me.KID.Name = "KID"
        Me.KID.Size = New System.Drawing.Size(84, 22)
        Me.KID.TabIndex = 116
        Me.KID.Visible = False
        '
        'txtAdres
        '
        Me.txtAdres.BackColor = System.Drawing.Color.White
        Me.txtAdres.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAdres.Location = New System.Drawing.Point(571, 102)
        Me.txtAdres.Name = "txtAdres"
        Me.txtAdres.Size = New System.Drawing.Size(317, 56)
        Me.txtAdres.TabIndex = 36
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(121, 190)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(325, 38)
        Me.txtEmail.TabIndex = 34
        '
        'txtGsm
        '
        Me.txtGsm.BackColor = System.Drawing.Color.White
        Me.txtGsm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtGsm.Location = New System.Drawing.Point(121, 146)
        Me.txtGsm.Name = "txtGsm"
        Me.txtGsm.Size = New System.Drawing.Size(325, 38)
        Me.txtGsm.TabIndex = 32
        '
        'txtAdi
        '
        Me.txtAdi.BackColor = System.Drawing.Color.White
        Me.txtAdi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAdi.Location = New System.Drawing.Point(121, 102)
        Me.txtAdi.Name = "txtAdi"
        Me.txtAdi.Size = New System.Drawing.Size(325, 38)
        Me.txtAdi.TabIndex = 12
        '
        'txtKimlik
        '
        Me.txtKimlik.BackColor = System.Drawing.Color.White
        Me.txtKimlik.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtKimlik.Location = New System.Drawing.Point(121, 58)
        Me.txtKimlik.Name = "txtKimlik"
        Me.txtKimlik.Size = New System.Drawing.Size(325, 38)
        Me.txtKimlik.TabIndex = 10
        '
        'pnlYeni
        '
        Me.pnlYeni.BackColor = System.Drawing.Color.Transparent
        Me.pnlYeni.Controls.Add(Me.LabelVD)
        Me.pnlYeni.Controls.Add(Me.txtVergiDairesi)
        Me.pnlYeni.Controls.Add(Me.GroupBox1)
        Me.pnlYeni.Controls.Add(Me.cmbGrup)
        Me.pnlYeni.Controls.Add(Me.Label5)
        Me.pnlYeni.Controls.Add(Me.KID)
        Me.pnlYeni.Controls.Add(Me.SimpleButton10)
        Me.pnlYeni.Controls.Add(Me.Label3)
        Me.pnlYeni.Controls.Add(Me.txtKimlik)
        Me.pnlYeni.Controls.Add(Me.Label2)
        Me.pnlYeni.Controls.Add(Me.SimpleButton4)
        Me.pnlYeni.Controls.Add(Me.txtAdi)
        Me.pnlYeni.Controls.Add(Me.Label14)
        Me.pnlYeni.Controls.Add(Me.txtGsm)
        Me.pnlYeni.Controls.Add(Me.cmbSehir)
        Me.pnlYeni.Controls.Add(Me.Label4)
        Me.pnlYeni.Controls.Add(Me.Label16)
        Me.pnlYeni.Controls.Add(Me.txtEmail)
        Me.pnlYeni.Controls.Add(Me.txtAdres)
        Me.pnlYeni.Controls.Add(Me.Label8)
        Me.pnlYeni.Location = New System.Drawing.Point(0, 0)
        Me.pnlYeni.Name = "pnlYeni"
        Me.pnlYeni.Size = New System.Drawing.Size(954, 369)
        Me.pnlYeni.TabIndex = 117
        '
        'LabelVD
        '
        Me.LabelVD.AutoSize = True
        Me.LabelVD.BackColor = System.Drawing.Color.Transparent
        Me.LabelVD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelVD.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelVD.Location = New System.Drawing.Point(470, 69)
        Me.LabelVD.Name = "LabelVD"
        Me.LabelVD.Size = New System.Drawing.Size(90, 16)
        Me.LabelVD.TabIndex = 120
        Me.LabelVD.Text = "Vergi Dairesi"
        '
        'txtVergiDairesi
        '
        Me.txtVergiDairesi.BackColor = System.Drawing.Color.White
        Me.txtVergiDairesi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtVergiDairesi.Location = New System.Drawing.Point(571, 58)
        Me.txtVergiDairesi.Name = "txtVergiDairesi"
        Me.txtVergiDairesi.Size = New System.Drawing.Size(317, 38)
        Me.txtVergiDairesi.TabIndex = 121
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rbKurumsal)
        Me.GroupBox1.Controls.Add(Me.rbBireysel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(885, 41)
        Me.GroupBox1.TabIndex = 119
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(485, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'rbKurumsal
        '
        Me.rbKurumsal.AutoSize = True
        Me.rbKurumsal.BackColor = System.Drawing.Color.Transparent
        Me.rbKurumsal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbKurumsal.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.rbKurumsal.Location = New System.Drawing.Point(164, 15)
        Me.rbKurumsal.Name = "rbKurumsal"
        Me.rbKurumsal.Size = New System.Drawing.Size(129, 20)
        Me.rbKurumsal.TabIndex = 115
        Me.rbKurumsal.TabStop = True
        Me.rbKurumsal.Text = "Kurumsal Hesap"
        Me.rbKurumsal.UseVisualStyleBackColor = False
        '
        'rbBireysel
        '
        Me.rbBireysel.AutoSize = True
        Me.rbBireysel.BackColor = System.Drawing.Color.Transparent
        Me.rbBireysel.Checked = True
        Me.rbBireysel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.rbBireysel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.rbBireysel.Location = New System.Drawing.Point(6, 15)
        Me.rbBireysel.Name = "rbBireysel"
        Me.rbBireysel.Size = New System.Drawing.Size(121, 20)
        Me.rbBireysel.TabIndex = 116
        Me.rbBireysel.TabStop = True
        Me.rbBireysel.Text = "Bireysel Hesap"
        Me.rbBireysel.UseVisualStyleBackColor = False
        '
        'cmbGrup
        '
        Me.cmbGrup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrup.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cmbGrup.FormattingEnabled = True
        Me.cmbGrup.Location = New System.Drawing.Point(571, 203)
        Me.cmbGrup.Name = "cmbGrup"
        Me.cmbGrup.Size = New System.Drawing.Size(317, 24)
        Me.cmbGrup.TabIndex = 118
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Location = New System.Drawing.Point(470, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 117
        Me.Label5.Text = "Grup Bilgisi"
        '
        'pnlAra
        '
        Me.pnlAra.BackColor = System.Drawing.Color.Transparent
        Me.pnlAra.Controls.Add(Me.DGV1)
        Me.pnlAra.Controls.Add(Me.CheckBox1)
        Me.pnlAra.Controls.Add(Me.Button3)
        Me.pnlAra.Controls.Add(Me.Button2)
        Me.pnlAra.Controls.Add(Me.Button1)
        Me.pnlAra.Controls.Add(Me.TextBox1)
        Me.pnlAra.Controls.Add(Me.ComboBox1)
        Me.pnlAra.Location = New System.Drawing.Point(50, 0)
        Me.pnlAra.Name = "pnlAra"
        Me.pnlAra.Size = New System.Drawing.Size(761, 369)
        Me.pnlAra.TabIndex = 118
        '
        'DGV1
        '
        Me.DGV1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV1.BackColor = System.Drawing.Color.White
        Me.DGV1.DataSource = Nothing
        Me.DGV1.Location = New System.Drawing.Point(3, 38)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowCount = 0
        Me.DGV1.Size = New System.Drawing.Size(743, 328)
        Me.DGV1.TabIndex = 19
        Me.DGV1.X_RowCount = 0
        Me.DGV1.X_Secili_Satir = 0
        Me.DGV1.X_Secili_Sutun = ""
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(395, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(86, 17)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "Otomatik Bul"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Button3.Appearance.Options.UseFont = True
        Me.Button3.Appearance.Options.UseForeColor = True
        Me.Button3.Appearance.Options.UseTextOptions = True
        Me.Button3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Button3.ImageOptions.Image = CType(resources.GetObject("Button3.ImageOptions.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(668, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(78, 29)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "Kapat"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Button2.Appearance.Options.UseFont = True
        Me.Button2.Appearance.Options.UseForeColor = True
        Me.Button2.Appearance.Options.UseTextOptions = True
        Me.Button2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Button2.ImageOptions.Image = CType(resources.GetObject("Button2.ImageOptions.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(560, 5)
        Me.Button2.LookAndFeel.SkinName = "Money Twins"
        Me.Button2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 29)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Seç"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Button1.Appearance.Options.UseFont = True
        Me.Button1.Appearance.Options.UseForeColor = True
        Me.Button1.Appearance.Options.UseTextOptions = True
        Me.Button1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Button1.ImageOptions.Image = CType(resources.GetObject("Button1.ImageOptions.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(487, 5)
        Me.Button1.LookAndFeel.SkinName = "Money Twins"
        Me.Button1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 29)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Bul"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(205, 5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(184, 26)
        Me.TextBox1.TabIndex = 12
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(3, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(196, 28)
        Me.ComboBox1.TabIndex = 15
        '
        'Eklavye1
        '
        Me.Eklavye1.BackColor = System.Drawing.Color.Transparent
        Me.Eklavye1.BackgroundImage = CType(resources.GetObject("Eklavye1.BackgroundImage"), System.Drawing.Image)
        Me.Eklavye1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Eklavye1.Location = New System.Drawing.Point(2, 375)
        Me.Eklavye1.Name = "Eklavye1"
        Me.Eklavye1.Size = New System.Drawing.Size(1000, 328)
        Me.Eklavye1.TabIndex = 120
        '
        'Musteri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.JetPosMn.My.Resources.Resources.background
        Me.ClientSize = New System.Drawing.Size(1008, 706)
        Me.Controls.Add(Me.pnlYeni)
        Me.Controls.Add(Me.pnlAra)
        Me.Controls.Add(Me.Eklavye1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 745)
        Me.Name = "Musteri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Müşteri Bilgisi"
        Me.pnlYeni.ResumeLayout(False)
        Me.pnlYeni.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlAra.ResumeLayout(False)
        Me.pnlAra.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtKimlik As eyaz.Tmetin
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtGsm As eyaz.Tmetin
    Friend WithEvents Label14 As Label
    Friend WithEvents txtEmail As eyaz.Tmetin
    Friend WithEvents Label4 As Label
    Friend WithEvents txtAdres As eyaz.Tmetin
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbSehir As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Public WithEvents txtAdi As eyaz.Tmetin
    Public WithEvents KID As Label
    Friend WithEvents pnlYeni As Panel
    Friend WithEvents pnlAra As Panel
    Friend WithEvents DGV1 As eyaz.XGrid
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Eklavye1 As eyaz.eklavye
    Friend WithEvents cmbGrup As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbKurumsal As RadioButton
    Friend WithEvents rbBireysel As RadioButton
    Friend WithEvents LabelVD As Label
    Friend WithEvents txtVergiDairesi As eyaz.Tmetin
    Friend WithEvents Label1 As Label
End Class
