-- Base report of a signature cycle's subset (CLS_CicloDeFirmasBAL.ReporteBaseFirmas): each live document of the
-- book (#Tabla) with the signing groups of the cycle (@IdCiclo) and the signatures it holds.
SELECT #Campos,
    (SELECT COUNT(*) FROM #GruposFirmantes G WHERE G.NUM_DOC > 0 AND G.CicloId = @IdCiclo) AS [Grupos firmantes],
    (SELECT COUNT(*) FROM #FirmasDelDocumento F WHERE F.NUM_DOC > 0 AND F.IdCiclo = @IdCiclo AND F.IdDocumento = TablaBase.NUM_DOC AND ISNULL(F.Cancelada, 0) = 0) AS [Firmas]
FROM #Tabla TablaBase
WHERE TablaBase.NUM_DOC > 0
