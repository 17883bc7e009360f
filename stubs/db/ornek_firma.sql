-- Stand-in data: a small sample company (firm 1, period 01) with its user, branch, cash desk, banks, stock, customers and rates.
INSERT INTO tbl_ULKE (a_id, a_adi) VALUES (217, N'Türkiye');
INSERT INTO tbl_sehir (a_adi, a_ulke) VALUES (N'ANKARA', 217), (N'İSTANBUL', 217), (N'İZMİR', 217);

INSERT INTO tbl_doviz (a_id, a_kod, a_adi, a_simge) VALUES
    (0, N'TL', N'Türk Lirası', N'TRY'), (2, N'EUR', N'Euro', N'EUR'), (3, N'USD', N'Amerikan Doları', N'USD');
INSERT INTO tbl_dovkur (a_tarih, a_did, a_mbalis, a_mbsatis, a_spalis, a_spsatis) VALUES
    (CURDATE(), 2, 35.10, 35.25, 35.05, 35.30), (CURDATE(), 3, 32.40, 32.55, 32.35, 32.60);

INSERT INTO tbl_firma (a_id, a_fvn, a_adi, a_fadres1, a_fadres2, a_fadres3, a_filce, a_fsehir, a_fulke, a_fvd,
    a_ftel, a_ffax, a_eposta, a_epostag, a_fpostakod) VALUES
    (1, N'1234567890', N'Örnek Mağazacılık Ltd. Şti.', N'Atatürk Bulvarı', N'Çarşı İş Merkezi', N'12', N'Çankaya',
     N'ANKARA', 217, N'Çankaya', N'03120000000', N'03120000001', N'info@ornek.test', N'fatura@ornek.test', N'06690');
INSERT INTO tbl_efirma (a_id, a_fatseri, a_fatno, a_arsivseri, a_arsivno, a_entegrefirma, a_entegrekul, a_entegresifre,
    a_afatyol, a_sfatyol, a_dfatyol, a_mersisno, a_fstoktur) VALUES
    (1, N'JPF', N'0', N'JPA', N'0', 2, N'jetpos', N'jetpos', N'/tmp/jetpos/efatura/gelen/', N'/tmp/jetpos/efatura/giden/',
     N'/tmp/jetpos/efatura/taslak/', N'0123456789000015', 0);

INSERT INTO tbl_user (a_id, a_kod, a_adi, a_sifre, a_perid) VALUES (1, N'1', N'Yönetici', N'', 1);
INSERT INTO jet_yetki_user (a_userid, a_hsat, a_aktar, a_rapor, a_tanim, a_indir, a_topdeg, a_acfat, a_bankasec)
    VALUES (1, 1, 1, 1, 1, 1, 1, 1, 1);
INSERT INTO tbl_001_personel (a_id, a_adi) VALUES (1, N'Ayşe Kasiyer');
INSERT INTO tbl_001_sube (a_id, a_adi) VALUES (1, N'Merkez');
INSERT INTO tbl_001_sube_kul (a_subeid, a_userid) VALUES (1, 1);
INSERT INTO tbl_001_kasa (a_id, a_adi) VALUES (1, N'Merkez Kasa');
INSERT INTO tbl_001_sube_kasa (a_subeid, a_kasaid) VALUES (1, 1);
INSERT INTO tbl_001_banka (a_id, a_adi, a_hesgun) VALUES (1, N'Ziraat Bankası POS', 1), (2, N'Halkbank POS', 30);
INSERT INTO tbl_001_sube_banka (a_subeid, a_bankaid) VALUES (1, 1), (1, 2);
INSERT INTO tbl_001_banka_taksit (a_bankaid, a_taksit) VALUES (1, 2), (1, 3), (2, 2), (2, 3), (2, 6), (2, 9);

INSERT INTO tbl_001_stokebrm (a_brm, a_kod) VALUES (N'ADET', N'C62'), (N'KG', N'KGM');
INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_birim, a_barkod, a_alkdvor, a_sakdvor, a_afiyat, a_sfiyat, a_afkurid,
    a_sfkurid, a_fcarp, a_grup1, a_bloke) VALUES
    (1, N'STK001', N'Ekmek', N'ADET', N'8690000000011', 8, 8, 5, 10, 0, 0, 0, N'GIDA', 0),
    (2, N'STK002', N'Beyaz Peynir', N'KG', N'8690000000028', 8, 8, 120, 180, 0, 0, 0, N'GIDA', 0),
    (3, N'STK003', N'Bulaşık Deterjanı', N'ADET', N'8690000000035', 18, 18, 40, 65, 0, 0, 0, N'TEMİZLİK', 0),
    (4, N'STK004', N'Kahve Makinesi', N'ADET', N'8690000000042', 18, 18, 60, 90, 2, 2, 0, N'ELEKTRONİK', 0);

INSERT INTO tbl_001_carihg (a_adi, a_oran) VALUES (N'GENEL', 0), (N'PERSONEL', 10);
-- A person (valid T.C. number, no e-invoice: e-archive) and a company that is a registered e-invoice user.
INSERT INTO tbl_001_cari (a_id, a_kod, a_adi, a_fadres1, a_fgsm, a_fsehir, a_femail, a_fulke, a_vd, a_vn, a_tckimlik,
    a_hgrp, a_bakiye, a_bakiyetur, a_bloke, a_efat, a_efatkontrol, a_eadres, a_ekapino, a_eilce, a_esehir, a_eulke,
    a_etel, a_eemail, a_epkod) VALUES
    (1, N'10000000146', N'Ahmet Yılmaz', N'Kızılay Mah. Gazi Cad.', N'05320000000', N'ANKARA', N'ahmet@ornek.test', 217,
     N'', N'', N'10000000146', N'GENEL', 0, N'B', 0, 0, 2, N'Kızılay Mah. Gazi Cad.', N'3', N'Çankaya', N'ANKARA', 217,
     N'05320000000', N'ahmet@ornek.test', N'06420'),
    (2, N'9876543210', N'Deneme Ticaret A.Ş.', N'Sanayi Sitesi 4. Blok', N'02120000000', N'İSTANBUL',
     N'urn:mail:defaultpk@deneme.test', 217, N'Kadıköy', N'9876543210', N'', N'GENEL', 0, N'B', 0, 1, 1,
     N'Sanayi Sitesi 4. Blok', N'7', N'Kadıköy', N'İSTANBUL', 217, N'02120000000', N'urn:mail:defaultpk@deneme.test', N'34700');
