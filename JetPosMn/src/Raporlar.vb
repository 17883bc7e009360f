' Reports item movements, cash-desk and bank movements, and summary totals for a date and time
' window chosen on the form. The window lives only in the text of Label2, Label4, Label16 and
' Label17; the date and time pickers just write into those labels, and every query and the list
' form read them from there. Load declares the columns of the four grids. The search handler fills
' the grids from aggregate SQL queries and merges incoming and outgoing sums into balance tables
' marked "B" or "A". It then calls ToplamHesapla, which reads the bound grids back to fill the
' summary labels. The print handler reuses the tables the grids currently hold, so it reflects the
' last search.
Imports eyaz

Public Class Raporlar
    ''' <summary>
    ''' Declares grid columns and seeds the window labels and time pickers. The field names passed
    ''' to X_Kolon_Ekle are the same aliases that the search handler's queries and hand-built tables
    ''' produce, so renaming either side breaks the binding between them.
    ''' </summary>
    Private Sub Raporlar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSQL As String = ""
        Dim sTB As DataTable = New DataTable
        ' One bold font object is shared by every DGV1 and DGV2 column.
        Dim fnt As Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)

        ' The stock id (index 0) and stock code (index 2) columns are declared with zero widths,
        ' unlike the other columns.
        DGV1.X_Kolon_Ekle("T", 0, "Stok Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 1, "Barkod", "a_barkod", 120, 120, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 2, "Stok Kodu", "a_kod", 0, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 3, "Stok Adı", "a_adi", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 4, "Mik.", "a_mik", 90, 90, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 5, "İsk", "a_isk", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 6, "Tutar", "a_tutar", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 7, "Grup1", "a_grup1", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 8, "Grup2", "a_grup2", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 9, "Grup3", "a_grup3", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV1.X_Kolon_Ekle("T", 10, "Grup4", "a_grup4", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        ' X_Tasarim_Yukle is called once per grid, after all of that grid's columns have been
        ' added.
        DGV1.X_Tasarim_Yukle()

        ' DGV2 gets exactly the same column set as DGV1, because its query returns the same column
        ' aliases with a different movement type.
        DGV2.X_Kolon_Ekle("T", 0, "Stok Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 1, "Barkod", "a_barkod", 120, 120, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 2, "Stok Kodu", "a_kod", 0, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 3, "Stok Adı", "a_adi", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 4, "Mik.", "a_mik", 90, 90, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 5, "İsk", "a_isk", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 6, "Tutar", "a_tutar", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 7, "Grup1", "a_grup1", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 8, "Grup2", "a_grup2", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 9, "Grup3", "a_grup3", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Kolon_Ekle("T", 10, "Grup4", "a_grup4", 280, 280, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        DGV2.X_Tasarim_Yukle()

        ' Both cash and bank grids use a slightly smaller font than the stock grids.
        Dim fnt1 As Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' These fields match the nine columns of sTB4 built in the search handler; the "d" fields
        ' carry currency amounts and the plain ones carry TL amounts, per the headers.
        XGrid1.X_Kolon_Ekle("T", 0, "Referans Adı", "a_adi", 140, 140, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 1, "Döviz Kod", "a_kod", 1, 1, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 2, "Döviz Tahsilat Tutarı", "a_dtutb", 70, 70, "", "##,###.#0", 4, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 3, "TL Tahsilat Tutar", "a_tutb", 70, 70, "", "##,###.#0", 4, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 4, "Döviz Ödeme Tutarı", "a_dtuta", 70, 70, "", "##,###.#0", 4, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 5, "TL Ödeme Tutar", "a_tuta", 70, 70, "", "##,###.#0", 4, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 6, "Döviz Bakiye Tutarı", "a_dbakiye", 70, 70, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 7, "TL Bakiye Tutar", "a_bakiye", 70, 70, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Kolon_Ekle("T", 8, "Bakiye Tür", "a_bakiyetur", 70, 70, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid1.X_Tasarim_Yukle()


        ' XGrid2 keeps only the TL columns, matching the five columns of sTBt. The indexes 0, 3,
        ' 5, 7 and 8 are passed as they are, not renumbered.
        XGrid2.X_Kolon_Ekle("T", 0, "Referans Adı", "a_adi", 140, 140, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid2.X_Kolon_Ekle("T", 3, "TL Tahsilat Tutar", "a_tutb", 70, 70, "", "##,###.#0", 4, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid2.X_Kolon_Ekle("T", 5, "TL Ödeme Tutar", "a_tuta", 70, 70, "", "##,###.#0", 4, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid2.X_Kolon_Ekle("T", 7, "TL Bakiye Tutar", "a_bakiye", 70, 70, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid2.X_Kolon_Ekle("T", 8, "Bakiye Tür", "a_bakiyetur", 70, 70, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt1)
        XGrid2.X_Tasarim_Yukle()


        ' Both date labels start from the same value, so the default window is a single day from
        ' 00:00:00 to 23:59:59.
        Label2.Text = eyaz.TTAR.TARIH
        Label4.Text = eyaz.TTAR.TARIH
        Label16.Text = "00:00:00"
        Label17.Text = "23:59:59"
        ' The pickers are seeded with today's midnight and 23:59:59 so that they agree with the
        ' label texts set just above.
        BasSaat.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
        BitSaat.Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)

        ' Lisan_Yukle runs last, after every control on the form has been configured.
        eyaz.Lisan_Yukle("JetPos", Me)

    End Sub

    ''' <summary>
    ''' Runs all the grid queries for the current window, builds the cash and bank balance tables,
    ''' binds them, and then refreshes the totals.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Bul.Click
        Dim sSQL As String = ""
        Dim sTB As DataTable
        Dim sTBt As DataTable = New DataTable
        Dim sTBb As DataTable
        Dim sIDler As String = ""
        Dim sTB3 As DataTable
        Dim sTB4 As DataTable = New DataTable

        Dim sKullaniciIDler As String = ""

        Dim Eslesti As Integer = 0
        Dim Kont1 As Double = 0
        Dim TLBakiye As Double = 0
        Dim DovizBakiye As Double = 0
        Dim ab As Integer = 0

        ' Convert.ToDateTime parses the label text under the current culture, which is the same
        ' culture the picker handlers use when they write ToShortDateString into the labels.
        Dim EKRAN_TR As Date = Convert.ToDateTime(Label2.Text)
        Dim EKRAN_TR2 As Date = Convert.ToDateTime(Label4.Text)
        Call FARE(Me, 0)
        sSQL = ""
        ' Sums quantity, discount and amount per stock item. Header and detail are joined on both
        ' a_tur and a_id, and detail rows with a non-null a_refsira are left out.
        sSQL = "SELECT  STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, SUM(DET.a_mik) AS a_mik, SUM(DET.a_isktut) AS a_isk,"
        sSQL += "  SUM(DET.a_tutar) AS a_tutar, STK.a_grup1, STK.a_grup2, STK.a_grup3, STK.a_grup4"
        sSQL += " FROM "
        sSQL += " " & KUL.tper & "stkhmas AS MAS INNER JOIN"
        sSQL += " " & KUL.tper & "stkhdet AS DET ON MAS.a_tur = DET.a_tur AND MAS.a_id = DET.a_id INNER JOIN"
        sSQL += " " & KUL.tfrm & "stok AS STK ON DET.a_stok_id = STK.a_id"
        sSQL += " WHERE "
        sSQL += " (MAS.a_tur IN (10,70))  AND  DET.a_refsira IS NULL"
        ' The stored date and time strings are concatenated with a space and compared as text with
        ' an inclusive BETWEEN. The result is correct only if TR2UK's date text and the HH:mm:ss
        ' times sort in the same order as the stored values. With the default labels, a row at
        ' 23:59:59 on the end date is still included.
        sSQL += "  AND (MAS.a_tarih + ' ' + MAS.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        ' A SUBE_LOCAL of 0 adds no branch condition, so rows from all branches are summed.
        If SUBE_LOCAL <> 0 Then sSQL += " AND MAS.a_sube_id=" & SUBE_LOCAL
        sSQL += " GROUP BY STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, STK.a_grup1, STK.a_grup2, STK.a_grup3, STK.a_grup4"
        ' The items with the largest total quantity come first in the grid.
        sSQL += " ORDER BY SUM(DET.a_mik) DESC "
        sTB = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)
        DGV1.DataSource = sTB


        ' Same query as for DGV1, but only for movement type 12.
        sSQL = ""
        sSQL = "SELECT  STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, SUM(DET.a_mik) AS a_mik, SUM(DET.a_isktut) AS a_isk,"
        sSQL += " SUM(DET.a_tutar) AS a_tutar, STK.a_grup1, STK.a_grup2, STK.a_grup3, STK.a_grup4"
        sSQL += " FROM "
        sSQL += " " & KUL.tper & "stkhmas AS MAS INNER JOIN"
        sSQL += " " & KUL.tper & "stkhdet AS DET ON MAS.a_tur = DET.a_tur AND MAS.a_id = DET.a_id INNER JOIN"
        sSQL += " " & KUL.tfrm & "stok AS STK ON DET.a_stok_id = STK.a_id"
        sSQL += " WHERE "
        sSQL += " (MAS.a_tur = 12) AND  DET.a_refsira IS NULL "
        sSQL += "  AND (MAS.a_tarih + ' ' + MAS.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        If SUBE_LOCAL <> 0 Then sSQL += " AND MAS.a_sube_id=" & SUBE_LOCAL
        sSQL += " GROUP BY STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, STK.a_grup1, STK.a_grup2, STK.a_grup3, STK.a_grup4"
        sSQL += " ORDER BY SUM(DET.a_mik) DESC "
        ' Reassigning sTB does not affect DGV1, which still holds a reference to the earlier table
        ' object.
        sTB = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)
        DGV2.DataSource = sTB

        ' In this table, b columns hold the type-29 sums and a columns hold the type-30 sums.
        ' a_bakiye is always stored as a non-negative amount, and a_bakiyetur records the side.
        sTB4.Columns.Add("a_adi", GetType(String))
        sTB4.Columns.Add("a_kod", GetType(String))
        sTB4.Columns.Add("a_dtutb", GetType(Double))
        sTB4.Columns.Add("a_tutb", GetType(Double))
        sTB4.Columns.Add("a_dtuta", GetType(Double))
        sTB4.Columns.Add("a_tuta", GetType(Double))
        sTB4.Columns.Add("a_dbakiye", GetType(Double))
        sTB4.Columns.Add("a_bakiye", GetType(Double))
        sTB4.Columns.Add("a_bakiyetur", GetType(String))

        sSQL = ""
        ' Sums currency and TL amounts of type-29 cash rows per desk name and currency code. The
        ' nested join reads as doviz joined to the result of kasa joined to nakitgc.
        sSQL = "SELECT referans.a_adi, doviz.a_kod, SUM(nakitgc.a_dtut) AS a_dtut, SUM(nakitgc.a_mebla) AS a_tut"
        sSQL += " FROM  tbl_doviz AS doviz INNER JOIN"
        sSQL += " " & KUL.tfrm & "kasa AS referans INNER JOIN"
        sSQL += " " & KUL.tper & "nakitgc AS nakitgc ON referans.a_id = nakitgc.a_kasa_id ON doviz.a_id = nakitgc.a_did"
        sSQL += " WHERE  "
        ' The desk filter always applies, even when SUBE_LOCAL is 0; in that case only desks
        ' linked to branch id 0 in sube_kasa match.
        sSQL += " (nakitgc.a_kasa_id IN( Select a_kasaid From " & KUL.tfrm & "sube_kasa"
        sSQL += "                                 WHERE (a_subeid = " & SUBE_LOCAL & ")"
        sSQL += "                                 )) "
        sSQL += " AND (nakitgc.a_tur = 29)"
        sSQL += "  AND (nakitgc.a_tarih + ' ' +  nakitgc.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        sSQL += " GROUP BY referans.a_adi, doviz.a_kod"
        sTB = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)

        sSQL = ""
        ' The same grouping for type-30 rows, kept in sTB3 so that the type-29 rows in sTB stay
        ' available for the merge below.
        sSQL = "SELECT referans.a_adi, doviz.a_kod, SUM(nakitgc.a_dtut) AS a_dtut, SUM(nakitgc.a_mebla) AS a_tut"
        sSQL += " FROM  tbl_doviz AS doviz INNER JOIN"
        sSQL += " " & KUL.tfrm & "kasa AS referans INNER JOIN"
        sSQL += " " & KUL.tper & "nakitgc AS nakitgc ON referans.a_id = nakitgc.a_kasa_id ON doviz.a_id = nakitgc.a_did"
        sSQL += " WHERE  "
        sSQL += " (nakitgc.a_kasa_id IN( Select a_kasaid From " & KUL.tfrm & "sube_kasa"
        sSQL += "                                 WHERE (a_subeid = " & SUBE_LOCAL & ")"
        sSQL += "                                 )) "
        sSQL += " AND (nakitgc.a_tur = 30)"
        If sKullaniciIDler <> "" Then sSQL += "  AND (nakitgc.a_cuser IN(" & sKullaniciIDler & ")) "
        sSQL += "  AND (nakitgc.a_tarih + ' ' +  nakitgc.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        sSQL += " GROUP BY referans.a_adi, doviz.a_kod"
        sTB3 = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)

        ' Seeds one balance row per type-29 group. The outgoing side starts at zero, so the
        ' balance equals the incoming sum and is marked "B".
        For Kont1 = 0 To sTB.Rows.Count - 1
            sTB4.Rows.Add()
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_adi") = NULA(sTB, Kont1, "a_adi")
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_kod") = NULA(sTB, Kont1, "a_kod")
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_dtutb") = NULD(sTB, Kont1, "a_dtut")
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_tutb") = NULD(sTB, Kont1, "a_tut")
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_dtuta") = 0
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_tuta") = 0
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_dbakiye") = NULD(sTB, Kont1, "a_dtut")
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_bakiye") = NULD(sTB, Kont1, "a_tut")
            sTB4.Rows(sTB4.Rows.Count - 1).Item("a_bakiyetur") = "B"
        Next Kont1

        ' For each type-30 group, this searches sTB4 for a row with the same desk name and
        ' currency and recomputes its balance. For example, in 500 and out 200 gives 300 "B"; in
        ' 200 and out 500 gives 300 "A"; equal sums give 0 with an empty marker.
        For Kont1 = 0 To sTB3.Rows.Count - 1
            Eslesti = 0
            TLBakiye = 0
            ' Because each query groups by name and code, every seeded row has a distinct key, so
            ' at most one row matches here.
            For ab = 0 To sTB4.Rows.Count - 1
                If NULA(sTB3, Kont1, "a_adi") = NULA(sTB4, ab, "a_adi") Then
                    If NULA(sTB3, Kont1, "a_kod") = NULA(sTB4, ab, "a_kod") Then
                        Eslesti = 1
                        sTB4.Rows(ab).Item("a_dtuta") = NULA(sTB3, Kont1, "a_dtut")
                        sTB4.Rows(ab).Item("a_tuta") = NULA(sTB3, Kont1, "a_tut")
                        TLBakiye = NULD(sTB4, ab, "a_tutb") - NULD(sTB4, ab, "a_tuta")
                        ' The currency balance is stored with its sign taken from the TL result.
                        ' When TL flips sign, the currency amount is negated with it, even if its
                        ' own sign differs.
                        DovizBakiye = NULD(sTB4, ab, "a_dtutb") - NULD(sTB4, ab, "a_dtuta")
                        If TLBakiye = 0 Then
                            sTB4.Rows(ab).Item("a_bakiye") = 0
                            sTB4.Rows(ab).Item("a_dbakiye") = 0
                            sTB4.Rows(ab).Item("a_bakiyetur") = ""
                        End If
                        If TLBakiye > 0 Then
                            sTB4.Rows(ab).Item("a_bakiye") = TLBakiye
                            sTB4.Rows(ab).Item("a_dbakiye") = DovizBakiye
                            sTB4.Rows(ab).Item("a_bakiyetur") = "B"
                        End If
                        If TLBakiye < 0 Then
                            sTB4.Rows(ab).Item("a_bakiye") = TLBakiye * -1
                            sTB4.Rows(ab).Item("a_dbakiye") = DovizBakiye * -1
                            sTB4.Rows(ab).Item("a_bakiyetur") = "A"
                        End If
                    End If
                End If
            Next

            ' An outgoing group with no incoming counterpart becomes its own row: the incoming
            ' side is zero and the balance is the outgoing sum marked "A". Later iterations also
            ' scan these appended rows.
            If Eslesti = 0 Then
                sTB4.Rows.Add()
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_adi") = NULA(sTB3, Kont1, "a_adi")
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_kod") = NULA(sTB3, Kont1, "a_kod")
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_dtutb") = 0
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_tutb") = 0
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_dtuta") = NULD(sTB3, Kont1, "a_dtut")
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_tuta") = NULD(sTB3, Kont1, "a_tut")
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_dbakiye") = NULD(sTB3, Kont1, "a_dtut")
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_bakiye") = NULD(sTB3, Kont1, "a_tut")
                sTB4.Rows(sTB4.Rows.Count - 1).Item("a_bakiyetur") = "A"
            End If
        Next Kont1

        ' Bank balances are kept in TL only, with the same b, a and marker meaning as sTB4.
        sTBt.Columns.Add("a_adi", GetType(String))
        sTBt.Columns.Add("a_tutb", GetType(Double))
        sTBt.Columns.Add("a_tuta", GetType(Double))
        sTBt.Columns.Add("a_bakiye", GetType(Double))
        sTBt.Columns.Add("a_bakiyetur", GetType(String))


        sIDler = LBANKA1
        If LBANKA2 <> 0 Then sIDler += " , " & LBANKA2

        sSQL = ""
        ' Sums type-65 amounts per bank name. The bank must be linked to the branch through
        ' sube_banka, and the row's own a_sube_id must also equal SUBE_LOCAL.
        sSQL = "SELECT referans.a_adi,  SUM(nakitgc.a_mebla) AS a_tut" & vbNewLine
        sSQL += " FROM " & vbNewLine
        sSQL += " " & KUL.tfrm & "banka AS referans " & vbNewLine
        sSQL += "  INNER JOIN " & KUL.tper & "nakitgc AS nakitgc ON referans.a_id = nakitgc.a_banka_id " & vbNewLine
        sSQL += " WHERE  " & vbNewLine
        sSQL += " (nakitgc.a_banka_id IN ( Select a_bankaid From " & KUL.tfrm & "sube_banka" & vbNewLine
        sSQL += "                                 WHERE (a_subeid = " & SUBE_LOCAL & ") " & vbNewLine
        sSQL += "                         ))" & vbNewLine
        sSQL += "  AND (nakitgc.a_tur = 65)"
        sSQL += "  AND (nakitgc.a_tarih + ' ' +  nakitgc.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        sSQL += "  AND  (nakitgc.a_sube_id = " & SUBE_LOCAL & ")" & vbNewLine
        sSQL += " GROUP BY referans.a_adi" & vbNewLine
        sTB = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)

        sSQL = ""
        ' Types 28 and 74 are summed together as the outgoing side of each bank.
        sSQL = "SELECT referans.a_adi,  SUM(nakitgc.a_mebla) AS a_tut" & vbNewLine
        sSQL += " FROM  " & vbNewLine
        sSQL += " " & KUL.tfrm & "banka AS referans INNER JOIN" & vbNewLine
        sSQL += " " & KUL.tper & "nakitgc AS nakitgc ON referans.a_id = nakitgc.a_banka_id" & vbNewLine
        sSQL += " WHERE  " & vbNewLine
        sSQL += " (nakitgc.a_banka_id IN ( Select a_bankaid From " & KUL.tfrm & "sube_banka" & vbNewLine
        sSQL += "                                 WHERE a_subeid = " & SUBE_LOCAL & "))" & vbNewLine
        sSQL += " AND nakitgc.a_tur IN (28,74)" & vbNewLine
        sSQL += "  AND (nakitgc.a_tarih + ' ' +  nakitgc.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  " & vbNewLine
        sSQL += "  AND (nakitgc.a_sube_id = " & SUBE_LOCAL & " )" & vbNewLine
        sSQL += " GROUP BY referans.a_adi" & vbNewLine
        sTBb = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)

        ' Seeds one row per bank from the incoming sums, using the same rule as the cash seed.
        For Kont1 = 0 To sTB.Rows.Count - 1
            sTBt.Rows.Add()
            sTBt.Rows(sTBt.Rows.Count - 1).Item("a_adi") = NULA(sTB, Kont1, "a_adi")
            sTBt.Rows(sTBt.Rows.Count - 1).Item("a_tutb") = NULD(sTB, Kont1, "a_tut")
            sTBt.Rows(sTBt.Rows.Count - 1).Item("a_tuta") = 0
            sTBt.Rows(sTBt.Rows.Count - 1).Item("a_bakiye") = NULD(sTB, Kont1, "a_tut")
            sTBt.Rows(sTBt.Rows.Count - 1).Item("a_bakiyetur") = "B"
        Next Kont1

        ' Bank rows are matched on name alone, since there is no currency column. The sign rule is
        ' the same: in 100 and out 250 gives 150 "A".
        For Kont1 = 0 To sTBb.Rows.Count - 1
            Eslesti = 0
            TLBakiye = 0
            For ab = 0 To sTBt.Rows.Count - 1
                If NULA(sTBb, Kont1, "a_adi") = NULA(sTBt, ab, "a_adi") Then
                    Eslesti = 1
                    sTBt.Rows(ab).Item("a_tuta") = NULA(sTBb, Kont1, "a_tut")
                    TLBakiye = NULD(sTBt, ab, "a_tutb") - NULD(sTBt, ab, "a_tuta")
                    If TLBakiye = 0 Then
                        sTBt.Rows(ab).Item("a_bakiye") = 0
                        sTBt.Rows(ab).Item("a_bakiyetur") = ""
                    End If
                    If TLBakiye > 0 Then
                        sTBt.Rows(ab).Item("a_bakiye") = TLBakiye
                        sTBt.Rows(ab).Item("a_bakiyetur") = "B"
                    End If
                    If TLBakiye < 0 Then
                        sTBt.Rows(ab).Item("a_bakiye") = TLBakiye * -1
                        sTBt.Rows(ab).Item("a_bakiyetur") = "A"
                    End If
                End If
            Next

            ' A bank with only outgoing rows is appended with a zero incoming side and an "A"
            ' balance equal to its outgoing sum.
            If Eslesti = 0 Then
                sTBt.Rows.Add()
                If sTBt.Rows.Count - 1 = -1 Then sTBt.Rows.Add()
                sTBt.Rows(sTBt.Rows.Count - 1).Item("a_adi") = NULA(sTBb, Kont1, "a_adi")
                sTBt.Rows(sTBt.Rows.Count - 1).Item("a_tutb") = 0
                sTBt.Rows(sTBt.Rows.Count - 1).Item("a_tuta") = NULD(sTBb, Kont1, "a_tut")
                sTBt.Rows(sTBt.Rows.Count - 1).Item("a_bakiye") = NULD(sTBb, Kont1, "a_tut")
                sTBt.Rows(sTBt.Rows.Count - 1).Item("a_bakiyetur") = "A"
            End If
        Next Kont1

        ' Binding must happen before ToplamHesapla, because that method reads the balances back
        ' from the grid rows rather than from these tables.
        XGrid1.DataSource = sTB4
        XGrid2.DataSource = sTBt

        Call ToplamHesapla()

        Call FARE(Me, 0)
    End Sub

    ''' <summary>
    ''' Builds the report inputs. Four of them are taken from the tables currently bound to the
    ''' grids, so they show the last search result. The other two are queried or built here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim sSQL As String = ""
        Dim sTB As DataTable
        Dim sTB1 As DataTable
        Dim sTB11 As DataTable
        Dim sTB2 As DataTable
        Dim sTB21 As DataTable
        ' The column order must match the SELECT order below, because rows are copied in by
        ' position through ItemArray.
        Dim Tahil As DataTable = New DataTable
        Tahil.Columns.Add("a_tur", GetType(Integer))
        Tahil.Columns.Add("a_id", GetType(Integer))
        Tahil.Columns.Add("a_tutar", GetType(Double))
        Tahil.Columns.Add("a_tahtut", GetType(Double))
        Tahil.Columns.Add("a_kod", GetType(String))
        Tahil.Columns.Add("a_adi", GetType(String))
        Tahil.Columns.Add("a_perkod", GetType(String))
        Tahil.Columns.Add("a_peradi", GetType(String))
        Dim sKullaniciIDler As String = ""


        sTB1 = DGV1.DataSource
        sTB21 = DGV2.DataSource
        sTB11 = XGrid1.DataSource
        sTB2 = XGrid2.DataSource


        Dim EKRAN_TR As Date = Convert.ToDateTime(Label2.Text)
        Dim EKRAN_TR2 As Date = Convert.ToDateTime(Label4.Text)
        sSQL = ""
        ' Compares each document's total with the sum of its faturakapat rows. ISNULL makes a
        ' document with no such rows compare against 0. The inner joins drop documents whose cari
        ' or user record is missing.
        sSQL = "SELECT stkhmas.a_tur, stkhmas.a_id, stkhmas.a_tuttop AS a_tutar, ISNULL (derivedtbl_1.a_tahtut,0) as a_tahtut,"
        sSQL += " Cari.a_kod, Cari.a_adi, Kullanici.a_kod AS a_perkod, Kullanici.a_adi AS a_peradi"
        sSQL += " FROM "
        sSQL += " " & KUL.tper & "stkhmas as stkhmas INNER JOIN"
        sSQL += " " & KUL.tfrm & "cari AS Cari ON stkhmas.a_cari_id = Cari.a_id INNER JOIN"
        sSQL += " tbl_user AS Kullanici ON stkhmas.a_cuser = Kullanici.a_id "
        sSQL += " LEFT OUTER JOIN"
        sSQL += " (SELECT        a_ftur, a_fid, SUM(a_tutar) AS a_tahtut"
        sSQL += " FROM " & KUL.tper & "faturakapat"
        sSQL += "  GROUP BY a_ftur, a_fid) AS derivedtbl_1 ON stkhmas.a_tur = derivedtbl_1.a_ftur AND stkhmas.a_id = derivedtbl_1.a_fid"
        sSQL += " WHERE (stkhmas.a_tur IN (10,12)) AND "
        sSQL += "  (stkhmas.a_tarih + ' ' + stkhmas.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        If SUBE_LOCAL <> 0 Then sSQL += " AND stkhmas.a_sube_id=" & SUBE_LOCAL
        sSQL += "  ORDER BY stkhmas.a_tur"
        sTB = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)

        ' Keeps only documents whose total differs from the closed amount. Total 100 with 40
        ' closed is kept, 100 with 100 is dropped, and an unclosed 100 is kept.
        For Each satir As DataRow In sTB.Rows
            If satir("a_tutar") <> satir("a_tahtut") Then
                Tahil.Rows.Add(satir.ItemArray)
            End If
        Next

        'Başlangıç-bitiş saat ve tarihi
        Dim dtp As New DataTable
        ' A one-row table that carries the four window label texts as strings into the report.
        Dim col1 As New DataColumn() With {.ColumnName = "tBaslangic", .DataType = GetType(String), .Caption = "Başlangıç Tarihi"}
        Dim col2 As New DataColumn() With {.ColumnName = "tBitis", .DataType = GetType(String), .Caption = "Bitiş Tarihi"}
        Dim col3 As New DataColumn() With {.ColumnName = "sBaslangic", .DataType = GetType(String), .Caption = "Başlangıç Saati"}
        Dim col4 As New DataColumn() With {.ColumnName = "sBitis", .DataType = GetType(String), .Caption = "Bitiş Saati"}
        dtp.Columns.AddRange({col1, col2, col3, col4})
        Dim turow As DataRow
        turow = dtp.NewRow()
        turow("tBaslangic") = Label2.Text
        turow("tBitis") = Label4.Text
        turow("sBaslangic") = Label16.Text
        turow("sBitis") = Label17.Text
        dtp.Rows.Add(turow)

        ' The slot mapping does not follow grid order: R_VERI1 gets the cash table and R_VERI3
        ' gets DGV2's table. The report file relies on this mapping.
        Dim rptfrm As New FR_Goster
        rptfrm.R_TUR = "DATA5"
        rptfrm.R_DOSYA = "hsatis1.frx"
        rptfrm.R_VERI = sTB1
        rptfrm.R_VERI1 = sTB11
        rptfrm.R_VERI2 = sTB2
        rptfrm.R_VERI3 = sTB21
        rptfrm.R_VERI4 = Tahil
        rptfrm.R_VERI5 = dtp
        rptfrm.R_SQL = ""
        rptfrm.Show()

        Call FARE(Me, 0)
    End Sub

    ''' <summary>
    ''' Opens the document list for the same window. Dates go through TR2UK, and times are passed as
    ''' the label text. Tab index 0 selects 10, and any other tab selects 12. Doldur is called
    ''' before Show.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim f As New Rapor_Liste
        f.SDATE = TR2UK(Label2.Text)
        f.STIME = Label16.Text
        f.EDATE = TR2UK(Label4.Text)
        f.ETIME = Label17.Text
        If TabControl1.SelectedIndex = 0 Then f.FIS_IADE = 10 Else f.FIS_IADE = 12
        f.Doldur()
        f.Show()
    End Sub

    ''' <summary>
    ''' Fills the summary labels: per-type totals from the database, the open-account balance, and
    ''' signed totals read from the cash and bank grids plus their combined net.
    ''' </summary>
    Private Sub ToplamHesapla()
        Dim sSQL As String = ""
        Dim sap As String = ""
        Dim sTB As DataTable
        Dim ab As Integer = 0
        Dim ToplamTutar As Double = 0
        Dim AcikHesap As Double = 0
        Dim NetToplam As Double = 0
        Dim Toplam10 As Double = 0
        Dim Toplam12 As Double = 0

        Dim EKRAN_TR As Date = Convert.ToDateTime(Label2.Text)
        Dim EKRAN_TR2 As Date = Convert.ToDateTime(Label4.Text)


        sSQL = ""
        ' Sums a_tuttop per type within the window. Types 10 and 70 both go into Toplam10. For
        ' example, 10 = 1000, 70 = 200 and 12 = 150 show 1200, 150 and a difference of 1050.
        sSQL = "SELECT a_tur, SUM(a_tuttop) AS a_tutar"
        sSQL += " FROM "
        sSQL += " " & KUL.tper & "stkhmas "
        sSQL += " WHERE (a_tur IN (10,70,12)) AND "
        sSQL += "  (a_tarih + ' ' + a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        If SUBE_LOCAL <> 0 Then sSQL += " AND a_sube_id=" & SUBE_LOCAL
        sSQL += " GROUP BY a_tur"
        sSQL += " ORDER BY a_tur"
        sTB = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)

        For ab = 0 To sTB.Rows.Count - 1
            Select Case NULN(sTB, ab, "a_tur")
                Case 10
                    Toplam10 += NULD(sTB, ab, "a_tutar")
                Case 12
                    Toplam12 += NULD(sTB, ab, "a_tutar")
                Case 70
                    Toplam10 += NULD(sTB, ab, "a_tutar")
            End Select
        Next ab
        Label6.Text = Format(Toplam10, "##,###.#0")
        Label19.Text = Format(Toplam12, "##,###.#0")
        Label32.Text = Format(Toplam10 - Toplam12, "##,###.#0")

        '*********************burdan itiabren acık kasa toplamı hesaplanmaya başlanıyor******************************************************************
        sSQL = ""
        ' Unlike the print query, this one has no ISNULL, so a_tahtut is NULL for documents
        ' without closing rows, and what those rows add depends on NULD. Type 70 is not included
        ' here.
        sSQL = "SELECT stkhmas.a_tur, stkhmas.a_id, stkhmas.a_tuttop AS a_tutar, derivedtbl_1.a_tahtut"
        sSQL += " FROM "
        sSQL += " " & KUL.tper & "stkhmas as stkhmas LEFT OUTER JOIN"
        sSQL += " (SELECT        a_ftur, a_fid, SUM(a_tutar) AS a_tahtut"
        sSQL += " FROM " & KUL.tper & "faturakapat"
        sSQL += "  GROUP BY a_ftur, a_fid) AS derivedtbl_1 ON stkhmas.a_tur = derivedtbl_1.a_ftur AND stkhmas.a_id = derivedtbl_1.a_fid"
        sSQL += " WHERE (stkhmas.a_tur IN (10,12)) AND "
        sSQL += "  (stkhmas.a_tarih + ' ' + stkhmas.a_ctime BETWEEN '" & TR2UK(EKRAN_TR.ToShortDateString) & " " & Label16.Text & "' AND '" & TR2UK(EKRAN_TR2.ToShortDateString) & " " & Label17.Text & "')  "
        If SUBE_LOCAL <> 0 Then sSQL += " AND stkhmas.a_sube_id=" & SUBE_LOCAL
        sSQL += "  ORDER BY stkhmas.a_tur"
        sTB = SQL_TABLO(L_SQL, sSQL, "T", False, False, False)

        For ab = 0 To sTB.Rows.Count - 1
            ' Every document adds its total minus its closed sum with the same sign, whatever its
            ' type. A type-10 document with 500 total and 300 closed plus a type-12 document with
            ' 100 total and 0 closed give 300, shown as "B".
            AcikHesap += NULD(sTB, ab, "a_tutar") - NULD(sTB, ab, "a_tahtut")
        Next ab


        ' The three tests cover every value. A negative amount is shown as its absolute value with
        ' "A", and zero writes the literal "0.00" into both labels.
        If AcikHesap = 0 Then
            Label14.Text = "0.00"
            Label15.Text = "0.00"
        End If
        If AcikHesap < 0 Then
            Label14.Text = Format(AcikHesap * -1, "##,###.#0")
            Label15.Text = "A"
        End If
        If AcikHesap > 0 Then
            Label14.Text = Format(AcikHesap, "##,###.#0")
            Label15.Text = "B"
        End If

        ' Reads the bound grid rows, so it must run after the search has set the data sources. A
        ' row with an empty marker, where the balance came out at zero, changes neither total.
        ' Each "A" row subtracts its non-negative amount and each "B" row adds it.
        For ab = 0 To XGrid1.Rows.Count - 1
            If NULA(XGrid1, ab, "a_bakiyetur") = "A" Then NetToplam = NetToplam - NULD(XGrid1, ab, "a_bakiye") : ToplamTutar = ToplamTutar - NULD(XGrid1, ab, "a_bakiye")
            If NULA(XGrid1, ab, "a_bakiyetur") = "B" Then NetToplam = NetToplam + NULD(XGrid1, ab, "a_bakiye") : ToplamTutar = ToplamTutar + NULD(XGrid1, ab, "a_bakiye")
        Next

        If ToplamTutar = 0 Then
            Label8.Text = "0.00"
            Label22.Text = "0.00"
        End If
        If ToplamTutar < 0 Then
            Label8.Text = Format(ToplamTutar * -1, "##,###.#0")
            Label22.Text = "A"
        End If
        If ToplamTutar > 0 Then
            Label8.Text = Format(ToplamTutar, "##,###.#0")
            Label22.Text = "B"
        End If
        ' Only the per-grid total is reset. NetToplam keeps the cash result so the bank rows add
        ' to it. Example: cash 300 "B" and bank 120 "A" give a net of 180 "B".
        ToplamTutar = 0

        ' Bank rows add to the per-grid total, which was reset above, and to NetToplam, which
        ' keeps the cash result.
        For ab = 0 To XGrid2.Rows.Count - 1
            If NULA(XGrid2, ab, "a_bakiyetur") = "A" Then NetToplam = NetToplam - NULD(XGrid2, ab, "a_bakiye") : ToplamTutar = ToplamTutar - NULD(XGrid2, ab, "a_bakiye")
            If NULA(XGrid2, ab, "a_bakiyetur") = "B" Then NetToplam = NetToplam + NULD(XGrid2, ab, "a_bakiye") : ToplamTutar = ToplamTutar + NULD(XGrid2, ab, "a_bakiye")
        Next

        If ToplamTutar = 0 Then
            Label12.Text = "0.00"
            Label24.Text = "0.00"
        End If
        If ToplamTutar < 0 Then
            Label12.Text = Format(ToplamTutar * -1, "##,###.#0")
            Label24.Text = "A"
        End If
        If ToplamTutar > 0 Then
            Label12.Text = Format(ToplamTutar, "##,###.#0")
            Label24.Text = "B"
        End If

        ' The net combines cash and bank balances and uses the same display rule: absolute value
        ' plus "A" or "B".
        If NetToplam = 0 Then
            Label9.Text = "0.00"
            Label23.Text = "0.00"
        End If
        If NetToplam < 0 Then
            Label9.Text = Format(NetToplam * -1, "##,###.#0")
            Label23.Text = "A"
        End If
        If NetToplam > 0 Then
            Label9.Text = Format(NetToplam, "##,###.#0")
            Label23.Text = "B"
        End If
    End Sub


    ''' <summary>
    ''' Places DTP1 over the date label and focuses it. Sending F4 opens its drop-down calendar
    ''' right away.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        DTP1.Location = Label2.Location
        DTP1.Size = Label2.Size
        DTP1.Visible = True
        DTP1.Focus()
        SendKeys.Send("{F4}")
    End Sub

    ''' <summary>
    ''' The picked date is written back in the current culture's short date form, the same form that
    ''' Convert.ToDateTime reads back. ValueChanged fires only on a different date, so picking the
    ''' same date leaves the picker visible until it loses focus.
    ''' </summary>
    Private Sub DTP1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTP1.ValueChanged
        Label2.Text = DTP1.Value.ToShortDateString
        DTP1.Visible = False
    End Sub

    Private Sub DTP1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP1.LostFocus
        DTP1.Visible = False
    End Sub

    ''' <summary>
    ''' The end-date label uses the same overlay technique with DTP2.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        DTP2.Location = Label4.Location
        DTP2.Size = Label4.Size
        DTP2.Visible = True
        DTP2.Focus()
        SendKeys.Send("{F4}")
    End Sub

    Private Sub DTP2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTP2.ValueChanged
        Label4.Text = DTP2.Value.ToShortDateString
        DTP2.Visible = False
    End Sub
    Private Sub DTP2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP2.LostFocus
        DTP2.Visible = False
    End Sub
    ''' <summary>
    ''' The start-time picker is shown over its label without a drop-down, and each value change
    ''' rewrites the label immediately.
    ''' </summary>
    Private Sub Label16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label16.Click
        BasSaat.Visible = True
        BasSaat.Location = Label16.Location
        BasSaat.Width = Label16.Width
        BasSaat.Focus()
    End Sub

    Private Sub BasSaat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BasSaat.ValueChanged
        ' "HH:mm:ss" gives a 24-hour, zero-padded time, which is the form concatenated into the
        ' queries' BETWEEN bounds.
        Label16.Text = BasSaat.Value.ToString("HH:mm:ss")
    End Sub

    Private Sub BasSaat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BasSaat.LostFocus
        BasSaat.Visible = False
    End Sub
    ''' <summary>
    ''' Hides the picker on both LostFocus and Validated.
    ''' </summary>
    Private Sub BasSaat_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles BasSaat.Validated
        BasSaat.Visible = False
    End Sub
    ''' <summary>
    ''' The end-time label mirrors the start-time handling with BitSaat.
    ''' </summary>
    Private Sub Label17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label17.Click
        BitSaat.Visible = True
        BitSaat.Location = Label17.Location
        BitSaat.Width = Label17.Width
        BitSaat.Focus()
    End Sub

    Private Sub BitSaat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BitSaat.ValueChanged
        Label17.Text = BitSaat.Value.ToString("HH:mm:ss")
    End Sub

    Private Sub BitSaat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BitSaat.LostFocus
        BitSaat.Visible = False
    End Sub

    Private Sub BitSaat_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles BitSaat.Validated
        BitSaat.Visible = False
    End Sub

    ''' <summary>
    ''' Disposing the form closes it along with its controls.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        MyBase.Dispose()
    End Sub

End Class
