-- The tables and columns the program reads and writes, in the plain SQL that both SQL Server and MariaDB
-- (sql_mode MSSQL) take. Ids are given by the code (MAX(a_id) + 1), so no column numbers itself.
-- Dates are DATETIME, times of day NVARCHAR(8) 'HH:mm:ss'. Table names are as the code writes them.

-- Global tables (no prefix).
-- Daily exchange rates; doviz_kuru reads a_spsatis.
CREATE TABLE tbl_dovkur (
    a_tarih DATETIME NOT NULL, a_did INT NOT NULL, a_mbalis DECIMAL(18,6), a_mbsatis DECIMAL(18,6),
    a_spalis DECIMAL(18,6), a_spsatis DECIMAL(18,6), a_x1alis DECIMAL(18,6), a_x1satis DECIMAL(18,6),
    a_x2alis DECIMAL(18,6), a_x2satis DECIMAL(18,6), PRIMARY KEY (a_tarih, a_did)
);

-- Saved date filters per user and form (TARIH_FILTE_OKU).
CREATE TABLE tbl_TarFil (
    a_id INT NOT NULL, a_projeadi NVARCHAR(50), a_formadi NVARCHAR(100), a_user INT, a_deger1 NVARCHAR(50),
    a_fonks1 NVARCHAR(20), a_sabit1 INT, a_deger2 NVARCHAR(50), a_fonks2 NVARCHAR(20), a_sabit2 INT,
    PRIMARY KEY (a_id)
);

-- Users; a_perid points at the firm's personel.
CREATE TABLE tbl_user (
    a_id INT NOT NULL, a_kod NVARCHAR(20), a_adi NVARCHAR(100), a_sifre NVARCHAR(100), a_perid INT,
    PRIMARY KEY (a_id)
);

-- Companies: the seller on the e-invoice.
CREATE TABLE tbl_firma (
    a_id INT NOT NULL, a_fvn NVARCHAR(11), a_adi NVARCHAR(200), a_fadres1 NVARCHAR(200), a_fadres2 NVARCHAR(200),
    a_fadres3 NVARCHAR(50), a_filce NVARCHAR(50), a_fsehir NVARCHAR(50), a_fulke INT, a_fvd NVARCHAR(100),
    a_ftel NVARCHAR(30), a_ffax NVARCHAR(30), a_eposta NVARCHAR(100), a_epostag NVARCHAR(100),
    a_fpostakod NVARCHAR(10), PRIMARY KEY (a_id)
);

-- E-invoice settings per company: integrator, its user, XML folders, number series and counters.
CREATE TABLE tbl_efirma (
    a_id INT NOT NULL, a_fatseri NVARCHAR(3), a_fatno NVARCHAR(20), a_arsivseri NVARCHAR(3), a_arsivno NVARCHAR(20),
    a_entegrefirma INT, a_entegrekul NVARCHAR(100), a_entegresifre NVARCHAR(100), a_afatyol NVARCHAR(260),
    a_sfatyol NVARCHAR(260), a_dfatyol NVARCHAR(260), a_mersisno NVARCHAR(20), a_fstoktur INT, PRIMARY KEY (a_id)
);

