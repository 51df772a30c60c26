-- Creates the header table dbENC<book> of a virtual book from the fields of its template (section 'E'),
-- with ESTATUS_ACT that its update procedure sets, and records it in dbMAESTRA. @xBookId, @xTemplateid
-- and @xFixedFields are replaced by the caller.
DECLARE @cols nvarchar(max);
SET @cols = N'';
SELECT @cols = @cols + N', [' + RTRIM(NOMBRE) + N'] ' + CASE RTRIM(F_OBS) WHEN '1' THEN N'datetime' WHEN '3' THEN N'bit' WHEN '2' THEN N'nvarchar(500)' ELSE N'nvarchar(' + CAST(CASE WHEN LONGITUD > 0 THEN LONGITUD ELSE 50 END AS nvarchar(10)) + N')' END
  FROM dbDOC_GRL01 WHERE CVE_DOC = @xTemplateid AND TIPO_SEC = 'E';
SELECT @cols = @cols + N', [' + RTRIM(NOMBRE) + N'] nvarchar(50)' FROM dbDOC_CVE02 WHERE CVE_DOC = @xTemplateid AND TIPO_SEC = 'E';
SELECT @cols = @cols + N', [' + RTRIM(NOMBRE) + N'] float' FROM dbDOC_NUM03 WHERE CVE_DOC = @xTemplateid AND TIPO_SEC = 'E';
EXEC (N'CREATE TABLE [dbENC@xBookId] (@xFixedFields' + @cols + N', ESTATUS_ACT int)');
IF EXISTS (SELECT CVE_BLOQ FROM dbMAESTRA WHERE CVE_BLOQ = @xBookId)
    UPDATE dbMAESTRA SET TAB_ENC = 'dbENC@xBookId', ID_DOC = @xTemplateid WHERE CVE_BLOQ = @xBookId;
ELSE
    INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC) VALUES (@xBookId, @xTemplateid, 'dbENC@xBookId');
