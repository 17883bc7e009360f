' Pre-printed (dot-matrix) invoice: the approved invoice as fixed-width text, handed to the printer batch file.
Imports System.IO

''' <summary>
''' Prints one pre-printed invoice. Both queries run inside one Tx_Yap call. The header row and the
''' detail rows are then laid out as fixed-width text lines and written to a .txt named after the
''' batch file, and the batch file is started with that path. Set satir_birlestir before calling
''' YAZDIR, since it decides whether lines of the same stock are merged.
''' </summary>
Public Class sinifmatbu
    ''' <summary>Lines of the same stock are printed as one line.</summary>
    Public satir_birlestir As Boolean

    ''' <summary>Writes invoice tur/id (stkhmas/stkhdet) beside the batch file as a .txt and runs the batch
    ''' file with that file's path, when the batch file is there.</summary>
    Public Sub YAZDIR(ByVal tur As Long, ByVal id As Long, ByVal bat As String)
        Dim mas As DataTable = Nothing, det As DataTable = Nothing
        Dim hata As String = Tx_Yap(Sub(tr)
                                        mas = Tx_Tablo(tr, "SELECT M.a_bno, M.a_tarih, M.a_tuttop, M.a_kdvtop, M.a_isktop, C.a_adi, C.a_fadres1, C.a_vd, C.a_vn" &
                                                       " FROM " & KUL.tper & "stkhmas AS M LEFT OUTER JOIN " & KUL.tfrm & "cari AS C ON M.a_cari_id = C.a_id" &
                                                       " WHERE M.a_tur = @p0 AND M.a_id = @p1", tur, id)
                                        ' Grouping by stock id alone sums every line of one stock
                                        ' into one row; adding a_sira keeps each line apart.
                                        ' Either way, MIN(a_sira) keeps the order in which lines
                                        ' first appear.
                                        Dim grup As String = If(satir_birlestir, "D.a_stok_id", "D.a_stok_id, D.a_sira")
                                        det = Tx_Tablo(tr, "SELECT S.a_adi, SUM(D.a_mik) AS a_mik, SUM(D.a_tutar) AS a_tutar" &
                                                       " FROM " & KUL.tper & "stkhdet AS D INNER JOIN " & KUL.tfrm & "stok AS S ON D.a_stok_id = S.a_id" &
                                                       " WHERE D.a_fattur = @p0 AND D.a_fatid = @p1 AND D.a_refsira IS NULL" &
                                                       " GROUP BY " & grup & ", S.a_adi ORDER BY MIN(D.a_sira)", tur, id)
                                    End Sub)
        ' If Tx_Yap returns a non-empty string, or the invoice is not found, nothing is written or
        ' run.
        If hata <> "" OrElse mas.Rows.Count = 0 Then Exit Sub

        Dim tarih As String = NULA(mas, 0, "a_tarih")
        If IsDate(tarih) Then tarih = Format(CDate(tarih), "dd.MM.yyyy")
        Dim yazi As New List(Of String) From {
            Yasla(NULA(mas, 0, "a_adi"), 40, "SOL") & Yasla(tarih, 12, "SAG"),
            Yasla(NULA(mas, 0, "a_fadres1"), 40, "SOL") & Yasla(NULA(mas, 0, "a_bno"), 12, "SAG"),
            Yasla(NULA(mas, 0, "a_vd") & " " & NULA(mas, 0, "a_vn"), 52, "SOL"), ""}
        For i As Integer = 0 To det.Rows.Count - 1
            Dim mik As Double = NULD(det, i, "a_mik")
            ' The 24+6+10+12 columns add up to the header's 52. Unit price is the total divided by
            ' the quantity, or 0 when the quantity is 0, so 3 units totalling 45 print a unit
            ' price of 15.
            yazi.Add(Yasla(NULA(det, i, "a_adi"), 24, "SOL") & Yasla(Format(mik, "0.##"), 6, "SAG") &
                     Yasla(Format(If(mik = 0, 0, NULD(det, i, "a_tutar") / mik), "##,##0.00"), 10, "SAG") &
                     Yasla(Format(NULD(det, i, "a_tutar"), "##,##0.00"), 12, "SAG"))
        Next
        yazi.Add("")
        yazi.Add(Yasla("İSKONTO", 40, "SAG") & Yasla(Format(NULD(mas, 0, "a_isktop"), "##,##0.00"), 12, "SAG"))
        yazi.Add(Yasla("KDV", 40, "SAG") & Yasla(Format(NULD(mas, 0, "a_kdvtop"), "##,##0.00"), 12, "SAG"))
        yazi.Add(Yasla("TOPLAM", 40, "SAG") & Yasla(Format(NULD(mas, 0, "a_tuttop"), "##,##0.00"), 12, "SAG"))

        ' For yaz.bat the text goes to yaz.txt in the same folder. It is written even when the
        ' batch file is missing. The path is quoted, so it reaches the batch file as one argument
        ' even if it contains spaces.
        Dim dosya As String = Path.ChangeExtension(bat, ".txt")
        File.WriteAllLines(dosya, yazi)
        If File.Exists(bat) Then Diagnostics.Process.Start(bat, """" & dosya & """")
    End Sub
End Class
