-- Signatures done (CLS_CicloDeFirmasBAL.ReporteFirmas, type 2): each live document of the cycle's book (#Tabla)
-- that the user (@INICIALES) signed in the cycle, for the group chosen (#IDGRUPO, 0 for any), with the date.
SELECT *
FROM (SELECT #Campos,
        (SELECT MAX(F.FechaFirmado) FROM #FirmasDelDocumento F WHERE F.NUM_DOC > 0 AND F.IdCiclo = @Ciclo AND F.IdDocumento = B.NUM_DOC AND F.Iniciales = @INICIALES
            AND (#IDGRUPO = 0 OR F.GrupoFirmante = #IDGRUPO) AND ISNULL(F.Cancelada, 0) = 0 AND ISNULL(F.Devuelto, 0) = 0) AS [Fecha firma]
    FROM #Tabla B
    WHERE B.NUM_DOC > 0) R
WHERE R.[Fecha firma] IS NOT NULL
