-- The logo stored as the attachment LogoMinetra 1.
IF OBJECT_ID(N'dbo.Usp_GetLogoFileData', N'P') IS NOT NULL DROP PROCEDURE dbo.Usp_GetLogoFileData;
EXEC (N'CREATE PROCEDURE dbo.Usp_GetLogoFileData
AS
BEGIN
    SET NOCOUNT ON;
    SELECT TOP 1 FILEDATA AS LogoFileData, FILENAME AS LogoFileName
      FROM dbFILESATTACH
     WHERE PROGRAMSEC = ''LogoMinetra'' AND IDSEC = 1
     ORDER BY ID DESC;
END');
