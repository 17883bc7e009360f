-- Stand-in: MariaDB copy of db/efatura_dokuman_getir.sql (the e-document column and the procedure returning it).
ALTER TABLE tbl_001_efaturalar ADD a_dosya LONGBLOB;
DELIMITER //
CREATE PROCEDURE efatura_dokuman_getir(IN Id INT, IN Tur INT, IN Kul_Tfrm NVARCHAR(50))
BEGIN
    EXECUTE IMMEDIATE CONCAT('SELECT a_dosya FROM `', REPLACE(CONCAT(Kul_Tfrm, 'efaturalar'), '`', '``'),
        '` WHERE a_tsetid = ? AND a_tsettur = ? LIMIT 1') USING Id, Tur;
END//
DELIMITER ;