-- Countries (217 = Türkiye), cities, currencies (0 = TL).
CREATE TABLE tbl_ULKE (
    a_id INT NOT NULL, a_adi NVARCHAR(100), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_sehir (
    a_adi NVARCHAR(50), a_ulke INT
);
CREATE TABLE tbl_doviz (
    a_id INT NOT NULL, a_kod NVARCHAR(10), a_adi NVARCHAR(50), a_simge NVARCHAR(10), PRIMARY KEY (a_id)
);

-- E-invoice code tables: special VAT base, export package/delivery/transport/payment, origin.
CREATE TABLE tbl_ozelmatrah (
    a_id INT NOT NULL, a_ekod NVARCHAR(10), a_adi NVARCHAR(100), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_ihracatPaket (
    a_id INT NOT NULL, a_kod NVARCHAR(20), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_ihracatTeslim (
    a_id INT NOT NULL, a_kod NVARCHAR(20), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_ihracatGonderim (
    a_id INT NOT NULL, a_kod NVARCHAR(20), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_ihracatOdeme (
    a_id INT NOT NULL, a_kod NVARCHAR(20), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_Stok_Mensei (
    a_id INT NOT NULL, a_kod NVARCHAR(10), a_adi NVARCHAR(100), PRIMARY KEY (a_id)
);

-- The point of sale's permissions per user.
CREATE TABLE jet_yetki_user (
    a_userid INT NOT NULL, a_hsat INT, a_aktar INT, a_rapor INT, a_tanim INT, a_indir INT, a_topdeg INT,
    a_acfat INT, a_bankasec INT, PRIMARY KEY (a_userid)
);

-- Firm tables (prefix KUL.tfrm, here tbl_001_).
-- Stock cards.
CREATE TABLE tbl_001_stok (
    a_id INT NOT NULL, a_kod NVARCHAR(50), a_adi NVARCHAR(200), a_aadi NVARCHAR(200), a_birim NVARCHAR(20),
    a_tur INT, a_ekod NVARCHAR(50), a_eadi NVARCHAR(200), a_okod NVARCHAR(50), a_barkod NVARCHAR(50),
    a_1birim NVARCHAR(20), a_1brmcar DECIMAL(18,4), a_2birim NVARCHAR(20), a_2brmcar DECIMAL(18,4),
    a_alkdvor DECIMAL(9,4), a_sakdvor DECIMAL(9,4), a_aisk DECIMAL(9,4), a_sisk DECIMAL(9,4), a_acik NVARCHAR(255),
    a_giren DECIMAL(18,4), a_cikan DECIMAL(18,4), a_kalan DECIMAL(18,4), a_afiyat DECIMAL(18,4),
    a_sfiyat DECIMAL(18,4), a_flkul INT, a_afliste INT, a_sfliste INT, a_cuser INT, a_cdate DATETIME,
    a_ctime NVARCHAR(8), a_muser INT, a_mdate DATETIME, a_mtime NVARCHAR(8), a_bloke INT, a_grup1 NVARCHAR(50),
    a_grup2 NVARCHAR(50), a_grup3 NVARCHAR(50), a_aon INT, a_son INT, a_afkurid INT, a_sfkurid INT,
    a_fcarp DECIMAL(9,4), a_yazar NVARCHAR(100), a_yayinevi NVARCHAR(100), a_malim NVARCHAR(50),
    a_muretim_giris NVARCHAR(50), a_malim_iade NVARCHAR(50), a_mdiger_giris NVARCHAR(50),
    a_malim_indirim NVARCHAR(50), a_msatis NVARCHAR(50), a_msarf NVARCHAR(50), a_mfire NVARCHAR(50),
    a_msatis_iade NVARCHAR(50), a_msatis_indirim NVARCHAR(50), a_mdiger_cikis NVARCHAR(50), a_otvid INT,
    a_kresim NVARCHAR(260), a_bresim NVARCHAR(260), a_ofiyat1 DECIMAL(18,4), a_ofiyat2 DECIMAL(18,4),
    a_ofiyat3 DECIMAL(18,4), a_ofiyat4 DECIMAL(18,4), a_ofiyat5 DECIMAL(18,4), a_ofiyat6 DECIMAL(18,4),
    a_ofkurid1 INT, a_ofkurid2 INT, a_ofkurid3 INT, a_ofkurid4 INT, a_ofkurid5 INT, a_ofkurid6 INT,
    a_puan DECIMAL(18,4), a_tplu INT, a_ykasa INT, a_bartip INT, a_marka NVARCHAR(50), a_model NVARCHAR(50),
    a_raf NVARCHAR(50), a_grup4 NVARCHAR(50), a_grup5 NVARCHAR(50), a_grup6 NVARCHAR(50), a_intpfiyat DECIMAL(18,4),
    a_intvfiyat DECIMAL(18,4), a_akpas NVARCHAR(1), a_pesfkurid INT, a_vadfkurid INT, a_mailkgilkc DECIMAL(18,4),
    a_mailkgilkctar DATETIME, a_masongilkc DECIMAL(18,4), a_masongilkctar DATETIME, a_mayuragort DECIMAL(18,4),
    a_mayuragorttar DATETIME, a_1brmbar NVARCHAR(50), a_1brmfiy DECIMAL(18,4), a_1brmkurid INT,
    a_2brmbar NVARCHAR(50), a_2brmfiy DECIMAL(18,4), a_2brmkurid INT, a_oivy DECIMAL(9,4), a_mauretim DECIMAL(18,4),
    a_mauretimtar DATETIME, a_xen DECIMAL(18,4), a_xboy DECIMAL(18,4), a_xyuk DECIMAL(18,4), a_xagir DECIMAL(18,4),
    a_xrenk NVARCHAR(50), a_xursur NVARCHAR(50), a_resim NVARCHAR(260), a_cpa NVARCHAR(20), a_gtip NVARCHAR(20),
    a_mensei INT, PRIMARY KEY (a_id)
);

-- Customer and supplier accounts.
CREATE TABLE tbl_001_cari (
    a_id INT NOT NULL, a_kod NVARCHAR(50), a_adi NVARCHAR(200), a_aadi NVARCHAR(200), a_ilgili NVARCHAR(100),
    a_unvan1 NVARCHAR(200), a_unvan2 NVARCHAR(200), a_fadres1 NVARCHAR(200), a_fadres2 NVARCHAR(200),
    a_fadres3 NVARCHAR(200), a_ftel NVARCHAR(30), a_ffax NVARCHAR(30), a_fgsm NVARCHAR(30), a_fsehir NVARCHAR(50),
    a_femail NVARCHAR(100), a_fweb NVARCHAR(100), a_fpkod NVARCHAR(10), a_fulke INT, a_sadres1 NVARCHAR(200),
    a_sadres2 NVARCHAR(200), a_sadres3 NVARCHAR(200), a_stel NVARCHAR(30), a_sfax NVARCHAR(30), a_sgsm NVARCHAR(30),
    a_ssehir NVARCHAR(50), a_semail NVARCHAR(100), a_sweb NVARCHAR(100), a_spkod NVARCHAR(10), a_sulke INT,
    a_vn NVARCHAR(11), a_vd NVARCHAR(100), a_htur NVARCHAR(20), a_hgrp NVARCHAR(50), a_risklim DECIMAL(18,4),
    a_risk DECIMAL(18,4), a_iskmeb DECIMAL(18,4), a_iskoran DECIMAL(9,4), a_ack NVARCHAR(255),
    a_barkod NVARCHAR(50), a_cuser INT, a_cdate DATETIME, a_ctime NVARCHAR(8), a_muser INT, a_mdate DATETIME,
    a_mtime NVARCHAR(8), a_abakiye DECIMAL(18,4), a_bbakiye DECIMAL(18,4), a_bakiye DECIMAL(18,4),
    a_bakiyetur NVARCHAR(1), a_bloke INT, a_ack2 NVARCHAR(255), a_grup1 NVARCHAR(50), a_grup2 NVARCHAR(50),
    a_grup3 NVARCHAR(50), a_issicno NVARCHAR(50), a_issicaltar DATETIME, a_hpid INT, a_hpidsat INT, a_vguna INT,
    a_vguns INT, a_puan DECIMAL(18,4), a_fistel1 NVARCHAR(30), a_fistel2 NVARCHAR(30), a_fgsm2 NVARCHAR(30),
    a_perid INT, a_dborc DECIMAL(18,4), a_dalacak DECIMAL(18,4), a_seviye INT, a_sevnot NVARCHAR(50),
    a_dborcvadetar DATETIME, a_dalacakvadetar DATETIME, a_ayvadeor INT, a_akpas NVARCHAR(1),
    a_kef1_tck NVARCHAR(11), a_kef1_adi NVARCHAR(100), a_kef1_tlf NVARCHAR(30), a_kef1_gsm NVARCHAR(30),
    a_kef1_adr1 NVARCHAR(200), a_kef1_adr2 NVARCHAR(200), a_kef1_adr3 NVARCHAR(200), a_kef1_baba NVARCHAR(50),
    a_kef1_ana NVARCHAR(50), a_kef1_dyer NVARCHAR(50), a_kef1_dtar DATETIME, a_kef2_tck NVARCHAR(11),
    a_kef2_adi NVARCHAR(100), a_kef2_tlf NVARCHAR(30), a_kef2_gsm NVARCHAR(30), a_kef2_adr1 NVARCHAR(200),
    a_kef2_adr2 NVARCHAR(200), a_kef2_adr3 NVARCHAR(200), a_kef2_baba NVARCHAR(50), a_kef2_ana NVARCHAR(50),
    a_kef2_dyer NVARCHAR(50), a_kef2_dtar DATETIME, a_aonk INT, a_aon INT, a_son INT, a_sonk INT,
    a_ogrup1 NVARCHAR(50), a_ogrup2 NVARCHAR(50), a_ogrup3 NVARCHAR(50), a_ogrup4 NVARCHAR(50),
    a_tckimlik NVARCHAR(11), a_efat INT, a_efatkontrol INT, a_eadres NVARCHAR(250), a_ekapino NVARCHAR(20),
    a_eilce NVARCHAR(50), a_etel NVARCHAR(30), a_efax NVARCHAR(30), a_esehir NVARCHAR(50), a_eemail NVARCHAR(100),
    a_eweb NVARCHAR(100), a_epkod NVARCHAR(10), a_eulke INT, PRIMARY KEY (a_id)
);

-- Customer groups (discount rate), banks (days until card money comes), cash desks, branches and staff.
CREATE TABLE tbl_001_carihg (
    a_adi NVARCHAR(50), a_oran DECIMAL(9,4)
);
CREATE TABLE tbl_001_banka (
    a_id INT NOT NULL, a_adi NVARCHAR(100), a_hesgun INT, PRIMARY KEY (a_id)
);
CREATE TABLE tbl_001_kasa (
    a_id INT NOT NULL, a_adi NVARCHAR(100), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_001_sube_kasa (
    a_subeid INT NOT NULL, a_kasaid INT NOT NULL, PRIMARY KEY (a_subeid, a_kasaid)
);
CREATE TABLE tbl_001_sube_banka (
    a_subeid INT NOT NULL, a_bankaid INT NOT NULL, PRIMARY KEY (a_subeid, a_bankaid)
);
-- The instalment counts each bank account takes a card payment in (the payment screen's picker).
CREATE TABLE tbl_001_banka_taksit (
    a_bankaid INT NOT NULL, a_taksit INT NOT NULL, PRIMARY KEY (a_bankaid, a_taksit)
);
CREATE TABLE tbl_001_sube (
    a_id INT NOT NULL, a_adi NVARCHAR(100), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_001_sube_kul (
    a_subeid INT NOT NULL, a_userid INT NOT NULL, PRIMARY KEY (a_subeid, a_userid)
);
CREATE TABLE tbl_001_personel (
    a_id INT NOT NULL, a_adi NVARCHAR(100), PRIMARY KEY (a_id)
);

-- Excise types, unit codes for the e-invoice, loyalty settings, export data per invoice line.
CREATE TABLE tbl_001_otv (
    a_id INT NOT NULL, a_kod NVARCHAR(10), a_adi NVARCHAR(100), PRIMARY KEY (a_id)
);
CREATE TABLE tbl_001_stokebrm (
    a_brm NVARCHAR(20) NOT NULL, a_kod NVARCHAR(10), PRIMARY KEY (a_brm)
);
CREATE TABLE tbl_001_psis (
    a_durum INT, a_puan DECIMAL(18,4), a_ytl DECIMAL(18,4), a_puanyer INT
);
CREATE TABLE tbl_001_ihracat (
    a_fattur INT, a_fatid INT, a_sira INT, a_paketid INT, a_paketno NVARCHAR(50), a_paketadet DECIMAL(18,4),
    a_paketmarka NVARCHAR(50), a_paketteslim INT, a_paketgonderim INT, a_paketgonderimdet NVARCHAR(100),
    a_gtipno NVARCHAR(20), a_paketodemeid INT
);

-- E-invoices and e-archive invoices sent (a_tsettur/a_tsetid = the invoice) and received (a_gc 'G').
-- The stored document a_dosya is added with the procedure that reads it (efatura_dokuman_getir.sql).
CREATE TABLE tbl_001_efaturalar (
    a_gc NVARCHAR(1), a_tur INT, a_uid NVARCHAR(36), a_bno NVARCHAR(16), a_unvan NVARCHAR(250), a_tarih DATETIME,
    a_ack NVARCHAR(1024), a_tuttop DECIMAL(18,4), a_kdvtop DECIMAL(18,4), a_isktop DECIMAL(18,4), a_durum INT,
    a_tsettur INT, a_tsetid INT, a_yazdirmasayisi INT
);

-- Product trees of package products (the code names them with the firm prefix and period 01).
CREATE TABLE tbl_001_01_uagacmas (
    a_tur INT, a_id INT, a_cari_id INT
);
CREATE TABLE tbl_001_01_uagacdet (
    a_tur INT, a_id INT, a_stok_id INT, a_mik DECIMAL(18,4), a_brmfiy DECIMAL(18,4)
);

-- Period tables (prefix KUL.tper, here tbl_001_01_).
-- Stock movements (approved invoices): header and lines.
CREATE TABLE tbl_001_01_stkhmas (
    a_tur INT NOT NULL, a_id INT NOT NULL, a_bno NVARCHAR(50), a_tarih DATETIME, a_ctime NVARCHAR(8),
    a_vadetarihi DATETIME, a_ack NVARCHAR(255), a_cari_id INT, a_cuser INT, a_sube_id INT, a_did INT,
    a_dkur DECIMAL(18,6), a_tuttop DECIMAL(18,4), a_isktop DECIMAL(18,4), a_kdvtop DECIMAL(18,4),
    a_otvtop DECIMAL(18,4), a_kdvtevtut DECIMAL(18,4), a_kdvtevora DECIMAL(9,4), a_kdvtevid INT,
    a_oivt DECIMAL(18,4), a_yurtdisi INT, a_yazsay INT, a_efatyazsay INT, PRIMARY KEY (a_tur, a_id)
);
CREATE TABLE tbl_001_01_stkhdet (
    a_tur INT NOT NULL, a_id INT NOT NULL, a_sira INT NOT NULL, a_tarih DATETIME, a_cari_id INT, a_stok_id INT,
    a_mik DECIMAL(18,4), a_brmfiy DECIMAL(18,4), a_kdv DECIMAL(9,4), a_kdvtut DECIMAL(18,4), a_isktut DECIMAL(18,4),
    a_otv DECIMAL(9,4), a_otvtut DECIMAL(18,4), a_tutar DECIMAL(18,4), a_ack NVARCHAR(255), a_fattur INT,
    a_fatid INT, a_sbrm NVARCHAR(20), a_sbrmmik DECIMAL(18,4), a_sbrmfiy DECIMAL(18,4), a_oivy DECIMAL(9,4),
    a_oivt DECIMAL(18,4), a_refsira INT, a_gc NVARCHAR(1), a_omtrhid INT, a_omtrhoran DECIMAL(9,4),
    PRIMARY KEY (a_tur, a_id, a_sira)
);

-- Invoices: header and lines.
CREATE TABLE tbl_001_01_stkcmas (
    a_tur INT NOT NULL, a_id INT NOT NULL, a_kod NVARCHAR(50), a_bno NVARCHAR(50), a_ack NVARCHAR(255),
    a_tarih DATETIME, a_irsaliye NVARCHAR(50), a_irsaliyetar DATETIME, a_vadetarihi DATETIME, a_cari_id INT,
    a_ambar_id INT, a_oplan_id INT, a_giskonto DECIMAL(18,4), a_isktop DECIMAL(18,4), a_kdvtop DECIMAL(18,4),
    a_otvtop DECIMAL(18,4), a_tuttop DECIMAL(18,4), a_cuser INT, a_cdate DATETIME, a_ctime NVARCHAR(8), a_muser INT,
    a_mdate DATETIME, a_mtime NVARCHAR(8), a_bloke INT, a_kesin INT, a_ciktur NVARCHAR(1), a_fcari NVARCHAR(200),
    a_fadres1 NVARCHAR(200), a_fadres2 NVARCHAR(200), a_fvno NVARCHAR(11), a_fvda NVARCHAR(100), a_ka NVARCHAR(1),
    a_personel INT, a_fattur INT, a_katur INT, a_kayer INT, a_taksay INT, a_komtut DECIMAL(18,4),
    a_kdvtevora DECIMAL(9,4), a_kdvtevtut DECIMAL(18,4), a_kdvyuv INT, a_yer NVARCHAR(20), a_yerid INT,
    a_yertur INT, a_dkatur INT, a_dkayer INT, a_dtaksay INT, a_harpuan DECIMAL(18,4), a_indirtop DECIMAL(18,4),
    a_masraftop DECIMAL(18,4), a_oivt DECIMAL(18,4), a_did INT, a_dkur DECIMAL(18,6), a_dtut DECIMAL(18,4),
    a_sube_id INT, a_kalisktop DECIMAL(18,4), PRIMARY KEY (a_tur, a_id)
);
CREATE TABLE tbl_001_01_stkcdet (
    a_tur INT NOT NULL, a_id INT NOT NULL, a_sira INT NOT NULL, a_tarih DATETIME, a_cari_id INT, a_stok_id INT,
    a_ambar_id INT, a_mik DECIMAL(18,4), a_brmfiy DECIMAL(18,4), a_kdv DECIMAL(9,4), a_kdvtut DECIMAL(18,4),
    a_isk DECIMAL(9,4), a_isk1 DECIMAL(9,4), a_isk2 DECIMAL(9,4), a_isktut DECIMAL(18,4), a_otv DECIMAL(9,4),
    a_otvtut DECIMAL(18,4), a_tutar DECIMAL(18,4), a_ack NVARCHAR(255), a_durum NVARCHAR(20), a_perid INT,
    a_atar DATETIME, a_bloke INT, a_kesin INT, a_did INT, a_dtut DECIMAL(18,4), a_dkur DECIMAL(18,6),
    a_indirim DECIMAL(18,4), a_masraf DECIMAL(18,4), a_isk3 DECIMAL(9,4), a_isk4 DECIMAL(9,4), a_isk5 DECIMAL(9,4),
    a_masmer INT, a_masyer INT, a_fatfiyat DECIMAL(18,4), a_fateh NVARCHAR(1), a_fattur INT, a_fatid INT,
    a_sbrm NVARCHAR(20), a_sbrmcrp DECIMAL(18,4), a_sbrmmik DECIMAL(18,4), a_sbrmfiy DECIMAL(18,4),
    a_oivy DECIMAL(9,4), a_oivt DECIMAL(18,4), a_sube_id INT, a_gsisko DECIMAL(9,4), a_gsiskt DECIMAL(18,4),
    a_refsira INT, a_reftur INT, PRIMARY KEY (a_tur, a_id, a_sira)
);

-- Payments closed against an invoice (a_etur/a_eid = the voucher).
CREATE TABLE tbl_001_01_faturakapat (
    a_ftur INT NOT NULL, a_fid INT NOT NULL, a_sira INT NOT NULL, a_evrak NVARCHAR(50), a_refid INT, a_etur INT,
    a_eid INT, a_cstur NVARCHAR(10), a_masterid INT, a_cihazid INT, a_tarih DATETIME, a_ack NVARCHAR(255),
    a_tutar DECIMAL(18,4), a_cekimtaksit INT, a_cekimturu INT, PRIMARY KEY (a_ftur, a_fid, a_sira)
);

-- Cash, bank and account vouchers.
CREATE TABLE tbl_001_01_nakitgc (
    a_tur INT NOT NULL, a_id INT NOT NULL, a_gc NVARCHAR(1), a_kasa_id INT, a_cari_id INT, a_banka_id INT,
    a_personel_id INT, a_islemno NVARCHAR(50), a_belgeno NVARCHAR(50), a_ref_id INT, a_tarih DATETIME,
    a_ack NVARCHAR(255), a_mebla DECIMAL(18,4), a_odenen DECIMAL(18,4), a_yer NVARCHAR(20), a_yerid INT,
    a_yertur INT, a_odyer NVARCHAR(20), a_odid INT, a_cuser INT, a_cdate DATETIME, a_ctime NVARCHAR(8), a_muser INT,
    a_mdate DATETIME, a_mtime NVARCHAR(8), a_bloke INT, a_did INT, a_dtut DECIMAL(18,4), a_dkur DECIMAL(18,6),
    mf_tur INT, mf_id INT, a_vtarih DATETIME, a_tip NVARCHAR(20), a_cka NVARCHAR(20), a_ckasa_id INT, a_masmer INT,
    a_masyer INT, a_sube_id INT, a_tektal NVARCHAR(20), a_taksay INT, a_var_id INT, a_hplan_id INT,
    a_ttarih DATETIME, mft_tur INT, mft_id INT, a_kkt_mas INT, a_kkt_komy DECIMAL(18,4), PRIMARY KEY (a_tur, a_id)
);

-- Movement types with their direction (a_deger 1 / -1).
CREATE TABLE tbl_001_01_maxid (
    a_id INT NOT NULL, a_deger INT, PRIMARY KEY (a_id)
);
-- The invoice types the program posts: sales (10) go out of stock, returns (12) come in.
INSERT INTO tbl_001_01_maxid (a_id, a_deger) VALUES (10, -1), (12, 1);
