-- Records which help documents (ENC_DETAYUDA of TAB_AYUDA) a saved document points at through its key fields.
IF OBJECT_ID(N'dbo.usp_CLS_IDRELACIONAL_GUARDAR', N'P') IS NOT NULL DROP PROCEDURE dbo.usp_CLS_IDRELACIONAL_GUARDAR;
EXEC (N'CREATE PROCEDURE dbo.usp_CLS_IDRELACIONAL_GUARDAR
    @cve_bloq numeric(18,0),
    @num_doc numeric(18,0)
AS
BEGIN
    SET NOCOUNT ON;
    DECLARE @tab_bloq nvarchar(50), @cve_doc numeric(18,0);
    SELECT @tab_bloq = RTRIM(m.TAB_ENC), @cve_doc = b.CVE_DOC
      FROM dbMAESTRA m INNER JOIN dbCONF_BLOQ b ON b.CVE_BLOQ = m.CVE_BLOQ
     WHERE m.CVE_BLOQ = @cve_bloq;
    IF @tab_bloq IS NULL RETURN;
    CREATE TABLE #campos (n int IDENTITY(1,1), campo nvarchar(50), tab_ayuda nvarchar(50), campo_ayuda nvarchar(50));
    INSERT INTO #campos (campo, tab_ayuda, campo_ayuda)
        SELECT RTRIM(c.NOMBRE), RTRIM(t.TABNOM), RTRIM(t.CAMPO1)
          FROM dbDOC_CVE02 c INNER JOIN dbTAB_EST t ON t.TAB_ID = c.C_CLAVE
         WHERE c.CVE_DOC = @cve_doc AND c.TIPO_SEC = ''E'' AND c.C_CLAVE > 0 AND RTRIM(t.TABNOM) <> '''';
    DECLARE @i int, @n int, @campo nvarchar(50), @tab_ayuda nvarchar(50), @campo_ayuda nvarchar(50), @sql nvarchar(4000);
    SELECT @i = 1, @n = COUNT(*) FROM #campos;
    WHILE @i <= @n
    BEGIN
        SELECT @campo = campo, @tab_ayuda = tab_ayuda, @campo_ayuda = campo_ayuda FROM #campos WHERE n = @i;
        SET @sql = N''INSERT INTO dbIDRELACIONAL (TAB_AYUDA, CAMPO_AYUDA, ENC_DETAYUDA, TIPO_AYUDA, CVE_BLOQ, TAB_BLOQ, NUM_DOC, TIPOSEC, ENC_DET, CAMPO, DATO) ''
                 + N''SELECT @tab_ayuda, @campo_ayuda, a.CVE_ENC, ''''E'''', @cve_bloq, @tab_bloq, d.NUM_DOC, ''''E'''', d.CVE_ENC, @campo, a.NUM_DOC ''
                 + N''FROM ['' + @tab_bloq + N''] d INNER JOIN ['' + @tab_ayuda + N''] a ON a.['' + @campo_ayuda + N''] = d.['' + @campo + N''] ''
                 + N''WHERE d.NUM_DOC = @num_doc AND a.NUM_DOC > 0'';
        EXEC sp_executesql @sql,
             N''@tab_ayuda nvarchar(50), @campo_ayuda nvarchar(50), @cve_bloq numeric(18,0), @tab_bloq nvarchar(50), @campo nvarchar(50), @num_doc numeric(18,0)'',
             @tab_ayuda, @campo_ayuda, @cve_bloq, @tab_bloq, @campo, @num_doc;
        SET @i = @i + 1;
    END
    DROP TABLE #campos;
END');
