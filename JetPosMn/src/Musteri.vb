' A customer dialog that works in one of two modes, chosen by Tur before it is shown: entry of a
' new or existing customer card, or search over saved cards. Either mode returns its result by
' putting the customer name in Label1.Text and the record id in Label1.Tag, then hiding the form
' instead of closing it, so the caller can still read Label1 afterwards. Empty text and tag mean
' nothing was chosen. In entry mode the two radio buttons switch the fields between individual and
' corporate layouts through ControlAyarla, and saving may first ask an e-invoice service for the
' customer's mailbox.
Imports eyaz
Imports eyaz.eyazdll4
Public Class Musteri
    ''' <summary>
    ''' "YENI" opens the entry panel; any other value opens the search panel.
    ''' </summary>
    Public Tur As String = "YENI"
    ''' <summary>
    ''' Id of the card to edit. Zero means a new card, and it decides between insert and update when
    ''' saving.
    ''' </summary>
    Public CID As Long
    Private Sub Musteri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the result up front, so a form that is hidden without a choice reports no
        ' customer.
        Label1.Text = ""
        Label1.Tag = ""
        If Tur = "YENI" Then
            ' Each field is given the field after it and the field before it. txtAdres names
            ' itself as the next field, which ends the chain.
            txtKimlik.Yukle2("txtKimlik", txtAdi, txtKimlik, Color.Black, Color.White, Color.Black, Color.White, 11, "", Me)
            txtAdi.Yukle2("txtAdi", txtGsm, txtKimlik, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)
            txtGsm.Yukle2("txtGsm", txtEmail, txtAdi, Color.Black, Color.White, Color.Black, Color.White, 11, "", Me)
            txtEmail.Yukle2("txtEmail", txtAdres, txtGsm, Color.Black, Color.White, Color.Black, Color.White, 50, "", Me)
            txtAdres.Yukle2("txtAdres", txtAdres, txtEmail, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)

            Dim mFont As Font = New Font("Tahoma", 11, FontStyle.Bold)
            txtAdi.Metin.Font = mFont
            txtKimlik.Metin.Font = mFont
            txtGsm.Metin.Font = mFont
            txtEmail.Metin.Font = mFont
            txtAdres.Metin.Font = mFont

            Dim Sorgu As String = ""
            Dim TBL_Sehir As DataTable
            Dim TBL_Grup As DataTable
            Sorgu = ""
            ' The city name is used as the value member as well, so SelectedValue and Text both
            ' hold the name. That is why LSEHIR and the stored a_fsehir can be assigned straight
            ' to SelectedValue.
            Sorgu = "Select a_adi as a_id, a_adi"
            Sorgu += " From tbl_sehir "
            Sorgu += " Where a_ulke = 217"
            Sorgu += " Order By a_adi"
            TBL_Sehir = SQL_TABLO(Sorgu, "T", False, False, False)
            cmbSehir.DisplayMember = "a_adi"
            cmbSehir.ValueMember = "a_id"
            cmbSehir.DataSource = TBL_Sehir
            If LSEHIR <> "" Then
                cmbSehir.SelectedValue = LSEHIR
            End If


            Sorgu = ""
            ' Every group row gets a value of 0, so only the shown name matters; saving reads
            ' cmbGrup.Text.
            Sorgu = "Select 0 as a_id, a_adi"
            Sorgu += " From " & KUL.tfrm & "carihg"
            Sorgu += " Order By a_adi"
            TBL_Grup = SQL_TABLO(Sorgu, "T", False, False, False)
            cmbGrup.DisplayMember = "a_adi"
            cmbGrup.ValueMember = "a_id"
            cmbGrup.DataSource = TBL_Grup

            pnlYeni.Visible = True
            pnlAra.Visible = False
            pnlYeni.Dock = DockStyle.Top

            ' Editing an existing card. A non-empty tax number checks rbKurumsal, whose
            ' CheckedChanged reruns ControlAyarla to show the tax office field before the values
            ' are filled in.
            If CID <> 0 Then

                Dim Cari As New XCari.Cari_Kartlar
                Cari.Kayit_Bul_ID(CID)
                If Cari.Vergi_Numarasi <> "" Then
                    rbKurumsal.Checked = True
                End If
                ' KID keeps the id so that SimpleButton10 can return it without saving.
                KID.Text = CID
                txtKimlik.Metin.Text = Cari.Cari_Hesap_Kodu
                txtAdi.Metin.Text = Cari.Cari_Hesap_Adi
                txtEmail.Metin.Text = Cari.Fatura_Adresi_Eposta
                txtGsm.Metin.Text = Cari.Fatura_Adresi_Gsm
                txtVergiDairesi.Metin.Text = Cari.Vergi_Dairesi
                cmbSehir.Text = Cari.Fatura_Adresi_Sehir
                txtAdres.Metin.Text = Cari.Fatura_Adres_1Satiri
                cmbGrup.Text = Cari.Hesap_Grubu
            End If
        Else

            ' Button1 compares ComboBox1.Text with these two captions to decide which column to
            ' filter on.
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add(XL_MusteriAdi)
            ComboBox1.Items.Add(XL_UyeNumarasi)
            ComboBox1.SelectedIndex = 0

            Dim IZGARA As New IZGARA2
            Dim mFont As Font = New Font("Arial", 12, FontStyle.Bold)
            ' The id column is given zero widths; Button2 still reads it by its name, a_id.
            Call DGV1.X_Kolon_Ekle("T", 0, "Cari Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, mFont)
            Call DGV1.X_Kolon_Ekle("T", 1, "Üye Kodu", "a_kod", 200, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, mFont)
            Call DGV1.X_Kolon_Ekle("T", 2, "Üye Adı", "a_adi", 600, 600, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, mFont)
            Call DGV1.X_Kolon_Ekle("T", 3, "Bakiye", "a_bakiye", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, mFont)
            Call DGV1.X_Kolon_Ekle("T", 4, "Bakiye Tür", "a_bakiyetur", 20, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, mFont)

            ' Loads the captions for the form's controls under the given name, after the grid
            ' columns are built.
            Call eyazdll4.Lisan_Yukle("JetPos", Me)
            pnlYeni.Visible = False
            pnlAra.Visible = True
            pnlAra.Dock = DockStyle.Top
        End If
    End Sub
    ''' <summary>
    ''' When the identity field loses focus, an existing card whose code matches the typed text
    ''' fills in the rest of the form. Single quotes are doubled so that the text stays inside the
    ''' SQL literal.
    ''' </summary>
    Private Sub txtKimlik_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles txtKimlik.xEYAZ_LostFocus
        Dim Sorgu As String
        Dim TBL As DataTable

        Sorgu = "SELECT a_id, a_adi, a_fadres1, a_fgsm, a_fsehir, a_femail, a_tckimlik, a_vd, a_vn"
        Sorgu += " From " & KUL.tfrm & "cari"
        Sorgu += " WHERE a_kod ='" & txtKimlik.Metin.Text.Replace("'", "''") & "'"

        TBL = SQL_TABLO(Sorgu, "T", False, False, False)
        If TBL.Rows.Count > 0 Then
            ' A stored tax number means a corporate customer, so the form switches to that layout
            ' before the fields are filled.
            If NULA(TBL, 0, "a_vn").Trim <> "" Then
                rbKurumsal.Checked = True
            End If
            KID.Text = NULN(TBL, 0, "a_id")
            txtAdi.Metin.Text = NULA(TBL, 0, "a_adi")
            txtAdres.Metin.Text = NULA(TBL, 0, "a_fadres1")
            txtEmail.Metin.Text = NULA(TBL, 0, "a_femail")
            txtGsm.Metin.Text = NULA(TBL, 0, "a_fgsm")
            ' Works because the city combo's value member is the city name.
            cmbSehir.SelectedValue = NULA(TBL, 0, "a_fsehir")
            txtVergiDairesi.Metin.Text = NULA(TBL, 0, "a_vd")
        End If
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Checks run in field order. The first empty field shows its message and gets focus, and
        ' nothing is saved.
        If txtKimlik.Metin.Text = "" Then
            If rbBireysel.Checked Then
                MKUTU("T.C. Kimlik No Boş Bırakılamaz", "T", "Uyarı")
            Else
                MKUTU("Vergi No Boş Bırakılamaz", "T", "Uyarı")
            End If
            txtKimlik.Metin.Focus()
        ElseIf txtAdi.Metin.Text = "" Then
            If rbBireysel.Checked Then
                MKUTU("Müşteri Adı Boş Bırakılamaz", "T", "Uyarı")
            Else
                MKUTU("Firma Ünvan Boş Bırakılamaz", "T", "Uyarı")
            End If
            txtAdi.Metin.Focus()
        ElseIf txtGsm.Metin.Text = "" Then
            MKUTU("Gsm Numarası Boş Bırakılamaz", "T", "Uyarı")
            txtGsm.Metin.Focus()
        ElseIf txtEmail.Metin.Text = "" Then
            MKUTU("Mail Adresi Boş Bırakılamaz", "T", "Uyarı")
            txtEmail.Metin.Focus()
        ElseIf txtAdres.Metin.Text = "" Then
            MKUTU("Adres Boş Bırakılamaz", "T", "Uyarı")
            txtAdres.Metin.Focus()
        Else
            Dim AdSoyad As String = txtAdi.Metin.Text
            ' Requires a space that is neither first nor last. "Ali Veli" has its space at 3 in a
            ' length of 8 and passes. "Ali " (space at 3, length 4), " Ali" (space at 0) and "Ali"
            ' (-1) are all rejected. The check also applies to corporate names.
            If AdSoyad.IndexOf(" ") <= 0 Or AdSoyad.IndexOf(" ") = AdSoyad.Length - 1 Then
                MKUTU("Ad ve Soyad girilmelidir.", "T", "Uyarı")
                txtAdi.Metin.Focus()
            Else
                If rbBireysel.Checked Then
                    ' The identity number is checked only for individuals; a tax number is saved
                    ' unchecked.
                    If Not TCKimlikDogrulama(txtKimlik.Metin.Text) Then
                        MKUTU("Girilen T.C. Kimlik No hatalıdır", "T", "Uyarı")
                        txtKimlik.Metin.Focus()
                        Exit Sub
                    End If
                End If
                ' Stays 2 unless a lookup below finds an e-invoice address, which sets it to 1.
                ' The value is saved on the card, and the search in Button1 lists only cards whose
                ' a_efatkontrol is 1 or 2.
                Dim EFaturaKontrol As Integer = 2 'Standart Kullanıcı
                ' The e-invoice lookup runs only when EntegreFirma equals 2; otherwise the card is
                ' saved with the typed e-mail.
                If EntegreFirma = 2 Then
                    Dim iB As New IzibizEFatura
                    Try
                        iB.login(EntegreKul, EntegreSifre)
                    Catch ex As Exception
                        MKUTU("Entegratör Firma Kullanıcı Adı ve Şifrenizi Kontrol Ediniz", "T", "Uyarı")
                        Exit Sub
                    End Try
                    Try
                        ' A found address overwrites whatever e-mail was typed. A failed lookup
                        ' stops the save with a message, as a failed login does.
                        Dim Etiket As String = iB.CheckUserByIdentifierToMail(txtKimlik.Metin.Text)
                        If Etiket <> "" Then
                            EFaturaKontrol = 1
                            txtEmail.Metin.Text = Etiket
                        Else
                            ' The second lookup is tried only when the first returned nothing and
                            ' EFYSKontrol is set.
                            If EFYSKontrol = True Then
                                Dim EF As New EFYS.EFatura
                                Dim SonEMail As String = EF.CariSorgula(txtKimlik.Metin.Text)
                                If SonEMail <> "" Then
                                    txtEmail.Metin.Text = SonEMail
                                    EFaturaKontrol = 1
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ' Logout errors are swallowed so that the message shows the lookup error
                        ' rather than the logout error.
                        Try
                            iB.logout()
                        Catch ex2 As Exception
                        End Try
                        MKUTU("E-Fatura Kullanıcı Sorgulaması Yapılamadı" & vbCrLf & ex.Message, "T", "Uyarı")
                        Exit Sub
                    End Try
                    iB.logout()
                End If


                ' The e-invoice address fields copy the billing values just typed, including any
                ' e-mail the lookup replaced.
                Dim CRT As New XCari.Cari_Kartlar
                CRT.Cari_Hesap_Kodu = txtKimlik.Metin.Text
                CRT.Vergi_Dairesi = txtVergiDairesi.Metin.Text
                CRT.Cari_Hesap_Adi = txtAdi.Metin.Text
                CRT.Fatura_Adresi_Eposta = txtEmail.Metin.Text
                CRT.Fatura_Adresi_Gsm = txtGsm.Metin.Text
                CRT.Fatura_Adres_Ulke_Id = 217
                CRT.Fatura_Adresi_Sehir = cmbSehir.Text
                CRT.Fatura_Adres_1Satiri = txtAdres.Metin.Text

                CRT.Hesap_Grubu = cmbGrup.Text
                CRT.EFatura = 2
                CRT.EFaturaKontrol = EFaturaKontrol
                CRT.EFaturaAdres = txtAdres.Metin.Text
                CRT.EFaturaEmail = txtEmail.Metin.Text
                CRT.EFaturaTel = txtGsm.Metin.Text
                CRT.EFaturaFax = ""
                CRT.EFaturaIlce = ""
                CRT.EFaturaKapino = ""
                CRT.EFaturaPKod = ""
                CRT.EFaturaSehir = cmbSehir.Text
                CRT.EFaturaUlke = 217
                CRT.Musteri_Seviye_Notu = 0
                CRT.EFaturaWeb = ""

                With CRT
                    ' The typed number is always the account code, and it is also stored as either
                    ' the identity number or the tax number, by customer type.
                    If rbBireysel.Checked Then
                        .Kimlik_TC_Kimlik_Nosu = txtKimlik.Metin.Text
                    Else
                        .Vergi_Numarasi = txtKimlik.Metin.Text
                    End If

                End With
                Dim ID As Long
                ' An insert returns the new id; an update keeps the id from CID.
                If CID = 0 Then
                    ID = CRT.Kayit_Ekle(False, True)
                Else
                    CRT.Kayit_Guncelle(CID)
                    ID = CID
                End If
                ' An id of 0 leaves the form open and returns nothing.
                If ID <> 0 Then
                    Label1.Text = txtAdi.Metin.Text
                    Label1.Tag = ID
                    Me.Visible = False

                End If

            End If

        End If
    End Sub


    ''' <summary>
    ''' Returns the typed name and the id in KID without saving. Val turns an empty KID into 0.
    ''' </summary>
    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        Label1.Text = txtAdi.Metin.Text
        Label1.Tag = Val(KID.Text)
        Me.Visible = False
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' With CheckBox1 checked, every keystroke reruns the search.
        If CheckBox1.Checked Then Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' Lists cards whose name or code starts with the typed text. If ComboBox1 matches neither
    ''' caption, no text filter or ordering is added.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Sorgu As String = ""
        Dim TBL As DataTable
        Sorgu = ""
        Sorgu = "SELECT a_id, a_kod, a_adi,"
        Sorgu += " a_bakiye , a_bakiyetur"
        Sorgu += " FROM " & KUL.tfrm & "cari"
        Sorgu += " WHERE a_efatkontrol IN(1,2) "
        If ComboBox1.Text = XL_MusteriAdi Then
            ' The N prefix makes the pattern a Unicode literal, so Turkish letters compare
            ' correctly.
            Sorgu += " And (a_adi Like N'" & TextBox1.Text.Replace("'", "''") & "%')"
            Sorgu += " ORDER BY a_adi"
        End If
        If ComboBox1.Text = XL_UyeNumarasi Then
            Sorgu += " And (a_kod LIKE N'" & TextBox1.Text.Replace("'", "''") & "%')"
            Sorgu += " ORDER BY a_kod"
        End If

        TBL = SQL_TABLO(Sorgu, "C", False, False, False)
        DGV1.DataSource = TBL
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' When there is no current cell, reading the row throws, and the catch returns an
            ' empty result; the form is hidden either way.
            Label1.Text = DGV1.Item("a_adi", DGV1.CurrentCell.RowIndex).Value
            Label1.Tag = DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value
        Catch ex As Exception
            Label1.Text = ""
            Label1.Tag = ""
        End Try
        Me.Visible = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Cancel: hides the form with the empty result.
        Label1.Text = ""
        Label1.Tag = ""
        Me.Visible = False
    End Sub

    Private Sub DGV1_XGrid_DoubleClick(sender As Object, e As EventArgs) Handles DGV1.XGrid_DoubleClick
        ' A double click on a row does the same as pressing Button2.
        Button2.PerformClick()
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub rbKurumsal_CheckedChanged(sender As Object, e As EventArgs) Handles rbKurumsal.CheckedChanged
        ' Both radio buttons call this, so switching type runs it once per button. It sets the
        ' same state each time, so the repeat does no harm.
        ControlAyarla()
    End Sub

    Private Sub rbBireysel_CheckedChanged(sender As Object, e As EventArgs) Handles rbBireysel.CheckedChanged
        ControlAyarla()
    End Sub

    ''' <summary>
    ''' Rebuilds the field chain for the chosen type. In corporate mode txtVergiDairesi is shown and
    ''' placed between txtKimlik and txtAdi, and the labels change to tax number and company title.
    ''' </summary>
    Private Sub ControlAyarla()
        If rbBireysel.Checked Then
            txtKimlik.Yukle2("txtKimlik", txtAdi, txtKimlik, Color.Black, Color.White, Color.Black, Color.White, 11, "", Me)
            txtAdi.Yukle2("txtAdi", txtGsm, txtKimlik, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)
            txtGsm.Yukle2("txtGsm", txtEmail, txtAdi, Color.Black, Color.White, Color.Black, Color.White, 11, "", Me)
            txtEmail.Yukle2("txtEmail", txtAdres, txtGsm, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)
            txtAdres.Yukle2("txtAdres", txtAdres, txtEmail, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)
            Label3.Text = "T.C. Kimlik No"
            Label2.Text = "Müşteri Adı ve Soyadı"
            LabelVD.Visible = False
            txtVergiDairesi.Visible = False
        Else
            LabelVD.Visible = True
            txtVergiDairesi.Visible = True
            Label3.Text = "Vergi No"
            Label2.Text = "Firma Ünvan"
            txtKimlik.Yukle2("txtKimlik", txtVergiDairesi, txtKimlik, Color.Black, Color.White, Color.Black, Color.White, 10, "", Me)
            txtVergiDairesi.Yukle2("txtVergiDairesi", txtAdi, txtKimlik, Color.Black, Color.White, Color.Black, Color.White, 50, "", Me)
            txtAdi.Yukle2("txtAdi", txtGsm, txtKimlik, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)
            txtGsm.Yukle2("txtGsm", txtEmail, txtAdi, Color.Black, Color.White, Color.Black, Color.White, 11, "", Me)
            txtEmail.Yukle2("txtEmail", txtAdres, txtGsm, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)
            txtAdres.Yukle2("txtAdres", txtAdres, txtEmail, Color.Black, Color.White, Color.Black, Color.White, 100, "", Me)
        End If
    End Sub
End Class
