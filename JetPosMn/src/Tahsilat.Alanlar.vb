' Handles the field events of the Tahsilat form. Amount boxes (Tsayi controls) are checked and
' then call Hesapla when they lose focus. Some labels act as shortcuts that copy L_Kalan or
' L_Odenen into an amount box. Other labels open a Kartlar picker to choose a BANKA or PERSONEL
' record and keep its ID in a label's Tag. The Label9 and Label12 shortcuts do nothing until
' Label27 or Label46 has a nonzero Tag, so the picker must be used first. Stok_Ekle copies every
' row matching a stock code from the KUL.tfrm_M stok table to the KUL.tfrm stok table, inserting
' each row or, if the insert fails, updating it by a_id.
Imports eyaz.eyazdll
Imports eyaz.eyazdll4

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rejects a Tsayi4 amount above a ceiling. Once L_Odenen is nonzero the ceiling is L_Kalan,
    ''' otherwise it is L_Tutar, and the check applies only while L_Kalan is positive. Example:
    ''' L_Odenen 50, L_Kalan 30 and an entry of 40 give 40 &gt; 30, so the warning shows, the box is
    ''' reset to 0 and the handler exits without calling Hesapla.
    ''' </summary>
    Private Sub Tsayi4_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi4.xEYAZ_LostFocus
        If Val(L_Odenen.Text) <> 0 Then
            If Tsayi4.D_Deger > Val(V_SIL(L_Kalan.Text)) And Val(L_Kalan.Text) > 0 Then
                MKUTU("Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi4.TextBox1.Text = 0

                Exit Sub
            End If
        Else
            If Tsayi4.D_Deger > Val(V_SIL(L_Tutar.Text)) And Val(L_Kalan.Text) > 0 Then
                MKUTU("Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi4.TextBox1.Text = 0

                Exit Sub
            End If
        End If
        Hesapla()
    End Sub
    Private Sub Tsayi5_xEYAZ_LostFocus(sender As Object, e As EventArgs)
        Hesapla()

    End Sub
    Private Sub Tsayi6_xEYAZ_LostFocus(sender As Object, e As EventArgs)
        Hesapla()
    End Sub
    Private Sub Tsayi7_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi7.xEYAZ_LostFocus
        Hesapla()

    End Sub
    Private Sub Tsayi8_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi8.xEYAZ_LostFocus
        Hesapla()

    End Sub
    ''' <summary>
    ''' Fills Tsayi4 with the L_Kalan text as displayed, but only after a bank has been picked
    ''' through Label27 (nonzero Tag) and while L_Kalan is positive. Setting Text does not raise
    ''' LostFocus, so Hesapla is called here directly. The ceiling check in Tsayi4's LostFocus runs
    ''' only when focus later leaves the box.
    ''' </summary>
    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        If Val(Label27.Tag) = 0 Then
            Exit Sub
        End If
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi4.TextBox1.Focus()
            Tsayi4.TextBox1.Text = L_Kalan.Text
            Hesapla()
        End If

    End Sub
    Private Sub Label33_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Copies the L_Odenen text into Tsayi8 when L_Kalan is positive, then calls Hesapla. Unlike
    ''' Label9 and Label12, this shortcut has no Tag check.
    ''' </summary>
    Private Sub Label36_Click(sender As Object, e As EventArgs) Handles Label36.Click
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi8.TextBox1.Focus()
            Tsayi8.TextBox1.Text = L_Odenen.Text
            Hesapla()
        End If

    End Sub

    ''' <summary>
    ''' The Klavyenumpadsiz1 keyboard is visible only while TextBox2 has focus, and the LostFocus
    ''' handler below hides it again.
    ''' </summary>
    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.xEYAZ_GotFocus
        Klavyenumpadsiz1.Visible = True

    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.xEYAZ_LostFocus
        Klavyenumpadsiz1.Visible = False

    End Sub

    ''' <summary>
    ''' Opens Kartlar as a modal picker with KTUR = "BANKA". A K_ID of 0 after the dialog closes
    ''' counts as no selection and leaves the previous Tag and Text in place. Dispose is needed
    ''' because a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub Label27_Click(sender As Object, e As EventArgs) Handles Label27.Click
        Dim F As New Kartlar
        F.KTUR = "BANKA"
        F.ShowDialog()
        If F.K_ID <> 0 Then
            Label27.Tag = F.K_ID
            Label27.Text = F.K_AD
        End If
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same picker as Label27_Click, but the chosen ID goes to Label46.Tag, which gates
    ''' the Label12 shortcut for Tsayi9.
    ''' </summary>
    Private Sub Label46_Click(sender As Object, e As EventArgs) Handles Label46.Click
        Dim F As New Kartlar
        F.KTUR = "BANKA"
        F.ShowDialog()
        If F.K_ID <> 0 Then
            Label46.Tag = F.K_ID
            Label46.Text = F.K_AD
        End If
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike Label9_Click, this moves focus to Tsayi9 even when L_Kalan is not positive. The fill
    ''' and Hesapla happen only when it is positive.
    ''' </summary>
    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        If Val(Label46.Tag) = 0 Then
            Exit Sub
        End If
        Tsayi9.TextBox1.Focus()
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi9.TextBox1.Text = L_Kalan.Text
            Hesapla()
        End If
    End Sub

    ''' <summary>
    ''' Picks a PERSONEL record and stores the result on Label52, not on the clicked Label50.
    ''' </summary>
    Private Sub Label50_Click(sender As Object, e As EventArgs) Handles Label50.Click
        Dim F As New Kartlar
        F.KTUR = "PERSONEL"
        F.ShowDialog()
        If F.K_ID <> 0 Then
            Label52.Tag = F.K_ID
            Label52.Text = F.K_AD
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Reads the rows whose a_kod equals StokKodu through T_SQL and writes them through L_SQL. The
    ''' column list is taken from the result set, so it always matches the SELECT list. If no row
    ''' matches, nothing is written.
    ''' </summary>
    Private Sub Stok_Ekle(StokKodu As String)
        Dim SORGUSTR As String = ""
        Dim Table As DataTable
        Dim R As Integer = 0
        Dim Sutunlar As String = ""
        Dim Degerler As String = ""
        Dim Atamalar As String = ""
        Dim i As Integer = 0
        Dim Sut As Integer = 0
        Dim KolonNo As Integer = 0
        Dim sfd As Integer = 1

        SORGUSTR = "SELECT a_id, a_kod, a_adi, a_aadi, a_birim, a_tur, a_ekod, a_eadi, a_okod, a_barkod, a_1birim, a_1brmcar, a_2birim, a_2brmcar, a_alkdvor, a_sakdvor, a_aisk, "
        SORGUSTR += "  a_sisk, a_acik, a_giren, a_cikan, a_kalan, a_afiyat, a_sfiyat, a_flkul, a_afliste, a_sfliste, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_grup1, "
        SORGUSTR += "  a_grup2, a_grup3, a_aon, a_son, a_afkurid, a_sfkurid, a_fcarp, a_yazar, a_yayinevi, a_malim, a_muretim_giris, a_malim_iade, a_mdiger_giris, a_malim_indirim, "
        SORGUSTR += "  a_msatis, a_msarf, a_mfire, a_msatis_iade, a_msatis_indirim, a_mdiger_cikis, a_otvid, a_kresim, a_bresim, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, "
        SORGUSTR += "  a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6, a_puan, a_tplu, a_ykasa, a_bartip, a_marka, a_model, a_raf, a_grup4, a_grup5, "
        SORGUSTR += "  a_grup6, a_intpfiyat, a_intvfiyat, a_akpas, a_pesfkurid, a_vadfkurid, a_mailkgilkc, a_mailkgilkctar, a_masongilkc, a_masongilkctar, a_mayuragort, a_mayuragorttar, "
        SORGUSTR += "  a_1brmbar, a_1brmfiy, a_1brmkurid, a_2brmbar, a_2brmfiy, a_2brmkurid, a_oivy, a_mauretim, a_mauretimtar, a_xen, a_xboy, a_xyuk, a_xagir, a_xrenk, a_xursur, "
        SORGUSTR += "  a_resim"
        SORGUSTR += " FROM " & KUL.tfrm_M & "stok"
        ' Single quotes are doubled so that a code such as AB'1 stays one SQL literal: a_kod =
        ' 'AB''1'.
        SORGUSTR += " WHERE  a_kod = '" & Replace(StokKodu, "'", "''") & "' "

        Table = SQL_TABLO(T_SQL, SORGUSTR, "T", False, False, False)
        Dim Deg(Table.Columns.Count - 1) As Bilgi_Deger
        Sutunlar = ""
        Degerler = ""
        Temizle(Deg)
        ' Builds the comma-separated column list once, outside the row loop. The empty-string test
        ' keeps a comma from being put before the first name.
        For KolonNo = 0 To Table.Columns.Count - 1
            If Sutunlar = "" Then
                Sutunlar = Table.Columns(KolonNo).ColumnName
            Else
                Sutunlar = Sutunlar & ", " & Table.Columns(KolonNo).ColumnName
            End If
        Next
        For R = 0 To Table.Rows.Count - 1
            Degerler = ""
            Atamalar = ""
            ' For each column, Tip_Don gets the cell read by NULA and the column's DataType.Name.
            ' The value it returns goes into both the VALUES list and the SET list. Example with
            ' columns a_id and a_kod: Degerler becomes "v1, v2" and Atamalar becomes "a_id = v1,
            ' a_kod = v2".
            For KolonNo = 0 To Table.Columns.Count - 1
                If Degerler = "" Then
                    Degerler = Tip_Don(NULA(Table, R, Table.Columns(KolonNo).ColumnName), Table.Columns(KolonNo).DataType.Name)
                    Atamalar = Table.Columns(KolonNo).ColumnName & " = " & Tip_Don(NULA(Table, R, Table.Columns(KolonNo).ColumnName), Table.Columns(KolonNo).DataType.Name)
                Else
                    Degerler &= ", " & Tip_Don(NULA(Table, R, Table.Columns(KolonNo).ColumnName), Table.Columns(KolonNo).DataType.Name)
                    Atamalar &= ", " & Table.Columns(KolonNo).ColumnName & " = " & Tip_Don(NULA(Table, R, Table.Columns(KolonNo).ColumnName), Table.Columns(KolonNo).DataType.Name)
                End If
            Next
            SORGUSTR = ""
            SORGUSTR = "INSERT INTO " & KUL.tfrm & "stok ( "
            SORGUSTR = SORGUSTR & " " & Sutunlar
            SORGUSTR = SORGUSTR & " )"
            SORGUSTR = SORGUSTR & " Values ( "
            SORGUSTR = SORGUSTR & " " & Degerler
            SORGUSTR = SORGUSTR & " )"
            ' When SQL_KOS returns False for the INSERT, the same row is written as an UPDATE
            ' keyed on its a_id. That UPDATE sets every selected column, a_id included, to the
            ' source values.
            If SQL_KOS(L_SQL, SORGUSTR, False) = False Then
                SORGUSTR = ""
                SORGUSTR = "UPDATE " & KUL.tfrm & "stok SET "
                SORGUSTR = SORGUSTR & " " & Atamalar
                SORGUSTR = SORGUSTR & " WHERE a_id = " & NULN(Table, R, "a_id") & ""
                SQL_KOS(L_SQL, SORGUSTR, False)
            End If
        Next
    End Sub

    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs)
        Klavyenumpadsiz1.Visible = True

    End Sub

    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs)
        Klavyenumpadsiz1.Visible = False

    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Selecting all text on mouse down lets typing after a click replace the whole value. Tsayi4,
    ''' Tsayi7, Tsayi8, Tsayi9 and Tsayi11 do the same.
    ''' </summary>
    Private Sub Tsayi1_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi1.xEYAZ_MouseDown
        Tsayi1.TextBox1.SelectAll()
    End Sub
    Private Sub Tsayi4_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi4.xEYAZ_MouseDown
        Tsayi4.TextBox1.SelectAll()
    End Sub
    Private Sub Tsayi7_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi7.xEYAZ_MouseDown
        Tsayi7.TextBox1.SelectAll()
    End Sub
    Private Sub Tsayi8_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi8.xEYAZ_MouseDown
        Tsayi8.TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Applies to Tsayi9 the same ceiling check as Tsayi4: L_Kalan when L_Odenen is nonzero,
    ''' otherwise L_Tutar, and only while L_Kalan is positive. A rejected value is reset to 0 and
    ''' Hesapla is skipped.
    ''' </summary>
    Private Sub Tsayi9_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi9.xEYAZ_LostFocus
        If Val(L_Odenen.Text) <> 0 Then
            If Tsayi9.D_Deger > Val(V_SIL(L_Kalan.Text)) And Val(L_Kalan.Text) > 0 Then
                MKUTU("Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi9.TextBox1.Text = 0

                Exit Sub
            End If
        Else
            If Tsayi9.D_Deger > Val(V_SIL(L_Tutar.Text)) And Val(L_Kalan.Text) > 0 Then
                MKUTU("Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi9.TextBox1.Text = 0

                Exit Sub
            End If
        End If
        Hesapla()
    End Sub

    Private Sub Tsayi9_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi9.xEYAZ_MouseDown
        Tsayi9.TextBox1.SelectAll()
    End Sub

    Private Sub Tsayi11_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi11.xEYAZ_LostFocus
        Hesapla()

    End Sub
    Private Sub Tsayi11_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi11.xEYAZ_MouseDown
        Tsayi11.TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Forces Tsayi11 negative by taking the absolute value and multiplying by -1, so 5 and -5 both
    ''' become -5. Hesapla is not called here. It runs on Tsayi11's LostFocus.
    ''' </summary>
    Private Sub Label53_Click(sender As Object, e As EventArgs) Handles Label53.Click
        Dim Oran As Double = 0
        Oran = Tsayi11.D_Deger
        Oran = Math.Abs(Oran)
        Tsayi11.TextBox1.Text = Oran * -1
    End Sub

    ''' <summary>
    ''' Forces Tsayi11 positive by taking the absolute value, so -5 becomes 5 and 5 stays 5.
    ''' </summary>
    Private Sub Label57_Click(sender As Object, e As EventArgs) Handles Label57.Click
        Dim Oran As Double = 0
        Oran = Tsayi11.D_Deger
        Oran = Math.Abs(Oran)
        Tsayi11.TextBox1.Text = Oran * 1
    End Sub
End Class
