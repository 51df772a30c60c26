-- General signatures of a signature cycle (CLS_CicloDeFirmasBAL.ReporteFirmas, type 1): each live
-- document of the cycle's book (#Tabla), with the signing groups of the cycle and the signatures it holds.
SELECT #Campos,
    (SELECT COUNT(*) FROM #GruposFirmantes G WHERE G.NUM_DOC > 0 AND G.CicloId = @Ciclo) AS [Grupos firmantes],
    (SELECT COUNT(*) FROM #FirmasDelDocumento F WHERE F.NUM_DOC > 0 AND F.IdCiclo = @Ciclo AND F.IdDocumento = B.NUM_DOC AND ISNULL(F.Cancelada, 0) = 0) AS [Firmas],
    (SELECT MAX(F.FechaFirmado) FROM #FirmasDelDocumento F WHERE F.NUM_DOC > 0 AND F.IdCiclo = @Ciclo AND F.IdDocumento = B.NUM_DOC AND ISNULL(F.Cancelada, 0) = 0) AS [Ultima firma]
FROM #Tabla B
WHERE B.NUM_DOC > 0
