-- The stored procedure EFaturaGoster calls when an e-document's XML file is missing (T-SQL, SQL Server only):
-- returns a_dosya, the document stored with the invoice's e-invoice row in the firm's efaturalar table.
ALTER TABLE tbl_001_efaturalar ADD a_dosya VARBINARY(MAX);
GO
CREATE PROCEDURE efatura_dokuman_getir
    @Id INT, @Tur INT, @Kul_Tfrm NVARCHAR(50)
AS
BEGIN
    SET NOCOUNT ON;
    DECLARE @sql NVARCHAR(400);
    SET @sql = N'SELECT TOP 1 a_dosya FROM ' + QUOTENAME(@Kul_Tfrm + N'efaturalar') + N' WHERE a_tsetid = @Id AND a_tsettur = @Tur';
    EXEC sp_executesql @sql, N'@Id INT, @Tur INT', @Id = @Id, @Tur = @Tur;
END
GO
