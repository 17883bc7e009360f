Imports eyaz

''' <summary>
''' The slips of one type (FIS_IADE: 10 sales, 12 returns) whose date and time fall in the range
''' SDATE STIME - EDATE ETIME, as Raporlar hands it (TR2UK dates, HH:mm:ss times).
''' </summary>
Public Class Rapor_Liste
    Public SDATE As String = ""
    Public STIME As String = ""
    Public EDATE As String = ""
    Public ETIME As String = ""
    Public FIS_IADE As Integer = 10

    Private Sub Rapor_Liste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        eyaz.Lisan_Yukle("JetPos", Me)
    End Sub

    Public Sub Doldur()
        Dim sSQL As String = ""
        Dim fnt As Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)

        XGrid1.X_Kolon_Ekle("T", 0, "Fiş No", "a_id", 80, 80, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        XGrid1.X_Kolon_Ekle("T", 1, "Tarih", "a_tarih", 100, 100, "", "dd.MM.yyyy", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        XGrid1.X_Kolon_Ekle("T", 2, "Saat", "a_ctime", 80, 80, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        XGrid1.X_Kolon_Ekle("T", 3, "Cari Kodu", "a_kod", 100, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        XGrid1.X_Kolon_Ekle("T", 4, "Cari Adı", "a_adi", 240, 240, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        XGrid1.X_Kolon_Ekle("T", 5, "Tutar", "a_tutar", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
        XGrid1.X_Kolon_Ekle("T", 6, "Kullanıcı", "a_peradi", 140, 140, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, fnt)
        XGrid1.X_Tasarim_Yukle()

        ' The same slips and range match as Raporlar, with the cari and user looked up where they exist.
        sSQL = "SELECT MAS.a_id, MAS.a_tarih, MAS.a_ctime, Cari.a_kod, Cari.a_adi, MAS.a_tuttop AS a_tutar, Kullanici.a_adi AS a_peradi"
        sSQL += " FROM " & KUL.tper & "stkhmas AS MAS"
        sSQL += " LEFT OUTER JOIN " & KUL.tfrm & "cari AS Cari ON MAS.a_cari_id = Cari.a_id"
        sSQL += " LEFT OUTER JOIN tbl_user AS Kullanici ON MAS.a_cuser = Kullanici.a_id"
        sSQL += " WHERE MAS.a_tur = @p0 AND (MAS.a_tarih + ' ' + MAS.a_ctime BETWEEN @p1 AND @p2)"
        If SUBE_LOCAL <> 0 Then sSQL += " AND MAS.a_sube_id = @p3"
        sSQL += " ORDER BY MAS.a_tarih, MAS.a_ctime, MAS.a_id"
        Call FARE(Me, 0)
        ' Raporlar's queries run on L_SQL.
        XGrid1.DataSource = SQL_Param(L_SQL, sSQL, FIS_IADE, SDATE & " " & STIME, EDATE & " " & ETIME, SUBE_LOCAL)
        Call FARE(Me, 0)
    End Sub
End Class
