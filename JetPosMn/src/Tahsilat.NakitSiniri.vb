' Checks a collection against a 7000 cash limit when EyazPanel10 or Label14 is clicked, and only
' then calls Onayla. The amount in L_Tutar, less Tsayi4 and Tsayi9, is checked first on its own,
' then again with today's recorded total for the customer in GELEN.Label6.Tag.
Imports eyaz

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EyazPanel10.Click, Label14.Click

        ' Val reads only the leading numeric part of the cleaned text, so text with no number
        ' gives 0.
        Dim NakitTutar As Double = Val(eyazdll4.V_SIL(L_Tutar.Text))
        ' Only the cash part counts: the card amounts in Tsayi4 and Tsayi9 are subtracted. For
        ' example, 9000 with 2500 in Tsayi4 leaves 6500, which passes this first check.
        NakitTutar = NakitTutar - Tsayi4.D_Deger - Tsayi9.D_Deger
        ' The test is strict: exactly 7000 still passes.
        If NakitTutar > 7000 Then
            eyazdll4.MKUTU("Nakit Tahsilat Sınırı 7000 Türk Lirasıdır." & vbCrLf & _
                           "İşlem İptal Edilicektir", "T", "Uyarı")
            Exit Sub
        Else
            Dim SST_NKT As System.Data.DataTable

            ' Rows of type 30 are negated, so a 5000 type-29 row and a 2000 type-30 row give 3000.
            Dim SST As String = "SELECT        SUM(CASE FKapat.a_etur WHEN 30 THEN   FKapat.a_tutar *-1  ELSE FKapat.a_tutar END ) AS Toplam" & vbCrLf & _
                         "                 FROM " & eyazdll4.KUL.tper & "faturakapat AS FKapat INNER JOIN" & vbCrLf & _
                         "                 " & eyazdll4.KUL.tper & "nakitgc AS NakitGC ON FKapat.a_etur = NakitGC.a_tur AND FKapat.a_eid = NakitGC.a_id" & vbCrLf & _
                         "                 WHERE        (NakitGC.a_ref_id = " & Val(GELEN.Label6.Tag) & ") and FKapat.a_etur IN(29,30) AND " & _
                         "(NakitGC.a_tarih = '" & eyazdll4.TTAR.TR2UK(eyazdll4.TTAR.TARIH) & "')"


            SST_NKT = eyazdll4.SQL_TABLO(SST, "T", False, False, False)

            ' Today's cash is added: 3000 already recorded today plus 4500 in cash now gives 7500,
            ' which cancels.
            NakitTutar = NakitTutar + eyazdll4.NULD(SST_NKT, 0L, "Toplam")

            If NakitTutar > 7000 Then
                ' The message shows only the stored daily total, not the current amount.
                eyazdll4.MKUTU(GELEN.Label6.Text & " bugün " & eyazdll4.NULD(SST_NKT, 0L, "Toplam") & _
                               " Türk Lirası satış yapılmıştır." & _
                               vbCrLf & _
                               "Bu işlem ile Nakit Tahsilat Sınırı 7000 Türk Lirası aşılaçaktır." & _
                               vbCrLf & _
                               "İşlem İptal Edilicektir", "T", "Uyarı")
                Exit Sub
            End If
        End If

        ' Reached only when neither check exits early.
        Onayla()

    End Sub

End Class
