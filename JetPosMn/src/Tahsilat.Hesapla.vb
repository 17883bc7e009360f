' Works out the amount due, the amount paid and the remainder for a payment form, and sets the
' form up when it opens. Load stores the undiscounted total in L_Tutar.Tag, reads the user's
' rights and the customer's group rate, and links the numeric fields for keyboard moves. Hesapla
' rebuilds every figure from that stored total. It uses the percent field, the discount or
' target-total fields, the payment lines in ListBox1 and the two card fields. Label4_Click and the
' F9 and F10 keys add payments, call Hesapla, and may then call Onayla, guarded by Tekrar.
Imports eyaz
Imports eyaz.eyazdll4

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    Public Sub Hesapla()
        Dim HesapTutari As Double = 0
        Dim Kart1Tutari As Double = 0
        Dim Kart2Tutari As Double = 0
        Dim pA As Double = 0
        Dim Odenen As Double = 0
        Dim aID As Double = 0
        Dim CARIID As Double = 0
        Dim IskontoOrani As Double = 0
        Dim V1 As Double = 0
        Dim HedefToplam As Double = 0
        Dim FISID As Double = 0
        Dim KUR As Double = 0

        ' Each run starts again from the undiscounted total kept in the Tag, so repeated calls
        ' never pile one discount on top of another.
        L_Tutar.Text = L_Tutar.Tag

        HesapTutari = Val(eyazdll4.V_SIL(L_Tutar.Tag))
        IskontoOrani = Tsayi11.D_Deger
        If IskontoOrani <> 0 Then
            V1 = 0
            For i As Integer = 0 To GELEN.XGrid1.RowCount - 1
                With GELEN.XGrid1
                    Dim T_FIYAT As Double = eyazdll4.NULD(GELEN.XGrid1, i, "a_fiyat")
                    Dim Kdv As Double = eyazdll4.NULD(GELEN.XGrid1, i, "a_kdvoran")
                    Dim Miktar As Double = eyazdll4.NULD(GELEN.XGrid1, i, "a_mik")
                    ' The VAT factors cancel out, leaving quantity times price times (1 -
                    ' rate/100). For 2 units at 50 and 10%, this gives 90 before rounding.
                    Dim V1_FIYAT As Double = Miktar * (T_FIYAT / (1 + (Kdv / 100))) * (1 - (IskontoOrani / 100)) * (1 + (Kdv / 100))
                    Dim V2_FIYAT As Double = Math.Round(V1_FIYAT, 2)
                    ' Rounds each line up to the next cent instead of down, so 10.123 becomes
                    ' 10.13; noise below a millionth, as in 90.00000000000001, is not a cent.
                    If Math.Round(V1_FIYAT, 6) > V2_FIYAT Then
                        V2_FIYAT += 0.01
                    End If
                    V1 += V2_FIYAT
                End With
            Next
            ' Turns the percent into an amount in Tsayi7 and clears the percent. For a total of
            ' 100 and lines summing to 90, Tsayi7 becomes 10 and the percent is applied only once.
            Tsayi7.TextBox1.Text = Math.Round(HesapTutari - V1, 2)
            Tsayi11.TextBox1.Text = "0"
        End If
        ' Reads the discount amount from Tsayi7, whether it was typed in or was just derived from
        ' the percent.
        V1 = Tsayi7.D_Deger
        HedefToplam = Tsayi8.D_Deger
        ' Tsayi8 is a wanted final total. With a total of 100 and Tsayi8 at 90, the discount
        ' becomes 10 and HesapTutari becomes 90. Tsayi8 is then reset.
        If HedefToplam <> 0 Then
            V1 = Math.Round(HesapTutari - HedefToplam, 2)
            HesapTutari = Math.Round(HesapTutari - V1, 2)
            HedefToplam = 0
            Tsayi7.TextBox1.Text = V1
            Tsayi8.TextBox1.Text = 0
        Else
            HesapTutari = Math.Round(HesapTutari - V1, 2)
        End If
        Kart1Tutari = Tsayi4.D_Deger
        Kart2Tutari = Tsayi9.D_Deger
        For i As Integer = 0 To ListBox1.Items.Count - 1
            ' Offset 32 is 12+10+10, the widths Label4_Click gives before the converted amount.
            ' Every list item must be at least 42 characters long, or Substring throws.
            Odenen += Val(eyazdll4.V_SIL(ListBox1.Items(i).ToString.Substring(32, 10).Trim))
        Next
        ' Card amounts count as paid along with the list lines. For example, 1,500.00 in the list
        ' plus 200 on card 1 gives 1,700.00.
        Odenen = Odenen + Kart1Tutari + Kart2Tutari
        L_Tutar.Text = Format(HesapTutari, "##,###.#0")
        L_Odenen.Text = Format(Odenen, "##,###.#0")
        L_Kalan.Text = Format(HesapTutari - Odenen, "##,###.#0")
    End Sub
    Private Sub Tahsilat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            ' Tekrar blocks a second confirmation while one is still running. The same check
            ' guards F9 and F10.
            If Tekrar Then
                eyazdll4.MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
            Else
                Onayla()
            End If
        End If

        If e.KeyCode = Keys.F9 Then 'TL V2

            ' Fills the currency field with the remainder divided by the rate for Label16.Tag on
            ' TTAR.TARIH, so that the whole balance is paid in that currency before confirming.
            Tsayi1.TextBox1.Text = L_Kalan.Text / genel.doviz_kuru(Val(Label16.Tag), eyazdll4.TTAR.TARIH)
            Label8_Click(sender, e)
            Hesapla()
            If Tekrar Then
                eyazdll4.MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
            Else
                Onayla()
            End If


        End If

        If e.KeyCode = Keys.F10 Then 'V3
            ' F10 acts only when a bank is set for card 1 (Label27.Tag comes from LBANKA1 in
            ' Load). It then puts the whole remainder on that card.
            If Val(Label27.Tag) <> 0 Then
                Tsayi4.TextBox1.Text = L_Kalan.Text
                Hesapla()
                If Tekrar Then
                    eyazdll4.MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
                Else
                    Onayla()
                End If
            End If
        End If
    End Sub

    Private Sub Tahsilat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sql As String = ""
        Dim Tablo1 As DataTable
        Dim TabloX1 As DataTable
        Dim Tablo2 As DataTable = New DataTable
        Dim TabloX2 As DataTable = New DataTable
        Label17.Visible = False

        If FormTur = "IADE" Then
            Me.Label16.Text = " TL Ödeme      [F9]"
            Label27.Text = "Kredi Kartı Ödeme 1  [F10]"
            Label46.Text = "Kredi Kartı Ödeme 1  [F10]"
            Label17.Visible = True
        End If

        Label52.Tag = KUL.PERSONEL_ID
        Label52.Text = KUL.PERSONEL_ADI

        Dim F As New Font("Tahoma", 15.75, FontStyle.Bold)
        Dim Ren As Color = Color.WhiteSmoke

        Tsayi1.TextBox1.Font = F
        Tsayi4.TextBox1.Font = F
        Tsayi7.TextBox1.Font = F
        Tsayi8.TextBox1.Font = F
        Tsayi9.TextBox1.Font = F
        Tsayi11.TextBox1.Font = F

        Tsayi1.Yukle("Tsayi1", Color.Black, Ren, Color.Black, Ren, 50, "0", Me)
        Tsayi4.Yukle("Tsayi4", Color.Black, Ren, Color.Black, Ren, 50, "0", Me)
        Tsayi7.Yukle("Tsayi7", Color.Black, Ren, Color.Black, Ren, 50, "0", Me)
        Tsayi8.Yukle("Tsayi8", Color.Black, Ren, Color.Black, Ren, 50, "0", Me)
        Tsayi9.Yukle("Tsayi9", Color.Black, Ren, Color.Black, Ren, 50, "0", Me)
        Tsayi11.Yukle("Tsayi11", Color.Black, Ren, Color.Black, Ren, 50, "0", Me)

        Tsayi1.TextBox1.BorderStyle = BorderStyle.None
        Tsayi4.TextBox1.BorderStyle = BorderStyle.None
        Tsayi7.TextBox1.BorderStyle = BorderStyle.None
        Tsayi8.TextBox1.BorderStyle = BorderStyle.None
        Tsayi9.TextBox1.BorderStyle = BorderStyle.None
        Tsayi11.TextBox1.BorderStyle = BorderStyle.None

        TextBox2.Yukle("TextBox2", Color.Black, Ren, Color.Black, Ren, 255, "", Me)
        TextBox2.Metin.BorderStyle = BorderStyle.None

        ' Hesapla depends on this stored original total, so it has to be set before the first
        ' Hesapla call further down.
        L_Tutar.Tag = L_Tutar.Text

        L_Kalan.Text = Val(eyazdll4.V_SIL(L_Tutar.Text)) - Val(eyazdll4.V_SIL(L_Odenen.Text))
        L_Kalan.Text = Format(Val(L_Kalan.Text), "##,###.#0")

        sql = ""
        sql = "SELECT a_durum, a_puan, a_ytl, a_puanyer"
        sql &= " FROM " & KUL.tfrm & "psis"
        Tablo1 = SQL_TABLO(sql, "T", False, False, False)
        Try
            If Tablo1.Rows.Count > 0 Then
                ' Points are enabled only when a_durum holds this exact code. If the read fails,
                ' the error is swallowed and PUAN keeps its previous value.
                If NULD(Tablo1, 0, "a_durum") = 5478520 Then
                    PUAN = True
                    PPUAN = NULD(Tablo1, 0, "a_puan")
                    PYTL = NULD(Tablo1, 0, "a_ytl")
                Else
                    PUAN = False
                End If
            Else
                PUAN = False
            End If
        Catch ex As Exception
        End Try


        ' YUK_GIT links the six fields in a full loop: 1, 11, 8, 7, 9, 4 and back to 1. ENT_GIT
        ' runs the other way, 4, 9, 7, 8, 11, 1, and ends at Tsayi1, which has no ENT_GIT set.
        Tsayi1.YUK_GIT = Tsayi11
        Tsayi4.ENT_GIT = Tsayi9
        Tsayi4.YUK_GIT = Tsayi1
        Tsayi9.ENT_GIT = Tsayi7
        Tsayi9.YUK_GIT = Tsayi4
        Tsayi7.ENT_GIT = Tsayi8
        Tsayi7.YUK_GIT = Tsayi9
        Tsayi8.ENT_GIT = Tsayi11
        Tsayi8.YUK_GIT = Tsayi7

        Tsayi11.ENT_GIT = Tsayi1
        Tsayi11.YUK_GIT = Tsayi8

        ' Currency id 0 is what doviz_kuru receives for Label16 in Label4_Click and on F9.
        Label16.Tag = 0

        ' User code 1 skips the rights check and keeps the controls as the designer left them. So
        ' does a user with no row in jet_yetki_user.
        If Val(KUL.KOD) <> 1 Then
            sql = ""

            sql = "SELECT a_userid, a_hsat, a_aktar, a_rapor, a_tanim, a_indir, a_topdeg, a_acfat, a_bankasec "
            sql &= " FROM jet_yetki_user "
            sql &= " WHERE a_userid = " & Val(KUL.KOD) & ""
            Tablo1 = SQL_TABLO(sql, "T", False, False, False)
            If Tablo1.Rows.Count <> 0 Then
                If NULN(Tablo1, 0, "a_bankasec") <> 0 Then
                    Label27.Enabled = True
                    Label46.Enabled = True
                Else
                    Label27.Enabled = False
                    Label46.Enabled = False
                End If

                ' Either the discount right or the total-change right unlocks the whole discount
                ' panel, including Tsayi7, Tsayi8 and Tsayi11.
                If NULN(Tablo1, 0, "a_indir") <> 0 Or NULN(Tablo1, 0, "a_topdeg") <> 0 Then
                    Me.EyazPanel8.Enabled = True
                    Label31.Enabled = True
                    Label29.Enabled = True
                    Label56.Enabled = True
                    Label35.Enabled = True
                    Label36.Enabled = True
                    Label53.Enabled = True
                    Label57.Enabled = True
                    Tsayi7.Enabled = True
                    Tsayi8.Enabled = True
                    Tsayi11.Enabled = True

                Else
                    Me.EyazPanel8.Enabled = False
                    Label31.Enabled = False
                    Label29.Enabled = False
                    Label56.Enabled = False
                    Label35.Enabled = False
                    Label36.Enabled = False
                    Label53.Enabled = False
                    Label57.Enabled = False
                    Tsayi7.Enabled = False
                    Tsayi8.Enabled = False
                    Tsayi11.Enabled = False

                End If

            End If

        End If
        ' This replaces the IADE captions set for Label27 and Label46 above with bank names. The
        ' Tag keeps the bank id that F10 tests.
        Label27.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_adi", LBANKA1)
        Label27.Tag = LBANKA1

        Label46.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_adi", LBANKA2)
        Label46.Tag = LBANKA2

        sql = "SELECT " & KUL.tfrm & "cari.a_id, " & KUL.tfrm & "cari.a_hgrp, " & KUL.tfrm & "carihg.a_adi, " & KUL.tfrm & "carihg.a_oran,"
        sql &= " " & KUL.tfrm & "cari.a_bakiye , " & KUL.tfrm & "cari.a_bakiyetur"
        sql &= " FROM "
        sql &= " " & KUL.tfrm & "cari LEFT OUTER JOIN"
        sql &= " " & KUL.tfrm & "carihg ON " & KUL.tfrm & "cari.a_hgrp = " & KUL.tfrm & "carihg.a_adi"
        sql &= " WHERE(" & KUL.tfrm & "cari.a_id = " & Val(Label38.Tag) & ")"

        TabloX1 = SQL_TABLO(sql, "T", False, False, False)

        ' A customer group rate becomes a starting discount amount. With a total of 200 and a rate
        ' of 5, Tsayi7 gets 10, and Hesapla then shows 190.
        If NULD(TabloX1, 0, "a_oran") > 0 Then
            Tsayi7.TextBox1.Text = Val(eyazdll4.V_SIL(L_Tutar.Text)) / 100 * NULD(TabloX1, 0, "a_oran")
            Hesapla()
        End If

        Lbl_CariBakiye.Text = FORMATLA(NULD(TabloX1, 0, "a_bakiye")) & " (" & NULA(TabloX1, 0, "a_bakiyetur") & ")"
        Lisan_Yukle(Me.Name, Me)

        Klavyenumpadsiz1.Location = New Point(0, 190)
        Klavyenumpadsiz1.Size = New Size(1000, 328)
        Klavyenumpadsiz1.BringToFront()

        Me.WindowState = FormWindowState.Normal

        Dim Efat As Integer = 0
        ' E-invoice mode needs both the firm flag and the customer's a_efatkontrol to be nonzero.
        If KUL.FIRMA_EFatura <> 0 Then
            Efat = VT_BILGI(KUL.tfrm & "cari", "a_id", "a_efatkontrol", Label38.Tag)
            If Efat <> 0 Then
                Efatura = True
            Else
                Efatura = False
            End If
        Else
            Efatura = False
        End If

    End Sub
    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click
        If Tsayi1.D_Deger = 0 Then
            Exit Sub
        End If
        Dim Satir As String
        Dim V As Double = 0
        Dim A As String = ""
        ' Drops the last four characters of the caption, such as "[F9]", and keeps the currency
        ' name.
        Satir = Yasla(Me.Label16.Text.Substring(0, Label16.Text.Length - 4), 12, "SOL")
        ' The columns are: name 12, amount 10, rate 10, converted amount 9, and currency id 20.
        ' For 50 units at a rate of 30, the converted column shows 1,500.00, and Hesapla sums that
        ' column.
        Satir += Yasla(Format(Tsayi1.D_Deger, "##,###.#0"), 10, "SAG")
        Satir += Yasla(doviz_kuru(Val(Label16.Tag), TTAR.TARIH), 10, "SAG")
        Satir += Yasla(Format(Tsayi1.D_Deger * doviz_kuru(Val(Label16.Tag), TTAR.TARIH), "##,###.#0"), 9, "SAG")
        Satir += Yasla(Label16.Tag, 20, "SAG")
        ListBox1.Items.Add(Satir)
        ' Clears the entry so the same amount cannot be added twice, then recalculates with the
        ' new line.
        Tsayi1.TextBox1.Text = 0
        Hesapla()
    End Sub
    Private Sub Tsayi1_xEYAZ_LostFocus(sender As System.Object, e As System.EventArgs) Handles Tsayi1.xEYAZ_LostFocus
        ' Leaving the currency field refreshes the totals without adding a payment line.
        Hesapla()
    End Sub
    Private Sub Tsayi2_xEYAZ_LostFocus(sender As System.Object, e As System.EventArgs)
        Hesapla()
    End Sub
    Private Sub Tsayi3_xEYAZ_LostFocus(sender As System.Object, e As System.EventArgs)
        Hesapla()
    End Sub
End Class
