Imports lannolix.eyazdll4

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the cari card whose a_id is IDD from the KUL.tfrm_M table, read over T_SQL, into the
    ''' KUL.tfrm table over L_SQL, one field at a time. Each fetched row is first written as an
    ''' INSERT. When SQL_KOS returns False for that INSERT, the same values are sent as an UPDATE of
    ''' the local row with that a_id. This way a card that is already held locally is rewritten with
    ''' the fetched values instead of being left as it was.
    ''' </summary>
    Private Sub CariKart_Ekle(ByVal IDD As Double)
        ' One string holds the SELECT, then each row's INSERT, then that row's UPDATE. It is
        ' cleared before each new statement is built, so no text carries over from the statement
        ' before.
        Dim SQL As String = ""
        Dim TBL As DataTable
        Dim I As Integer = 0
        Dim V1 As String = ""
        Dim V2 As String = ""
        Dim V3 As String = ""
        Dim AA As Integer = 0
        Dim BB As Integer = 0
        Dim CC As Integer = 0
        Dim DD As Integer = 1
        ' The columns are named one by one. Every name read back below through NULA, NULN or NULD
        ' must appear in this list. Each piece ends with vbNewLine, which SQL reads as whitespace;
        ' it only splits the statement text into lines.
        SQL = "SELECT a_id, a_kod, a_adi, a_aadi, a_ilgili, a_unvan1, a_unvan2, a_fadres1, a_fadres2, a_fadres3, a_ftel, a_ffax, a_fgsm, a_fsehir, a_femail, a_fweb, a_fpkod, " & vbNewLine
        SQL = SQL & "  a_fulke, a_sadres1, a_sadres2, a_sadres3, a_stel, a_sfax, a_sgsm, a_ssehir, a_semail, a_sweb, a_spkod, a_sulke, a_vn, a_vd, a_htur, a_hgrp, a_risklim, a_risk, " & vbNewLine
        SQL = SQL & "  a_iskmeb, a_iskoran, a_ack, a_barkod, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_abakiye, a_bbakiye, a_bakiye, a_bakiyetur, a_bloke, a_ack2, " & vbNewLine
        SQL = SQL & "  a_grup1, a_grup2, a_grup3, a_issicno, a_issicaltar, a_hpid, a_hpidsat, a_vguna, a_vguns, a_puan, a_fistel1, a_fistel2, a_fgsm2, a_perid, a_dborc, a_dalacak, " & vbNewLine
        ' The a_kef1_ and a_kef2_ groups have the same shape, eleven fields each. Every place that
        ' lists one group also lists the other in the same order.
        SQL = SQL & "  a_seviye, a_sevnot, a_dborcvadetar, a_dalacakvadetar, a_ayvadeor, a_akpas, a_kef1_tck, a_kef1_adi, a_kef1_tlf, a_kef1_gsm, a_kef1_adr1, a_kef1_adr2, " & vbNewLine
        SQL = SQL & "  a_kef1_adr3, a_kef1_baba, a_kef1_ana, a_kef1_dyer, a_kef1_dtar, a_kef2_tck, a_kef2_adi, a_kef2_tlf, a_kef2_gsm, a_kef2_adr1, a_kef2_adr2, a_kef2_adr3, " & vbNewLine
        SQL = SQL & "  a_kef2_baba, a_kef2_ana, a_kef2_dyer, a_kef2_dtar, a_aonk, a_aon, a_son, a_sonk, a_ogrup1, a_ogrup2, a_ogrup3, a_ogrup4" & vbNewLine
        ' The source table takes the KUL.tfrm_M prefix, while both writes below go to KUL.tfrm.
        ' The read and the writes use different tables and different connections.
        SQL = SQL & " FROM " & KUL.tfrm_M & "cari" & vbNewLine
        ' IDD is a Double joined straight into the text. For example, an IDD of 125 gives "WHERE
        ' a_id = 125", so at most the rows with that id are fetched.
        SQL = SQL & " WHERE  a_id = " & IDD
        ' The fetched table is what the INSERT and UPDATE below copy from; nothing is read from
        ' the local table first.
        TBL = SQL_TABLO(T_SQL, SQL, "T", False, False, False)
        ' There is one pass per fetched row. When no card has that id, the loop body never runs
        ' and nothing is written locally.
        For I = 0 To TBL.Rows.Count - 1
            SQL = ""
            ' The INSERT names its columns explicitly, so local columns outside this list are left
            ' to whatever the local table supplies for them.
            SQL = "INSERT INTO " & KUL.tfrm & "cari ( " & vbNewLine
            ' This column list and the Values list below are matched by position. A column added
            ' to, removed from or moved in one list must change the other the same way, or every
            ' later value lands in the wrong column.
            SQL = SQL & " a_id, a_kod, a_adi, a_aadi, a_ilgili, a_unvan1, a_unvan2, a_fadres1, a_fadres2, a_fadres3, a_ftel, a_ffax, a_fgsm, a_fsehir, a_femail, a_fweb, a_fpkod, " & vbNewLine
            SQL = SQL & " a_fulke, a_sadres1, a_sadres2, a_sadres3, a_stel, a_sfax, a_sgsm, a_ssehir, a_semail, a_sweb, a_spkod, a_sulke, a_vn, a_vd, a_htur, a_hgrp, a_risklim, a_risk, " & vbNewLine
            SQL = SQL & " a_iskmeb, a_iskoran, a_ack, a_barkod, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_abakiye, a_bbakiye, a_bakiye, a_bakiyetur, a_bloke, a_ack2, " & vbNewLine
            SQL = SQL & " a_grup1, a_grup2, a_grup3, a_issicno, a_issicaltar, a_hpid, a_hpidsat, a_vguna, a_vguns, a_puan, a_fistel1, a_fistel2, a_fgsm2, a_perid, a_dborc, a_dalacak, " & vbNewLine
            SQL = SQL & " a_seviye, a_sevnot, a_dborcvadetar, a_dalacakvadetar, a_ayvadeor, a_akpas, a_kef1_tck, a_kef1_adi, a_kef1_tlf, a_kef1_gsm, a_kef1_adr1, a_kef1_adr2, " & vbNewLine
            SQL = SQL & " a_kef1_adr3, a_kef1_baba, a_kef1_ana, a_kef1_dyer, a_kef1_dtar, a_kef2_tck, a_kef2_adi, a_kef2_tlf, a_kef2_gsm, a_kef2_adr1, a_kef2_adr2, a_kef2_adr3, " & vbNewLine
            SQL = SQL & " a_kef2_baba, a_kef2_ana, a_kef2_dyer, a_kef2_dtar, a_aonk, a_aon, a_son, a_sonk, a_ogrup1, a_ogrup2, a_ogrup3, a_ogrup4" & vbNewLine
            SQL = SQL & " )" & vbNewLine
            ' Each value line below reads the field named in the matching position of the column
            ' list above.
            SQL = SQL & " Values ( " & vbNewLine
            ' a_id is copied, not generated, so the local card keeps the source id. The UPDATE
            ' fallback matches on it, and Rapor_Liste's join MAS.a_cari_id = Cari.a_id finds the
            ' card locally by it.
            SQL = SQL & " " & NULN(TBL, I, "a_id") & ", " & vbNewLine
            ' Text fields are written as N'...' literals, SQL Server's Unicode string form, so
            ' letters outside ASCII, such as Turkish ones, in names and addresses are kept.
            SQL = SQL & " N'" & NULA(TBL, I, "a_kod") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_adi") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_aadi") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ilgili") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_unvan1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_unvan2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fadres1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fadres2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fadres3") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ftel") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ffax") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fgsm") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fsehir") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_femail") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fweb") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fpkod") & "', " & vbNewLine
            ' a_fulke goes through NULN and is written without quotes, as a number rather than
            ' text. a_sulke below is handled the same way.
            SQL = SQL & "  " & NULN(TBL, I, "a_fulke") & ", " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_sadres1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_sadres2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_sadres3") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_stel") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_sfax") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_sgsm") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ssehir") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_semail") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_sweb") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_spkod") & "', " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_sulke") & ", " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_vn") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_vd") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_htur") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_hgrp") & "', " & vbNewLine
            ' Risk and discount values go through NULD and are written bare, so the text form of
            ' each Double becomes the SQL literal itself.
            SQL = SQL & "  " & NULD(TBL, I, "a_risklim") & " , " & vbNewLine
            SQL = SQL & "  " & NULD(TBL, I, "a_risk") & " , " & vbNewLine
            SQL = SQL & "  " & NULD(TBL, I, "a_iskmeb") & " , " & vbNewLine
            SQL = SQL & "  " & NULD(TBL, I, "a_iskoran") & " , " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ack") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_barkod") & "', " & vbNewLine
            ' The creating and modifying user ids and their date and time stamps are copied from
            ' the source. The local card therefore shows who changed it at the source and when,
            ' not the time of this copy.
            SQL = SQL & "  " & NULN(TBL, I, "a_cuser") & ", " & vbNewLine
            ' Date and time fields pass through TTAR.TR2UK and are quoted with plain quotes,
            ' without N. a_ctime and a_mtime go through the same conversion as the date fields.
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_cdate")) & "', " & vbNewLine
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_ctime")) & "', " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_muser") & ", " & vbNewLine
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_mdate")) & "', " & vbNewLine
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_mtime")) & "', " & vbNewLine
            ' The three balance fields are copied as stored at the source; nothing here recomputes
            ' them from local movements.
            SQL = SQL & "  " & NULD(TBL, I, "a_abakiye") & " , " & vbNewLine
            SQL = SQL & "  " & NULD(TBL, I, "a_bbakiye") & " , " & vbNewLine
            SQL = SQL & "  " & NULD(TBL, I, "a_bakiye") & " , " & vbNewLine
            ' a_bakiyetur is the only text field in this statement quoted without the N prefix.
            SQL = SQL & " '" & NULA(TBL, I, "a_bakiyetur") & "', " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_bloke") & ", " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ack2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_grup1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_grup2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_grup3") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_issicno") & "', " & vbNewLine
            ' a_issicaltar and the two a_kef date fields below take the same TR2UK conversion as
            ' the stamp dates.
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_issicaltar")) & "', " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_hpid") & ", " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_hpidsat") & ", " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_vguna") & ", " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_vguns") & ", " & vbNewLine
            ' a_puan goes through NULD, while the id-like fields around it go through NULN.
            SQL = SQL & "  " & NULD(TBL, I, "a_puan") & ", " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fistel1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fistel2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_fgsm2") & "', " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_perid") & ", " & vbNewLine
            SQL = SQL & "  " & NULD(TBL, I, "a_dborc") & ", " & vbNewLine
            SQL = SQL & "  " & NULD(TBL, I, "a_dalacak") & ", " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_seviye") & ", " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_sevnot") & "', " & vbNewLine
            ' The two due-date fields are converted with TR2UK as well, so every date column in
            ' the INSERT gets the same treatment.
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_dborcvadetar")) & "', " & vbNewLine
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_dalacakvadetar")) & "', " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_ayvadeor") & ", " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_akpas") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_tck") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_adi") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_tlf") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_gsm") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_adr1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_adr2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_adr3") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_baba") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_ana") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef1_dyer") & "', " & vbNewLine
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_kef1_dtar")) & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_tck") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_adi") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_tlf") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_gsm") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_adr1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_adr2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_adr3") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_baba") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_ana") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_kef2_dyer") & "', " & vbNewLine
            SQL = SQL & " '" & TTAR.TR2UK(NULA(TBL, I, "a_kef2_dtar")) & "', " & vbNewLine
            ' a_aonk, a_aon, a_son and a_sonk are numeric and written bare through NULN.
            SQL = SQL & "  " & NULN(TBL, I, "a_aonk") & " , " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_aon") & " , " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_son") & " , " & vbNewLine
            SQL = SQL & "  " & NULN(TBL, I, "a_sonk") & " , " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ogrup1") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ogrup2") & "', " & vbNewLine
            SQL = SQL & " N'" & NULA(TBL, I, "a_ogrup3") & "', " & vbNewLine
            ' The last value has no trailing comma. A field added after it needs a comma put here
            ' and its column added at the end of the list above.
            SQL = SQL & " N'" & NULA(TBL, I, "a_ogrup4") & "' " & vbNewLine
            SQL = SQL & " )" & vbNewLine
            ' SQL_KOS is called with False here, as Stok_Ekle calls it. Only its return value
            ' picks the path: True ends this row's work, False sends the UPDATE.
            If SQL_KOS(L_SQL, SQL, False) = False Then
                SQL = ""
                ' The UPDATE covers every column from the INSERT except a_id, which only appears
                ' in the WHERE.
                SQL = "UPDATE " & KUL.tfrm & "cari SET " & vbNewLine
                ' Here each value is tied to its column by name, so the order of these lines does
                ' not matter. A column added to the INSERT still needs a line here, or rows that
                ' take this path keep their old local value for it.
                SQL = SQL & " a_kod     = N'" & NULA(TBL, I, "a_kod") & "', " & vbNewLine
                SQL = SQL & " a_adi     = N'" & NULA(TBL, I, "a_adi") & "', " & vbNewLine
                SQL = SQL & " a_aadi    = N'" & NULA(TBL, I, "a_aadi") & "', " & vbNewLine
                SQL = SQL & " a_ilgili  = N'" & NULA(TBL, I, "a_ilgili") & "', " & vbNewLine
                SQL = SQL & " a_unvan1  = N'" & NULA(TBL, I, "a_unvan1") & "', " & vbNewLine
                SQL = SQL & " a_unvan2  = N'" & NULA(TBL, I, "a_unvan2") & "', " & vbNewLine
                SQL = SQL & " a_fadres1 = N'" & NULA(TBL, I, "a_fadres1") & "', " & vbNewLine
                SQL = SQL & " a_fadres2 = N'" & NULA(TBL, I, "a_fadres2") & "', " & vbNewLine
                SQL = SQL & " a_fadres3 = N'" & NULA(TBL, I, "a_fadres3") & "', " & vbNewLine
                SQL = SQL & " a_ftel    = N'" & NULA(TBL, I, "a_ftel") & "', " & vbNewLine
                SQL = SQL & " a_ffax    = N'" & NULA(TBL, I, "a_ffax") & "', " & vbNewLine
                SQL = SQL & " a_fgsm    = N'" & NULA(TBL, I, "a_fgsm") & "', " & vbNewLine
                SQL = SQL & " a_fsehir  = N'" & NULA(TBL, I, "a_fsehir") & "', " & vbNewLine
                SQL = SQL & " a_femail  = N'" & NULA(TBL, I, "a_femail") & "', " & vbNewLine
                SQL = SQL & " a_fweb    = N'" & NULA(TBL, I, "a_fweb") & "', " & vbNewLine
                SQL = SQL & " a_fpkod   = N'" & NULA(TBL, I, "a_fpkod") & "', " & vbNewLine
                ' The numeric and text fields keep the same quoting as in the INSERT: N'...' for
                ' text, bare values for NULN and NULD.
                SQL = SQL & " a_fulke   = " & NULN(TBL, I, "a_fulke") & ", " & vbNewLine
                SQL = SQL & " a_sadres1 = N'" & NULA(TBL, I, "a_sadres1") & "', " & vbNewLine
                SQL = SQL & " a_sadres2 = N'" & NULA(TBL, I, "a_sadres2") & "', " & vbNewLine
                SQL = SQL & " a_sadres3 = N'" & NULA(TBL, I, "a_sadres3") & "', " & vbNewLine
                SQL = SQL & " a_stel    = N'" & NULA(TBL, I, "a_stel") & "', " & vbNewLine
                SQL = SQL & " a_sfax    = N'" & NULA(TBL, I, "a_sfax") & "', " & vbNewLine
                SQL = SQL & " a_sgsm    = N'" & NULA(TBL, I, "a_sgsm") & "', " & vbNewLine
                SQL = SQL & " a_ssehir  = N'" & NULA(TBL, I, "a_ssehir") & "', " & vbNewLine
                SQL = SQL & " a_semail  = N'" & NULA(TBL, I, "a_semail") & "', " & vbNewLine
                SQL = SQL & " a_sweb    = N'" & NULA(TBL, I, "a_sweb") & "', " & vbNewLine
                SQL = SQL & " a_spkod   = N'" & NULA(TBL, I, "a_spkod") & "', " & vbNewLine
                SQL = SQL & " a_sulke   =  " & NULN(TBL, I, "a_sulke") & ", " & vbNewLine
                SQL = SQL & " a_vn      = N'" & NULA(TBL, I, "a_vn") & "', " & vbNewLine
                SQL = SQL & " a_vd      = N'" & NULA(TBL, I, "a_vd") & "', " & vbNewLine
                SQL = SQL & " a_htur    = N'" & NULA(TBL, I, "a_htur") & "', " & vbNewLine
                SQL = SQL & " a_hgrp    = N'" & NULA(TBL, I, "a_hgrp") & "', " & vbNewLine
                SQL = SQL & " a_risklim =  " & NULD(TBL, I, "a_risklim") & " , " & vbNewLine
                SQL = SQL & " a_risk    =  " & NULD(TBL, I, "a_risk") & " , " & vbNewLine
                SQL = SQL & " a_iskmeb  = " & NULD(TBL, I, "a_iskmeb") & " , " & vbNewLine
                SQL = SQL & " a_iskoran = " & NULD(TBL, I, "a_iskoran") & " , " & vbNewLine
                SQL = SQL & " a_ack     = N'" & NULA(TBL, I, "a_ack") & "', " & vbNewLine
                SQL = SQL & " a_barkod  = N'" & NULA(TBL, I, "a_barkod") & "', " & vbNewLine
                SQL = SQL & " a_cuser   =  " & NULN(TBL, I, "a_cuser") & ", " & vbNewLine
                ' The stamps are converted with TR2UK exactly as in the INSERT, so both paths
                ' store the same form for the same source row.
                SQL = SQL & " a_cdate   = '" & TTAR.TR2UK(NULA(TBL, I, "a_cdate")) & "', " & vbNewLine
                SQL = SQL & " a_ctime   = '" & TTAR.TR2UK(NULA(TBL, I, "a_ctime")) & "', " & vbNewLine
                SQL = SQL & " a_muser   = " & NULN(TBL, I, "a_muser") & ", " & vbNewLine
                SQL = SQL & " a_mdate   = '" & TTAR.TR2UK(NULA(TBL, I, "a_mdate")) & "', " & vbNewLine
                SQL = SQL & " a_mtime   = '" & TTAR.TR2UK(NULA(TBL, I, "a_mtime")) & "', " & vbNewLine
                SQL = SQL & " a_abakiye = " & NULD(TBL, I, "a_abakiye") & " , " & vbNewLine
                SQL = SQL & " a_bbakiye = " & NULD(TBL, I, "a_bbakiye") & " , " & vbNewLine
                SQL = SQL & " a_bakiye  = " & NULD(TBL, I, "a_bakiye") & " , " & vbNewLine
                ' a_bakiyetur again uses plain quotes, as in the INSERT, so both paths write it
                ' the same way.
                SQL = SQL & " a_bakiyetur = '" & NULA(TBL, I, "a_bakiyetur") & "', " & vbNewLine
                SQL = SQL & " a_bloke   = " & NULN(TBL, I, "a_bloke") & ", " & vbNewLine
                SQL = SQL & " a_ack2    = N'" & NULA(TBL, I, "a_ack2") & "', " & vbNewLine
                SQL = SQL & " a_grup1   = N'" & NULA(TBL, I, "a_grup1") & "', " & vbNewLine
                SQL = SQL & " a_grup2   = N'" & NULA(TBL, I, "a_grup2") & "', " & vbNewLine
                SQL = SQL & " a_grup3   = N'" & NULA(TBL, I, "a_grup3") & "', " & vbNewLine
                SQL = SQL & " a_issicno = N'" & NULA(TBL, I, "a_issicno") & "', " & vbNewLine
                SQL = SQL & " a_issicaltar = '" & TTAR.TR2UK(NULA(TBL, I, "a_issicaltar")) & "', " & vbNewLine
                SQL = SQL & " a_hpid    = " & NULN(TBL, I, "a_hpid") & ", " & vbNewLine
                SQL = SQL & " a_hpidsat = " & NULN(TBL, I, "a_hpidsat") & ", " & vbNewLine
                SQL = SQL & " a_vguna   = " & NULN(TBL, I, "a_vguna") & ", " & vbNewLine
                SQL = SQL & " a_vguns   = " & NULN(TBL, I, "a_vguns") & ", " & vbNewLine
                SQL = SQL & " a_puan    = " & NULD(TBL, I, "a_puan") & ", " & vbNewLine
                SQL = SQL & " a_fistel1 = N'" & NULA(TBL, I, "a_fistel1") & "', " & vbNewLine
                SQL = SQL & " a_fistel2 = N'" & NULA(TBL, I, "a_fistel2") & "', " & vbNewLine
                SQL = SQL & " a_fgsm2   = N'" & NULA(TBL, I, "a_fgsm2") & "', " & vbNewLine
                SQL = SQL & " a_perid   = " & NULN(TBL, I, "a_perid") & ", " & vbNewLine
                SQL = SQL & " a_dborc   = " & NULD(TBL, I, "a_dborc") & ", " & vbNewLine
                SQL = SQL & " a_dalacak = " & NULD(TBL, I, "a_dalacak") & ", " & vbNewLine
                SQL = SQL & " a_seviye  = " & NULN(TBL, I, "a_seviye") & ", " & vbNewLine
                SQL = SQL & " a_sevnot  = N'" & NULA(TBL, I, "a_sevnot") & "', " & vbNewLine
                SQL = SQL & " a_dborcvadetar = '" & TTAR.TR2UK(NULA(TBL, I, "a_dborcvadetar")) & "', " & vbNewLine
                SQL = SQL & " a_dalacakvadetar = '" & TTAR.TR2UK(NULA(TBL, I, "a_dalacakvadetar")) & "', " & vbNewLine
                SQL = SQL & " a_ayvadeor  = " & NULN(TBL, I, "a_ayvadeor") & ", " & vbNewLine
                SQL = SQL & " a_akpas     = N'" & NULA(TBL, I, "a_akpas") & "', " & vbNewLine
                SQL = SQL & " a_kef1_tck  = N'" & NULA(TBL, I, "a_kef1_tck") & "', " & vbNewLine
                SQL = SQL & " a_kef1_adi  = N'" & NULA(TBL, I, "a_kef1_adi") & "', " & vbNewLine
                SQL = SQL & " a_kef1_tlf  = N'" & NULA(TBL, I, "a_kef1_tlf") & "', " & vbNewLine
                SQL = SQL & " a_kef1_gsm  = N'" & NULA(TBL, I, "a_kef1_gsm") & "', " & vbNewLine
                SQL = SQL & " a_kef1_adr1 = N'" & NULA(TBL, I, "a_kef1_adr1") & "', " & vbNewLine
                SQL = SQL & " a_kef1_adr2 = N'" & NULA(TBL, I, "a_kef1_adr2") & "', " & vbNewLine
                SQL = SQL & " a_kef1_adr3 = N'" & NULA(TBL, I, "a_kef1_adr3") & "', " & vbNewLine
                SQL = SQL & " a_kef1_baba = N'" & NULA(TBL, I, "a_kef1_baba") & "', " & vbNewLine
                SQL = SQL & " a_kef1_ana  = N'" & NULA(TBL, I, "a_kef1_ana") & "', " & vbNewLine
                SQL = SQL & " a_kef1_dyer = N'" & NULA(TBL, I, "a_kef1_dyer") & "', " & vbNewLine
                ' The a_kef1_ block mirrors the a_kef2_ block below field for field, as in the
                ' INSERT.
                SQL = SQL & " a_kef1_dtar = '" & TTAR.TR2UK(NULA(TBL, I, "a_kef1_dtar")) & "', " & vbNewLine
                SQL = SQL & " a_kef2_tck  = N'" & NULA(TBL, I, "a_kef2_tck") & "', " & vbNewLine
                SQL = SQL & " a_kef2_adi  = N'" & NULA(TBL, I, "a_kef2_adi") & "', " & vbNewLine
                SQL = SQL & " a_kef2_tlf  = N'" & NULA(TBL, I, "a_kef2_tlf") & "', " & vbNewLine
                SQL = SQL & " a_kef2_gsm  = N'" & NULA(TBL, I, "a_kef2_gsm") & "', " & vbNewLine
                SQL = SQL & " a_kef2_adr1 = N'" & NULA(TBL, I, "a_kef2_adr1") & "', " & vbNewLine
                SQL = SQL & " a_kef2_adr2 = N'" & NULA(TBL, I, "a_kef2_adr2") & "', " & vbNewLine
                SQL = SQL & " a_kef2_adr3 = N'" & NULA(TBL, I, "a_kef2_adr3") & "', " & vbNewLine
                SQL = SQL & " a_kef2_baba = N'" & NULA(TBL, I, "a_kef2_baba") & "', " & vbNewLine
                SQL = SQL & " a_kef2_ana  = N'" & NULA(TBL, I, "a_kef2_ana") & "', " & vbNewLine
                SQL = SQL & " a_kef2_dyer = N'" & NULA(TBL, I, "a_kef2_dyer") & "', " & vbNewLine
                SQL = SQL & " a_kef2_dtar = '" & TTAR.TR2UK(NULA(TBL, I, "a_kef2_dtar")) & "', " & vbNewLine
                SQL = SQL & " a_aonk      = " & NULN(TBL, I, "a_aonk") & " , " & vbNewLine
                SQL = SQL & " a_aon       = " & NULN(TBL, I, "a_aon") & " , " & vbNewLine
                SQL = SQL & " a_son       = " & NULN(TBL, I, "a_son") & " , " & vbNewLine
                SQL = SQL & " a_sonk      = " & NULN(TBL, I, "a_sonk") & " , " & vbNewLine
                SQL = SQL & " a_ogrup1    = N'" & NULA(TBL, I, "a_ogrup1") & "', " & vbNewLine
                SQL = SQL & " a_ogrup2    = N'" & NULA(TBL, I, "a_ogrup2") & "', " & vbNewLine
                SQL = SQL & " a_ogrup3    = N'" & NULA(TBL, I, "a_ogrup3") & "', " & vbNewLine
                ' No comma follows the last assignment, because the WHERE clause comes next.
                SQL = SQL & " a_ogrup4    = N'" & NULA(TBL, I, "a_ogrup4") & "' " & vbNewLine
                ' The id comes from the fetched row, which equals IDD for every row this SELECT
                ' returns. For example, an IDD of 125 gives "WHERE a_id = 125".
                SQL = SQL & " WHERE a_id = " & NULN(TBL, I, "a_id") & vbNewLine
                ' The result of the UPDATE is not checked. If it also returns False, the loop
                ' moves on to the next row and the method returns without reporting anything.
                SQL_KOS(L_SQL, SQL, False)
            End If
        Next
    End Sub
End Class
