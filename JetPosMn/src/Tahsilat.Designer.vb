Partial Class Tahsilat
    Inherits System.Windows.Forms.Form

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tahsilat))
        Me.L_Kalan = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.L_Odenen = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.L_Tutar = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Lbl_CariBakiye = New System.Windows.Forms.Label()
        Me.FlyoutPanel1 = New DevExpress.Utils.FlyoutPanel()
        Me.FlyoutPanelControl1 = New DevExpress.Utils.FlyoutPanelControl()
        Me.btnPcbVazgec = New DevExpress.XtraEditors.SimpleButton()
        Me.pcbLira200 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira100 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira50 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira20 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira10 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira5 = New DevExpress.XtraEditors.PictureEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.But_Klv1 = New JetPosMn.ButKlv()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.EyazPanel11 = New eyaz.eyazPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.EyazPanel10 = New eyaz.eyazPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.EyazPanel7 = New eyaz.eyazPanel()
        Me.EyazPanel9 = New eyaz.eyazPanel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.EyazPanel8 = New eyaz.eyazPanel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Tsayi7 = New eyaz.Tsayi()
        Me.Tsayi8 = New eyaz.Tsayi()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Tsayi11 = New eyaz.Tsayi()
        Me.EyazPanel2 = New eyaz.eyazPanel()
        Me.EyazPanel6 = New eyaz.eyazPanel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EyazPanel4 = New eyaz.eyazPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.EyazPanel3 = New eyaz.eyazPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Tsayi4 = New eyaz.Tsayi()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Tsayi9 = New eyaz.Tsayi()
        Me.NakitGrup = New eyaz.eyazPanel()
        Me.EyazPanel5 = New eyaz.eyazPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tsayi1 = New eyaz.Tsayi()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.EyazPanel1 = New eyaz.eyazPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New eyaz.Tmetin()
        Me.Klavyenumpadsiz1 = New eyaz.eklavye()
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanel1.SuspendLayout()
        CType(Me.FlyoutPanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlyoutPanelControl1.SuspendLayout()
        CType(Me.pcbLira200.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira100.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira50.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira20.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbLira5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EyazPanel11.SuspendLayout()
        Me.EyazPanel10.SuspendLayout()
        Me.EyazPanel7.SuspendLayout()
        Me.EyazPanel9.SuspendLayout()
        Me.EyazPanel8.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EyazPanel2.SuspendLayout()
        Me.EyazPanel6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EyazPanel4.SuspendLayout()
        Me.EyazPanel3.SuspendLayout()
        Me.NakitGrup.SuspendLayout()
        Me.EyazPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EyazPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'L_Kalan
        '
        Me.L_Kalan.BackColor = System.Drawing.Color.WhiteSmoke
        Me.L_Kalan.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_Kalan.ForeColor = System.Drawing.Color.Black
        Me.L_Kalan.Image = CType(resources.GetObject("L_Kalan.Image"), System.Drawing.Image)
        Me.L_Kalan.Location = New System.Drawing.Point(517, 107)
        Me.L_Kalan.Name = "L_Kalan"
        Me.L_Kalan.Size = New System.Drawing.Size(132, 37)
        Me.L_Kalan.TabIndex = 54
        Me.L_Kalan.Text = "0"
        Me.L_Kalan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Image = CType(resources.GetObject("Label26.Image"), System.Drawing.Image)
        Me.Label26.Location = New System.Drawing.Point(306, 107)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(206, 37)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "Kalan Hesap Tutarı"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Odenen
        '
        Me.L_Odenen.BackColor = System.Drawing.Color.Transparent
        Me.L_Odenen.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_Odenen.ForeColor = System.Drawing.Color.Black
        Me.L_Odenen.Image = CType(resources.GetObject("L_Odenen.Image"), System.Drawing.Image)
        Me.L_Odenen.Location = New System.Drawing.Point(517, 61)
        Me.L_Odenen.Name = "L_Odenen"
        Me.L_Odenen.Size = New System.Drawing.Size(132, 37)
        Me.L_Odenen.TabIndex = 50
        Me.L_Odenen.Text = "0"
        Me.L_Odenen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Image = CType(resources.GetObject("Label22.Image"), System.Drawing.Image)
        Me.Label22.Location = New System.Drawing.Point(306, 61)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(206, 37)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Ödemeler Toplamı"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Tutar
        '
        Me.L_Tutar.BackColor = System.Drawing.Color.Transparent
        Me.L_Tutar.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_Tutar.ForeColor = System.Drawing.Color.Black
        Me.L_Tutar.Image = CType(resources.GetObject("L_Tutar.Image"), System.Drawing.Image)
        Me.L_Tutar.Location = New System.Drawing.Point(517, 15)
        Me.L_Tutar.Name = "L_Tutar"
        Me.L_Tutar.Size = New System.Drawing.Size(132, 37)
        Me.L_Tutar.TabIndex = 46
        Me.L_Tutar.Text = "0"
        Me.L_Tutar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Image = CType(resources.GetObject("Label10.Image"), System.Drawing.Image)
        Me.Label10.Location = New System.Drawing.Point(306, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(206, 37)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Hesap Tutarı"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Image = My.Resources.Resources.sagkose
        Me.Label37.Location = New System.Drawing.Point(703, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(297, 40)
        Me.Label37.TabIndex = 100
        Me.Label37.Text = "Cari Hesap"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label38.Image = My.Resources.Resources.sagkose
        Me.Label38.Location = New System.Drawing.Point(703, 61)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(297, 40)
        Me.Label38.TabIndex = 101
        Me.Label38.Text = "..."
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label54.Location = New System.Drawing.Point(11, 124)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(143, 35)
        Me.Label54.TabIndex = 129
        Me.Label54.Text = "Açıklama"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DimGray
        Me.Label50.Location = New System.Drawing.Point(5, 620)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(172, 42)
        Me.Label50.TabIndex = 141
        Me.Label50.Text = "Satış Personeli"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DimGray
        Me.Label51.Location = New System.Drawing.Point(177, 620)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 42)
        Me.Label51.TabIndex = 142
        Me.Label51.Text = ":"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DimGray
        Me.Label52.Location = New System.Drawing.Point(196, 620)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(221, 42)
        Me.Label52.TabIndex = 143
        Me.Label52.Text = "..."
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_CariBakiye
        '
        Me.Lbl_CariBakiye.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_CariBakiye.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_CariBakiye.ForeColor = System.Drawing.Color.Red
        Me.Lbl_CariBakiye.Image = My.Resources.Resources.sagkose
        Me.Lbl_CariBakiye.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Lbl_CariBakiye.Location = New System.Drawing.Point(701, 106)
        Me.Lbl_CariBakiye.Name = "Lbl_CariBakiye"
        Me.Lbl_CariBakiye.Size = New System.Drawing.Size(297, 40)
        Me.Lbl_CariBakiye.TabIndex = 164
        Me.Lbl_CariBakiye.Text = "..."
        Me.Lbl_CariBakiye.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlyoutPanel1
        '
        Me.FlyoutPanel1.Controls.Add(Me.FlyoutPanelControl1)
        Me.FlyoutPanel1.Location = New System.Drawing.Point(9, 54)
        Me.FlyoutPanel1.Name = "FlyoutPanel1"
        Me.FlyoutPanel1.Options.AnchorType = CType(6, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.FlyoutPanel1.Options.AnimationType = CType(0, DevExpress.Utils.Win.PopupToolWindowAnimation)
        Me.FlyoutPanel1.OwnerControl = Me
        Me.FlyoutPanel1.Size = New System.Drawing.Size(215, 69)
        Me.FlyoutPanel1.TabIndex = 166
        '
        'FlyoutPanelControl1
        '
        Me.FlyoutPanelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.FlyoutPanelControl1.Appearance.Options.UseBackColor = True
        Me.FlyoutPanelControl1.Controls.Add(Me.btnPcbVazgec)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira200)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira100)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira50)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira20)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira10)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira5)
        Me.FlyoutPanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlyoutPanelControl1.FlyoutPanel = Me.FlyoutPanel1
        Me.FlyoutPanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.FlyoutPanelControl1.Name = "FlyoutPanelControl1"
        Me.FlyoutPanelControl1.Size = New System.Drawing.Size(215, 69)
        Me.FlyoutPanelControl1.TabIndex = 0
        '
        'btnPcbVazgec
        '
        Me.btnPcbVazgec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPcbVazgec.Appearance.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnPcbVazgec.Appearance.Options.UseFont = True
        Me.btnPcbVazgec.ImageOptions.Image = My.Resources.Resources.exit01
        Me.btnPcbVazgec.Location = New System.Drawing.Point(2, 312)
        Me.btnPcbVazgec.Name = "btnPcbVazgec"
        Me.btnPcbVazgec.Size = New System.Drawing.Size(200, 76)
        Me.btnPcbVazgec.TabIndex = 1
        Me.btnPcbVazgec.Text = "Ka&pat"
        '
        'pcbLira200
        '
        Me.pcbLira200.EditValue = My.Resources.Resources.lira_200
        Me.pcbLira200.Location = New System.Drawing.Point(216, 211)
        Me.pcbLira200.Name = "pcbLira200"
        Me.pcbLira200.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira200.TabIndex = 0
        '
        'pcbLira100
        '
        Me.pcbLira100.EditValue = My.Resources.Resources.lira_100
        Me.pcbLira100.Location = New System.Drawing.Point(12, 211)
        Me.pcbLira100.Name = "pcbLira100"
        Me.pcbLira100.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira100.TabIndex = 0
        '
        'pcbLira50
        '
        Me.pcbLira50.EditValue = My.Resources.Resources.lira_50
        Me.pcbLira50.Location = New System.Drawing.Point(216, 110)
        Me.pcbLira50.Name = "pcbLira50"
        Me.pcbLira50.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira50.TabIndex = 0
        '
        'pcbLira20
        '
        Me.pcbLira20.EditValue = My.Resources.Resources.lira_20
        Me.pcbLira20.Location = New System.Drawing.Point(12, 110)
        Me.pcbLira20.Name = "pcbLira20"
        Me.pcbLira20.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira20.TabIndex = 0
        '
        'pcbLira10
        '
        Me.pcbLira10.EditValue = My.Resources.Resources.lira_10
        Me.pcbLira10.Location = New System.Drawing.Point(216, 9)
        Me.pcbLira10.Name = "pcbLira10"
        Me.pcbLira10.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira10.TabIndex = 0
        '
        'pcbLira5
        '
        Me.pcbLira5.Cursor = System.Windows.Forms.Cursors.Default
        Me.pcbLira5.EditValue = My.Resources.Resources.lira_5
        Me.pcbLira5.Location = New System.Drawing.Point(12, 9)
        Me.pcbLira5.Name = "pcbLira5"
        Me.pcbLira5.Size = New System.Drawing.Size(200, 95)
        Me.pcbLira5.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Image = My.Resources.Resources.odebar03
        Me.Label3.Location = New System.Drawing.Point(649, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 37)
        Me.Label3.TabIndex = 46
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Image = My.Resources.Resources.odebar03
        Me.Label5.Location = New System.Drawing.Point(649, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 37)
        Me.Label5.TabIndex = 46
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Image = My.Resources.Resources.odebar03
        Me.Label7.Location = New System.Drawing.Point(649, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 37)
        Me.Label7.TabIndex = 46
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'But_Klv1
        '
        Me.But_Klv1.BackColor = System.Drawing.Color.Transparent
        Me.But_Klv1.Location = New System.Drawing.Point(701, 293)
        Me.But_Klv1.Name = "But_Klv1"
        Me.But_Klv1.Size = New System.Drawing.Size(300, 300)
        Me.But_Klv1.TabIndex = 90
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(703, 245)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(294, 39)
        Me.Label17.TabIndex = 178
        Me.Label17.Text = "İADE ÖDEMESİ"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label17.Visible = False
        '
        'EyazPanel11
        '
        Me.EyazPanel11.BackColor = System.Drawing.Color.Transparent
        Me.EyazPanel11.BackgroundImage = My.Resources.Resources.Tahsil_Cikis
        Me.EyazPanel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel11.Controls.Add(Me.Label15)
        Me.EyazPanel11.Location = New System.Drawing.Point(853, 639)
        Me.EyazPanel11.Name = "EyazPanel11"
        Me.EyazPanel11.Size = New System.Drawing.Size(144, 65)
        Me.EyazPanel11.TabIndex = 177
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(18, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 23)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Çıkış"
        '
        'EyazPanel10
        '
        Me.EyazPanel10.BackColor = System.Drawing.Color.Transparent
        Me.EyazPanel10.BackgroundImage = My.Resources.Resources.Tahsil_Onay
        Me.EyazPanel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel10.Controls.Add(Me.Label14)
        Me.EyazPanel10.Location = New System.Drawing.Point(703, 639)
        Me.EyazPanel10.Name = "EyazPanel10"
        Me.EyazPanel10.Size = New System.Drawing.Size(144, 65)
        Me.EyazPanel10.TabIndex = 176
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(68, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 23)
        Me.Label14.TabIndex = 175
        Me.Label14.Text = "Onayla"
        '
        'EyazPanel7
        '
        Me.EyazPanel7.BackColor = System.Drawing.Color.Transparent
        Me.EyazPanel7.Controls.Add(Me.EyazPanel9)
        Me.EyazPanel7.Controls.Add(Me.EyazPanel8)
        Me.EyazPanel7.Controls.Add(Me.Label31)
        Me.EyazPanel7.Controls.Add(Me.Label29)
        Me.EyazPanel7.Controls.Add(Me.Label35)
        Me.EyazPanel7.Controls.Add(Me.Label36)
        Me.EyazPanel7.Controls.Add(Me.Tsayi7)
        Me.EyazPanel7.Controls.Add(Me.Tsayi8)
        Me.EyazPanel7.Controls.Add(Me.Label56)
        Me.EyazPanel7.Controls.Add(Me.Tsayi11)
        Me.EyazPanel7.Location = New System.Drawing.Point(10, 444)
        Me.EyazPanel7.Name = "EyazPanel7"
        Me.EyazPanel7.Size = New System.Drawing.Size(685, 124)
        Me.EyazPanel7.TabIndex = 172
        '
        'EyazPanel9
        '
        Me.EyazPanel9.BackgroundImage = My.Resources.Resources.indirimpan
        Me.EyazPanel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel9.Controls.Add(Me.Label53)
        Me.EyazPanel9.Controls.Add(Me.Label57)
        Me.EyazPanel9.Location = New System.Drawing.Point(578, 84)
        Me.EyazPanel9.Name = "EyazPanel9"
        Me.EyazPanel9.Size = New System.Drawing.Size(108, 38)
        Me.EyazPanel9.TabIndex = 157
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(3, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(52, 35)
        Me.Label53.TabIndex = 153
        Me.Label53.Text = "+%"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(55, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(51, 35)
        Me.Label57.TabIndex = 155
        Me.Label57.Text = "-%"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EyazPanel8
        '
        Me.EyazPanel8.BackgroundImage = My.Resources.Resources.grpback
        Me.EyazPanel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel8.Controls.Add(Me.PictureBox3)
        Me.EyazPanel8.Controls.Add(Me.Label13)
        Me.EyazPanel8.Location = New System.Drawing.Point(0, 15)
        Me.EyazPanel8.Name = "EyazPanel8"
        Me.EyazPanel8.Size = New System.Drawing.Size(177, 100)
        Me.EyazPanel8.TabIndex = 156
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.indirim_
        Me.PictureBox3.Location = New System.Drawing.Point(103, 18)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 173
        Me.PictureBox3.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 23)
        Me.Label13.TabIndex = 157
        Me.Label13.Text = "İndirim"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Image = My.Resources.Resources.odebar04
        Me.Label31.Location = New System.Drawing.Point(183, 2)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(243, 35)
        Me.Label31.TabIndex = 75
        Me.Label31.Text = "İndirim Uygula"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Image = My.Resources.Resources.odebar04
        Me.Label29.Location = New System.Drawing.Point(183, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(243, 35)
        Me.Label29.TabIndex = 77
        Me.Label29.Text = "Toplamı Değiştir"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label35.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Image = My.Resources.Resources.Puan_Tahsil
        Me.Label35.Location = New System.Drawing.Point(578, 1)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(56, 36)
        Me.Label35.TabIndex = 88
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label36.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Image = My.Resources.Resources.Puan_Tahsil
        Me.Label36.Location = New System.Drawing.Point(578, 42)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 36)
        Me.Label36.TabIndex = 89
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tsayi7
        '
        Me.Tsayi7.BackColor = System.Drawing.Color.White
        Me.Tsayi7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi7.Location = New System.Drawing.Point(431, 1)
        Me.Tsayi7.Name = "Tsayi7"
        Me.Tsayi7.Size = New System.Drawing.Size(144, 37)
        Me.Tsayi7.TabIndex = 98
        '
        'Tsayi8
        '
        Me.Tsayi8.BackColor = System.Drawing.Color.White
        Me.Tsayi8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi8.Location = New System.Drawing.Point(431, 42)
        Me.Tsayi8.Name = "Tsayi8"
        Me.Tsayi8.Size = New System.Drawing.Size(144, 37)
        Me.Tsayi8.TabIndex = 99
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Image = My.Resources.Resources.odebar04
        Me.Label56.Location = New System.Drawing.Point(183, 84)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(243, 35)
        Me.Label56.TabIndex = 151
        Me.Label56.Text = "İndirim Uygula (+/-) %"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi11
        '
        Me.Tsayi11.BackColor = System.Drawing.Color.White
        Me.Tsayi11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi11.Location = New System.Drawing.Point(431, 84)
        Me.Tsayi11.Name = "Tsayi11"
        Me.Tsayi11.Size = New System.Drawing.Size(144, 38)
        Me.Tsayi11.TabIndex = 154
        '
        'EyazPanel2
        '
        Me.EyazPanel2.BackColor = System.Drawing.Color.Transparent
        Me.EyazPanel2.Controls.Add(Me.EyazPanel6)
        Me.EyazPanel2.Controls.Add(Me.EyazPanel4)
        Me.EyazPanel2.Controls.Add(Me.EyazPanel3)
        Me.EyazPanel2.Controls.Add(Me.Label27)
        Me.EyazPanel2.Controls.Add(Me.Tsayi4)
        Me.EyazPanel2.Controls.Add(Me.Label46)
        Me.EyazPanel2.Controls.Add(Me.Tsayi9)
        Me.EyazPanel2.Location = New System.Drawing.Point(10, 314)
        Me.EyazPanel2.Name = "EyazPanel2"
        Me.EyazPanel2.Size = New System.Drawing.Size(685, 112)
        Me.EyazPanel2.TabIndex = 171
        '
        'EyazPanel6
        '
        Me.EyazPanel6.BackgroundImage = My.Resources.Resources.grpback
        Me.EyazPanel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel6.Controls.Add(Me.PictureBox2)
        Me.EyazPanel6.Controls.Add(Me.Label2)
        Me.EyazPanel6.Location = New System.Drawing.Point(0, 15)
        Me.EyazPanel6.Name = "EyazPanel6"
        Me.EyazPanel6.Size = New System.Drawing.Size(177, 90)
        Me.EyazPanel6.TabIndex = 172
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.kredi_
        Me.PictureBox2.Location = New System.Drawing.Point(103, 18)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 173
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 50)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "Kredi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kartı"
        '
        'EyazPanel4
        '
        Me.EyazPanel4.BackgroundImage = My.Resources.Resources.BANK_Tahsil
        Me.EyazPanel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel4.Controls.Add(Me.Label12)
        Me.EyazPanel4.Controls.Add(Me.Label58)
        Me.EyazPanel4.Location = New System.Drawing.Point(579, 60)
        Me.EyazPanel4.Name = "EyazPanel4"
        Me.EyazPanel4.Size = New System.Drawing.Size(105, 38)
        Me.EyazPanel4.TabIndex = 161
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 38)
        Me.Label12.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(49, 1)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(46, 35)
        Me.Label58.TabIndex = 160
        Me.Label58.Tag = "-1"
        Me.Label58.Text = "TEK"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EyazPanel3
        '
        Me.EyazPanel3.BackgroundImage = My.Resources.Resources.BANK_Tahsil
        Me.EyazPanel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel3.Controls.Add(Me.Label9)
        Me.EyazPanel3.Controls.Add(Me.Label59)
        Me.EyazPanel3.Location = New System.Drawing.Point(579, 19)
        Me.EyazPanel3.Name = "EyazPanel3"
        Me.EyazPanel3.Size = New System.Drawing.Size(105, 38)
        Me.EyazPanel3.TabIndex = 161
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 38)
        Me.Label9.TabIndex = 0
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(52, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(46, 35)
        Me.Label59.TabIndex = 159
        Me.Label59.Tag = "-1"
        Me.Label59.Text = "TEK"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Image = My.Resources.Resources.odebar04
        Me.Label27.Location = New System.Drawing.Point(183, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(243, 38)
        Me.Label27.TabIndex = 69
        Me.Label27.Text = "Kredi Kartı Tahsilat 1  [F10]"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi4
        '
        Me.Tsayi4.BackColor = System.Drawing.Color.White
        Me.Tsayi4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi4.Location = New System.Drawing.Point(431, 19)
        Me.Tsayi4.Name = "Tsayi4"
        Me.Tsayi4.Size = New System.Drawing.Size(144, 38)
        Me.Tsayi4.TabIndex = 95
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Image = My.Resources.Resources.odebar04
        Me.Label46.Location = New System.Drawing.Point(183, 60)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(243, 38)
        Me.Label46.TabIndex = 133
        Me.Label46.Text = "Kredi Kartı Tahsilat 2"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi9
        '
        Me.Tsayi9.BackColor = System.Drawing.Color.White
        Me.Tsayi9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi9.Location = New System.Drawing.Point(431, 60)
        Me.Tsayi9.Name = "Tsayi9"
        Me.Tsayi9.Size = New System.Drawing.Size(144, 38)
        Me.Tsayi9.TabIndex = 136
        '
        'NakitGrup
        '
        Me.NakitGrup.BackColor = System.Drawing.Color.Transparent
        Me.NakitGrup.Controls.Add(Me.EyazPanel5)
        Me.NakitGrup.Controls.Add(Me.Label16)
        Me.NakitGrup.Controls.Add(Me.Tsayi1)
        Me.NakitGrup.Controls.Add(Me.ListBox1)
        Me.NakitGrup.Controls.Add(Me.EyazPanel1)
        Me.NakitGrup.Location = New System.Drawing.Point(10, 196)
        Me.NakitGrup.Name = "NakitGrup"
        Me.NakitGrup.Size = New System.Drawing.Size(685, 115)
        Me.NakitGrup.TabIndex = 170
        '
        'EyazPanel5
        '
        Me.EyazPanel5.BackgroundImage = My.Resources.Resources.grpback
        Me.EyazPanel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel5.Controls.Add(Me.PictureBox1)
        Me.EyazPanel5.Controls.Add(Me.Label6)
        Me.EyazPanel5.Location = New System.Drawing.Point(0, 8)
        Me.EyazPanel5.Name = "EyazPanel5"
        Me.EyazPanel5.Size = New System.Drawing.Size(177, 96)
        Me.EyazPanel5.TabIndex = 172
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.nakit_
        Me.PictureBox1.Location = New System.Drawing.Point(103, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 173
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 25)
        Me.Label6.TabIndex = 169
        Me.Label6.Text = "Nakit"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Image = My.Resources.Resources.odebar04
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(183, 2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(245, 35)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = " TL Tahsilat      [F9]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi1
        '
        Me.Tsayi1.BackColor = System.Drawing.Color.Transparent
        Me.Tsayi1.BackgroundImage = My.Resources.Resources.odebar02
        Me.Tsayi1.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tsayi1.ForeColor = System.Drawing.Color.Black
        Me.Tsayi1.Location = New System.Drawing.Point(431, 1)
        Me.Tsayi1.Name = "Tsayi1"
        Me.Tsayi1.Size = New System.Drawing.Size(144, 35)
        Me.Tsayi1.TabIndex = 92
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ListBox1.ForeColor = System.Drawing.Color.Black
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 23
        Me.ListBox1.Location = New System.Drawing.Point(187, 42)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(388, 69)
        Me.ListBox1.TabIndex = 161
        '
        'EyazPanel1
        '
        Me.EyazPanel1.BackColor = System.Drawing.Color.Transparent
        Me.EyazPanel1.BackgroundImage = My.Resources.Resources.TL_Tahsil
        Me.EyazPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EyazPanel1.Controls.Add(Me.Label4)
        Me.EyazPanel1.Controls.Add(Me.Label8)
        Me.EyazPanel1.Location = New System.Drawing.Point(579, -1)
        Me.EyazPanel1.Name = "EyazPanel1"
        Me.EyazPanel1.Size = New System.Drawing.Size(105, 38)
        Me.EyazPanel1.TabIndex = 167
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(53, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 36)
        Me.Label4.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(2, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 36)
        Me.Label8.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Transparent
        Me.TextBox2.Location = New System.Drawing.Point(9, 155)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(682, 35)
        Me.TextBox2.TabIndex = 169
        '
        'Klavyenumpadsiz1
        '
        Me.Klavyenumpadsiz1.BackColor = System.Drawing.Color.Transparent
        Me.Klavyenumpadsiz1.BackgroundImage = CType(resources.GetObject("Klavyenumpadsiz1.BackgroundImage"), System.Drawing.Image)
        Me.Klavyenumpadsiz1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Klavyenumpadsiz1.Location = New System.Drawing.Point(227, 43)
        Me.Klavyenumpadsiz1.Name = "Klavyenumpadsiz1"
        Me.Klavyenumpadsiz1.Size = New System.Drawing.Size(73, 67)
        Me.Klavyenumpadsiz1.TabIndex = 168
        Me.Klavyenumpadsiz1.Visible = False
        '
        'Tahsilat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = My.Resources.Resources.COT_back
        Me.ClientSize = New System.Drawing.Size(1008, 706)
        Me.ControlBox = False
        Me.Controls.Add(Me.EyazPanel11)
        Me.Controls.Add(Me.EyazPanel10)
        Me.Controls.Add(Me.EyazPanel7)
        Me.Controls.Add(Me.EyazPanel2)
        Me.Controls.Add(Me.NakitGrup)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.L_Kalan)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.L_Odenen)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.L_Tutar)
        Me.Controls.Add(Me.FlyoutPanel1)
        Me.Controls.Add(Me.Lbl_CariBakiye)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.But_Klv1)
        Me.Controls.Add(Me.Klavyenumpadsiz1)
        Me.Controls.Add(Me.Label17)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tahsilat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JetPosMn Tahsilat"
        CType(Me.FlyoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanel1.ResumeLayout(False)
        CType(Me.FlyoutPanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlyoutPanelControl1.ResumeLayout(False)
        CType(Me.pcbLira200.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira100.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira50.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira20.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbLira5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EyazPanel11.ResumeLayout(False)
        Me.EyazPanel11.PerformLayout()
        Me.EyazPanel10.ResumeLayout(False)
        Me.EyazPanel10.PerformLayout()
        Me.EyazPanel7.ResumeLayout(False)
        Me.EyazPanel9.ResumeLayout(False)
        Me.EyazPanel8.ResumeLayout(False)
        Me.EyazPanel8.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EyazPanel2.ResumeLayout(False)
        Me.EyazPanel6.ResumeLayout(False)
        Me.EyazPanel6.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EyazPanel4.ResumeLayout(False)
        Me.EyazPanel3.ResumeLayout(False)
        Me.NakitGrup.ResumeLayout(False)
        Me.EyazPanel5.ResumeLayout(False)
        Me.EyazPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EyazPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
