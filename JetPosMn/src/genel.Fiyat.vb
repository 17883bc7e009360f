' Computes one unit price for a stock item, choosing the method by a mode code. Some modes read
' fixed price columns from the company stock table. Others read past rows from the period movement
' table. The function first turns the stock and account codes into numeric ids. A Select Case on
' the trimmed mode then builds one SQL text, runs it through SQL_TABLO and reads the first row
' with NULD and NULN. Depending on the mode, the price gets a percentage markup, has tax removed
' or added, is averaged over rows, or is converted through doviz_kuru for the given date. Table
' names are built from the KUL.tfrm and KUL.tper prefixes, so those must be set before any call.
Imports eyaz.eyazdll4

Partial Module genel
    ''' <summary>
    ''' TUR picks the pricing mode. SKOD and CARI are the stock and account codes. TARIH is passed
    ''' only to doviz_kuru. doviz_cevrimi switches currency conversion on, but only for the modes
    ''' that test it.
    ''' </summary>
    Function FIYAT_BUL(ByVal TUR As String, ByVal SKOD As String, ByVal CARI As String, ByVal TARIH As String, ByVal doviz_cevrimi As Boolean) As Double
        Dim sorgu As String
        Dim tablo As DataTable
        ' Trimming matters because modes "0" to "11" are matched as text, so " 3" becomes "3" and
        ' reaches Case "3".
        TUR = Trim(TUR)
        ' Apostrophes are doubled so that a code such as AB'C is written as N'AB''C' in the
        ' queries that filter on a_kod directly.
        Dim skodSql As String = Replace(SKOD, "'", "''")
        ' The stock code is turned into its numeric a_id once, because every movement-table mode
        ' filters by a_stok_id rather than by code. Val turns the looked-up text into a number.
        Dim STID As Long = Val(eyaz.eyazdll4.VT_BILGI(KUL.tfrm & "stok", "a_kod", "a_id", SKOD))
        ' The account id is only used by modes "4", "5", 14 and 15, but this lookup runs on every
        ' call.
        Dim CARID As Long = Val(eyaz.eyazdll4.VT_BILGI(KUL.tfrm & "cari", "a_kod", "a_id", CARI))
        ' Stays 0 unless a case finds data, so a missing row or a TUR that matches no case returns
        ' 0.
        Dim FIYAT As Double = 0
        ' Row count from the first query of modes "6" and "7", used as the divisor for the summed
        ' unit prices.
        Dim ADET As Double
        ' Cases up to "11" are strings. From Case 12 on the cases are numbers, so TUR is compared
        ' to them as a number there, and "12" reaches Case 12.
        Select Case TUR
            Case "0" 'Satış Fiyatına Göre Fiyat.
                sorgu = ""
                ' Reads a_sfiyat from the stock card. With conversion on and a nonzero a_sfkurid,
                ' a price of 10 with a rate of 30 from doviz_kuru becomes 300.
                sorgu = "SELECT a_kod, a_afkurid, a_sfkurid, a_sfiyat as Fiyat"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                ' A stock code with no card leaves the price at 0.
                If tablo.Rows.Count > 0 Then
                    FIYAT = NULD(tablo, 0, "Fiyat")
                    If doviz_cevrimi = True Then
                        ' A currency id of 0 skips conversion and keeps the stored amount.
                        If NULN(tablo, 0, "a_sfkurid") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_sfkurid"), TARIH)
                        End If
                    End If
                End If
            Case "1"
                '*Alış fiyatına göre fiyat.
                sorgu = ""
                ' Same steps as mode "0", but reads a_afiyat and converts with a_afkurid.
                sorgu = "SELECT a_kod, a_afkurid, a_sfkurid, a_afiyat as Fiyat"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    FIYAT = NULD(tablo, 0, "Fiyat")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_afkurid") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_afkurid"), TARIH)
                        End If
                    End If
                End If
            ' Modes "2", "3", "10", "11", 12, 13 and 36 join stkhdet to stok on a_stok_id = a_id.
            ' The join only adds stock columns; the row filter is on the movement rows.
            Case "2"
                'Son Alış.
                sorgu = ""
                ' TOP 1 with ORDER BY a_tarih DESC returns the newest qualifying movement row.
                ' When rows share a date, the database decides which one comes back.
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE "
                sorgu &= " (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                ' Only rows whose a_tur is one of these four values count. Modes "10" and 12 use
                ' the same set.
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur = 10 or " & KUL.tper & "stkhdet.a_tur = 11  or " & KUL.tper & "stkhdet.a_tur = 40  or " & KUL.tper & "stkhdet.a_tur = 41)" 'ALIS
                ' Zero unit prices are skipped, so an older nonzero price is returned instead of a
                ' recent 0.
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' The stored a_brmfiy is returned as is, with no currency conversion whatever
                    ' doviz_cevrimi says.
                    FIYAT = NULD(tablo, 0, "Fiyat")
                End If
            Case "3"
                'iade fiyatı
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE "
                sorgu &= " (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                ' Same newest-row query as mode "2", but over the a_tur values 17, 54 and 43.
                ' Modes "11", 13 and 36 use the same set.
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)" 'İADE
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' No tax is removed here, unlike mode 13, which reads the same rows.
                    FIYAT = NULD(tablo, 0, "Fiyat")
                End If
            Case "4"
                'Cariye Göre Son Satış.
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                ' Keeps rows with a_gc 'C' for this stock and the resolved account id, so the
                ' price comes from that account's own history.
                sorgu &= " WHERE (" & KUL.tper & "stkhdet.a_gc = N'C') AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CARID & ")" 'Cari Satış
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    FIYAT = NULD(tablo, 0, "Fiyat")
                End If
            Case "5"
                'Cariye Göre Son Alış.
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                ' Mirror of mode "4", keeping rows with a_gc 'G' instead of 'C'.
                sorgu &= " WHERE (" & KUL.tper & "stkhdet.a_gc = N'G') AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CARID & ")" 'Cari Alış
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    FIYAT = NULD(tablo, 0, "Fiyat")
                End If
            Case "6"
                'Ortalama Alış
                sorgu = ""
                ' Mode "6" uses two queries: this one counts matching rows and the next sums their
                ' a_brmfiy. The price is sum divided by count, a plain mean that ignores
                ' quantities.
                sorgu = "SELECT a_gc, a_stok_id, COUNT(a_gc) AS adet"
                sorgu &= " FROM " & KUL.tper & "stkhdet"
                sorgu &= " Where ("
                sorgu &= " a_tur = 10 or "
                sorgu &= " a_tur = 11 or "
                sorgu &= " a_tur = 14 or "
                sorgu &= " a_tur = 16 or "
                sorgu &= " a_tur = 16 or "
                sorgu &= " a_tur = 70 or "
                sorgu &= " a_tur = 75 or "
                sorgu &= " a_tur = 40 or "
                sorgu &= " a_tur = 41 or "
                sorgu &= " a_tur = 42 ) "
                sorgu &= " GROUP BY a_gc, a_stok_id"
                ' Filtering in HAVING after grouping by a_gc and a_stok_id leaves at most one
                ' group, the 'C' rows of this stock.
                sorgu &= " HAVING (a_gc = N'C') AND (a_stok_id = " & STID & ")"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' The count is only read when that group exists, and the group's a_gc is 'C',
                    ' so ADET is at least 1 at the division below.
                    ADET = NULD(tablo, 0, "adet")
                    sorgu = ""
                    ' The second query repeats the first query's filters so that the sum covers
                    ' the same rows as the count.
                    sorgu = "SELECT a_gc, a_stok_id, SUM(a_brmfiy) AS toplam"
                    sorgu &= " FROM " & KUL.tper & "stkhdet"
                    sorgu &= " Where ("
                    sorgu &= " a_tur = 10 or "
                    sorgu &= " a_tur = 11 or "
                    sorgu &= " a_tur = 14 or "
                    sorgu &= " a_tur = 16 or "
                    sorgu &= " a_tur = 16 or "
                    sorgu &= " a_tur = 70 or "
                    sorgu &= " a_tur = 75 or "
                    sorgu &= " a_tur = 40 or "
                    sorgu &= " a_tur = 41 or "
                    sorgu &= " a_tur = 42 ) "
                    sorgu &= " GROUP BY a_stok_id, a_gc"
                    sorgu &= " HAVING (a_gc = N'C') AND (a_stok_id = " & STID & ")"
                    tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                    If tablo.Rows.Count > 0 Then
                        ' Example: four rows priced 20, 25, 25 and 30 sum to 100, and 100 / 4
                        ' gives 25. If the sum query returns no row, the price stays 0.
                        FIYAT = NULD(tablo, 0, "toplam") / ADET
                    End If
                End If
            Case "7"
                'Ortalama Satış
                sorgu = ""
                ' Mode "7" repeats the count-then-sum steps of mode "6" over a different a_tur
                ' set.
                sorgu = "SELECT a_gc, a_stok_id, COUNT(a_gc) AS adet"
                sorgu &= " FROM " & KUL.tper & "stkhdet"
                sorgu &= " Where ("
                sorgu &= " a_tur = 17 or "
                sorgu &= " a_tur = 18 or "
                sorgu &= " a_tur = 19 or "
                sorgu &= " a_tur = 21 or "
                sorgu &= " a_tur = 22 or "
                sorgu &= " a_tur = 54 or "
                sorgu &= " a_tur = 71 or "
                sorgu &= " a_tur = 43 or "
                sorgu &= " a_tur = 44 ) "
                sorgu &= " GROUP BY a_gc, a_stok_id"
                ' Keeps the 'G' rows of this stock, where mode "6" keeps the 'C' rows.
                sorgu &= " HAVING (a_gc = N'G') AND (a_stok_id = " & STID & ")"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ADET = NULD(tablo, 0, "adet")
                    sorgu = ""
                    sorgu = "SELECT a_gc, a_stok_id, SUM(a_brmfiy) AS toplam"
                    sorgu &= " FROM " & KUL.tper & "stkhdet"
                    sorgu &= " Where ("
                    sorgu &= " a_tur = 17 or "
                    sorgu &= " a_tur = 18 or "
                    sorgu &= " a_tur = 19 or "
                    sorgu &= " a_tur = 21 or "
                    sorgu &= " a_tur = 22 or "
                    sorgu &= " a_tur = 54 or "
                    sorgu &= " a_tur = 71 or "
                    sorgu &= " a_tur = 43 or "
                    sorgu &= " a_tur = 44 ) "
                    sorgu &= " GROUP BY a_stok_id, a_gc"
                    sorgu &= " HAVING (a_gc = N'G') AND (a_stok_id = " & STID & ")"
                    tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                    If tablo.Rows.Count > 0 Then
                        ' As in mode "6", the divisor is at least 1 whenever this line runs.
                        FIYAT = NULD(tablo, 0, "toplam") / ADET
                    End If
                End If
            Case "8"
                'giremediğinden eklendi
                sorgu = ""
                ' a_fcarp is selected as well because this mode adds it as a percentage markup on
                ' a_sfiyat.
                sorgu = "SELECT a_kod, a_fcarp, a_afkurid, a_sfkurid, a_sfiyat as Fiyat"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Example: a_sfiyat 200 with a_fcarp 15 gives 200 + 200 / 100 * 15 = 230.
                    FIYAT = NULD(tablo, 0, "Fiyat") + NULD(tablo, 0, "Fiyat") / 100 * NULN(tablo, 0, "a_fcarp")
                    ' Unlike modes "0" and "9", this conversion runs whether or not doviz_cevrimi
                    ' is set. It is applied to the price after markup.
                    If NULN(tablo, 0, "a_sfkurid") <> 0 Then
                        FIYAT *= doviz_kuru(NULN(tablo, 0, "a_sfkurid"), TARIH)
                    End If
                End If
            Case "9"
                '*Alış fiyatına göre fiyat.
                sorgu = ""
                sorgu = "SELECT a_kod, a_fcarp, a_afkurid, a_sfkurid, a_afiyat as Fiyat"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Same markup as mode "8", applied to a_afiyat. Conversion through a_afkurid
                    ' happens only when doviz_cevrimi is set.
                    FIYAT = NULD(tablo, 0, "Fiyat") + NULD(tablo, 0, "Fiyat") / 100 * NULN(tablo, 0, "a_fcarp")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_afkurid") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_afkurid"), TARIH)
                        End If
                    End If
                End If
            Case "10"
                'Son Alış çarpanla birlikte
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE "
                sorgu &= " (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur = 10 or " & KUL.tper & "stkhdet.a_tur = 11  or " & KUL.tper & "stkhdet.a_tur = 40  or " & KUL.tper & "stkhdet.a_tur = 41)" 'ALIS
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' The a_fcarp percentage comes from the joined stock row. A last price of 80
                    ' with a_fcarp 25 gives 80 + 80 / 100 * 25 = 100. No currency conversion
                    ' follows.
                    FIYAT = NULD(tablo, 0, "Fiyat") + NULD(tablo, 0, "Fiyat") / 100 * NULN(tablo, 0, "a_fcarp")
                End If
            Case "11"
                'iade fiyatı çarpanıyla birlikte
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE "
                sorgu &= " (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)" 'İADE
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Same markup rule as mode "10", applied to the newest nonzero price from the
                    ' a_tur set of mode "3".
                    FIYAT = NULD(tablo, 0, "Fiyat") + NULD(tablo, 0, "Fiyat") / 100 * NULN(tablo, 0, "a_fcarp")
                End If
            Case 12
                'Son alış, KDV hariç birim tutar
                sorgu = ""
                ' Besides the unit price, this reads the line total, its tax and the quantity,
                ' because the result is rebuilt from them instead of taken from a_brmfiy.
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                sorgu &= " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                sorgu &= " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                sorgu &= " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE "
                sorgu &= " (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur = 10 or " & KUL.tper & "stkhdet.a_tur = 11  or " & KUL.tper & "stkhdet.a_tur = 40  or " & KUL.tper & "stkhdet.a_tur = 41)" 'ALIS
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Net unit amount: a line with a_tutar 118, a_kdvtut 18 and a_mik 2 gives (118
                    ' - 18) / 2 = 50.
                    FIYAT = (NULD(tablo, 0, "Tutar") - NULD(tablo, 0, "Kdvsi")) / NULD(tablo, 0, "Miktar")
                End If
            Case 13
                'Son iade, KDV hariç birim tutar
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                sorgu &= " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                sorgu &= " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                sorgu &= " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE "
                sorgu &= " (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)" 'İADE
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Same tax-removed unit amount as mode 12, taken from the newest row of the
                    ' mode "3" a_tur set.
                    FIYAT = (NULD(tablo, 0, "Tutar") - NULD(tablo, 0, "Kdvsi")) / NULD(tablo, 0, "Miktar")
                End If
            Case 14
                'Cariye göre son satış, KDV hariç birim tutar
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                sorgu &= " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                sorgu &= " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                sorgu &= " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE (" & KUL.tper & "stkhdet.a_gc = N'C') AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CARID & ")" 'Cari Satış
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Same net unit calculation as mode 12, over the newest 'C' row for this stock
                    ' and account, as in mode "4".
                    FIYAT = (NULD(tablo, 0, "Tutar") - NULD(tablo, 0, "Kdvsi")) / NULD(tablo, 0, "Miktar")
                End If
            Case 15
                'Cariye göre son alış, KDV hariç birim tutar
                sorgu = ""
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                sorgu &= " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                sorgu &= " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                sorgu &= " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE (" & KUL.tper & "stkhdet.a_gc = N'G') AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CARID & ")" 'Cari Alış
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Same net unit calculation over the newest 'G' row for this stock and
                    ' account, as in mode "5".
                    FIYAT = (NULD(tablo, 0, "Tutar") - NULD(tablo, 0, "Kdvsi")) / NULD(tablo, 0, "Miktar")
                End If
            Case 16
                'Ön fiyat 1
                sorgu = ""
                ' Modes 16 to 21 run this same query and differ only in which numbered a_ofiyat
                ' and a_ofkurid columns they read. Mode 16 reads slot 1 and mode 21 reads slot 6.
                sorgu = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    FIYAT = NULD(tablo, 0, "a_ofiyat1")
                    If doviz_cevrimi = True Then
                        ' Each numbered price converts with its own currency id, so a_ofiyat1
                        ' pairs with a_ofkurid1, not with a sales or purchase currency.
                        If NULN(tablo, 0, "a_ofkurid1") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_ofkurid1"), TARIH)
                        End If
                    End If
                End If
            Case 17
                'Ön fiyat 2
                sorgu = ""
                sorgu = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Slot 2 of the numbered prices, converted with a_ofkurid2 when asked.
                    FIYAT = NULD(tablo, 0, "a_ofiyat2")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_ofkurid2") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_ofkurid2"), TARIH)
                        End If
                    End If
                End If
            Case 18
                'Ön fiyat 3
                sorgu = ""
                sorgu = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Slot 3 of the numbered prices, converted with a_ofkurid3 when asked.
                    FIYAT = NULD(tablo, 0, "a_ofiyat3")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_ofkurid3") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_ofkurid3"), TARIH)
                        End If
                    End If
                End If
            Case 19
                'Ön fiyat 4
                sorgu = ""
                sorgu = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Slot 4 of the numbered prices, converted with a_ofkurid4 when asked.
                    FIYAT = NULD(tablo, 0, "a_ofiyat4")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_ofkurid4") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_ofkurid4"), TARIH)
                        End If
                    End If
                End If
            Case 20
                'Ön fiyat 5
                sorgu = ""
                sorgu = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Slot 5 of the numbered prices, converted with a_ofkurid5 when asked.
                    FIYAT = NULD(tablo, 0, "a_ofiyat5")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_ofkurid5") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_ofkurid5"), TARIH)
                        End If
                    End If
                End If
            Case 21
                'Ön fiyat 6
                sorgu = ""
                sorgu = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' Slot 6 of the numbered prices, converted with a_ofkurid6 when asked.
                    FIYAT = NULD(tablo, 0, "a_ofiyat6")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_ofkurid6") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_ofkurid6"), TARIH)
                        End If
                    End If
                End If
            Case 22
                'Ortalama maliyet geri ciro
                sorgu = ""
                ' Modes 22 to 25 share one shape: total quantity and total amount over this
                ' stock's movements, with price as amount divided by quantity. Modes 22 and 23
                ' subtract a_kdvtut from each a_tutar before summing.
                sorgu = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar - " & KUL.tper & "stkhdet.a_kdvtut) AS top_tut"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                ' Joining maxid on a_tur = a_id lets the a_deger value of each movement type
                ' choose the rows: 1 here and in mode 24, -1 in modes 23 and 25.
                sorgu &= " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                sorgu &= " WHERE (" & KUL.tper & "maxid.a_deger = 1) "
                ' Rows with a_tur 49 or 50 are left out of all four averages.
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' An aggregate without GROUP BY returns a row even when nothing matches, so
                    ' this quantity check is what guards the division. Example: top_tut 450 over
                    ' top_mik 10 gives 45.
                    If NULD(tablo, 0, "top_mik") <> 0 Then
                        FIYAT = NULD(tablo, 0, "top_tut") / NULD(tablo, 0, "top_mik")
                    Else
                        FIYAT = 0
                    End If
                End If
            Case 23
                'Ortalama maliyet net ciro
                sorgu = ""
                sorgu = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar - " & KUL.tper & "stkhdet.a_kdvtut) AS top_tut"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                ' Same sums as mode 22 over the rows whose type has a_deger -1.
                sorgu &= " WHERE (" & KUL.tper & "maxid.a_deger = -1) "
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    If NULD(tablo, 0, "top_mik") <> 0 Then
                        FIYAT = NULD(tablo, 0, "top_tut") / NULD(tablo, 0, "top_mik")
                    Else
                        FIYAT = 0
                    End If
                End If
            Case 24
                'Ortalama maliyet geri kdvli
                sorgu = ""
                ' Sums a_tutar as stored, tax included, unlike modes 22 and 23.
                sorgu = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar) AS top_tut"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                sorgu &= " WHERE (" & KUL.tper & "maxid.a_deger = 1) "
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    If NULD(tablo, 0, "top_mik") <> 0 Then
                        FIYAT = NULD(tablo, 0, "top_tut") / NULD(tablo, 0, "top_mik")
                    Else
                        FIYAT = 0
                    End If
                End If
            Case 25
                'Ortalama maliyet net kdvli
                sorgu = ""
                ' Tax-inclusive sums over the a_deger -1 rows, pairing with mode 23 as mode 24
                ' pairs with mode 22.
                sorgu = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar) AS top_tut"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                sorgu &= " WHERE (" & KUL.tper & "maxid.a_deger = -1) "
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    If NULD(tablo, 0, "top_mik") <> 0 Then
                        FIYAT = NULD(tablo, 0, "top_tut") / NULD(tablo, 0, "top_mik")
                    Else
                        FIYAT = 0
                    End If
                End If
            Case 26
                'intranetten ortalama fiyatı alıyoruz
                sorgu = ""
                ' Reads a_intpfiyat and, when asked, converts it with a_pesfkurid.
                sorgu = "SELECT a_kod, a_pesfkurid, a_vadfkurid, a_intpfiyat as Fiyat"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    FIYAT = NULD(tablo, 0, "Fiyat")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_pesfkurid") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_pesfkurid"), TARIH)
                        End If
                    End If
                End If
            Case 27
                'intranetten ortalama fiyatı alıyoruz
                sorgu = ""
                ' Same as mode 26, but with a_intvfiyat and its own currency column a_vadfkurid.
                sorgu = "SELECT a_kod, a_pesfkurid, a_vadfkurid, a_intvfiyat as Fiyat"
                sorgu &= " FROM " & KUL.tfrm & "stok"
                sorgu &= " WHERE (a_kod = N'" & skodSql & "')"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    FIYAT = NULD(tablo, 0, "Fiyat")
                    If doviz_cevrimi = True Then
                        If NULN(tablo, 0, "a_vadfkurid") <> 0 Then
                            FIYAT *= doviz_kuru(NULN(tablo, 0, "a_vadfkurid"), TARIH)
                        End If
                    End If
                End If
            Case 36
                'Son iade, KDV dahil birim tutar
                sorgu = ""
                ' Adds a_kdv to the selected columns because this mode puts tax back on after
                ' computing the net unit amount.
                sorgu = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                sorgu &= " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                sorgu &= " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                sorgu &= " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                sorgu &= " " & KUL.tper & "stkhdet.a_kdv AS Kdvor, "
                sorgu &= " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
                sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                sorgu &= " WHERE "
                sorgu &= " (" & KUL.tper & "stkhdet.a_stok_id = " & STID & ")"
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)" 'İADE
                sorgu &= " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                sorgu &= " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                tablo = eyaz.eyazdll4.SQL_TABLO(sorgu)
                If tablo.Rows.Count > 0 Then
                    ' First the same net unit amount as mode 13: 118 total, 18 tax and quantity 2
                    ' give 50.
                    FIYAT = (NULD(tablo, 0, "Tutar") - NULD(tablo, 0, "Kdvsi")) / NULD(tablo, 0, "Miktar")
                    ' Applies a_kdv as a percentage to the net amount: 50 with a_kdv 18 gives 50 /
                    ' 100 * 18 + 50 = 59. Mode 13 would return 50 for the same row.
                    FIYAT = FIYAT / 100 * NULD(tablo, 0, "Kdvor") + FIYAT
                End If
        End Select
        ' Every path ends here, including TUR values with no matching case, which return the
        ' initial 0.
        Return FIYAT
    End Function

End Module
