-- Signature history (CLS_CicloDeFirmasBAL.ReporteFirmas, type 4): each live document of the cycle's book (#Tabla)
-- with, for each signing group of the cycle (each step of a workflow cycle, @TipoCiclo 2, by its groups), when its
-- signers saw the document (<key>_FechaVisto) and when they signed it (<key>_FechaFirma).
DECLARE @Columnas NVARCHAR(MAX)
SET @Columnas = ''
SELECT @Columnas = @Columnas
    + ', (SELECT MAX(H.FechaVisto) FROM #HistorialDeFirmas H WHERE H.NUM_DOC > 0 AND H.IdCiclo = @Ciclo AND H.IdDocumento = B.NUM_DOC AND H.GrupoFirmante IN (' + K.Grupos + ')) AS [' + K.Clave + '_FechaVisto]'
    + ', (SELECT MAX(F.FechaFirmado) FROM #FirmasDelDocumento F WHERE F.NUM_DOC > 0 AND F.IdCiclo = @Ciclo AND F.IdDocumento = B.NUM_DOC AND F.GrupoFirmante IN (' + K.Grupos + ') AND ISNULL(F.Cancelada, 0) = 0 AND ISNULL(F.Devuelto, 0) = 0) AS [' + K.Clave + '_FechaFirma]'
FROM (SELECT G.Clave, CAST(G.NUM_DOC AS NVARCHAR(10)) AS Grupos FROM #GruposFirmantes G WHERE G.NUM_DOC > 0 AND G.CicloId = @Ciclo AND @TipoCiclo <> 2
    UNION ALL
    SELECT P.ClavePaso, 'SELECT G.NUM_DOC FROM #GruposFirmantes G WHERE G.NUM_DOC > 0 AND G.CicloId = @Ciclo AND G.PasoFlujoTrabajo = ' + CAST(P.OrdenDelPaso AS NVARCHAR(10))
    FROM #PasoFlujoTrabajo P WHERE P.NUM_DOC > 0 AND P.IdCiclo = @Ciclo AND @TipoCiclo = 2) K
EXEC ('SELECT #Campos' + @Columnas + ' FROM #Tabla B WHERE B.NUM_DOC > 0')
