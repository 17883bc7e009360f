' Searches the e-invoice records of type 10 whose status is not 201, by customer and/or document
' number, and shows them in a master grid with their line items as a nested detail level.
' Double-clicking an invoice cancels it through the Izibiz e-invoice service and sets its
' e-invoice row to status 201, so it drops out of later searches. IadeKes then copies the invoice
' into a new type 12 return invoice. It also re-creates each cash or bank payment that closed the
' original as a new voucher linked to the return. The detail grid that the search relies on is
' built in the Load handler, so the form must be loaded before a search runs.
Imports eyaz.eyazdll4
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports FastReport
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports System.Data.SqlClient



Public Class Iade

    ''' <summary>
    ''' Hidden grid created in Iade_Load. Only its GridView1 is used, as the detail level under
    ''' DGV1, so it must exist before Button1_Click runs.
    ''' </summary>
    Dim DGV1_YAVRU As eyaz.XGrid

    ''' <summary>
    ''' Builds one filter fragment and appends it to both the master and the detail query, so the
    ''' detail rows come from the same invoices as the master rows. The fragment starts with AND
    ''' because each query already has a WHERE on type 10 and status.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Where_ As String = ""

        If txtCari.Text <> "" Then
            ' The customer id comes from txtCari.Tag, which is set by the Enter lookup or the
            ' customer picker. Val turns a missing or non-numeric tag into 0.
            Where_ = " AND Stkhmas.a_cari_id=" & Val(txtCari.Tag)
        End If

        If txtBelgeNo.Text <> "" Then
            ' Single quotes are doubled so the typed number stays inside the N'...' literal, e.g.
            ' AB'1 becomes AB''1.
            Where_ = Where_ & " AND EFatura.a_bno=N'" & txtBelgeNo.Text.Replace("'", "''") & "'"
        End If

        ' With neither filter the search would return every uncancelled invoice, so the user is
        ' warned and nothing is loaded.
        If Where_ = "" Then
            MKUTU("Lütfen Müşteri veya Fatura Numarası Giriniz", "T", "Uyarı")
            Exit Sub
        End If

        ' Index 0 is left empty. The result is read below as tables T1 (invoices) and T2 (invoice
        ' lines), and both carry a_id as the join key.
        Dim SQL(2) As String
        Dim DST As New DataSet

        ' Status 201 is the value the double-click handler writes after a cancel, so cancelled
        ' invoices are excluded here.
        SQL(1) = "SELECT EFatura.a_uid, EFatura.a_bno, EFatura.a_tarih, Cari.a_adi, Cari.a_fgsm, EFatura.a_isktop, EFatura.a_kdvtop, EFatura.a_tuttop, Stkhmas.a_id
             FROM " & KUL.tfrm & "efaturalar AS EFatura INNER JOIN
             " & KUL.tper & "stkhmas AS Stkhmas ON EFatura.a_tsetid = Stkhmas.a_id AND EFatura.a_tsettur = Stkhmas.a_tur INNER JOIN
             " & KUL.tfrm & "cari AS Cari ON Stkhmas.a_cari_id = Cari.a_id 
             WHERE EFatura.a_tsettur=10  AND EFatura.a_durum<>201  "
        SQL(1) &= " " & Where_
        SQL(2) = "SELECT  Stkhmas.a_id, Stkhmas.a_sira, Stok.a_kod, Stok.a_adi, Stkhmas.a_mik, Stkhmas.a_brmfiy, Stkhmas.a_kdv, Stkhmas.a_tutar
                 FROM  " & KUL.tper & "stkhdet AS Stkhmas INNER JOIN
                 " & KUL.tfrm & "stok AS Stok ON Stkhmas.a_stok_id = Stok.a_id INNER JOIN
                 " & KUL.tfrm & "efaturalar AS EFatura ON Stkhmas.a_tur = EFatura.a_tsettur AND Stkhmas.a_id = EFatura.a_tsetid
                 WHERE EFatura.a_tsettur=10 AND EFatura.a_durum<>201   "
        SQL(2) &= " " & Where_

        DST = SQL_TABLO(SQL, False)

        Try
            ' The relation name Detaylar must match the LevelTree node added below, because that
            ' is how the grid finds each invoice's lines by a_id. If adding the relation fails,
            ' the error is shown but the master table is still bound, without details.
            DST.Relations.Add("Detaylar", DST.Tables("T1").Columns("a_id"), DST.Tables("T2").Columns("a_id")) ' tabloları bağlar
        Catch ex As Exception
            MKUTU(ex.ToString() & "  hata", "T", "Uyarı")
        End Try

        DGV1.GridControl1.MainView = DGV1.GridView1
        DGV1.GridControl1.ViewCollection.AddRange(New BaseView() {DGV1.GridView1, DGV1_YAVRU.GridView1})
        DGV1.GridControl1.LevelTree.Nodes.Add("Detaylar", DGV1_YAVRU.GridView1)
        DGV1.DataSource = DST.Tables("T1")

    End Sub

    ''' <summary>
    ''' Defines the master grid columns and applies the saved layout. It then creates the hidden
    ''' child grid and its columns for the invoice lines. The a_id column on both grids carries the
    ''' key that the Detaylar relation joins on.
    ''' </summary>
    Private Sub Iade_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim fnt8 As Font = New Font("Arial", 8.0!, FontStyle.Regular)


        DGV1.X_Kolon_Ekle("T", 0, "ID", "a_id", 150, 150, "", "", 0, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 1, "Tarih", "a_tarih", 80, 80, "", "dd.MM.yyyy", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 2, "ETTN", "a_uid", 200, 150, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 3, "Belge No", "a_bno", 200, 90, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 4, "Müşteri", "a_adi", 200, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 5, "Gsm", "a_fgsm", 200, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 6, "İsk Tutar", "a_isktop", 80, 80, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 7, "Kdv Tutar", "a_kdvtop", 80, 80, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1.X_Kolon_Ekle("T", 8, "Tutar", "a_tuttop", 80, 80, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)

        DGV1.X_Tasarim_Yukle()


        ' The child grid is added to the form so it gets created, but it stays invisible. Its view
        ' is shown only inside DGV1's detail level.
        DGV1_YAVRU = New eyaz.XGrid()
        Me.Controls.Add(DGV1_YAVRU)
        DGV1_YAVRU.Visible = False
        DGV1_YAVRU.DataSource = Nothing
        DGV1_YAVRU.RowCount = 0
        DGV1_YAVRU.X_RowCount = 0
        DGV1_YAVRU.X_Secili_Satir = 0
        DGV1_YAVRU.X_Secili_Sutun = ""

        DGV1_YAVRU.X_Kolon_Ekle("T", 0, "ID", "a_id", 150, 150, "", "", 0, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1_YAVRU.X_Kolon_Ekle("T", 1, "Stok Kodu", "a_kod", 80, 80, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1_YAVRU.X_Kolon_Ekle("T", 2, "Stok Adı", "a_adi", 200, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1_YAVRU.X_Kolon_Ekle("T", 3, "Miktar", "a_mik", 200, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1_YAVRU.X_Kolon_Ekle("T", 4, "Brm Fiyat", "a_brmfiy", 200, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1_YAVRU.X_Kolon_Ekle("T", 5, "Kdv", "a_kdv", 200, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1_YAVRU.X_Kolon_Ekle("T", 6, "Iskonto", "a_isk", 200, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)
        DGV1_YAVRU.X_Kolon_Ekle("T", 7, "Tutar", "a_tutar", 80, 80, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt8)

    End Sub

    ''' <summary>
    ''' Pressing Enter looks up the customer by exact code. A match stores its id in the Tag. No
    ''' match clears both text and Tag, so Button1_Click then skips the customer filter.
    ''' </summary>
    Private Sub txtCari_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCari.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            Dim DT As DataTable
            Dim Sorgu As String
            Sorgu = "SELECT a_id, a_kod, a_adi "
            Sorgu = Sorgu & " FROM " & KUL.tfrm & "cari "
            Sorgu = Sorgu & " WHERE a_kod = N'" & txtCari.Text.Replace("'", "''") & "'"
            DT = SQL_TABLO(Sorgu, "cari", False, False, False)
            If DT.Rows.Count = 0 Then
                txtCari.Text = ""
                txtCari.Tag = "0"
            Else
                txtCari.Tag = NULN(DT, 0, "a_id")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the customer picker in ESKI mode. A Tag of 0 on its Label1 means nothing was chosen,
    ''' and the current customer is kept. Otherwise the name and id are copied into txtCari, and the
    ''' picker is disposed on both paths.
    ''' </summary>
    Private Sub Label27_Click(sender As Object, e As EventArgs) Handles Label27.Click
        Dim tmp As String = "" : Dim cc As Integer = 0
        Dim FRM As New Musteri

        FRM.Tur = "ESKI"
        FRM.ShowDialog()
        Me.Enabled = True ' Mono leaves the caller of a dialog that hides itself disabled.

        If Val(FRM.Label1.Tag) = 0 Then FRM.Dispose() : Exit Sub

        txtCari.Text = FRM.Label1.Text
        txtCari.Tag = FRM.Label1.Tag

        FRM.Dispose()
    End Sub

    ''' <summary>
    ''' Cancels the selected invoice at the service first and touches the database only after the
    ''' cancel succeeds. Every exit after login tries to log out and ignores logout errors.
    ''' </summary>
    Private Sub DGV1_XGrid_DoubleClick(sender As Object, e As EventArgs) Handles DGV1.XGrid_DoubleClick
        ' Answering No to the prompt leaves the service and the database unchanged.
        If MKUTU("Belge Nolu fatura İade olarak yeniden işlenecektir." & vbCrLf & "Devam Etmek İstiyormusunuz?", "HE", "Uyarı") = XL_Hayir Then Exit Sub

        Dim myQuery_ = ""

        Dim IZBE As New IzibizEFatura
        Try
            IZBE.login(EntegreKul, EntegreSifre)
        Catch ex As Exception
            MKUTU("İzibize bağlanılamadı", "T", "Hata")
            Exit Sub
        End Try
        Dim CVP As String = ""
        Try
            ' The cancel call takes the row's ETTN (a_uid) and total. A False result fills CVP
            ' with the service's message, which is shown before leaving.
            If Not IZBE.EarchiveCancel(NULA(DGV1, DGV1.X_Secili_Satir, "a_uid"), NULD(DGV1, DGV1.X_Secili_Satir, "a_tuttop"), CVP) Then
                MKUTU(CVP, "T", "Uyarı")
                IZBE.logout()
                Exit Sub
            End If
        Catch ex As Exception
            MKUTU(NULA(DGV1, DGV1.X_Secili_Satir, "a_bno") & " belge numaralı fatura iptal edilemedi." & vbCrLf & ex.ToString(), "T", "Hata")
            Try
                IZBE.logout()
            Catch ex2 As Exception
            End Try

            Exit Sub
        End Try

        Try
            IZBE.logout()
        Catch ex2 As Exception
        End Try


        ' This update runs before IadeKes, so the e-invoice stays at 201, and out of the search,
        ' whatever IadeKes returns. a_tsetid is matched against the a_id of the selected master
        ' row.
        myQuery_ = "UPDATE " & KUL.tfrm & "efaturalar SET a_durum = 201"
        myQuery_ &= " WHERE (a_tsettur = " & 10 & ")" &
                    " AND (a_tsetid = " & NULN(DGV1, DGV1.X_Secili_Satir, "a_id") & ")"
        SQL_KOS(myQuery_, True)

        Dim FID As Long = NULN(DGV1, DGV1.X_Secili_Satir, "a_id")

        ' On success the form is disposed. On failure it stays open, and IadeKes shows its own
        ' message only when Fatura_Bul fails.
        If IadeKes(FID, True) Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Copies invoice type 10 with id XID into a new type 12 invoice in stkcmas and stkcdet,
    ''' approves it, and re-creates each payment that closed the original as a new voucher linked to
    ''' the new invoice. It returns False with no message if the header copy fails, and False if the
    ''' new invoice is not found (with a message only when Mesaj is True). Otherwise it returns
    ''' True, even when some payments were not re-created.
    ''' </summary>
    Function IadeKes(XID As Long, Mesaj As Boolean) As Boolean

        Dim myQuery_ = ""

        Dim YENI_TUR As Long = 0
        Dim YENI_ID As Long = 0

        Dim DUR_KOD_TUR As Long = 0
        Dim DUR_KOD_ID As Long = 0
        Dim DUR_EVRAK As String = ""
        Dim ESKI_TUR As Long = 10
        Dim TABLO_1 As String = ""
        Dim TABLO_2 As String = ""
        Dim CMAS As String = "", CDET As String = ""

        TABLO_1 = "stkcmas"
        TABLO_2 = "stkcdet"

        YENI_TUR = 12
        ' The new id comes from TSAY.MAX_FIS_SCFAT for type 12 and is used for both the header and
        ' the lines.
        YENI_ID = TSAY.MAX_FIS_SCFAT(YENI_TUR, 1)

        ' The code and document number point back to the source, e.g. XID 345 gives 10|345|
        ' followed by the year, month and day parts of TTAR.TARIH.
        DUR_EVRAK = ESKI_TUR & "|" & XID & "|" & TTAR.S_SENE(TTAR.TARIH) & TTAR.S_AY(TTAR.TARIH) & TTAR.S_GUN(TTAR.TARIH)

        CMAS = "stkcmas"
        CDET = "stkcdet"

        ' Both names are the same columns they are written to, so line prices are copied
        ' unchanged.
        Dim SFIYAT As String = "a_sbrmfiy"
        Dim CFIYAT As String = "a_brmfiy"

        ' This date string is used for the invoice, due, create and modify dates of the copy.
        Dim BUGUN As String = TR2UK(TTAR.TARIH)

        '////////////////////////////////////////-- faturaları kaydet --/////////////////////////////////

        myQuery_ = ""
        ' INSERT ... SELECT copies every listed header column from the source row. It overrides
        ' type, id, code, number and the four dates, and sets a_bloke to 9 and a_kesin to 0.
        myQuery_ = "INSERT INTO " & KUL.tper & CMAS
        myQuery_ &= " (a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_irsaliye, a_irsaliyetar, a_vadetarihi, a_cari_id, a_ambar_id, a_oplan_id, a_giskonto, a_isktop, a_kdvtop, a_otvtop, "
        myQuery_ &= " a_tuttop, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin, a_ciktur, a_fcari, a_fadres1, a_fadres2, a_fvno, a_fvda, a_ka, a_personel, "
        myQuery_ &= " a_fattur, a_katur, a_kayer, a_taksay, a_komtut, a_kdvtevora, a_kdvtevtut, a_kdvyuv, a_yer, a_yerid, a_yertur, a_dkatur, a_dkayer, a_dtaksay, a_harpuan, a_indirtop, "
        myQuery_ &= " a_masraftop, a_oivt, a_did, a_dkur, a_dtut, a_sube_id, a_kalisktop)"
        myQuery_ &= " Select " & YENI_TUR & " As a_tur, " & YENI_ID & " As a_id, N'" & DUR_EVRAK & "' As a_kod, N'" & DUR_EVRAK & "' As a_bno, a_ack, '" & BUGUN & "' as a_tarih, a_irsaliye, a_irsaliyetar, '" & BUGUN & "' as a_vadetarihi, a_cari_id, a_ambar_id, a_oplan_id, a_giskonto, a_isktop, a_kdvtop, a_otvtop, "
        myQuery_ &= " a_tuttop, a_cuser, '" & BUGUN & "' as  a_cdate, a_ctime, a_muser, '" & BUGUN & "' as a_mdate, a_mtime, 9 As a_bloke, 0 As a_kesin, a_ciktur, a_fcari, a_fadres1, a_fadres2, a_fvno, a_fvda, a_ka, a_personel, "
        myQuery_ &= " a_fattur, a_katur, a_kayer, a_taksay, a_komtut, a_kdvtevora, a_kdvtevtut, a_kdvyuv, a_yer, a_yerid, a_yertur, a_dkatur, a_dkayer, a_dtaksay, a_harpuan, a_indirtop, "
        myQuery_ &= " a_masraftop, a_oivt, a_did, a_dkur, a_dtut, a_sube_id, a_kalisktop"
        myQuery_ &= " FROM " & KUL.tper & TABLO_1 & " AS " & KUL.tper & TABLO_1 & "_1"
        myQuery_ &= " WHERE (a_tur = " & ESKI_TUR & ") AND (a_id = " & XID & ")"

        ' A failed header insert ends the method with False and no message.
        If SQL_KOS(myQuery_, False) Then

            myQuery_ = ""
            ' Lines keep their a_sira, and a_fattur/a_fatid are set to the new invoice's type and
            ' id.
            myQuery_ = "INSERT INTO " & KUL.tper & CDET
            myQuery_ &= " (a_tur, a_id, a_sira,a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isktut, a_otv, a_otvtut, a_tutar, a_ack, "
            myQuery_ &= " a_durum, a_perid, a_atar, a_bloke, a_kesin, a_did, a_dtut, a_dkur, a_indirim, a_masraf, a_isk3, a_isk4, a_isk5, a_masmer, a_masyer, a_fatfiyat, a_fateh,  "
            myQuery_ &= " a_fattur, a_fatid, a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy, a_oivy, a_oivt, a_sube_id, a_gsisko, a_gsiskt, a_refsira,a_reftur)"
            myQuery_ &= " SELECT  " & YENI_TUR & " As a_tur, " & YENI_ID & " AS a_id, a_sira,'" & BUGUN & "' as   a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik," & CFIYAT & " AS a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isktut, a_otv, a_otvtut, a_tutar, a_ack, "
            myQuery_ &= " a_durum, a_perid, a_atar, 9 As a_bloke, 0 As a_kesin, a_did, a_dtut, a_dkur, a_indirim, a_masraf, a_isk3, a_isk4, a_isk5, a_masmer, a_masyer, a_fatfiyat, a_fateh, "
            myQuery_ &= " " & YENI_TUR & " As a_fattur, " & YENI_ID & " As a_fatid, a_sbrm, a_sbrmcrp, a_sbrmmik," & SFIYAT & " AS  a_sbrmfiy, a_oivy, a_oivt, a_sube_id, a_gsisko, a_gsiskt, a_refsira,a_reftur"
            myQuery_ &= " FROM " & KUL.tper & TABLO_2 & " AS " & KUL.tper & TABLO_2 & "_1"
            myQuery_ &= " WHERE (a_tur = " & ESKI_TUR & ") AND (a_id = " & XID & ")"

            ' The result of the line insert is not checked, so processing goes on to Fatura_Bul
            ' either way.
            If SQL_KOS(myQuery_, False) Then
            End If

            Dim IadeFatura As New eyaz.X_Fatura

            ' Approval and payment re-creation happen only if Fatura_Bul succeeds for the new type
            ' and id.
            If IadeFatura.Fatura_Bul(YENI_TUR, YENI_ID) Then

                IadeFatura.Fatura_Onayla()

                Dim KAPAT_DT As System.Data.DataTable

                ' Finds the payments that closed the original invoice through faturakapat, joined
                ' to nakitgc on type and id. A missing bank id reads as 0.
                myQuery_ = "SELECT NakitGC.a_kasa_id, ISNULL(NakitGC.a_banka_id, 0) AS a_banka_id, NakitGC.a_ref_id, 
                        NakitGC.a_did, NakitGC.a_dtut, NakitGC.a_dkur, NakitGC.a_sube_id, NakitGC.a_tur,Kapat.a_tutar, Kapat.a_etur, Kapat.a_cekimtaksit, 
                         Kapat.a_cekimturu

                       FROM " & KUL.tper & "faturakapat AS Kapat INNER JOIN
                        " & KUL.tper & "nakitgc AS NakitGC ON Kapat.a_etur = NakitGC.a_tur AND Kapat.a_eid = NakitGC.a_id
                        WHERE Kapat.a_ftur=" & ESKI_TUR & "  AND  Kapat.a_fid = " & XID

                KAPAT_DT = SQL_TABLO(myQuery_, "T", False, False, False)

                IadeFatura.Paket_Stk_Kontrol(YENI_TUR, YENI_ID, 1)

                For K As Integer = 0 To KAPAT_DT.Rows.Count - 1

                    Dim ODEME_ID As Integer = 0


                    Dim ODEME_TUR As Integer

                    ' Payment type 29 is re-created as a cash voucher of type 30. Any other type
                    ' becomes a bank voucher of type 74 that carries the card draw type and
                    ' installment count.
                    If NULN(KAPAT_DT, K, "a_etur") = 29 Then

                        ODEME_TUR = 30

                        Dim KASA_DKN As New eyaz.XKasa_Dekontlari

                        KASA_DKN.V00_id = 0
                        KASA_DKN.V00_tur = ODEME_TUR ' efaturaların masterid kolonu türüne göre 30 olmalı
                        KASA_DKN.V00_TurAdi = "Kasa Tediye Fişi"
                        ' Both the account and the reference id come from the payment's a_ref_id.
                        ' The amount is the closed amount from faturakapat, in local currency at
                        ' rate 1.
                        KASA_DKN.V01_Cari_Id = NULN(KAPAT_DT, K, "a_ref_id")
                        KASA_DKN.V01_Kasa_Id = NULN(KAPAT_DT, K, "a_kasa_id")
                        KASA_DKN.V01_VKasa_Id = 0
                        KASA_DKN.V02_IslemNosu = ""
                        KASA_DKN.V03_BelgeNosu = ""
                        KASA_DKN.V04_RefId = NULN(KAPAT_DT, K, "a_ref_id")
                        KASA_DKN.V05_Tarihi = TTAR.TARIH
                        KASA_DKN.V05_VadeTarihi = TTAR.TARIH
                        KASA_DKN.V06_Aciklama = "Kasa Tediye Fatura İçin"
                        KASA_DKN.V07_Tutar = NULD(KAPAT_DT, K, "a_tutar")


                        KASA_DKN.V11_Dovid = 0
                        KASA_DKN.V12_Dovkur = 1
                        KASA_DKN.V13_Dovtut = NULD(KAPAT_DT, K, "a_tutar")
                        KASA_DKN.V08_IslemYeri = "KASA"
                        KASA_DKN.V09_YerTur = 0
                        KASA_DKN.V10_YerId = 0
                        KASA_DKN.V14_MasMer = 0
                        KASA_DKN.V14_MasYer = 0
                        KASA_DKN.V15_SubeId = NULN(KAPAT_DT, K, "a_sube_id")
                        ' Dekont_Ekle returns the new voucher id, and a 0 is treated below as not
                        ' created.
                        ODEME_ID = KASA_DKN.Dekont_Ekle(ODEME_TUR)

                    Else

                        Dim BNK_DKN As New eyaz.XBanka_Dekontlari

                        ODEME_TUR = 74

                        BNK_DKN.V01_Cari_Id = NULN(KAPAT_DT, K, "a_ref_id")
                        BNK_DKN.V01_Banka_Id = NULN(KAPAT_DT, K, "a_banka_id")
                        BNK_DKN.V02_IslemNosu = ""
                        BNK_DKN.V03_BelgeNosu = ""
                        BNK_DKN.V04_RefId = NULN(KAPAT_DT, K, "a_ref_id")
                        BNK_DKN.V05_Tarihi = TTAR.TARIH
                        BNK_DKN.V06_Aciklama = "Idae Faturası için ödeme"
                        BNK_DKN.V07_Tutar = NULD(KAPAT_DT, K, "a_tutar")
                        BNK_DKN.V08_IslemYeri = "BANKA"
                        BNK_DKN.V09_YerTur = 0
                        BNK_DKN.V10_YerId = 0
                        BNK_DKN.V11_Dovid = 0
                        BNK_DKN.V12_Dovkur = 1
                        BNK_DKN.V13_Dovtut = NULD(KAPAT_DT, K, "a_tutar")
                        BNK_DKN.V14_MasMer = 0
                        BNK_DKN.V14_MasYer = 0
                        BNK_DKN.V15_SubeId = NULN(KAPAT_DT, K, "a_sube_id")
                        ' The draw type is read as a number and passed on as text through CStr.
                        BNK_DKN.V16_Cekim_Turu = CStr(NULN(KAPAT_DT, K, "a_cekimturu"))
                        BNK_DKN.V17_Cekim_Taksit = NULN(KAPAT_DT, K, "a_cekimtaksit")

                        ODEME_ID = BNK_DKN.Dekont_Ekle(ODEME_TUR)

                    End If

                    ' Without a voucher id no link row is written, and the loop moves on to the
                    ' next payment.
                    If ODEME_ID <> 0 Then

                        myQuery_ = ""
                        myQuery_ = "Select MAX(a_sira) As EB"
                        myQuery_ &= " FROM " & KUL.tper & "faturakapat"
                        myQuery_ &= " WHERE(a_ftur = " & YENI_TUR & ") And (a_fid = " & YENI_ID & ")"
                        ' The next sequence number for the new invoice's link rows is the highest
                        ' so far plus one, e.g. existing 1 and 2 give 3.
                        Dim SRNO As Integer = NULN(SQL_TABLO(myQuery_, "T", False, False, False), 0, "EB") + 1

                        ' Links the new voucher to the return invoice with the same amount the
                        ' payment had on the original invoice.
                        myQuery_ = "INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                        myQuery_ &= " VALUES "
                        myQuery_ &= " ( "
                        myQuery_ &= " " & YENI_TUR & ", "
                        myQuery_ &= " " & YENI_ID & ", "
                        myQuery_ &= " " & SRNO & ", "
                        myQuery_ &= " N'Ödeme İşlemi', "
                        myQuery_ &= " " & NULN(KAPAT_DT, K, "a_ref_id") & ", "
                        myQuery_ &= " " & ODEME_TUR & ", "
                        myQuery_ &= " " & ODEME_ID & ", "
                        myQuery_ &= " '" & "', "
                        myQuery_ &= " " & 0 & ", "
                        myQuery_ &= " " & 0 & ", "
                        myQuery_ &= " '" & TTAR.TR2UK(TTAR.TARIH) & "' , "
                        myQuery_ &= " N'Fatura için Ödeme İşlemi', "
                        myQuery_ &= " " & NULD(KAPAT_DT, K, "a_tutar")

                        myQuery_ &= " ) "

                        SQL_KOS(myQuery_, False)

                    End If

                Next

                ' Reached once the loop ends, whatever the individual voucher or link results
                ' were.
                Return True

            Else
                If Mesaj Then MKUTU("Iade Faturası Kesilemedi", "T", "Uyarı")
                Return False

            End If


        Else
            Return False

        End If

    End Function

    ''' <summary>
    ''' Closes the form by disposing it, with no database change.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Dispose()
    End Sub
End Class
