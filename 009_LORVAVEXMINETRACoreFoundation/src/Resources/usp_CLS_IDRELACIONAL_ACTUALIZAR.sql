-- Records again the help documents a changed document points at.
IF OBJECT_ID(N'dbo.usp_CLS_IDRELACIONAL_ACTUALIZAR', N'P') IS NOT NULL DROP PROCEDURE dbo.usp_CLS_IDRELACIONAL_ACTUALIZAR;
EXEC (N'CREATE PROCEDURE dbo.usp_CLS_IDRELACIONAL_ACTUALIZAR
    @num_bloq numeric(18,0),
    @num_doc numeric(18,0),
    @id_encDet numeric(18,0)
AS
BEGIN
    SET NOCOUNT ON;
    DELETE FROM dbIDRELACIONAL WHERE CVE_BLOQ = @num_bloq AND (NUM_DOC = @num_doc OR ENC_DET = @id_encDet);
    EXEC dbo.usp_CLS_IDRELACIONAL_GUARDAR @num_bloq, @num_doc;
END');
