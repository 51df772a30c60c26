-- The attachments of a program section and id.
IF OBJECT_ID(N'dbo.usp_GetFileAttach', N'P') IS NOT NULL DROP PROCEDURE dbo.usp_GetFileAttach;
EXEC (N'CREATE PROCEDURE dbo.usp_GetFileAttach
    @ProgramSec nvarchar(50),
    @IdSec int
AS
BEGIN
    SET NOCOUNT ON;
    SELECT ID, FILENAME, FILESIZE, FILEDATA, ATTACHDATE, CONTENTTYPE, PROGRAMSEC, IDSEC
      FROM dbFILESATTACH
     WHERE PROGRAMSEC = @ProgramSec AND IDSEC = @IdSec;
END');
