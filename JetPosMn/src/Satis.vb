Imports eyaz.eyazdll4

Public Class Satis

    ''' <summary>
    ''' While True the line table's change handler does nothing: Tahsilat raises it while it writes
    ''' the computed cells of each line.
    ''' </summary>
    Public SW As Boolean = False
    ''' <summary>The sale lines XGrid1 shows, with the fields Tahsilat reads and writes.</summary>
    Dim WithEvents Satirlar As New DataTable

    Private Sub Satis_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim fnt10 As Font = New Font("Arial", 10.0!, FontStyle.Regular)

        For Each K As String In {"a_adi", "a_birim"}
            Satirlar.Columns.Add(K, GetType(String))
        Next
        For Each K As String In {"a_id", "perid", "a_paket"}
            Satirlar.Columns.Add(K, GetType(Long))
        Next
        For Each K As String In {"a_mik", "a_fiyat", "a_kdvoran", "a_tutar", "a_iskoran", "a_kdvtut", "a_isktut", "a_tutarkdvsiz", "a_net", "a_giskoran", "a_gisktut"}
            Satirlar.Columns.Add(K, GetType(Double))
        Next

        XGrid1.X_Kolon_Ekle("T", 0, "Stok Adı", "a_adi", 450, 450, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt10)
        XGrid1.X_Kolon_Ekle("T", 1, "Birim", "a_birim", 80, 80, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt10)
        XGrid1.X_Kolon_Ekle("T", 2, "Miktar", "a_mik", 100, 100, "", "##,##0.###", 4, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt10)
        XGrid1.X_Kolon_Ekle("T", 3, "Fiyat", "a_fiyat", 120, 120, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt10)
        XGrid1.X_Kolon_Ekle("T", 4, "Kdv %", "a_kdvoran", 70, 70, "", "", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt10)
        XGrid1.X_Kolon_Ekle("T", 5, "Tutar", "a_tutar", 140, 140, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt10)
        XGrid1.DataSource = Satirlar

        ' Only the quantity is typed into the grid.
        XGrid1.GridControl1.ReadOnly = False
        For Each K As DataGridViewColumn In XGrid1.GridControl1.Columns
            K.ReadOnly = K.Name <> "a_mik"
        Next
        Temizle()
    End Sub

    ''' <summary>
    ''' A stock code or barcode and Enter add a line: name, unit and VAT from the stock card, the
    ''' price from the card's sale price (converted to TL when the card is in another currency).
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        Dim Kod As String = Trim(TextBox1.Text)
        If Kod = "" Then Exit Sub
        TextBox1.Text = ""

        Dim STID As String = VT_BILGI(KUL.tfrm & "stok", "a_kod", "a_id", Kod)
        If STID = "" Then STID = VT_BILGI(KUL.tfrm & "stok", "a_barkod", "a_id", Kod)
        If STID = "" Then
            MKUTU(Kod & " Kodlu veya Barkodlu Stok Bulunamadı", "T", "Uyarı")
            Exit Sub
        End If

        Dim R As DataRow = Satirlar.NewRow
        R("a_id") = Val(STID)
        R("a_adi") = VT_BILGI(KUL.tfrm & "stok", "a_id", "a_adi", STID)
        R("a_birim") = VT_BILGI(KUL.tfrm & "stok", "a_id", "a_birim", STID)
        R("a_kdvoran") = Val(VT_BILGI(KUL.tfrm & "stok", "a_id", "a_sakdvor", STID))
        R("a_fiyat") = kurus(FIYAT_BUL("0", VT_BILGI(KUL.tfrm & "stok", "a_id", "a_kod", STID), "", TARIH(), True), 2)
        R("a_mik") = 1
        R("a_tutar") = R("a_fiyat")
        R("a_iskoran") = 0
        R("perid") = KUL.PERSONEL_ID
        ' A package is a stock with a product tree: Tahsilat adds its components to the invoice.
        R("a_paket") = If(VT_BILGI(KUL.tfrm & "01_uagacmas", "a_cari_id", "a_id", STID) = "", 0, 1)
        Satirlar.Rows.Add(R)
        Toplam_Hesapla()
    End Sub

    ''' <summary>A quantity typed into a line sets its amount and the total again.</summary>
    Private Sub Satirlar_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs) Handles Satirlar.ColumnChanged
        If SW Or e.Column.ColumnName <> "a_mik" Then Exit Sub
        Dim i As Integer = Satirlar.Rows.IndexOf(e.Row)
        If i < 0 Then Exit Sub
        e.Row("a_tutar") = kurus(NULD(Satirlar, i, "a_mik") * NULD(Satirlar, i, "a_fiyat"), 2)
        Toplam_Hesapla()
    End Sub

    Private Sub Toplam_Hesapla()
        Dim T As Double = 0
        For i As Integer = 0 To Satirlar.Rows.Count - 1
            T += NULD(Satirlar, i, "a_tutar")
        Next
        L_Toplam.Text = FORMATLA(T)
    End Sub

    ''' <summary>Empties the sale for the next customer.</summary>
    Private Sub Temizle()
        Satirlar.Rows.Clear()
        Label6.Tag = "0"
        Label6.Text = ""
        Toplam_Hesapla()
        TextBox1.Focus()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If XGrid1.CurrentCell Is Nothing Then Exit Sub
        Satirlar.Rows.RemoveAt(XGrid1.CurrentCell.RowIndex)
        Toplam_Hesapla()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Dim FRM As New Musteri

        FRM.Tur = "ESKI"
        FRM.ShowDialog()
        ' The dialogs return by hiding or disposing themselves, which under Mono leaves this form disabled.
        Me.Enabled = True

        ' A Tag of 0 means no customer was chosen, so the sale keeps its customer.
        If Val(FRM.Label1.Tag) = 0 Then FRM.Dispose() : Exit Sub

        Label6.Text = FRM.Label1.Text
        Label6.Tag = FRM.Label1.Tag

        FRM.Dispose()
    End Sub

    ''' <summary>
    ''' Takes the payment in Tahsilat, which saves the invoice and the payments; a Tag of "1" back
    ''' from it means the sale is done.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If Satirlar.Rows.Count = 0 Then Exit Sub
        If demo("SATIS") Then
            MKUTU("Demo Kullanımda En Fazla 20 Satış Yapılabilir. Lütfen Programınızı Lisanslayınız.", "T", "Uyarı")
            Exit Sub
        End If
        ' The invoice is made out to a customer: with none chosen yet, one is asked for.
        If Val(Label6.Tag) = 0 Then Label6_Click(sender, e)
        If Val(Label6.Tag) = 0 Then Exit Sub

        Dim T As New Tahsilat
        T.GELEN = Me
        T.FormTur = "TAHSIL"
        T.L_Tutar.Text = L_Toplam.Text
        T.L_Odenen.Text = "0"
        T.Label38.Text = Label6.Text
        T.Label38.Tag = Label6.Tag
        T.ShowDialog()
        Me.Enabled = True
        If T.Tag = "1" Then Temizle()
        T.Dispose()
    End Sub

    ''' <summary>A new customer card, entered in Musteri, becomes the sale's customer.</summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim FRM As New Musteri

        FRM.Tur = "YENI"
        FRM.CID = 0
        FRM.ShowDialog()
        Me.Enabled = True
        If Val(FRM.Label1.Tag) <> 0 Then
            Label6.Text = FRM.Label1.Text
            Label6.Tag = FRM.Label1.Tag
        End If
        FRM.Dispose()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim F As New Iade
        F.ShowDialog()
        Me.Enabled = True
        F.Dispose()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim F As New Raporlar
        F.ShowDialog()
        Me.Enabled = True
        F.Dispose()
    End Sub
End Class
