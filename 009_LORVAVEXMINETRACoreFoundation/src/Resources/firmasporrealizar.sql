-- Signatures to do (resources firmasporrealizar1_2, of CLS_CicloDeFirmasBAL.ReporteFirmas type 3, and firmasporrealizar):
-- each live document of the cycle's book (#Tabla), not discarded, that a group of the cycle holding the user
-- (@INICIALES), the group chosen (#IDGRUPO, 0 for any), has not signed yet.
SELECT #Campos
FROM #Tabla B
WHERE B.NUM_DOC > 0
    AND NOT EXISTS (SELECT 1 FROM #DocDescartados D WHERE D.NUM_DOC > 0 AND D.BookId = #BookId AND D.IdDocumento = B.NUM_DOC)
    AND EXISTS (SELECT 1 FROM #GruposFirmantes G INNER JOIN #UsuariosFirmantes U ON U.IdGrupo = G.NUM_DOC
        WHERE G.NUM_DOC > 0 AND G.CicloId = @Ciclo AND (#IDGRUPO = 0 OR G.NUM_DOC = #IDGRUPO) AND U.NUM_DOC > 0 AND U.Iniciales = @INICIALES
            AND NOT EXISTS (SELECT 1 FROM #FirmasDelDocumento F WHERE F.NUM_DOC > 0 AND F.IdCiclo = @Ciclo AND F.IdDocumento = B.NUM_DOC
                AND F.GrupoFirmante = G.NUM_DOC AND ISNULL(F.Cancelada, 0) = 0 AND ISNULL(F.Devuelto, 0) = 0))
